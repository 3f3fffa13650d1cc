Imports System.Reflection
Imports QuadeRex
Imports Infragistics.Win.UltraWinToolbars

''' <summary>
''' Projects from behind the licence check: the wizard turns the test ONLV file (Daten/ProjektTest.onlv,
''' checked against Daten/ProjektTest.xsd, the schema of the Prüfbuch written here the way the online
''' update writes it) into a project; the project list and the editor act on it through their own
''' handlers. Databases are extracted into a test folder, the connection globals point there.
''' </summary>
Public Class ProjektTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder, because xUnit builds a new instance per test. The
    ''' folder is removed recursively in Dispose.
    ''' </summary>
    Private ReadOnly strOrdner As String = Path.Combine(Path.GetTempPath(), "QuadeRexProjekt" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' These globals are captured before New overwrites them, since field initialisers run ahead of
    ''' the constructor body. New and Dispose address them by index: 0 and 1 are the two database
    ''' folders, and 2 to 5 are the connection strings that contain them.
    ''' </summary>
    Private ReadOnly strAlt() As String = {strSYSDBPfad, strSYSDBUserPfad, strConnectionRead, strConnectionWrite, strConnectionUserRead, strConnectionUserWrite}
    ''' <summary>
    ''' The main window in place before the test, which Dispose puts back.
    ''' </summary>
    Private ReadOnly frmHauptAlt As frmHaupt = aktfrmHaupt
    Private Shared ReadOnly strDaten As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Daten")
    ''' <summary>
    ''' Shared, so the test ONLV file is read once. Tests compare the project's stored ONLV text
    ''' against it and derive broken variants from it with Replace.
    ''' </summary>
    Private Shared ReadOnly strONLV As String = File.ReadAllText(Path.Combine(strDaten, "ProjektTest.onlv"))

    Public Sub New()
        strSYSDBPfad = strOrdner & "\common"
        strSYSDBUserPfad = strOrdner & "\user"
        ' Each connection string is derived by swapping the old folder for the test folder. This
        ' only redirects it if the old string contains that folder path literally.
        strConnectionRead = strAlt(2).Replace(strAlt(0), strSYSDBPfad)
        strConnectionWrite = strAlt(3).Replace(strAlt(0), strSYSDBPfad)
        strConnectionUserRead = strAlt(4).Replace(strAlt(1), strSYSDBUserPfad)
        strConnectionUserWrite = strAlt(5).Replace(strAlt(1), strSYSDBUserPfad)
        ' The databases are extracted first. The two book versions are then written through the
        ' update routine, and MakeStart and the new main window come after both.
        MakeExtractDB("RENBEDORPruef", strSYSDBPfad, "RENBEDORPruef.fgd")
        MakeExtractDB("RENBEDORPruefUser", strSYSDBUserPfad, "RENBEDORPruefUser.fgd")
        ' Two versions of one book; rows are LG|ULG|Pos|FPos|Zeile|Prüfgut. Position 04 C is not in the LV.
        PruefbuchSchreiben("PB1", New DateTime(2024, 1, 1), "5||||1|Fenster allgemein", "5|12|3||2|Fensterflügel gangbar", "5|12|4|A|3|Beschlag Drehkipp", "5|12|4|C|4|Beschlag Kipp")
        ' PB2 is a later version of the same book with a single row. Tests that switch to it
        ' expect exactly "05|12|03||Flügel neu geprüft".
        PruefbuchSchreiben("PB2", New DateTime(2025, 1, 1), "5|12|3||1|Flügel neu geprüft")
        MakeStart()
        aktfrmHaupt = New frmHaupt
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms are copied with ToList before disposing, because disposing removes them from
        ' OpenForms during the loop. Main windows are skipped here, and the current one is
        ' disposed next.
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) Not TypeOf f Is frmHaupt).ToList()
            frm.Dispose()
        Next
        aktfrmHaupt.Dispose()
        aktfrmHaupt = frmHauptAlt
        strSYSDBPfad = strAlt(0) : strSYSDBUserPfad = strAlt(1)
        strConnectionRead = strAlt(2) : strConnectionWrite = strAlt(3)
        strConnectionUserRead = strAlt(4) : strConnectionUserWrite = strAlt(5)
        Directory.Delete(strOrdner, True)
    End Sub

    ''' <summary>
    ''' Builds a DataSet shaped like the online update's, with the book in staPruefbuch and its rows
    ''' in staPruefbuchDaten. Each entry in strZeilen is "LG|ULG|Pos|FPos|Zeile|Prüfgut", and every
    ''' row and the header are flagged as changed and new. The header holds the XSD as Base64 and
    ''' the namespace that the wizard matches files against.
    ''' </summary>
    Private Shared Sub PruefbuchSchreiben(ByVal strID As String, ByVal datAb As DateTime, ParamArray strZeilen() As String)
        Dim ds As New DataSet
        Dim tbl As DataTable = ds.Tables.Add("staPruefbuch")
        For Each strSpalte In {"IDPruefbuch", "AppLizenznummer", "Bezeichnung", "LBVIVersion", "ONLVSchema", "ONLVSchemaNamespaceUri", "AenderungVon"} : tbl.Columns.Add(strSpalte) : Next
        For Each strSpalte In {"GueltigAb", "GueltigBis", "Aenderung"} : tbl.Columns.Add(strSpalte, GetType(DateTime)) : Next
        tbl.Columns.Add("nAktiv", GetType(Integer))
        Dim tblDaten As DataTable = ds.Tables.Add("staPruefbuchDaten")
        For Each strSpalte In {"IDPruefbuchDaten", "IDPruefbuch", "LG", "ULG", "Pos", "FPos", "Zeile", "Pruefgut", "Pruefart", "LGULFPos", "Kurzbeschreibung", "Beschreibung", "Haeufigkeit",
                               "Veranlassung", "Durchführung", "Kostentragung", "Grundlagen", "Hilfsmittel", "Dokumentation", "Bemerkung", "Aenderung", "AenderungVon"}
            tblDaten.Columns.Add(strSpalte)
        Next
        For Each tblUp In {tbl, tblDaten}
            For Each strSpalte In {"upAenderung", "upNeu", "upDownload", "upDelete"} : tblUp.Columns.Add(strSpalte, GetType(Boolean)) : Next
        Next
        ' The values follow the column order: the seven text columns, then GueltigAb, GueltigBis
        ' left empty and Aenderung, then nAktiv 0. Last come the four up flags True, True, False,
        ' False.
        tbl.Rows.Add(strID, "7", "Prüfbuch Fenster", "4", LoadTextToBase64(File.ReadAllText(Path.Combine(strDaten, "ProjektTest.xsd"))), "urn:quaderex:test:onlv", "Server", datAb, DBNull.Value, Now, 0, True, True, False, False)
        For Each strZeile In strZeilen
            ' An empty part such as the ULG in "5||||1|..." becomes an empty string, not DBNull.
            ' The book stores "5", yet the project rows later read "05", as the assertions show.
            Dim p() As String = strZeile.Split("|"c)
            ' Rows.Add fills only the first nine columns in order. Every further text column of
            ' the row stays DBNull.
            Dim dr As DataRow = tblDaten.Rows.Add(Guid.NewGuid.ToString, strID, p(0), p(1), p(2), p(3), p(4), p(5), "Sichtprüfung")
            dr("upAenderung") = True : dr("upNeu") = True : dr("upDownload") = False : dr("upDelete") = False
        Next
        Using frm As New frmLokalWebUpdate
            ' A throwaway update form and a BackgroundWorker that supports progress and
            ' cancellation are passed in. The form is disposed as soon as the write returns.
            WriteUpdatePruefbuchServerClient(ds, frm, New ComponentModel.BackgroundWorker With {.WorkerReportsProgress = True, .WorkerSupportsCancellation = True})
        End Using
    End Sub

    Private Shared Function Privat(ByVal obj As Object, ByVal strName As String) As Object
        ' GetProperty returns Nothing for an unknown name, so a misspelt control name fails here
        ' with a NullReferenceException.
        Return obj.GetType().GetProperty(strName, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(obj, Nothing)
    End Function

    Private Shared Sub CallPrivate(ByVal obj As Object, ByVal strName As String, ParamArray args() As Object)
        ' Handlers are invoked directly with the sender and arguments they expect. If a method
        ' name is overloaded, GetMethod throws an AmbiguousMatchException.
        obj.GetType().GetMethod(strName, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(obj, args)
    End Sub

    Private Shared Sub WerkzeugKlick(ByVal frm As Form, ByVal strKey As String)
        ' A new ButtonTool carrying only the key is passed to the form's ToolClick handler. The
        ' tool that sits in the form's toolbar is not the one passed.
        CallPrivate(frm, "MainUltraToolbarsManager_ToolClick", frm, New ToolClickEventArgs(New ButtonTool(strKey)))
    End Sub

    ''' <summary>The list as a child of the main window, its ribbon tab merged into the main ribbon (the main window's start timer, the licence check, is not part of this job).</summary>
    Private Shared Function ListeImHauptfenster() As frmProjekteListe
        aktfrmHaupt.Show()
        ' Both start timers are stopped right after Show. Otherwise a tick could run the start
        ' step while a test pumps messages, for instance during a message box.
        aktfrmHaupt.timStart.Stop()
        Dim frm As New frmProjekteListe With {.MdiParent = aktfrmHaupt}
        frm.Show()
        frm.timStart.Stop()
        frm.PushRibbonGroup()
        Return frm
    End Function

    ''' <summary>The editor as the list's Bearbeiten opens it for that project: a child of the main window, its ribbon tab merged, after its start timer read the project.</summary>
    Private Shared Function EditorAusListe(ByVal frmListe As frmProjekteListe, ByVal strIDProjekt As String) As frmProjekteEingabe
        frmListe.ListFill()
        ' Makes that project's row the active one, which the Bearbeiten tool then opens.
        frmListe.BringActiveRowIntoView(strIDProjekt)
        WerkzeugKlick(frmListe, "frmProjektListeMnuProjektBearbeiten")
        ' Single throws unless exactly one editor child exists, so this also checks that the click
        ' opened one.
        Dim frm As frmProjekteEingabe = aktfrmHaupt.MdiChildren.OfType(Of frmProjekteEingabe)().Single()
        ' The start timer's handler is called directly, so the project is read before the ribbon
        ' group is pushed.
        CallPrivate(frm, "timStart_Tick", frm, EventArgs.Empty)
        frm.PushRibbonGroup()
        Return frm
    End Function

    ''' <summary>Clicks the button with that caption in the ribbon drawn in the main window.</summary>
    Private Shared Sub RibbonKlick(ByVal strText As String)
        ' The lambda is declared as Nothing first so that its body can call itself. It returns
        ' every descendant, children ahead of their parent.
        Dim Unterelemente As Func(Of Control, IEnumerable(Of Control)) = Nothing
        Unterelemente = Function(c) c.Controls.Cast(Of Control).SelectMany(Function(k) Unterelemente(k).Concat({k}))
        ' Captions that wrap with a line feed are compared as if it were a space. Single fails if
        ' no button, or more than one, carries that caption.
        Unterelemente(aktfrmHaupt._frmHaupt_Toolbars_Dock_Area_Top).OfType(Of Button).Single(Function(b) b.Text.Replace(vbLf, " ") = strText).PerformClick()
    End Sub

    ''' <summary>The wizard after its file was loaded (what butONLVDatenSuchen does after the file dialog) and, if given, a version picked.</summary>
    Private Shared Function Assistent(ByVal strDatei As String, Optional ByVal strIDPruefbuch As String = "") As frmProjektAssistent
        Dim frm As New frmProjektAssistent
        frm.Show()
        For Each strFeld In {"strXMLONLVDatenBase64", "strXMLONLVDatenBase64Datei"}
            ' Both fields get the same Base64 of the file. FindPruefbuch then works on it as it
            ' would after the file dialog, filling txtTab1Meldung and showing or hiding Weiter.
            GetType(frmProjektAssistent).GetField(strFeld, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(frm, LoadTextToBase64(strDatei))
        Next
        CallPrivate(frm, "FindPruefbuch")
        ' Without an ID the combo keeps whatever FindPruefbuch left in it.
        If strIDPruefbuch <> "" Then DirectCast(Privat(frm, "cmbIDPruefbuch"), Infragistics.Win.UltraWinEditors.UltraComboEditor).Value = strIDPruefbuch
        Return frm
    End Function

    Private Shared Function ProjektAusAssistent() As String
        ' Always builds on PB1, the earlier version, and returns the ID of the new project.
        Dim frm As frmProjektAssistent = Assistent(strONLV, "PB1")
        frm.butWeiter.PerformClick()
        Return frm.aktSTRIDProjekt
    End Function

    ''' <summary>The editor as the list opens it, after its start timer read the project.</summary>
    Private Shared Function Editor(ByVal strIDProjekt As String) As frmProjekteEingabe
        ' aktINTArt is 1 when no ID is given and 2 otherwise.
        Dim frm As New frmProjekteEingabe With {.aktINTArt = If(strIDProjekt = "", 1S, 2S), .aktSTRIDProjekt = strIDProjekt}
        frm.Show()
        CallPrivate(frm, "timStart_Tick", frm, EventArgs.Empty)
        Return frm
    End Function

    Private Shared Function Zeilen(ByVal dt As DataTable) As String()
        ' Each row becomes "LG|ULG|Pos|FPos|Pruefgut", for example "05|12|04|A|Beschlag Drehkipp".
        ' Zeile is left out, so only the row order shows it.
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", {"LG", "ULG", "Pos", "FPos", "Pruefgut"}.Select(Function(s) r(s).ToString))).ToArray
    End Function

    Private Shared Function Gridzeilen(ByVal frm As frmProjekteEingabe) As String()
        ' Uses the cell texts as displayed. Rows from the additional book show "Z" in ZWert, and
        ' main-book rows show it empty.
        Return frm.dgProjektDaten.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow).Select(Function(r) String.Join("|", {"ZWert", "Pos", "FPos", "Pruefgut"}.Select(Function(s) r.Cells(s).Text))).ToArray
    End Function

    Private Shared Sub SqlAusfuehren(ByVal strSQL As String, ParamArray werte() As Object)
        ' The connection type is looked up by name and opened with the user database's write
        ' connection string.
        Dim tConnection As Type = GetType(frmProjektAssistent).Assembly.GetType("System.Data.OleDb.OleDbConnection")
        Using cn As IDbConnection = CType(Activator.CreateInstance(tConnection, strConnectionUserWrite), IDbConnection)
            cn.Open()
            Dim cmd As IDbCommand = cn.CreateCommand()
            cmd.CommandText = strSQL
            For Each objWert In werte
                ' Parameters are added in the order of the values and are bound to the "?"
                ' placeholders by position, not by name.
                Dim p As IDbDataParameter = cmd.CreateParameter()
                p.Value = objWert
                cmd.Parameters.Add(p)
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    <Fact>
    Public Sub AssistentLegtAusDerONLVDateiEinProjektMitDenPassendenPruefbuchzeilenAn()
        ' Of PB1's rows, the wizard keeps those whose position occurs in the LV: the LG-only row,
        ' 03 and 04 A.
        Dim strID As String = ProjektAusAssistent()

        Dim projekt = GetProjekt(strID)
        Assert.Equal("LV-17 Schule Nord", projekt.Projektkennung)
        Assert.Equal("PB1", projekt.IDPruefbuch)
        Assert.Contains("Vorhaben: Schule Nord", projekt.Projektdaten)
        Assert.Equal(strONLV, projekt.ONLVDatenText)
        ' The book's rows whose position is in the LV, follow-up position A included; C is not in the LV.
        Assert.Equal({"05||||Fenster allgemein", "05|12|03||Fensterflügel gangbar", "05|12|04|A|Beschlag Drehkipp"}, Zeilen(projekt.dtDatenProjekt))
    End Sub

    <Fact>
    Public Sub AssistentWeistEineDateiZurueckDieNichtZumSchemaDesPruefbuchsPasst()
        ' Changing lvmenge from 8 to text breaks the schema's type for that element. Validation
        ' fails, the message names the element, and Weiter stays hidden.
        Using frm As frmProjektAssistent = Assistent(strONLV.Replace("<lvmenge>8</lvmenge>", "<lvmenge>acht</lvmenge>"), "PB1")
            Assert.Contains("Die Validierung gegen das Prüfbuch-Schema war NICHT erfolgreich.", frm.txtTab1Meldung.Text)
            Assert.Contains("lvmenge", frm.txtTab1Meldung.Text)
            Assert.False(frm.butWeiter.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AssistentFindetKeinPruefbuchZumNamespaceDerDatei()
        ' No version is passed. With the namespace changed, no book matches and the book label
        ' stays hidden.
        Using frm As frmProjektAssistent = Assistent(strONLV.Replace("urn:quaderex:test:onlv", "urn:quaderex:test:anderes"))
            Assert.Contains("Es wurde KEIN gültiges Prüfbuch in den Daten gefunden werden!", frm.txtTab1Meldung.Text)
            Assert.False(frm.lblIDPruefbuch.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AssistentNimmtNachEinerVersionEineAndere()
        Using frm As frmProjektAssistent = Assistent(strONLV, "PB1")
            ' The choice made last counts. PB1 is replaced by PB2 before Weiter, and only PB2's
            ' row ends up in the project.
            DirectCast(Privat(frm, "cmbIDPruefbuch"), Infragistics.Win.UltraWinEditors.UltraComboEditor).Value = "PB2"
            frm.butWeiter.PerformClick()
            Assert.Equal({"05|12|03||Flügel neu geprüft"}, Zeilen(GetProjekt(frm.aktSTRIDProjekt).dtDatenProjekt))
        End Using
    End Sub

    <Fact>
    Public Sub AssistentFindetDasPruefbuchAuchMitKommentarVorDemWurzelelement()
        ' A comment in front of the root element must not hide the root's namespace from the book
        ' search.
        Using frm As frmProjektAssistent = Assistent(strONLV.Replace("<onlv ", "<!-- Export -->" & vbLf & "<onlv "), "PB1")
            Assert.True(frm.butWeiter.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ListeFiltertNachDerEingegebenenBezeichnung()
        ' Both projects are written straight into the user database, bypassing the editor.
        SqlAusfuehren("INSERT INTO staProjekte (IDProjekt, IDPruefbuch, Projektkennung) VALUES ('P1', 'PB1', 'Schule Nord')")
        SqlAusfuehren("INSERT INTO staProjekte (IDProjekt, IDPruefbuch, Projektkennung) VALUES ('P2', 'PB1', 'Halle Süd')")
        MakeStart()
        Using frmListe As frmProjekteListe = ListeImHauptfenster()
            frmListe.txtBezeichnung.Text = "nord"
            ' Character 13 is Enter, which applies the filter. "nord" matching "Schule Nord" shows
            ' the filter ignores case.
            CallPrivate(frmListe, "txt_KeyPress", frmListe.txtBezeichnung, New KeyPressEventArgs(ChrW(13)))
            Assert.Equal({"Schule Nord"}, frmListe.dgProjekt.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow).Select(Function(r) r.Cells("Projektkennung").Text))
        End Using
    End Sub

    <Fact>
    Public Sub ListeLegtLeeresProjektAnUndLoeschtEs()
        Using frmListe As frmProjekteListe = ListeImHauptfenster()
            ' Clicking the caption in the main window's ribbon only works because
            ' ListeImHauptfenster merged the list's tab.
            RibbonKlick("Neu")
            Dim frm As frmProjekteEingabe = aktfrmHaupt.MdiChildren.OfType(Of frmProjekteEingabe)().Single()
            CallPrivate(frm, "timStart_Tick", frm, EventArgs.Empty)
            frm.txtProjektkennung.Text = "Neubau Halle 3"
            WerkzeugKlick(frm, "frmProjektEingabeMnuProjektSpeichern")
            ' Saving a new project closes the editor.
            Assert.True(frm.IsDisposed)

            MakeStart()
            frmListe.ListFill()
            Dim zeile = frmListe.dgProjekt.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow).Single()
            Assert.Equal("Neubau Halle 3", zeile.Cells("Projektkennung").Text)

            ' Deleting acts on the selected rows, so the only row is selected first.
            frmListe.dgProjekt.Selected.Rows.Add(zeile)
            ' The question "Wollen Sie das ausgewählte Projekt löschen?" is answered Yes.
            Using tim As New Timer With {.Interval = 200}
                ' The confirmation box runs its own modal loop on the test thread. This Windows
                ' Forms timer still ticks inside that loop, and setting DialogResult on every open
                ' form of type MessageBoxForm closes it as Yes.
                AddHandler tim.Tick, Sub()
                                         For Each frmBox In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                             frmBox.DialogResult = DialogResult.Yes
                                         Next
                                     End Sub
                tim.Start()
                WerkzeugKlick(frmListe, "frmProjektListeMnuProjektLoeschen")
            End Using
            Assert.Equal(0, frmListe.dgProjekt.Rows.Count)
            ' The project disappears both from the grid and from the global dtProjekte.
            Assert.Equal(0, dtProjekte.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ListeDrucktDasAusgewaehlteProjektMitSeinenZeilenAufA4()
        Dim strID As String = ProjektAusAssistent()
        MakeStart()
        Using frmListe As frmProjekteListe = ListeImHauptfenster()
            frmListe.ListFill()
            frmListe.BringActiveRowIntoView(strID)
            RibbonKlick("Drucken")

            Dim rep As C1.C1Report.C1Report = Application.OpenForms.OfType(Of frmPrint)().Single().aktC1Report
            ' The project print uses A4, and the book caption is "Prüfbuch " followed by the
            ' book's Bezeichnung.
            Assert.Equal(Drawing.Printing.PaperKind.A4, rep.Layout.PaperSize)
            Assert.Equal("LV-17 Schule Nord", rep.Fields("lblProjektkennung").Text)
            Assert.Equal("Prüfbuch Prüfbuch Fenster", rep.Fields("lblPrüfbuch").Text)
            ' fldGesamtnummer joins the filled numbers with spaces. The LG-only row prints "05"
            ' and the follow-up row prints "05 12 04 A".
            Assert.Equal({"05", "05 12 03", "05 12 04 A"}, rep.GetRecords().Select(Function(r) rep.GetFieldText(rep.Fields("fldGesamtnummer"), r)))
        End Using
    End Sub

    <Fact>
    Public Sub EditorSpeichertBezeichnungBeschreibungUndZusatzbuchDessenPassendeZeilenHinzukommen()
        Dim strID As String = ProjektAusAssistent()
        SqlAusfuehren("INSERT INTO staPruefbuchZ (IDPruefbuchZ, IDPruefbuch, Bezeichnung, nAktiv) VALUES (?, ?, ?, 0)", "Z1", "PB1", "Eigene Zusätze")
        ' ZD1 targets position 4 B, which is in the LV. ZD2 targets position 9, which is not, so
        ' only ZD1 may be added.
        For Each zeile In {New String() {"ZD1", "4", "B", "Zusatz Drehbeschlag"}, New String() {"ZD2", "9", "", "Zusatz nicht im LV"}}
            SqlAusfuehren("INSERT INTO staPruefbuchZDaten (IDPruefbuchZDaten, IDPruefbuchZ, LG, ULG, Pos, FPos, Pruefgut) VALUES (?, 'Z1', '5', '12', ?, ?, ?)", zeile)
        Next

        Using frm As frmProjekteEingabe = Editor(strID)
            Assert.Equal("LV-17 Schule Nord", frm.txtProjektkennung.Text)
            ' Three rows come from PB1, as in the wizard test.
            Assert.Equal(3, frm.dgProjektDaten.Rows.Count)
            ' An edit of the description alone can be saved.
            frm.txtBeschreibung.Text = "Abnahme im Mai"
            ' The save tool is already enabled after the description edit alone, before the name
            ' changes.
            Assert.True(frm.MainUltraToolbarsManager.Tools("frmProjektEingabeMnuProjektSpeichern").SharedProps.Enabled)
            frm.txtProjektkennung.Text = "Schule Nord, Fenster"
            DirectCast(Privat(frm, "cmSIDPruefbuchZ"), Infragistics.Win.UltraWinEditors.UltraComboEditor).Value = "Z1"
            Assert.Contains("Z|04|B|Zusatz Drehbeschlag", Gridzeilen(frm))
            ' The additional book adds exactly one row, 3 + 1 = 4, and the record counter follows.
            Assert.Equal(4, frm.dgProjektDaten.Rows.Count)
            Assert.Equal("Datensätze: 4", frm.lblDatensaetze.Text)
            WerkzeugKlick(frm, "frmProjektEingabeMnuProjektSpeichern")
        End Using

        Assert.Equal("Schule Nord, Fenster", GetProjekt(strID).Projektkennung)
        Assert.Equal("Abnahme im Mai", GetProjekt(strID).Beschreibung)
        ' Opened again, the saved additional book is merged in while reading.
        Using frm As frmProjekteEingabe = Editor(strID)
            Assert.Equal("Eigene Zusätze", DirectCast(Privat(frm, "cmSIDPruefbuchZ"), Infragistics.Win.UltraWinEditors.UltraComboEditor).Text)
            ' The grid shows no LG or ULG columns. Main-book rows have an empty ZWert, and the
            ' additional row sorts after them.
            Assert.Equal({"|||Fenster allgemein", "|03||Fensterflügel gangbar", "|04|A|Beschlag Drehkipp", "Z|04|B|Zusatz Drehbeschlag"}, Gridzeilen(frm))
        End Using
    End Sub

    <Fact>
    Public Sub EditorDrucktNurDieGefiltertenZeilenAufA3()
        Dim strID As String = ProjektAusAssistent()
        MakeStart()
        Using frmListe As frmProjekteListe = ListeImHauptfenster(), frm As frmProjekteEingabe = EditorAusListe(frmListe, strID)
            frm.butFilter.Checked = True
            ' The filter row is reached through the inner DataGridView, Controls(0) of the grid.
            Dim dgv As DataGridView = DirectCast(frm.dgProjektDaten.Controls(0), DataGridView)
            ' Typed into the filter row's Prüfgut cell.
            dgv(dgv.Columns("Pruefgut").Index, 0).Value = "beschlag"
            RibbonKlick("Drucken Tabelle")

            Dim rep As C1.C1Report.C1Report = Application.OpenForms.OfType(Of frmPrint)().Single().aktC1Report
            Assert.Equal(Drawing.Printing.PaperKind.A3, rep.Layout.PaperSize)
            ' Only "Beschlag Drehkipp" matches "beschlag" among the project's rows, so the A3
            ' table print holds a single record.
            Assert.Equal("05 12 04 A", rep.GetFieldText(rep.Fields("fldGesamtnummer"), rep.GetRecords().Single()))
        End Using
    End Sub

    <Fact>
    Public Sub PruefbuchWechselNimmtNachEinerVersionEineAndere()
        ' A third version, so the change dialog offers more than one other version.
        PruefbuchSchreiben("PB3", New DateTime(2026, 1, 1), "5|12|4|A|1|Drehkipp neu")
        Dim strID As String = ProjektAusAssistent()
        MakeStart()
        Using frm As New frmProjektAssistentChange With {.aktSTRIDProjekt = strID}
            frm.Show()
            ' Called directly, since the first activation loads the project and the versions on
            ' offer.
            CallPrivate(frm, "frmProjektAssistentChange_Activated", frm, EventArgs.Empty)
            Dim cmb = DirectCast(Privat(frm, "cmbIDPruefbuch"), Infragistics.Win.UltraWinEditors.UltraComboEditor)
            cmb.Value = "PB3"
            ' PB3 is picked and then replaced by PB2. Only PB2's rows may end up in the project.
            cmb.Value = "PB2"
            frm.butWeiter.PerformClick()
        End Using
        Assert.Equal({"05|12|03||Flügel neu geprüft"}, Zeilen(GetProjekt(strID).dtDatenProjekt))
    End Sub

    <Fact>
    Public Sub PruefbuchWechselBehaeltDasProjektUndErsetztSeineZeilen()
        Dim strID As String = ProjektAusAssistent()
        ' The name is changed in the database, so the dialog must show the stored name, not the
        ' one from the LV.
        SqlAusfuehren("UPDATE staProjekte SET Projektkennung = ? WHERE IDProjekt = ?", "Umbenannt", strID)
        MakeStart()
        Dim strKennung As String = Nothing, strAngeboten() As String = Nothing, bolGeaendert As Boolean
        Using frmListe As frmProjekteListe = ListeImHauptfenster()
            Dim frm As frmProjekteEingabe = EditorAusListe(frmListe, strID)
            ' The tool opens the change dialog and waits for it. The timer polls until the dialog
            ' is visible, then stops at once so its tick is not repeated while this handler runs.
            Using tim As New Timer With {.Interval = 100}
                ' answers the book-change dialog the editor's tool opens: picks the other version, Weiter
                AddHandler tim.Tick, Sub()
                                         Dim frmChange As frmProjektAssistentChange = Application.OpenForms.OfType(Of frmProjektAssistentChange)().FirstOrDefault()
                                         If frmChange Is Nothing OrElse Not frmChange.Visible Then Exit Sub
                                         tim.Stop()
                                         ' What its first activation does (a display without window manager activates no dialog).
                                         CallPrivate(frmChange, "frmProjektAssistentChange_Activated", frmChange, EventArgs.Empty)
                                         strKennung = frmChange.txtProjektkennung.Text
                                         Dim cmb = DirectCast(Privat(frmChange, "cmbIDPruefbuch"), Infragistics.Win.UltraWinEditors.UltraComboEditor)
                                         strAngeboten = DirectCast(cmb.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) r("IDPruefbuch").ToString).ToArray
                                         cmb.Value = "PB2"
                                         frmChange.butWeiter.PerformClick()
                                         bolGeaendert = frmChange.aktBOLGeaendert
                                     End Sub
                tim.Start()
                WerkzeugKlick(frm, "frmProjektEingabeMnuProjektPruefbuchTauschen")
            End Using
            Assert.Equal("Umbenannt", strKennung)
            ' Only the other version of the book is offered.
            Assert.Equal({"", "PB2"}, strAngeboten)
            Assert.True(bolGeaendert)
            ' Closed after the change, the editor has the list read anew: the name from the LV stands there.
            frm.Close()
            Assert.Equal("LV-17 Schule Nord", frmListe.dgProjekt.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow).Single().Cells("Projektkennung").Text)
        End Using

        Dim projekt = GetProjekt(strID)
        Assert.Equal("PB2", projekt.IDPruefbuch)
        Assert.Equal("LV-17 Schule Nord", projekt.Projektkennung)
        Assert.Equal(strONLV, projekt.ONLVDatenText)
        ' The rows are replaced by PB2's single row. The project keeps its ID and its ONLV text.
        Assert.Equal({"05|12|03||Flügel neu geprüft"}, Zeilen(projekt.dtDatenProjekt))
    End Sub

End Class
