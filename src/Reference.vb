Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Imports System.Net
'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Web.Services.WebServiceBindingAttribute(Name:="QuadeRexSoap", [Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class QuadeRex
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    '''<remarks/>
    Public Sub New()
        ' Runs the SoapHttpClientProtocol constructor first, so the Url assignments that follow
        ' override whatever the base class leaves in Url.
        MyBase.New
        ' This fixed endpoint is the default. Every Invoke and BeginInvoke call in this class
        ' posts to whatever Url holds at the moment of the call, so a caller can still change Url
        ' on an instance after construction.
        Me.Url = "http://www.vendor.example/RENBEDORPruef/RENBEDORPruef.asmx"
        ' VB string comparison treats Nothing as equal to "", so an unset variable and an empty
        ' one both keep the default endpoint. Only a non-empty value replaces it.
        If Environment.GetEnvironmentVariable("RENBEDOR_SERVICE_URL") <> "" Then Me.Url = Environment.GetEnvironmentVariable("RENBEDOR_SERVICE_URL")
    End Sub

    '
    ' Damit Suffix proxy nicht touchiert wird "Local"
    '
    Protected Overrides Function GetWebRequest(ByVal uri As Uri) As WebRequest
        'Überbrückung Proxy
        'Wenn angegeben - diesen nutzen

        Dim objRequest As HttpWebRequest = MyBase.GetWebRequest(uri)

        ' The base class calls GetWebRequest for each SOAP call, synchronous or asynchronous.
        ' MyBase.GetWebRequest returns a WebRequest, and Option Strict Off lets it narrow
        ' implicitly to HttpWebRequest, which holds for http and https URLs. When the shared proxy
        ' setting from modGlobals is Nothing or empty, the whole block is skipped and the request
        ' keeps the base defaults.
        If strSYSProxyServer <> "" Then
            If InStr(LCase(strSYSProxyServer), "https://") = 0 Then
                strSYSProxyServer = Replace(strSYSProxyServer, "http://", "")
                strSYSProxyServer = "http://" & strSYSProxyServer
            End If

            ' strSYSProxyAuthType is an Int16 despite its prefix. The values 0 to 9 map to the
            ' scheme name under which the proxy credential is registered. Any other value matches
            ' no case, and strAuthType keeps its initial value.
            Dim strAuthType As String = ""
            Select Case strSYSProxyAuthType
                Case 0 : strAuthType = "Anonymous"
                Case 1 : strAuthType = "Basic"
                Case 2 : strAuthType = "Negotiate"
                Case 3 : strAuthType = "Ntlm"
                Case 4 : strAuthType = "Digest"
                Case 5 : strAuthType = "Sicily"
                Case 6 : strAuthType = "Dpa"
                Case 7 : strAuthType = "Msn"
                Case 8 : strAuthType = "External"
                Case 9 : strAuthType = "Kerberos"
            End Select

            ' A new WebProxy is attached to every request. The True argument is BypassOnLocal, so
            ' requests to local addresses go direct and skip the proxy.
            objRequest.Proxy = New WebProxy(strSYSProxyServer, True)

            ' Trim makes a domain of only spaces count as no domain, so the else branch handles
            ' it.
            If Trim(strSYSProxyDomain) <> "" Then

                Dim Credential As New CredentialCache

                Credential.Add((New Uri(strSYSProxyServer)), strAuthType, (New NetworkCredential(Trim(strSYSProxyDomain) & "\" & strSYSProxyUser, strSYSProxyPassword)))
                objRequest.Proxy.Credentials = Credential

            Else

                ' Without a domain, the user name is passed as stored. Neither the user name nor
                ' the password is trimmed in either branch.
                Dim Credential As New CredentialCache

                Credential.Add(New Uri(strSYSProxyServer), strAuthType, New NetworkCredential(strSYSProxyUser, strSYSProxyPassword))
                objRequest.Proxy.Credentials = Credential

            End If


            ' These two settings apply only in the proxy branch. Each proxied request uses
            ' HTTP/1.0 and closes its connection afterward, while direct requests keep the base
            ' class defaults.
            objRequest.KeepAlive = False
            objRequest.ProtocolVersion = HttpVersion.Version10

        End If


        ' The base class writes the serialized SOAP envelope into this request and reads the
        ' response from it.
        Return objRequest
    End Function


    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/CheckSoftware", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CheckSoftware(ByVal intProgrammart As Short) As Double
        ' Invoke finds the method by this name string, which must match the method carrying the
        ' SoapDocumentMethodAttribute. It maps the array entries by position onto that method's
        ' parameters, so the array order must follow the declared parameter order. results(0)
        ' holds the deserialized return value, and CType converts it to Double.
        Dim results() As Object = Me.Invoke("CheckSoftware", New Object() {intProgrammart})
        Return CType(results(0), Double)
    End Function

    '''<remarks/>
    Public Function BeginCheckSoftware(ByVal intProgrammart As Short, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Returns at once without waiting for the reply. The callback runs when the call
        ' completes, and asyncState travels with the IAsyncResult that must later be passed to
        ' EndCheckSoftware.
        Return Me.BeginInvoke("CheckSoftware", New Object() {intProgrammart}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndCheckSoftware(ByVal asyncResult As System.IAsyncResult) As Double
        ' EndInvoke blocks if the call has not finished yet. It rethrows any SOAP fault or
        ' transport exception from the call, so error handling belongs around this End call and
        ' not around the Begin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), Double)
    End Function

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/CheckPruefVersion", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CheckPruefVersion(ByVal intProgrammart As Short) As PruefVersion
        ' The reply element is deserialized into a PruefVersion. Its dblFileSize field is a Long
        ' despite its prefix.
        Dim results() As Object = Me.Invoke("CheckPruefVersion", New Object() {intProgrammart})
        Return CType(results(0), PruefVersion)
    End Function

    '''<remarks/>
    Public Function BeginCheckPruefVersion(ByVal intProgrammart As Short, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Takes the same Short argument as the synchronous CheckPruefVersion. Only the
        ' IAsyncResult returned here can be given to EndCheckPruefVersion.
        Return Me.BeginInvoke("CheckPruefVersion", New Object() {intProgrammart}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndCheckPruefVersion(ByVal asyncResult As System.IAsyncResult) As PruefVersion
        ' The cast fails with InvalidCastException if results(0) is not a PruefVersion. A missing
        ' result comes back as Nothing, and CType passes it through unchanged.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), PruefVersion)
    End Function

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/ShowLicense", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ShowLicense(ByVal strLizenzkey As String) As LizenzWebDetail
        ' Sends a single key string and receives a LizenzWebDetail, which carries the key together
        ' with its registration key, its unlock key and the license numbers.
        Dim results() As Object = Me.Invoke("ShowLicense", New Object() {strLizenzkey})
        Return CType(results(0), LizenzWebDetail)
    End Function

    '''<remarks/>
    Public Function BeginShowLicense(ByVal strLizenzkey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The argument array must match ShowLicense exactly, because both route through the same
        ' method name.
        Return Me.BeginInvoke("ShowLicense", New Object() {strLizenzkey}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndShowLicense(ByVal asyncResult As System.IAsyncResult) As LizenzWebDetail
        ' Pairs with BeginShowLicense. Calling it twice with the same IAsyncResult is not
        ' supported by the base EndInvoke.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), LizenzWebDetail)
    End Function

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/AktivateAppLicense", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AktivateAppLicense(ByVal strKunde As String, ByVal strOrt As String, ByVal strAppLizenzkey As String, ByVal strAppRegistrierkey As String) As AppLizenzWebDetail
        ' Sends the four strings in the order strKunde, strOrt, strAppLizenzkey,
        ' strAppRegistrierkey. Swapping entries in the array would put each value under another
        ' parameter's element name. The returned AppLizenzWebDetail includes strAppFreischaltkey,
        ' which DeAktivateAppLicense takes as its fifth argument.
        Dim results() As Object = Me.Invoke("AktivateAppLicense", New Object() {strKunde, strOrt, strAppLizenzkey, strAppRegistrierkey})
        Return CType(results(0), AppLizenzWebDetail)
    End Function

    '''<remarks/>
    Public Function BeginAktivateAppLicense(ByVal strKunde As String, ByVal strOrt As String, ByVal strAppLizenzkey As String, ByVal strAppRegistrierkey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Builds the same four-element array as AktivateAppLicense, so both stay in step with the
        ' attributed method's parameter list.
        Return Me.BeginInvoke("AktivateAppLicense", New Object() {strKunde, strOrt, strAppLizenzkey, strAppRegistrierkey}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndAktivateAppLicense(ByVal asyncResult As System.IAsyncResult) As AppLizenzWebDetail
        ' Returns the AppLizenzWebDetail produced by the completed call, with the same cast as the
        ' synchronous form.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), AppLizenzWebDetail)
    End Function

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/DeAktivateAppLicense", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeAktivateAppLicense(ByVal strKunde As String, ByVal strOrt As String, ByVal strAppLizenzkey As String, ByVal strAppRegistrierkey As String, ByVal strAppFreischaltkey As String) As Boolean
        ' Takes the same first four values as AktivateAppLicense, plus the unlock key. The
        ' server's answer arrives as a Boolean in results(0).
        Dim results() As Object = Me.Invoke("DeAktivateAppLicense", New Object() {strKunde, strOrt, strAppLizenzkey, strAppRegistrierkey, strAppFreischaltkey})
        Return CType(results(0), Boolean)
    End Function

    '''<remarks/>
    Public Function BeginDeAktivateAppLicense(ByVal strKunde As String, ByVal strOrt As String, ByVal strAppLizenzkey As String, ByVal strAppRegistrierkey As String, ByVal strAppFreischaltkey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Five payload arguments, followed by the callback and the state that BeginInvoke needs.
        Return Me.BeginInvoke("DeAktivateAppLicense", New Object() {strKunde, strOrt, strAppLizenzkey, strAppRegistrierkey, strAppFreischaltkey}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndDeAktivateAppLicense(ByVal asyncResult As System.IAsyncResult) As Boolean
        ' CType under Option Strict Off converts results(0) to Boolean. The conversion throws if
        ' results(0) holds a value that cannot be converted.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), Boolean)
    End Function

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/CheckAppLizenz", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CheckAppLizenz(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String) As CheckAppLizenzDetail
        ' Sends six identification strings, in the order name, location, machine ID, license key,
        ' registration key, unlock key. The same six strings, in this order, also begin the
        ' arguments of UpdateStart and AppProblemMeldung and end the arguments of
        ' UpdateServerDaten. The reply carries bolGueltig, datStichdatum and strMeldung.
        Dim results() As Object = Me.Invoke("CheckAppLizenz", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey})
        Return CType(results(0), CheckAppLizenzDetail)
    End Function

    '''<remarks/>
    Public Function BeginCheckAppLizenz(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Keeps the six-string order of CheckAppLizenz.
        Return Me.BeginInvoke("CheckAppLizenz", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndCheckAppLizenz(ByVal asyncResult As System.IAsyncResult) As CheckAppLizenzDetail
        ' Returns the CheckAppLizenzDetail of the finished asynchronous call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), CheckAppLizenzDetail)
    End Function

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/UpdateStart", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateStart(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As System.Data.DataSet) As UpdateWebServStart
        ' The DataSet is serialized by XmlSerializer into the request body after the six
        ' identification strings. The reply UpdateWebServStart carries strIntern, the same name as
        ' the first parameter of UpdateEnde.
        Dim results() As Object = Me.Invoke("UpdateStart", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten})
        Return CType(results(0), UpdateWebServStart)
    End Function

    '''<remarks/>
    Public Function BeginUpdateStart(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The DataSet is captured in the array when this call is made, so serializing it happens
        ' on the asynchronous path.
        Return Me.BeginInvoke("UpdateStart", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndUpdateStart(ByVal asyncResult As System.IAsyncResult) As UpdateWebServStart
        ' Returns the UpdateWebServStart of the completed call, including its strIntern value.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), UpdateWebServStart)
    End Function

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/UpdateEnde", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateEnde(ByVal strIntern As String, ByVal strStatus As String, ByVal strMeldung As String) As Boolean
        ' Sends three strings: strIntern, a status and a message. The Boolean result comes from
        ' results(0).
        Dim results() As Object = Me.Invoke("UpdateEnde", New Object() {strIntern, strStatus, strMeldung})
        Return CType(results(0), Boolean)
    End Function

    '''<remarks/>
    Public Function BeginUpdateEnde(ByVal strIntern As String, ByVal strStatus As String, ByVal strMeldung As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Uses the same three-string order as UpdateEnde.
        Return Me.BeginInvoke("UpdateEnde", New Object() {strIntern, strStatus, strMeldung}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndUpdateEnde(ByVal asyncResult As System.IAsyncResult) As Boolean
        ' Blocks until the reply arrives if it has not yet been received.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), Boolean)
    End Function

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/UpdateServerDaten", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateServerDaten(ByVal strIDProduktgruppe As String, ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String) As UpdateWebDetail
        ' Sends nine values. The product-group ID and the two Date values come first, followed by
        ' the six identification strings, unlike UpdateStart, where those strings lead. The reply
        ' UpdateWebDetail carries a DataSet and a message.
        Dim results() As Object = Me.Invoke("UpdateServerDaten", New Object() {strIDProduktgruppe, datStichdatum, datLetztesStichdatum, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey})
        Return CType(results(0), UpdateWebDetail)
    End Function

    '''<remarks/>
    Public Function BeginUpdateServerDaten(ByVal strIDProduktgruppe As String, ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same nine-value order as UpdateServerDaten. Dates are sent as XML dateTime values.
        Return Me.BeginInvoke("UpdateServerDaten", New Object() {strIDProduktgruppe, datStichdatum, datLetztesStichdatum, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndUpdateServerDaten(ByVal asyncResult As System.IAsyncResult) As UpdateWebDetail
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Returns the UpdateWebDetail, whose dsServerDaten is deserialized from the reply.
        Return CType(results(0), UpdateWebDetail)
    End Function

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/AppProblemMeldung", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AppProblemMeldung(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As System.Data.DataSet) As UpdateWebBegin
        ' Has the same parameter list and argument order as UpdateStart, but returns an
        ' UpdateWebBegin, which has no strIntern field.
        Dim results() As Object = Me.Invoke("AppProblemMeldung", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten})
        Return CType(results(0), UpdateWebBegin)
    End Function

    '''<remarks/>
    Public Function BeginAppProblemMeldung(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Seven payload arguments, followed by the callback and the state.
        Return Me.BeginInvoke("AppProblemMeldung", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndAppProblemMeldung(ByVal asyncResult As System.IAsyncResult) As UpdateWebBegin
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Returns the UpdateWebBegin of the finished call. Any fault from the call is rethrown by
        ' EndInvoke before this line.
        Return CType(results(0), UpdateWebBegin)
    End Function
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class PruefVersion

    '''<remarks/>
    Public strMeldung As String

    '''<remarks/>
    Public strVersion As String

    '''<remarks/>
    Public strPfad As String

    '''<remarks/>
    Public dblFileSize As Long
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class UpdateWebBegin

    '''<remarks/>
    Public bolInOrdnung As Boolean

    '''<remarks/>
    Public strMeldung As String
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class UpdateWebDetail

    '''<remarks/>
    Public dsServerDaten As System.Data.DataSet

    '''<remarks/>
    Public strMeldung As String
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class UpdateWebServStart

    '''<remarks/>
    Public bolInOrdnung As Boolean

    '''<remarks/>
    Public strMeldung As String

    '''<remarks/>
    Public strIntern As String
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class CheckAppLizenzDetail

    '''<remarks/>
    Public datStichdatum As Date

    '''<remarks/>
    Public bolGueltig As Boolean

    '''<remarks/>
    Public strMeldung As String
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class AppLizenzWebDetail

    '''<remarks/>
    Public intAppLizenznummer As Long

    '''<remarks/>
    Public strKunde As String

    '''<remarks/>
    Public strOrt As String

    '''<remarks/>
    Public strAppLizenzkey As String

    '''<remarks/>
    Public strAppRegistrierkey As String

    '''<remarks/>
    Public strAppFreischaltkey As String

    '''<remarks/>
    Public intApplicationnummer As Long

    '''<remarks/>
    Public intLizenzart As Long

    '''<remarks/>
    Public strMeldung As String
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class LizenzWebDetail

    '''<remarks/>
    Public intLizenznummer As Long

    '''<remarks/>
    Public strKunde As String

    '''<remarks/>
    Public strOrt As String

    '''<remarks/>
    Public strLizenzkey As String

    '''<remarks/>
    Public strRegistrierkey As String

    '''<remarks/>
    Public strFreischaltkey As String

    '''<remarks/>
    Public strLizenzkeyZusatz As String

    '''<remarks/>
    Public strIDLizenztyp As String

    '''<remarks/>
    Public intLizenzart As Long

    '''<remarks/>
    Public intIDProduktgruppe As Long

    '''<remarks/>
    Public strMeldung As String
End Class
