<%@ WebService Class="QuadeRexService.QuadeRex" %>
