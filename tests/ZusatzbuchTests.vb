Imports System.Reflection
Imports QuadeRex

''' <summary>
''' Additional books (Zusatz-Prüfbücher): the list, the book editor and its row dialog against the
''' databases MakeExtractDB writes into a test folder; the connection globals point there. Message
''' boxes are answered Yes/OK and their texts kept.
''' </summary>
Public Class ZusatzbuchTests
    Implements IDisposable

    ''' <summary>
    ''' The folder name is unique per test, and Dispose deletes it.
    ''' </summary>
    Private ReadOnly strOrdner As String = Path.Combine(Path.GetTempPath(), "QuadeRexZusatz" & Guid.NewGuid.ToString("N"))
    Private ReadOnly strAlt() As String = {strSYSDBPfad, strSYSDBUserPfad, strConnectionRead, strConnectionWrite, strConnectionUserRead, strConnectionUserWrite}
    Private ReadOnly frmHauptAlt As frmHaupt = aktfrmHaupt
    ''' <summary>
    ''' dtPruefbuch is saved because MakeStart may change it. Dispose restores it.
    ''' </summary>
    Private ReadOnly dtPruefbuchAlt As DataTable = dtPruefbuch
    ''' <summary>
    ''' Message texts are collected here for the tests to assert on.
    ''' </summary>
    Private ReadOnly lstMeldungen As New List(Of String)
    Private ReadOnly timMeldungen As New Timer With {.Interval = 100}

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with fresh databases in its
    ''' own folder.
    ''' </summary>
    Public Sub New()
        strSYSDBPfad = strOrdner & "\common"
        strSYSDBUserPfad = strOrdner & "\user"
        ' Each connection string is rebuilt by replacing the saved folder with the test folder, so
        ' every later read and write goes there.
        strConnectionRead = strAlt(2).Replace(strAlt(0), strSYSDBPfad)
        strConnectionWrite = strAlt(3).Replace(strAlt(0), strSYSDBPfad)
        strConnectionUserRead = strAlt(4).Replace(strAlt(1), strSYSDBUserPfad)
        strConnectionUserWrite = strAlt(5).Replace(strAlt(1), strSYSDBUserPfad)
        ' MakeExtractDB writes each database file into its folder before anything connects to it.
        MakeExtractDB("RENBEDORPruef", strSYSDBPfad, "RENBEDORPruef.fgd")
        MakeExtractDB("RENBEDORPruefUser", strSYSDBUserPfad, "RENBEDORPruefUser.fgd")
        ' Two books, PB1 and PB2, are inserted with nAktiv 0. Later tests expect PB1 to show as
        ' "Prüfbuch Tiefbau".
        Ausfuehren(strConnectionWrite, "INSERT INTO staPruefbuch (IDPruefbuch, Bezeichnung, GueltigAb, nAktiv) VALUES (?, ?, ?, 0)", "PB1", "Prüfbuch Tiefbau", New DateTime(2024, 1, 1))
        Ausfuehren(strConnectionWrite, "INSERT INTO staPruefbuch (IDPruefbuch, Bezeichnung, GueltigAb, nAktiv) VALUES (?, ?, ?, 0)", "PB2", "Prüfbuch Hochbau", New DateTime(2023, 1, 1))
        MakeStart()

        ' The private msgbox_text field holds the text of each message box form.
        Dim fldText As FieldInfo = GetType(Form).Assembly.GetType("System.Windows.Forms.MessageBox+MessageBoxForm").GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        AddHandler timMeldungen.Tick, Sub()
                                          For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                              If fldText.DeclaringType.IsInstanceOfType(frm) AndAlso frm.Visible Then
                                                  lstMeldungen.Add(CStr(fldText.GetValue(frm)))
                                                  ' Yes answers confirmations such as the delete
                                                  ' question. Setting DialogResult closes the box.
                                                  frm.DialogResult = DialogResult.Yes
                                              End If
                                          Next
                                      End Sub
        timMeldungen.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timMeldungen.Dispose()
        ' The main window a test created is disposed before the global is restored.
        If aktfrmHaupt IsNot frmHauptAlt Then aktfrmHaupt.Dispose() : aktfrmHaupt = frmHauptAlt
        dtPruefbuch = dtPruefbuchAlt
        strSYSDBPfad = strAlt(0) : strSYSDBUserPfad = strAlt(1)
        strConnectionRead = strAlt(2) : strConnectionWrite = strAlt(3)
        strConnectionUserRead = strAlt(4) : strConnectionUserWrite = strAlt(5)
        ' The folder is deleted only after the connection globals point back to their old values.
        Directory.Delete(strOrdner, True)
    End Sub

#Region "Helpers"
    ' through the program's Jet stand-in (System.Data.OleDb compiled into it)
    Private Shared Function Verbindung(ByVal strConnection As String) As IDbConnection
        ' The OleDb connection type is taken from the program's own assembly, so tests connect
        ' through the same provider the program uses.
        Dim tConnection As Type = GetType(frmHaupt).Assembly.GetType("System.Data.OleDb.OleDbConnection")
        Dim cn As IDbConnection = CType(Activator.CreateInstance(tConnection, strConnection), IDbConnection)
        cn.Open()
        Return cn
    End Function

    ''' <summary>
    ''' Parameters carry no names. They bind by position to the ? placeholders in the order given.
    ''' </summary>
    Private Shared Function Befehl(ByVal cn As IDbConnection, ByVal strSQL As String, ByVal werte() As Object) As IDbCommand
        Dim cmd As IDbCommand = cn.CreateCommand()
        cmd.CommandText = strSQL
        For Each objWert In werte
            Dim p As IDbDataParameter = cmd.CreateParameter()
            p.Value = objWert
            cmd.Parameters.Add(p)
        Next
        Return cmd
    End Function

    Private Shared Sub Ausfuehren(ByVal strConnection As String, ByVal strSQL As String, ParamArray werte() As Object)
        Using cn = Verbindung(strConnection)
            Befehl(cn, strSQL, werte).ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Every query reads through the user database's read connection.
    ''' </summary>
    Private Shared Function Abfrage(ByVal strSQL As String, ParamArray werte() As Object) As DataTable
        Using cn = Verbindung(strConnectionUserRead)
            Dim dt As New DataTable
            ' Load reads all rows before the connection closes at End Using.
            dt.Load(Befehl(cn, strSQL, werte).ExecuteReader())
            Return dt
        End Using
    End Function

    Private Shared Function Spalte(ByVal dt As DataTable, ByVal strSpalte As String) As String()
        ' Each row's value is turned into a string. DBNull becomes "".
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) r(strSpalte).ToString).ToArray
    End Function

    ' a book with its rows, as the editor stores them
    Private Shared Sub BuchAnlegen(ByVal strID As String, ByVal strBezeichnung As String, ParamArray strPruefgut() As String)
        ' Every book made this way belongs to PB1.
        Ausfuehren(strConnectionUserWrite, "INSERT INTO staPruefbuchZ (IDPruefbuchZ, IDPruefbuch, Bezeichnung) VALUES (?, 'PB1', ?)", strID, strBezeichnung)
        For i = 0 To strPruefgut.Length - 1
            ' Rows get IDs such as A-0 and A-1, with LG and LGULFPos set to "01", "02", and so on.
            ' For example, BuchAnlegen("A", "Alpha", "Beton C25", "Asphalt") gives A-0 with LG 01
            ' and A-1 with LG 02.
            Ausfuehren(strConnectionUserWrite, "INSERT INTO staPruefbuchZDaten (IDPruefbuchZDaten, IDPruefbuchZ, LG, LGULFPos, Pruefgut) VALUES (?, ?, ?, ?, ?)",
                       strID & "-" & i, strID, (i + 1).ToString("00"), (i + 1).ToString("00"), strPruefgut(i))
        Next
    End Sub

    ''' <summary>
    ''' The loop pumps messages for at most 10 seconds. The final assert fails the test if the
    ''' condition still does not hold.
    ''' </summary>
    Private Shared Sub Warten(ByVal bedingung As Func(Of Boolean))
        Dim datEnde As Date = Now.AddSeconds(10)
        Do Until bedingung() OrElse Now > datEnde
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Assert.True(bedingung())
    End Sub

    Private Shared Function Geladen(ByVal frm As frmPruefbuchZEingabe) As Boolean
        ' The label starts with this text once the editor has loaded its rows.
        Return frm.lblDatensaetze.Text.StartsWith("Datensätze: ")
    End Function

    ' the ribbon's button with that caption, in the main window's ribbon or the form's own
    Private Shared Sub RibbonKlick(ByVal ctl As Control, ByVal strText As String)
        Dim knoepfe As New List(Of Button)
        ' The recursion collects only visible buttons, because hidden ribbon tools can share a
        ' caption with visible ones.
        Dim sammeln As Action(Of Control) = Sub(c)
                                                 For Each k As Control In c.Controls
                                                     If TypeOf k Is Button AndAlso k.Visible Then knoepfe.Add(DirectCast(k, Button))
                                                     sammeln(k)
                                                 Next
                                             End Sub
        sammeln(ctl)
        ' The first match in control order is clicked.
        knoepfe.First(Function(b) b.Text = strText).PerformClick()
    End Sub

    ' answers the next row dialog: fills LG and Prüfgut (or only changes Bemerkung) and saves
    Private Shared Function ZeilenDialog(ByVal strLG As String, ByVal strPruefgut As String, Optional ByVal strPruefart As String = Nothing) As Timer
        Dim tim As New Timer With {.Interval = 100}
        AddHandler tim.Tick, Sub()
                                 Dim dlg = Application.OpenForms.OfType(Of frmPruefbuchZDatenEingabe)().FirstOrDefault()
                                 If dlg Is Nothing OrElse Not dlg.Visible Then Exit Sub
                                 ' The timer stops before answering, so it fills exactly one
                                 ' dialog.
                                 tim.Stop()
                                 ' Passing Nothing keeps the LG the dialog already shows.
                                 If strLG IsNot Nothing Then dlg.txtLG.Text = strLG
                                 dlg.txtPruefgut.Text = strPruefgut
                                 ' The Prüfart entry is chosen by its exact display text.
                                 If strPruefart IsNot Nothing Then CType(dlg.FindControl("cmbPruefart"), ComboBox).SelectedIndex = CType(dlg.FindControl("cmbPruefart"), ComboBox).FindStringExact(strPruefart)
                                 dlg.butSchreiben.PerformClick()
                             End Sub
        tim.Start()
        Return tim
    End Function

    Private Shared Function EingabeOeffnen(ByVal strID As String, ByVal intArt As Short) As frmPruefbuchZEingabe
        ' Tests pass 1 with no ID to create a book, and 2 with an ID to edit one.
        Dim frm As New frmPruefbuchZEingabe With {.aktINTArt = intArt, .aktSTRIDPruefbuchZ = strID}
        frm.Show()
        Warten(Function() Geladen(frm))
        Return frm
    End Function
#End Region

    <Fact>
    Public Sub NeuesZusatzbuchMitZeileWirdGespeichertUndInDerListeGezeigt()
        ' The new main window becomes aktfrmHaupt. Dispose disposes it and restores the old one.
        aktfrmHaupt = New frmHaupt
        aktfrmHaupt.Show()
        aktfrmHaupt.timStart.Stop()
        ' as the ribbon's mnuPruefbuchPruefbuecherZ opens it
        GetType(frmHaupt).GetMethod("openFormShow", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(aktfrmHaupt, New Object() {"frmPruefbuchZListe"})
        Dim frmListe As frmPruefbuchZListe = Application.OpenForms.OfType(Of frmPruefbuchZListe)().Single()
        ' The wait lasts until the list is bound and the main window is enabled again.
        Warten(Function() frmListe.dgPruefbuchZ.DataSource IsNot Nothing AndAlso aktfrmHaupt.Enabled)

        RibbonKlick(aktfrmHaupt, "Erstellen")
        Dim frm As frmPruefbuchZEingabe = Application.OpenForms.OfType(Of frmPruefbuchZEingabe)().Single()
        Warten(Function() Geladen(frm))
        frm.txtBezeichnung.Text = "Zusatz Brücken"
        CType(frm.FindControl("cmbIDPruefbuch"), Infragistics.Win.UltraWinEditors.UltraComboEditor).Value = "PB1"
        Using tim = ZeilenDialog("01", "Beton C25")
            ' The click blocks while the row dialog is open. The timer fills the dialog and saves
            ' it.
            CType(frm.FindControl("butNeuPruefbuchZDaten"), Button).PerformClick()
        End Using
        ' An unsaved row is marked "Neu" in its Status cell.
        Assert.Equal("Neu", frm.dgPruefbuchZDaten.Rows(0).Cells("Status").Text)
        Dim strID As String = frm.aktSTRIDPruefbuchZ

        ' Saving through the main ribbon closes the editor without showing any message.
        RibbonKlick(aktfrmHaupt, "Speichern")
        Assert.True(frm.IsDisposed)
        Assert.Empty(lstMeldungen)

        ' the list is filled anew and shows the book with its Prüfbuch's name
        Dim zeile = frmListe.dgPruefbuchZ.Rows(0)
        Assert.Equal(1, frmListe.dgPruefbuchZ.Rows.Count)
        Assert.Equal({strID, "Zusatz Brücken", "Prüfbuch Tiefbau"}, {zeile.Cells("IDPruefbuchZ").Text, zeile.Cells("Bezeichnung").Text, zeile.Cells("Pruefbuch").Text})
        Dim dt = Abfrage("SELECT IDPruefbuchZ, LG, Pruefgut FROM staPruefbuchZDaten")
        Assert.Equal({strID}, Spalte(dt, "IDPruefbuchZ"))
        Assert.Equal({"Beton C25"}, Spalte(dt, "Pruefgut"))
        ' The book stores the Prüfbuch chosen in the combo.
        Assert.Equal("PB1", Abfrage("SELECT IDPruefbuch FROM staPruefbuchZ WHERE IDPruefbuchZ = ?", strID).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub KopieIstEinNeuesBuchMitDenGleichenZeilen()
        ' The source book Q has two rows, Q-0 and Q-1.
        BuchAnlegen("Q", "Quelle", "Beton C25", "Asphalt")
        aktfrmHaupt = New frmHaupt
        aktfrmHaupt.Show()
        aktfrmHaupt.timStart.Stop()
        Using frmListe As New frmPruefbuchZListe
            frmListe.Show()
            Warten(Function() frmListe.dgPruefbuchZ.Rows.Count = 1)
            frmListe.BringActiveRowIntoView("Q")
            ' Kopieren opens the copy as an MDI child of the main window.
            RibbonKlick(frmListe, "Kopieren")
        End Using
        Assert.Empty(lstMeldungen)
        Dim frmKopie As frmPruefbuchZEingabe = aktfrmHaupt.MdiChildren.OfType(Of frmPruefbuchZEingabe)().Single()
        Warten(Function() Geladen(frmKopie))
        Using frm = frmKopie
            ' the copy asks for name and Prüfbuch anew, its rows are all new
            Assert.Equal("", frm.txtBezeichnung.Text)
            Assert.Equal({"Neu", "Neu"}, frm.dgPruefbuchZDaten.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow).Select(Function(r) r.Cells("Status").Text))
            frm.txtBezeichnung.Text = "Kopie"
            CType(frm.FindControl("cmbIDPruefbuch"), Infragistics.Win.UltraWinEditors.UltraComboEditor).Value = "PB2"
            RibbonKlick(aktfrmHaupt, "Speichern")
            ' The saved copy has an ID other than the source's.
            Assert.NotEqual("Q", frm.aktSTRIDPruefbuchZ)
        End Using

        Dim dtBuch = Abfrage("SELECT IDPruefbuchZ, IDPruefbuch FROM staPruefbuchZ WHERE Bezeichnung = 'Kopie'")
        Assert.Equal("PB2", dtBuch.Rows(0)("IDPruefbuch"))
        Dim strNeu As String = dtBuch.Rows(0)("IDPruefbuchZ").ToString
        Dim dtNeu = Abfrage("SELECT IDPruefbuchZDaten, Pruefgut FROM staPruefbuchZDaten WHERE IDPruefbuchZ = ? ORDER BY LG", strNeu)
        Assert.Equal({"Beton C25", "Asphalt"}, Spalte(dtNeu, "Pruefgut"))
        ' The copy's rows get new IDs.
        Assert.DoesNotContain("Q-0", Spalte(dtNeu, "IDPruefbuchZDaten"))
        ' The source book's rows are left unchanged.
        Assert.Equal({"Q-0", "Q-1"}, Spalte(Abfrage("SELECT IDPruefbuchZDaten FROM staPruefbuchZDaten WHERE IDPruefbuchZ = 'Q' ORDER BY LG"), "IDPruefbuchZDaten"))
    End Sub

    <Fact>
    Public Sub LoeschenInDerListeEntferntNurDasBuchUndSeineZeilen()
        BuchAnlegen("A", "Alpha", "Beton C25")
        BuchAnlegen("B", "Beta", "Asphalt", "Stahl")
        aktfrmHaupt = New frmHaupt
        Using frmListe As New frmPruefbuchZListe
            frmListe.Show()
            Warten(Function() frmListe.dgPruefbuchZ.Rows.Count = 2)
            frmListe.BringActiveRowIntoView("B")
            RibbonKlick(frmListe, "Löschen")
            ' The confirmation is answered Yes by the timer.
            Assert.Equal({"Wollen Sie das ausgewählte Sammlung löschen?"}, lstMeldungen)
            Assert.Equal(1, frmListe.dgPruefbuchZ.Rows.Count)
            Assert.Equal("Alpha", frmListe.dgPruefbuchZ.Rows(0).Cells("Bezeichnung").Text)
        End Using
        ' Only book B and its two rows are gone.
        Assert.Equal({"A"}, Spalte(Abfrage("SELECT IDPruefbuchZ FROM staPruefbuchZ"), "IDPruefbuchZ"))
        Assert.Equal({"A-0"}, Spalte(Abfrage("SELECT IDPruefbuchZDaten FROM staPruefbuchZDaten"), "IDPruefbuchZDaten"))
    End Sub

    <Fact>
    Public Sub ZeilenaenderungenErreichenDieDatenbankErstBeimSpeichern()
        BuchAnlegen("A", "Alpha", "Beton C25", "Asphalt", "Stahl")
        Using frm = EingabeOeffnen("A", 2)
            ' in edit mode the Prüfbuch is shown, not chosen
            Assert.False(frm.FindControl("cmbIDPruefbuch").Visible)
            Assert.Equal("Prüfbuch Tiefbau", frm.txSPruefbuch.Text)
            ' The helper adds the row with that ID to the grid's selection, so selections add up.
            Dim zeileWaehlen = Sub(strID As String) frm.dgPruefbuchZDaten.Selected.Rows.Add(frm.dgPruefbuchZDaten.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow).Single(Function(r) r.Cells("IDPruefbuchZDaten").Text = strID))

            ' a row never saved goes at once; a stored one stays, marked, until the save
            Using tim = ZeilenDialog("04", "Holz")
                CType(frm.FindControl("butNeuPruefbuchZDaten"), Button).PerformClick()
            End Using
            ' Three stored rows plus the new one make four.
            Assert.Equal(4, frm.dgPruefbuchZDaten.Rows.Count)
            zeileWaehlen(frm.dgPruefbuchZDaten.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow).Single(Function(r) r.Cells("Status").Text = "Neu").Cells("IDPruefbuchZDaten").Text)
            zeileWaehlen("A-0")
            ' With the new row and A-0 selected, the new row goes at once, and A-0 stays, marked
            ' for deletion.
            CType(frm.FindControl("butDeletePruefbuchZDaten"), Button).PerformClick()
            ' A-0 shows "Gelöscht", while A-1 and A-2 are unchanged.
            Assert.Equal({"Gelöscht", "", ""}, frm.dgPruefbuchZDaten.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow).Select(Function(r) r.Cells("Status").Text))
            ' The database still holds all three rows until the save.
            Assert.Equal(3, Abfrage("SELECT * FROM staPruefbuchZDaten").Rows.Count)

            zeileWaehlen("A-1")
            ' Only Prüfgut changes. Passing Nothing keeps A-1's LG.
            Using tim = ZeilenDialog(Nothing, "Gussasphalt")
                CType(frm.FindControl("butEditPruefbuchZDaten"), Button).PerformClick()
            End Using
            RibbonKlick(frm, "Speichern")
        End Using
        Assert.Empty(lstMeldungen)
        Dim dt = Abfrage("SELECT IDPruefbuchZDaten, Pruefgut FROM staPruefbuchZDaten ORDER BY LG")
        ' After the save, A-0 is deleted and A-1 carries its new Prüfgut.
        Assert.Equal({"A-1", "A-2"}, Spalte(dt, "IDPruefbuchZDaten"))
        Assert.Equal({"Gussasphalt", "Stahl"}, Spalte(dt, "Pruefgut"))
    End Sub

    <Fact>
    Public Sub ZeileSpeichertDenCodeDerPruefartNichtIhrenAnzeigetext()
        Using frm = EingabeOeffnen(Nothing, 1)
            ' the list shows "KKP" for the code KP
            Using tim = ZeilenDialog("01", "Beton C25", "KKP")
                CType(frm.FindControl("butNeuPruefbuchZDaten"), Button).PerformClick()
            End Using
            ' The grid holds the code KP, not the display text KKP.
            Assert.Equal("KP", frm.dgPruefbuchZDaten.Rows(0).Cells("Pruefart").Value)
            frm.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub NeuesBuchOhnePruefbuchWirdNichtGespeichert()
        Using frm = EingabeOeffnen(Nothing, 1)
            frm.txtBezeichnung.Text = "Ohne Prüfbuch"
            ' The save is tried with no Prüfbuch chosen.
            RibbonKlick(frm, "Speichern")
            Assert.Equal({"Bitte wählen sie eine Prüfbuch aus!"}, lstMeldungen)
            ' The editor stays open after the warning.
            Assert.False(frm.IsDisposed)
            frm.Dispose()
        End Using
        ' No book reached the database.
        Assert.Equal(0, Abfrage("SELECT * FROM staPruefbuchZ").Rows.Count)
    End Sub

End Class
