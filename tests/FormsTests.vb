Imports System.Reflection
Imports QuadeRex

''' <summary>
''' The added forms doing their jobs: proxy settings, Prüfbuch view, rights test, connection test,
''' info and manual activation. Settings.xml and the globals they touch are put back afterwards.
''' </summary>
<Collection("Settings.xml")>
Public Class FormsTests
    Implements IDisposable

    ''' <summary>
    ''' The path is resolved once and shared by the constructor and Dispose, so the bytes read
    ''' before a test go back to the same file afterwards.
    ''' </summary>
    Private ReadOnly strSettingsFile As String = GetSettingsFile()
    ''' <summary>
    ''' Stays Nothing when no Settings.xml existed before the test; Dispose takes that as the cue to
    ''' delete whatever file the test wrote.
    ''' </summary>
    Private ReadOnly bytSettingsAlt As Byte()
    ''' <summary>
    ''' Index 0 is the database folder and index 1 the read connection string; PruefbuecherAnlegen
    ''' also uses index 0 as the text to replace inside connection strings.
    ''' </summary>
    Private ReadOnly strDBAlt() As String = {strSYSDBPfad, strConnectionRead}
    ''' <summary>
    ''' Order is customer, place, licence key, machine id; Dispose writes them back by the same
    ''' indices.
    ''' </summary>
    Private ReadOnly strLizenzAlt() As String = {strSYSAppKunde, strSYSAppOrt, strSYSAppLizenzkey, strSYSMachineID}
    ''' <summary>
    ''' Nothing when the variable was unset; passing Nothing back in Dispose removes the variable
    ''' again instead of leaving a test URL behind.
    ''' </summary>
    Private ReadOnly strUrlAlt As String = Environment.GetEnvironmentVariable("RENBEDOR_SERVICE_URL")
    ''' <summary>
    ''' Kept by reference so Dispose can tell whether a test put a different main window in place.
    ''' </summary>
    Private ReadOnly frmHauptAlt As frmHaupt = aktfrmHaupt
    ''' <summary>
    ''' A fresh folder name for each test instance, from a GUID in "N" format (32 hex digits, no
    ''' dashes), keeps extracted databases of different tests apart; it is only created by the tests
    ''' that need it.
    ''' </summary>
    Private ReadOnly strOrdner As String = Path.Combine(Path.GetTempPath(), "QuadeRexForms" & Guid.NewGuid.ToString("N"))

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the Settings.xml backup here is taken again
    ''' before every test method of this class.
    ''' </summary>
    Public Sub New()
        If File.Exists(strSettingsFile) Then bytSettingsAlt = File.ReadAllBytes(strSettingsFile)
    End Sub

    ''' <summary>
    ''' Settings.xml is restored before ProxyDatenlesen runs, so the proxy globals are reloaded from
    ''' the restored file rather than from what a test saved.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If bytSettingsAlt IsNot Nothing Then
            File.WriteAllBytes(strSettingsFile, bytSettingsAlt)
        ElseIf File.Exists(strSettingsFile) Then
            File.Delete(strSettingsFile)
        End If
        ProxyDatenlesen()
        strSYSDBPfad = strDBAlt(0) : strConnectionRead = strDBAlt(1)
        strSYSAppKunde = strLizenzAlt(0) : strSYSAppOrt = strLizenzAlt(1) : strSYSAppLizenzkey = strLizenzAlt(2) : strSYSMachineID = strLizenzAlt(3)
        Environment.SetEnvironmentVariable("RENBEDOR_SERVICE_URL", strUrlAlt)
        ' Only a main window a test created is disposed; the one captured at construction is put
        ' back untouched.
        If aktfrmHaupt IsNot frmHauptAlt Then aktfrmHaupt.Dispose() : aktfrmHaupt = frmHauptAlt
        ' The recursive delete also removes the extracted database and any file the rights test
        ' wrote.
        If Directory.Exists(strOrdner) Then Directory.Delete(strOrdner, True)
    End Sub

    ' as frmHaupt.GetFormByName makes the forms its ribbon opens by name
    Private Shared Function FormByName(ByVal strName As String) As Form
        ' The type is looked up by "QuadeRex." plus the name with throwOnError and ignoreCase set,
        ' so a misspelt name throws instead of returning Nothing; the form needs a parameterless
        ' constructor.
        Return CType(Activator.CreateInstance(GetType(frmHaupt).Assembly.GetType("QuadeRex." & strName, True, True)), Form)
    End Function

    Private Shared Sub CallPrivate(ByVal objForm As Object, ByVal strName As String)
        ' Only non-public instance methods without parameters can be called this way, as Invoke
        ' gets Nothing for its argument list.
        objForm.GetType().GetMethod(strName, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(objForm, Nothing)
    End Sub

    <Fact>
    Public Sub ProxyFormularSpeichertWasProxyDatenlesenLiest()
        Using frm As frmOPTKonfiguration = CType(FormByName("frmOPTKonfiguration"), frmOPTKonfiguration)
            frm.Show()
            frm.txtProxyServer.Text = "proxy.firma.local:3128"
            frm.txtProxyUser.Text = "mustermann"
            frm.txtProxyPassword.Text = "Kennwort 1"
            frm.txtProxyDomain.Text = "FIRMA"
            ' Stored as a Short so that it compares with the 3S asserted after reading back.
            frm.cmbProxyAuthType.Value = CShort(3)
            frm.butSpeichern.PerformClick()
            ' saving puts the values in force at once
            Assert.Equal("proxy.firma.local:3128", strSYSProxyServer)
        End Using

        ' Clearing every proxy global first means the asserts below can only pass if
        ' ProxyDatenlesen really reread them from Settings.xml, not because the save had already
        ' set them.
        strSYSProxyServer = "" : strSYSProxyUser = "" : strSYSProxyPassword = "" : strSYSProxyDomain = "" : strSYSProxyAuthType = 0
        ProxyDatenlesen()
        Assert.Equal("proxy.firma.local:3128", strSYSProxyServer)
        Assert.Equal("mustermann", strSYSProxyUser)
        Assert.Equal("Kennwort 1", strSYSProxyPassword)
        Assert.Equal("FIRMA", strSYSProxyDomain)
        Assert.Equal(3S, strSYSProxyAuthType)

        ' the form opens again with what was saved; Abbrechen keeps it
        Using frm As New frmOPTKonfiguration
            frm.Show()
            Assert.Equal("FIRMA", frm.txtProxyDomain.Text)
            Assert.Equal(3S, CShort(frm.cmbProxyAuthType.Value))
            ' The server is blanked and then cancelled; the reread below still finding the saved
            ' server shows nothing was written.
            frm.txtProxyServer.Text = ""
            frm.butAbbrechen.PerformClick()
        End Using
        ProxyDatenlesen()
        Assert.Equal("proxy.firma.local:3128", strSYSProxyServer)
    End Sub

    ''' <summary>
    ''' Extracts an empty database into the temporary folder and adds two books and three detail
    ''' rows; D1 and D2 belong to PB1 and are inserted out of LG order so the view's sorting can be
    ''' checked.
    ''' </summary>
    Private Sub PruefbuecherAnlegen()
        strSYSDBPfad = strOrdner
        ' Redirects by replacing the old folder text inside the connection string, which needs
        ' strDBAlt(1) to contain strDBAlt(0) verbatim.
        strConnectionRead = strDBAlt(1).Replace(strDBAlt(0), strOrdner)
        MakeExtractDB("RENBEDORPruef", strOrdner, "RENBEDORPruef.fgd")

        Dim tConnection As Type = GetType(frmHaupt).Assembly.GetType("System.Data.OleDb.OleDbConnection")
        ' The write connection string is redirected in the same way, so the inserts land in the
        ' temporary copy the forms will read.
        Dim cn As IDbConnection = CType(Activator.CreateInstance(tConnection, strConnectionWrite.Replace(strDBAlt(0), strOrdner)), IDbConnection)
        cn.Open()
        ' Each entry holds the SQL text at index 0, followed by the values for its ? placeholders
        ' in order.
        Dim zeilen()() As Object = {
            New Object() {"INSERT INTO staPruefbuch (IDPruefbuch, Bezeichnung, GueltigAb) VALUES (?, ?, ?)", "PB1", "Prüfbuch Tiefbau", New DateTime(2024, 1, 1)},
            New Object() {"INSERT INTO staPruefbuch (IDPruefbuch, Bezeichnung, GueltigAb) VALUES (?, ?, ?)", "PB2", "Prüfbuch Hochbau", New DateTime(2023, 1, 1)},
            New Object() {"INSERT INTO staPruefbuchDaten (IDPruefbuchDaten, IDPruefbuch, LG, ULG, Pos, Pruefgut) VALUES (?, ?, ?, ?, ?, ?)", "D2", "PB1", "02", "01", "01", "Asphalt"},
            New Object() {"INSERT INTO staPruefbuchDaten (IDPruefbuchDaten, IDPruefbuch, LG, ULG, Pos, Pruefgut) VALUES (?, ?, ?, ?, ?, ?)", "D1", "PB1", "01", "03", "02", "Beton"},
            New Object() {"INSERT INTO staPruefbuchDaten (IDPruefbuchDaten, IDPruefbuch, LG, ULG, Pos, Pruefgut) VALUES (?, ?, ?, ?, ?, ?)", "D3", "PB2", "01", "01", "01", "Ziegel"}}
        For Each zeile In zeilen
            Dim cmd As IDbCommand = cn.CreateCommand()
            cmd.CommandText = CStr(zeile(0))
            ' OleDb parameters are positional: they are added from index 1 on, left to right,
            ' matching the ? placeholders without names.
            For i As Integer = 1 To zeile.Length - 1
                Dim p As IDbDataParameter = cmd.CreateParameter()
                p.Value = zeile(i)
                cmd.Parameters.Add(p)
            Next
            cmd.ExecuteNonQuery()
        Next
        cn.Close()
    End Sub

    ' opens the book as the list does and waits for the form's first timer tick to load it
    Private Function PruefbuchOeffnen(ByVal strID As String, ByVal strTitel As String) As frmPruefbuchEingabe
        ' The list is disposed straight after openPruefbuch; the book editor it opened is a
        ' separate form and is found again through OpenForms.
        Using frmListe As New frmPruefbuchListe
            GetType(frmPruefbuchListe).GetMethod("openPruefbuch", BindingFlags.Instance Or BindingFlags.NonPublic) _
                .Invoke(frmListe, New Object() {strID, strTitel})
        End Using
        ' Single throws when none or more than one editor is open, so an editor left over from
        ' another test makes this fail.
        Dim frm As frmPruefbuchEingabe = Application.OpenForms.OfType(Of frmPruefbuchEingabe)().Single()
        Dim datEnde As Date = Now.AddSeconds(10)
        ' An empty title means the timer tick has not loaded the book yet; DoEvents lets that tick
        ' run on this thread, for at most 10 seconds, after which the form is returned anyway and
        ' the asserts report.
        Do While frm.txtBezeichnung.Text = "" AndAlso Now < datEnde
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return frm
    End Function

    <Fact>
    Public Sub PruefbuchansichtAusDerListeZeigtDieZeilenDesBuchs()
        PruefbuecherAnlegen()
        Using frm As frmPruefbuchEingabe = PruefbuchOeffnen("PB1", "Prüfbuch Tiefbau")
            Assert.Equal("PB1", frm.aktSTRIDPruefbuch)
            Assert.Equal("Prüfbuch Tiefbau", frm.txtBezeichnung.Text)
            Assert.Equal(New DateTime(2024, 1, 1).ToShortDateString, frm.lblGueltigAb.Text)
            ' only this book's rows, in the order of LG, ULG and Pos
            Dim ids = frm.dgPruefbuchDaten.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow).Select(Function(r) r.Cells("IDPruefbuchDaten").Value.ToString).ToArray
            Assert.Equal(New String() {"D1", "D2"}, ids)
            Assert.Equal("Datensätze: 2", frm.lblDatensaetze.Text)
            ' the view is read-only
            Assert.False(frm.dgPruefbuchDaten.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True)

            ' a row opens in the row view, which reads it from the book's data set
            Dim strGelesen As String = ""
            Using t As New Timer With {.Interval = 200}
                ' The handler stops the timer, copies the row view's Prüfgut text and closes it;
                ' if no row view appears, strGelesen stays empty and the assert fails.
                AddHandler t.Tick, Sub()
                                       ' ToArray copies OpenForms first, because closing a form
                                       ' removes it from the collection being enumerated.
                                       For Each d In Application.OpenForms.OfType(Of frmPruefbuchDatenEingabe)().ToArray
                                           t.Stop() : strGelesen = d.txtPruefgut.Text : d.Close()
                                       Next
                                   End Sub
                t.Start()
                GetType(frmPruefbuchEingabe).GetMethod("openPruefbuchDaten", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, New Object() {"D1"})
            End Using
            Assert.Equal("Beton", strGelesen)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PruefbuchDruckNimmtNurDieZeilenDieDerFilterDurchlaesst()
        PruefbuecherAnlegen()
        ' Dispose disposes this window afterwards, since it is not the one captured at
        ' construction.
        aktfrmHaupt = New frmHaupt
        Using frm As frmPruefbuchEingabe = PruefbuchOeffnen("PB1", "Prüfbuch Tiefbau")
            ' "Asph" typed into the filter row's Prüfgut cell
            frm.butFilter.Checked = True
            ' The filter cell is written on the DataGridView the grid is drawn in; row 0 is its
            ' filter row.
            Dim dgv As DataGridView = frm.dgPruefbuchDaten.Controls.OfType(Of DataGridView)().Single()
            ' "Asph" matches only D2's "Asphalt", leaving one of PB1's two rows.
            dgv.Rows(0).Cells(dgv.Columns.Cast(Of DataGridViewColumn).Single(Function(c) c.HeaderText = "Prüfgut").Index).Value = "Asph"
            Dim datEnde As Date = Now.AddSeconds(5)
            ' Waits up to 5 seconds for the count label to follow the filter.
            Do While frm.lblDatensaetze.Text <> "Datensätze: 1" AndAlso Now < datEnde
                Application.DoEvents()
            Loop
            Assert.Equal("Datensätze: 1", frm.lblDatensaetze.Text)
            GetType(frmPruefbuchEingabe).GetMethod("makePrint", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, Nothing)
            Using frmP As frmPrint = Application.OpenForms.OfType(Of frmPrint)().Single()
                ' The report's record set is a DataView; with the filter in force it holds only
                ' D2, whose Gesamtnummer joins LG, ULG and Pos with spaces: "02 01 01".
                Dim dv As DataView = CType(frmP.aktC1Report.DataSource.Recordset, DataView)
                Assert.Equal(1, dv.Count)
                Assert.Equal("D2", dv(0)("IDPruefbuchDaten"))
                Assert.Equal("02 01 01", dv(0)("Gesamtnummer"))
                ' The label is "Prüfbuch " plus the title passed to PruefbuchOeffnen, hence the
                ' word twice.
                Assert.Equal("Prüfbuch Prüfbuch Tiefbau", frmP.aktC1Report.Fields("lblPrüfbuch").Text)
                frmP.Close()
            End Using
            ' the book's own rows stay as they were
            Assert.Equal(2, frm.dgPruefbuchDaten.Rows.Count)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub RechteTestZeigtDieRechteVonDatenordnerUndDatenfile()
        ' The form checks the folder in strSYSDBPfad, which exists here but is still empty.
        strSYSDBPfad = strOrdner
        Directory.CreateDirectory(strOrdner)
        Using frm As frmDBPfadACLTesten = CType(FormByName("frmDBPfadACLTesten"), frmDBPfadACLTesten)
            frm.Show()
            Assert.Equal(strOrdner, frm.lblOrdner.Text)
            Assert.Equal("Ja", frm.lblOrdnerLesen.Text)
            Assert.Equal("Ja", frm.lblOrdnerSchreiben.Text)
            ' no data file yet: no rights on it, so the program can't work
            Assert.Equal("Nein", frm.lblDateiLesen.Text)
            Assert.Equal("Nein", frm.lblDateiSchreiben.Text)
            Assert.Contains("nicht verwendet werden", frm.lblErgebnis.Text)
        End Using

        ' An empty file is enough: only the rights on a file of that name are checked, not its
        ' content.
        File.WriteAllText(Path.Combine(strOrdner, "RENBEDORPruef.fgd"), "")
        ' A new form is shown so the checks run again with the file in place.
        Using frm As New frmDBPfadACLTesten
            frm.Show()
            Assert.Equal("Ja", frm.lblDateiLesen.Text)
            Assert.Equal("Ja", frm.lblDateiSchreiben.Text)
            Assert.Contains("sind vorhanden", frm.lblErgebnis.Text)
        End Using
    End Sub

    <Fact>
    Public Sub VerbindungstestMeldetObDerServiceAntwortet()
        ' A local URL is set only when none was given; the first assert needs a service answering
        ' at whichever URL is in force.
        If String.IsNullOrEmpty(strUrlAlt) Then Environment.SetEnvironmentVariable("RENBEDOR_SERVICE_URL", "http://127.0.0.1:8765/RENBEDORPruef.asmx")
        Using frm As frmQuadeRexTesten = CType(FormByName("frmQuadeRexTesten"), frmQuadeRexTesten)
            ' opening the form runs the test
            frm.Show()
            Dim datEnde As Date = Now.AddSeconds(20)
            ' The label shows "Bitte warten" while the test runs; it is polled for up to 20
            ' seconds.
            Do While frm.lblNachrichten.Text.Contains("Bitte warten") AndAlso Now < datEnde
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            Assert.Contains("erfolgreich hergestellt", frm.lblNachrichten.Text)

            ' nothing listens on this port
            Environment.SetEnvironmentVariable("RENBEDOR_SERVICE_URL", "http://127.0.0.1:9/RENBEDORPruef.asmx")
            ' The assert follows with no wait, so the button's test has to be finished when
            ' PerformClick returns.
            frm.butTesten.PerformClick()
            Assert.Contains("konnte nicht hergestellt werden", frm.lblNachrichten.Text)
        End Using
    End Sub

    <Fact>
    Public Sub InfoZeigtLizenznehmerUndSchluesselNurMaskiert()
        ' The machine id is cleared; the label is then expected to show what GetMachineID
        ' computes.
        strSYSAppKunde = "Muster Bau GmbH" : strSYSAppOrt = "Wien" : strSYSMachineID = ""
        ' a value of the key form only (never a licence)
        strSYSAppLizenzkey = String.Join("-", Enumerable.Repeat("ABCDE", 5))
        Using frm As frmInfo = CType(FormByName("frmInfo"), frmInfo)
            frm.Show()
            Assert.Equal(strSYSQuadeRexVersion, frm.lblVersion.Text)
            Assert.Equal("Muster Bau GmbH", frm.lblKunde.Text)
            Assert.Equal("Wien", frm.lblOrt.Text)
            Assert.Equal("ABCDE-*****-*****-*****-ABCDE", frm.lblLizenzkey.Text)
            Assert.Equal(GetMachineID(), frm.lblMachineID.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ManuelleAktivierungZeigtDieDatenUndLegtSieInDieZwischenablage()
        ' Lines end in CRLF; the text box and the clipboard must both return it unchanged.
        Dim strDaten As String = "Registrierungsdaten Einzelbezug" & vbCrLf & "Kundenname: Muster Bau GmbH" & vbCrLf
        Using frm As New frmInfoManuell
            frm.strAktivierungsdaten = strDaten
            frm.Show()
            Assert.Equal(strDaten, frm.txtAktivierungsdaten.Text)
            Assert.True(frm.txtAktivierungsdaten.ReadOnly)
            frm.butZwischenablage.PerformClick()
            Assert.Equal(strDaten, Clipboard.GetText())
        End Using
    End Sub

End Class
