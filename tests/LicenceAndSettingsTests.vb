Imports System.Reflection
Imports QuadeRex

''' <summary>
''' Licence form checks, registration key, stored licence at start, proxy settings in Settings.xml,
''' detail compare of the online update. Settings.xml is the program's own file: kept and put back.
''' </summary>
<Collection("Settings.xml")>
Public Class LicenceAndSettingsTests
    Implements IDisposable

    ' a value of the key form only (never a licence)
    Private ReadOnly strFormMuster As String = String.Join("-", Enumerable.Repeat("ABCDE", 5))
    ''' <summary>
    ''' Resolved once so that backup and restore work on the same file.
    ''' </summary>
    Private ReadOnly strSettingsFile As String = GetSettingsFile()
    ''' <summary>
    ''' Nothing when no file existed; Dispose then deletes any file a test wrote.
    ''' </summary>
    Private ReadOnly bytSettingsAlt As Byte()

    Public Sub New()
        ' A new instance is created for each test, so the backup is taken again before every one.
        If File.Exists(strSettingsFile) Then bytSettingsAlt = File.ReadAllBytes(strSettingsFile)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If bytSettingsAlt IsNot Nothing Then
            File.WriteAllBytes(strSettingsFile, bytSettingsAlt)
        ElseIf File.Exists(strSettingsFile) Then
            File.Delete(strSettingsFile)
        End If
    End Sub

    <Theory>
    <InlineData("ABCDE-12345")>
    <InlineData("ABCDE-12345-ABCDE-12345-ABCD!")>
    Public Sub AssistentNimmtSchluesselFalscherLaengeOderFormNichtAn(ByVal strEingabe As String)
        ' A rejected input leaves the second tab's key field empty.
        Assert.Equal("", ManuelleAktivierungMit(strEingabe))
        ' the same check takes a value of the right form
        Assert.Equal(strFormMuster, ManuelleAktivierungMit(strFormMuster))
    End Sub

    Private Function ManuelleAktivierungMit(ByVal strEingabe As String) As String
        ' The handler is called directly through reflection without showing the form; the second
        ' tab's key field is returned, which the handler fills only when it accepts the input.
        Using frm As New frmLizenzAssistent
            frm.aktLizenzPur = New clsLizenzPur("", "", "", "", "")
            frm.txtTab1Lizenzkey.Text = strEingabe
            GetType(frmLizenzAssistent).GetMethod("butTab1ManuelleAktivierung_Click", BindingFlags.NonPublic Or BindingFlags.Instance) _
                .Invoke(frm, New Object() {frm, EventArgs.Empty})
            Return frm.txtTab2Lizenzkey.Text
        End Using
    End Function

    <Fact>
    Public Sub RegistrierkeyHaengtAnNameOrtUndRechner()
        Dim strKey As String = MakeAppRegistrierkey("Muster Bau GmbH", "Wien", strFormMuster).strKey
        ' A registration key is 35 characters long.
        Assert.Equal(35, strKey.Length)
        Assert.NotEqual(strKey, MakeAppRegistrierkey("Muster Bau AG", "Wien", strFormMuster).strKey)
        Assert.NotEqual(strKey, MakeAppRegistrierkey("Muster Bau GmbH", "Graz", strFormMuster).strKey)
        ' Decrypting the key and reading its detail gives back the number GetMachineID returns,
        ' which is numeric.
        Assert.Equal(CLng(GetMachineID()), GetAppRegistrierkeyDetail(GetKeyDecrypted2(strKey)).intHDNrGesamt)
        ' the key of another customer or machine does not fit this one's data
        Dim objDetail As AppLizenzDetail = GetAppLizenzGesamtDetail("Muster Bau AG", "Wien", strFormMuster, strKey, strKey)
        Assert.False(objDetail.bolGueltig)
        Assert.Contains("passt nicht", objDetail.strMeldung)
        ' An empty customer name gives a message instead of a key.
        Assert.Equal("Bitte tragen Sie Kundenname und Ort ein!", MakeAppRegistrierkey("", "Wien", strFormMuster).strMeldung)
    End Sub

    <Fact>
    Public Sub GespeicherteUngepruefteLizenzBleibtNachMakeStartUngueltig()
        Dim objSettings As New Settings
        objSettings.PruefLic.Kunde = "Muster Bau GmbH"
        objSettings.PruefLic.Ort = "Wien"
        objSettings.PruefLic.Lizenzkey = strFormMuster
        objSettings.PruefLic.Registrierkey = MakeAppRegistrierkey("Muster Bau GmbH", "Wien", strFormMuster).strKey
        ' Six groups of the key form only, not a release key that fits, so the stored licence must
        ' stay invalid.
        objSettings.PruefLic.Freischaltkey = String.Join("-", Enumerable.Repeat("ABCDE", 6))
        ' The folder is created first so that saving also works where it does not exist yet.
        Directory.CreateDirectory(Path.GetDirectoryName(strSettingsFile))
        Call New SettingsManager().Save(objSettings, strSettingsFile)

        Directory.CreateDirectory(strSYSDBUserPfad)
        If Not File.Exists(strSYSDBPfad & "\RENBEDORPruef.fgd") Then MakeExtractDB("RENBEDORPruef", strSYSDBPfad, "RENBEDORPruef.fgd")
        ' Both databases are extracted only when missing, so files already there are left as they
        ' are.
        If Not File.Exists(strSYSDBUserPfad & "\RENBEDORPruefUser.fgd") Then MakeExtractDB("RENBEDORPruefUser", strSYSDBUserPfad, "RENBEDORPruefUser.fgd")
        ' Set to True first, so a False afterwards shows that MakeStart itself cleared it.
        bolSYSAppLizenzGueltig = True
        MakeStart()

        Assert.False(bolSYSAppLizenzGueltig)
        Assert.Equal("Muster Bau GmbH", strSYSAppKunde)
        ' The stored licence is still loaded: the customer is taken over and one licence row is
        ' listed.
        Assert.Equal(1, dtAppLizenzen.Rows.Count)
    End Sub

    <Fact>
    Public Sub ProxyAusSettingsXmlInDieGlobalen()
        ' Starting from the settings in force keeps the other sections; only the proxy part is
        ' changed.
        Dim objSettings As Settings = SettingsLaden()
        objSettings.PROXYParameter.ProxyServer = "127.0.0.1:3128"
        objSettings.PROXYParameter.ProxyUser = "pruef"
        objSettings.PROXYParameter.ProxyPassword = "geheim"
        objSettings.PROXYParameter.ProxyDomain = "BUERO"
        objSettings.PROXYParameter.ProxyAuthType = 3
        Directory.CreateDirectory(Path.GetDirectoryName(strSettingsFile))
        Call New SettingsManager().Save(objSettings, strSettingsFile)

        ProxyDatenlesen()

        Assert.Equal("127.0.0.1:3128", strSYSProxyServer)
        Assert.Equal("pruef", strSYSProxyUser)
        Assert.Equal("geheim", strSYSProxyPassword)
        Assert.Equal("BUERO", strSYSProxyDomain)
        Assert.Equal(3S, strSYSProxyAuthType)
        ' ProxyDatenlesen also fills row 0 of dtProxy, not just the globals.
        Assert.Equal("127.0.0.1:3128", dtProxy.Rows(0)("ProxyServer"))
    End Sub

    <Fact>
    Public Sub DetailabgleichKennzeichnetGeaendertNeuUndGeloescht()
        ' Only the client table gets the four Boolean flag columns the compare writes into.
        Dim dsServer As DataSet = PruefbuchSet(False)
        Dim dsClient As DataSet = PruefbuchSet(True)
        ' A differs in its title, B is the same on both sides, C exists only on the server and D
        ' only on the client.
        dsServer.Tables(0).Rows.Add("A", "Buch A neu")
        dsServer.Tables(0).Rows.Add("B", "Buch B")
        dsServer.Tables(0).Rows.Add("C", "Buch C")
        dsClient.Tables(0).Rows.Add("A", "Buch A")
        dsClient.Tables(0).Rows.Add("B", "Buch B")
        dsClient.Tables(0).Rows.Add("D", "Buch D")
        Dim bolAenderungen As Boolean = False

        ' The first call updates and marks changed and new rows, the second marks client rows
        ' missing on the server as deleted; either one sets bolAenderungen by reference.
        MakeDetailVergleichOhneDatei(dsServer, dsClient, bolAenderungen, "staPruefbuch", "IDPruefbuch", Now)
        MakeDetailVergleichDelete(dsServer, dsClient, bolAenderungen, "staPruefbuch", "IDPruefbuch")

        Dim tbl As DataTable = dsClient.Tables(0)
        Assert.True(bolAenderungen)
        Assert.Equal("Buch A neu", tbl.Select("IDPruefbuch = 'A'")(0)("Bezeichnung"))
        Assert.True(tbl.Select("IDPruefbuch = 'A'")(0)("upAenderung"))
        ' No row B has upAenderung set, so an unchanged row is not marked.
        Assert.Equal(0, tbl.Select("IDPruefbuch = 'B' AND upAenderung = True").Length)
        Assert.True(tbl.Select("IDPruefbuch = 'C'")(0)("upNeu"))
        Assert.True(tbl.Select("IDPruefbuch = 'D'")(0)("upDelete"))
    End Sub

    ''' <summary>
    ''' Both sides use the same table name and key column, which the compare calls name explicitly.
    ''' </summary>
    Private Function PruefbuchSet(ByVal bolClient As Boolean) As DataSet
        Dim ds As New DataSet
        Dim tbl As DataTable = ds.Tables.Add("staPruefbuch")
        tbl.Columns.Add("IDPruefbuch", GetType(String))
        tbl.Columns.Add("Bezeichnung", GetType(String))
        If bolClient Then
            For Each strFlag As String In New String() {"upAenderung", "upNeu", "upDownload", "upDelete"}
                tbl.Columns.Add(strFlag, GetType(Boolean))
            Next
        End If
        Return ds
    End Function

End Class
