'
' Stand-in for the vendor's RENBEDOR web service (RENBEDORPruef.asmx): the operations of the
' client's src/Reference.vb with the same SOAP namespace, actions and message shapes.
' Licences are always refused; sessions and versions work from the data folder (modServiceDaten).
'
<WebService([Namespace]:="http://msdn.microsoft.com/vbasic/")>
Public Class QuadeRex
    Inherits System.Web.Services.WebService

    Private Const strNS As String = "http://msdn.microsoft.com/vbasic/"

    <WebMethod(), SoapDocumentMethod(strNS & "CheckSoftware", RequestNamespace:=strNS, ResponseNamespace:=strNS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
    Public Function CheckSoftware(ByVal intProgrammart As Short) As Double
        ' 0 = keine Version hinterlegt
        Dim drVersion As DataRow = GetVersion(intProgrammart)
        If drVersion Is Nothing Then Return 0
        Return Double.Parse(drVersion("dblSoftwareVersion"), Globalization.CultureInfo.InvariantCulture)
    End Function

    <WebMethod(), SoapDocumentMethod(strNS & "CheckPruefVersion", RequestNamespace:=strNS, ResponseNamespace:=strNS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
    Public Function CheckPruefVersion(ByVal intProgrammart As Short) As PruefVersion
        Dim objPruefVersion As New PruefVersion
        Dim drVersion As DataRow = GetVersion(intProgrammart)
        If drVersion Is Nothing Then
            objPruefVersion.strMeldung = "Für diese Programmart ist keine Version hinterlegt."
            objPruefVersion.strVersion = ""
            objPruefVersion.strPfad = ""
            Return objPruefVersion
        End If
        Dim strDatei As String = drVersion("strDatei")
        ' Version und Pfad kodiert, wie der Client sie mit strClientInfoDecrypt liest;
        ' der Pfad ist die Adresse, unter der getit.aspx die Datei ausliefert
        Dim strAdresse As String = Context.Request.Url.GetLeftPart(UriPartial.Authority) & VirtualPathUtility.AppendTrailingSlash(Context.Request.ApplicationPath) & "getit.aspx?Datei=" & HttpUtility.UrlEncode(strDatei)
        objPruefVersion.strMeldung = ""
        objPruefVersion.strVersion = strClientInfoEncrypt(drVersion("strPruefVersion"))
        objPruefVersion.strPfad = strClientInfoEncrypt(strAdresse)
        objPruefVersion.dblFileSize = New FileInfo(Path.Combine(strDatenPfad("Updates"), strDatei)).Length
        Return objPruefVersion
    End Function

    <WebMethod(), SoapDocumentMethod(strNS & "ShowLicense", RequestNamespace:=strNS, ResponseNamespace:=strNS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
    Public Function ShowLicense(ByVal strLizenzkey As String) As LizenzWebDetail
        Return New LizenzWebDetail With {.strMeldung = strLizenzAbgelehnt}
    End Function

    <WebMethod(), SoapDocumentMethod(strNS & "AktivateAppLicense", RequestNamespace:=strNS, ResponseNamespace:=strNS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
    Public Function AktivateAppLicense(ByVal strKunde As String, ByVal strOrt As String, ByVal strAppLizenzkey As String, ByVal strAppRegistrierkey As String) As AppLizenzWebDetail
        Return New AppLizenzWebDetail With {.strMeldung = strLizenzAbgelehnt}
    End Function

    <WebMethod(), SoapDocumentMethod(strNS & "DeAktivateAppLicense", RequestNamespace:=strNS, ResponseNamespace:=strNS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
    Public Function DeAktivateAppLicense(ByVal strKunde As String, ByVal strOrt As String, ByVal strAppLizenzkey As String, ByVal strAppRegistrierkey As String, ByVal strAppFreischaltkey As String) As Boolean
        Return False
    End Function

    <WebMethod(), SoapDocumentMethod(strNS & "CheckAppLizenz", RequestNamespace:=strNS, ResponseNamespace:=strNS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
    Public Function CheckAppLizenz(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String) As CheckAppLizenzDetail
        Return New CheckAppLizenzDetail With {.bolGueltig = False, .strMeldung = strLizenzAbgelehnt}
    End Function

    <WebMethod(), SoapDocumentMethod(strNS & "UpdateStart", RequestNamespace:=strNS, ResponseNamespace:=strNS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
    Public Function UpdateStart(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet) As UpdateWebServStart
        ' Neue Sitzung: ihre ID geht an den Client, die ClientInfo in Sitzungen/<ID>.xml
        Dim strIntern As String = Guid.NewGuid().ToString("N")
        SchreibeDaten(MakeAufruf("UpdateStart", strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten), strSitzungDatei(strIntern))
        Return New UpdateWebServStart With {.bolInOrdnung = True, .strMeldung = "", .strIntern = strIntern}
    End Function

    <WebMethod(), SoapDocumentMethod(strNS & "UpdateEnde", RequestNamespace:=strNS, ResponseNamespace:=strNS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
    Public Function UpdateEnde(ByVal strIntern As String, ByVal strStatus As String, ByVal strMeldung As String) As Boolean
        ' Status und Meldung kommen mit strClientInfoEncrypt kodiert; unbekannte Sitzung -> False
        Dim strDatei As String = strSitzungDatei(strIntern)
        If strDatei = "" OrElse Not File.Exists(strDatei) Then Return False
        Dim dsSitzung As New DataSet
        dsSitzung.ReadXml(strDatei, XmlReadMode.ReadSchema)
        Dim dtEnde As DataTable = dsSitzung.Tables("Ende")
        If dtEnde Is Nothing Then
            dtEnde = dsSitzung.Tables.Add("Ende")
            For Each strSpalte As String In {"Zeit", "Status", "Meldung"}
                dtEnde.Columns.Add(strSpalte, GetType(String))
            Next
        End If
        dtEnde.Rows.Add(Now.ToString("s"), strClientInfoDecrypt(strStatus), strClientInfoDecrypt(strMeldung))
        SchreibeDaten(dsSitzung, strDatei)
        Return True
    End Function

    <WebMethod(), SoapDocumentMethod(strNS & "UpdateServerDaten", RequestNamespace:=strNS, ResponseNamespace:=strNS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
    Public Function UpdateServerDaten(ByVal strIDProduktgruppe As String, ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String) As UpdateWebDetail
        ' Serverdaten nur mit Lizenz: hier nie
        Return New UpdateWebDetail With {.strMeldung = strLizenzAbgelehnt}
    End Function

    <WebMethod(), SoapDocumentMethod(strNS & "AppProblemMeldung", RequestNamespace:=strNS, ResponseNamespace:=strNS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
    Public Function AppProblemMeldung(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet) As UpdateWebBegin
        SchreibeDaten(MakeAufruf("AppProblemMeldung", strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten), Path.Combine(strDatenPfad("Meldungen"), Guid.NewGuid().ToString("N") & ".xml"))
        Return New UpdateWebBegin With {.bolInOrdnung = True, .strMeldung = ""}
    End Function

End Class

' Nachrichtentypen wie in src/Reference.vb (gleiche Namen, Reihenfolge und Namespace)
<Xml.Serialization.XmlType([Namespace]:="http://msdn.microsoft.com/vbasic/")>
Public Class PruefVersion
    Public strMeldung As String
    Public strVersion As String
    Public strPfad As String
    Public dblFileSize As Long
End Class

<Xml.Serialization.XmlType([Namespace]:="http://msdn.microsoft.com/vbasic/")>
Public Class UpdateWebBegin
    Public bolInOrdnung As Boolean
    Public strMeldung As String
End Class

<Xml.Serialization.XmlType([Namespace]:="http://msdn.microsoft.com/vbasic/")>
Public Class UpdateWebDetail
    Public dsServerDaten As DataSet
    Public strMeldung As String
End Class

<Xml.Serialization.XmlType([Namespace]:="http://msdn.microsoft.com/vbasic/")>
Public Class UpdateWebServStart
    Public bolInOrdnung As Boolean
    Public strMeldung As String
    Public strIntern As String
End Class

<Xml.Serialization.XmlType([Namespace]:="http://msdn.microsoft.com/vbasic/")>
Public Class CheckAppLizenzDetail
    Public datStichdatum As Date
    Public bolGueltig As Boolean
    Public strMeldung As String
End Class

<Xml.Serialization.XmlType([Namespace]:="http://msdn.microsoft.com/vbasic/")>
Public Class AppLizenzWebDetail
    Public intAppLizenznummer As Long
    Public strKunde As String
    Public strOrt As String
    Public strAppLizenzkey As String
    Public strAppRegistrierkey As String
    Public strAppFreischaltkey As String
    Public intApplicationnummer As Long
    Public intLizenzart As Long
    Public strMeldung As String
End Class

<Xml.Serialization.XmlType([Namespace]:="http://msdn.microsoft.com/vbasic/")>
Public Class LizenzWebDetail
    Public intLizenznummer As Long
    Public strKunde As String
    Public strOrt As String
    Public strLizenzkey As String
    Public strRegistrierkey As String
    Public strFreischaltkey As String
    Public strLizenzkeyZusatz As String
    Public strIDLizenztyp As String
    Public intLizenzart As Long
    Public intIDProduktgruppe As Long
    Public strMeldung As String
End Class
