<%@ WebService Class="QuadeRexService.QuadeRex" %>
<%-- Stand-in for the vendor's RENBEDOR web service: the class is QuadeRex.asmx.vb, precompiled into bin/. --%>
