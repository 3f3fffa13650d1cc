' Saves the project entry form and sets up its positions grid. Datenschreiben opens the write
' connection and copies the form's controls into the single project row through
' DatenschreibenControl, which matches each control to a column by its name prefix. It then writes
' that row with an adapter whose commands come from a command builder. DatenschreibenProjektDaten
' writes each position row according to its Status text over the shared myConnUserData, which it
' neither opens nor closes, so it needs that connection open when called; Datenschreiben opens the
' connection and closes it again before it returns. The grid handlers style the filter row, make
' the grid read-only, and on the first activation reset selection and column widths; later
' activations select the form's ribbon tab.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinEditors
Imports System
Imports System.Runtime.InteropServices.Marshal
Imports C1.C1Excel
Imports System.Drawing.Printing.PrinterSettings
Imports System.Runtime.InteropServices
Imports System.Data.OleDb

Partial Public Class frmProjekteEingabe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the grid's selection, sets fixed widths by column key and updates the record count
    ''' label. Every key listed must exist in band 0, otherwise Item throws.
    ''' </summary>
    Private Sub MakeProjektDatenSelectionClear()
        ' Setzt die Formatierung in der DataGrid dgProjektDaten zurück.
        dgProjektDaten.Refresh()
        ' The active row and cell and the selected rows, cells and columns are all cleared, so no
        ' highlight from an earlier click remains.
        dgProjektDaten.ActiveRow = Nothing
        dgProjektDaten.ActiveCell = Nothing
        dgProjektDaten.Selected.Rows.Clear()
        dgProjektDaten.Selected.Cells.Clear()
        dgProjektDaten.Selected.Columns.Clear()
        With dgProjektDaten.DisplayLayout.Bands(0).Columns
            .Item("HG").Width = 40
            .Item("OG").Width = 40
            .Item("LG").Width = 40
            .Item("ULG").Width = 40
            .Item("Pos").Width = 40
            .Item("FPos").Width = 30
            .Item("Bezeichnung").Width = 150
            .Item("Einheit").Width = 50
            .Item("LVMenge").Width = 50
            .Item("Pruefgut").Width = 150
            .Item("Pruefart").Width = 100
            .Item("Kurzbeschreibung").Width = 200
            .Item("Beschreibung").Width = 200
            .Item("Haeufigkeit").Width = 200
            .Item("Veranlassung").Width = 90
            .Item("Durchführung").Width = 90
            .Item("Kostentragung").Width = 90
            .Item("Grundlagen").Width = 200
            .Item("Hilfsmittel").Width = 150
            .Item("Dokumentation").Width = 150
            .Item("Bemerkung").Width = 200
            .Item("Aenderung").Width = 70
            .Item("AenderungVon").Width = 200
        End With

        ' Anzahl der Datensätze
        lblDatensaetze.Text = "Datensätze: " & CStr(dgProjektDaten.Rows.FilteredInRowCount)
        ' Repaints after the width changes. The label above uses FilteredInRowCount, so when a
        ' filter matches 12 of 40 rows it reads "Datensätze: 12".
        dgProjektDaten.Refresh()
    End Sub

    ''' <summary>
    ''' Runs when the grid builds its layout. It sets the look of the filter row, hides the group-by
    ''' box, shows one band read-only, makes a click select the whole row and colours even and odd
    ''' rows differently.
    ''' </summary>
    Private Sub dgProjektDaten_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgProjektDaten.InitializeLayout

        e.Layout.Override.FilterRowAppearance.BackColor = System.Drawing.Color.White
        e.Layout.Override.FilterRowSelectorAppearance.Image = Nothing
        ' In aktiver Filter Zeile alle Spalten in hell grau ausleuchten
        e.Layout.Override.FilterRowAppearanceActive.BackColor = System.Drawing.Color.LightGray

        ' Schriftfarbe der Daten in Filtereingabezeile
        e.Layout.Override.FilterCellAppearanceActive.ForeColor = Color.Red
        ' Schriftfarbe der Daten in Filterzeile, wenn nicht aktiv
        e.Layout.Override.FilterCellAppearance.ForeColor = Color.LightGray

        ' Column 0 alone gets its own filter cell and operator colours, which override the
        ' band-wide values set in the lines around it.
        e.Layout.Bands(0).Columns.Item(0).FilterCellAppearance.ForeColor = System.Drawing.Color.Pink

        'Filtereingabezeile. Text wird angezeigt solange keine Werte eingetragen werden
        e.Layout.Override.FilterRowPrompt = "Hier klicken um Daten zu filtern..."

        'Benötigt, wenn FilterRowPrompt verwendet wird
        e.Layout.Override.FilterRowPromptAppearance.BackColorAlpha = Alpha.Opaque

        'Schriftfarbe des Textes in der Filterzeile. Filteroperatoren Is Equals... setzen
        e.Layout.Override.FilterOperatorAppearance.ForeColor = System.Drawing.Color.LightGray
        'Die Farbeinstellung ist auch für das Dropdown Menü zuständig
        e.Layout.Bands(0).Columns.Item(0).FilterOperatorAppearance.ForeColor = System.Drawing.Color.Maroon

        e.Layout.Override.BorderStyleFilterCell = UIElementBorderStyle.Solid   'Optional
        e.Layout.Override.BorderStyleFilterRow = UIElementBorderStyle.Solid    'Optional
        e.Layout.Override.BorderStyleFilterOperator = UIElementBorderStyle.Dotted  'Optional

        ' The filter prompt text is drawn in column 0's cell of the filter row.
        e.Layout.Bands(0).SpecialRowPromptField = e.Layout.Bands(0).Columns.Item(0).Key
        ' Eine Zeile zwischen Daten und Filterzeile einfügen und mit einer Farbe ausfüllen
        e.Layout.Override.SpecialRowSeparator = Infragistics.Win.UltraWinGrid.SpecialRowSeparator.FilterRow
        e.Layout.Override.SpecialRowSeparatorAppearance.BackColor = System.Drawing.Color.FromArgb(192, 5, 72)

        ' ENDE Filter Zeiles

        ' **************************************************
        ' Gruppieren von Spalten wegnehmen
        e.Layout.GroupByBox.Hidden = True

        ' Selektieren einer Zeile
        e.Layout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        ' Adding, deleting and editing are all turned off, so the grid itself cannot change rows.
        e.Layout.Override.AllowAddNew = AllowAddNew.No
        e.Layout.Override.AllowDelete = DefaultableBoolean.False
        e.Layout.Override.AllowUpdate = DefaultableBoolean.False

        e.Layout.Override.MaxSelectedRows = 0
        ' Click in eine Zelle markiert die gesamte Zeile.
        e.Layout.Override.CellClickAction = CellClickAction.RowSelect

        'Die Hintergrundfarbe für die Datenzeilen (gerade) auf Grau einstellen
        e.Layout.Override.RowAppearance.BackColor = System.Drawing.Color.FromArgb(245, 245, 245)

        'Die Hintergrundfarbe für die Datenzeilen (ungerade) auf gelb einstellen
        e.Layout.Override.RowAlternateAppearance.BackColor = System.Drawing.Color.FromArgb(245, 245, 224)


    End Sub

    Private Sub dgProjektDaten_InitializeRow(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles dgProjektDaten.InitializeRow

    End Sub

    ''' <summary>
    ''' Clears any selection, then searches the rows for the first whose IDProjektDaten cell, read
    ''' as text, equals strID. That row becomes active and selected and is scrolled into view. With
    ''' no match nothing stays selected, and any exception ends the method silently.
    ''' </summary>
    Private Sub BringActiveRowIntoView(ByVal strID As String)
        Try
            Dim i As Long
            Dim AktRow As UltraGridRow

            dgProjektDaten.ActiveRow = Nothing
            dgProjektDaten.ActiveCell = Nothing

            dgProjektDaten.Selected.Rows.Clear()
            dgProjektDaten.Selected.Cells.Clear()
            dgProjektDaten.Selected.Columns.Clear()

            ' The loop stops at the first match, so if two rows share an ID only the first is
            ' selected.
            For i = 0 To dgProjektDaten.Rows.Count - 1
                AktRow = dgProjektDaten.Rows(i)
                ' DBNull.ToString gives an empty string, so an empty strID matches a row that has
                ' no ID.
                If AktRow.Cells("IDProjektDaten").Value.ToString = strID Then
                    dgProjektDaten.ActiveRow = AktRow
                    dgProjektDaten.Selected.Rows.Add(AktRow)
                    dgProjektDaten.ActiveRowScrollRegion.ScrollRowIntoView(AktRow)
                    Exit For
                End If
            Next

            dgProjektDaten.Refresh()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only after the project row was written. Every early exit keeps the False set
    ''' here, and a failed connection also closes the form.
    ''' </summary>
    Private Function Datenschreiben() As Boolean
        ' Projekt Daten in der Datenbank sichern
        Datenschreiben = False
        Try
            ' Verbindung zu made Nutzerdaten herstellen

            myConnUserData = New OleDbConnection(strConnectionUserWrite)
            ' myConnUserData is a form field shared with DatenschreibenProjektDaten. Once it is
            ' opened here, every path below closes and disposes it again.
            myConnUserData.Open()
        Catch ex As Exception
            MsgBox(ex.Message)
            Me.Close()
            Exit Function
        End Try

        Datenschreiben = False
        Try
            Dim aktControl As Control
            Dim strSQL As String
            Dim daUpdate As OleDbDataAdapter
            Dim cmBuilder As OleDbCommandBuilder

            ' An empty Projektkennung aborts before any row is touched. The connection is released
            ' here because Exit Function skips the cleanup at the end.
            If txtProjektkennung.Text = "" Then
                MsgBox("Bitte tragen Sie eine Bezeichnung ein!", MsgBoxStyle.Critical)
                txtProjektkennung.Focus()
                myConnUserData.Close()
                myConnUserData.Dispose()
                Exit Function
            End If

            ' Only the first row of staProjekt is written. If the table has no row, Rows(0) throws
            ' and the catch below reports it.
            Dim drAkt As DataRow = dsProjekt.Tables("staProjekt").Rows(0)
            drAkt.BeginEdit()

            ' Only direct children of the fill panel's client area are passed in.
            ' DatenschreibenControl goes deeper only through controls whose names start with pan
            ' or tab.
            For Each aktControl In frmProjekteEingabe_Fill_Panel.ClientArea.Controls
                DatenschreibenControl(aktControl, drAkt)
            Next
            ' This combo is written separately because its name starts with "cmS", a prefix
            ' DatenschreibenControl does not handle.
            If cmSIDPruefbuchZ.Text <> "" Then
                drAkt("IDPruefbuchZ") = cmSIDPruefbuchZ.Value
            Else
                drAkt("IDPruefbuchZ") = DBNull.Value
            End If

            ' The ONLV data and schema come from Base64 strings held in form fields, not from a
            ' control.
            drAkt("ONLVDaten") = strXMLONLVDatenBase64
            drAkt("ONLVSchema") = strXMLONLVSchemaBase64


            drAkt.EndEdit()

            ' The command builder derives its INSERT and UPDATE from this select. Every written
            ' column must therefore appear here, and the table's primary key must be among them
            ' for GetUpdateCommand to succeed.
            strSQL = "SELECT IDProjekt, IDPruefbuch, IDPruefbuchZ, Projektkennung, Projektdaten, Beschreibung, ONLVDaten, ONLVNamespaceUri, ONLVSchema, Erstelldatum, Aenderung, AenderungVon"
            strSQL &= " FROM staProjekte"

            ' The adapter reads the database table staProjekte, while the data set table is
            ' staProjekt. Update(dsProjekt, "staProjekt") links the two by name.
            daUpdate = New OleDbDataAdapter(strSQL, myConnUserData)
            ' Erzeugt ein Objekt, das dafür sorgt, dass Daten zurückgeschrieben werden können
            cmBuilder = New OleDbCommandBuilder(daUpdate)
            'Abrufbefehl einstellen
            daUpdate.InsertCommand = cmBuilder.GetInsertCommand
            daUpdate.UpdateCommand = cmBuilder.GetUpdateCommand

            ' Veränderte Daten aktualisieren
            daUpdate.Update(dsProjekt, "staProjekt")
            ' Update sends an INSERT for an Added row and an UPDATE for a Modified one.
            ' AcceptChanges then marks the row Unchanged, so a second save with no edits sends
            ' nothing.
            dsProjekt.Tables("staProjekt").AcceptChanges()

            cmBuilder.Dispose()
            daUpdate.Dispose()
        Catch ex As Exception
            ' Any error from the control mapping or from the database ends here with False. For
            ' example, txi text above 32767 makes CShort fail.
            MsgBox(ex.Message)
            myConnUserData.Close()
            myConnUserData.Dispose()
            Exit Function
        End Try
        myConnUserData.Close()
        myConnUserData.Dispose()
        ' This is reached only when the header was written without an error.
        Datenschreiben = True
    End Function

    ''' <summary>
    ''' Writes one control's value into a column of drAkt. The first three letters of the name
    ''' choose the conversion and the rest is the column name, so txtBeschreibung writes column
    ''' Beschreibung. Names shorter than three letters and unknown prefixes are ignored. If a prefix
    ''' sits on a control of another type, the cast fails and the exception goes to the caller.
    ''' </summary>
    Private Sub DatenschreibenControl(ByRef aktSteuerelement As Control, ByRef drAkt As DataRow)
        Dim aktControl As Control

        ' Feststellen der Art des Controls
        Dim strTagName As String = aktSteuerelement.Name.ToString
        If Len(strTagName) < 3 Then Exit Sub
        Dim cntTyp As String = strTagName.Substring(0, 3)
        Dim rad As System.Windows.Forms.RadioButton

        Select Case cntTyp
            ' txt stores the text as it is, and an empty box stores an empty string, not DBNull.
            Case "txt"
                strTagName = strTagName.Substring(3, strTagName.Length - 3)
                If aktSteuerelement.Text = "" Then
                    drAkt(strTagName) = ""
                Else
                    drAkt(strTagName) = aktSteuerelement.Text
                End If

            ' txr, dtp and dtt controls are recognised but write nothing.
            Case "txr"

            ' An empty box stores 0. Otherwise CDbl parses with the current culture, so under a
            ' German culture "2,5" becomes 2.5. Text that is not a number throws.
            Case "txd"
                strTagName = strTagName.Substring(3, strTagName.Length - 3)
                If aktSteuerelement.Text = "" Then
                    drAkt(strTagName) = 0
                Else
                    drAkt(strTagName) = CDbl(aktSteuerelement.Text)
                End If

            ' An empty box stores 0. Otherwise CShort only accepts values from -32768 to 32767;
            ' anything outside that range throws an overflow exception.
            Case "txi"
                strTagName = strTagName.Substring(3, strTagName.Length - 3)
                If aktSteuerelement.Text = "" Then
                    drAkt(strTagName) = 0
                Else
                    drAkt(strTagName) = CShort(aktSteuerelement.Text)
                End If

            Case "dtp"

            Case "dtt"

            ' The check state is stored as a Boolean.
            Case "chk"
                strTagName = strTagName.Substring(3, strTagName.Length - 3)
                Dim chk As CheckBox = aktSteuerelement
                If chk.Checked Then
                    drAkt(strTagName) = True
                Else
                    drAkt(strTagName) = False
                End If

            ' A pair of radio buttons is stored through the button whose name ends in 1. optArt1
            ' writes column Art as 1 when checked and 2 otherwise, while optArt2 and other endings
            ' write nothing.
            Case "opt"
                strTagName = strTagName.Substring(3, strTagName.Length - 3)
                If strTagName.Substring(strTagName.Length - 1, 1) = "1" Then
                    strTagName = strTagName.Substring(0, strTagName.Length - 1)
                    rad = aktSteuerelement
                    If rad.Checked Then
                        drAkt(strTagName) = 1
                    Else
                        drAkt(strTagName) = 2
                    End If
                End If

            ' cmb stores the selected Value, such as a key, or DBNull when the combo shows no
            ' text.
            Case "cmb"
                strTagName = strTagName.Substring(3, strTagName.Length - 3)
                Dim cm As Infragistics.Win.UltraWinEditors.UltraComboEditor = aktSteuerelement
                If cm.Text <> "" Then
                    drAkt(strTagName) = cm.Value
                Else
                    drAkt(strTagName) = DBNull.Value
                End If
            ' cmt stores the displayed text instead of the Value, or an empty string when nothing
            ' is shown.
            Case "cmt"
                strTagName = strTagName.Substring(3, strTagName.Length - 3)
                Dim cm As Infragistics.Win.UltraWinEditors.UltraComboEditor = aktSteuerelement
                If cm.Text <> "" Then
                    drAkt(strTagName) = cm.Text
                Else
                    drAkt(strTagName) = ""
                End If

            ' Panels and tab controls are containers, so their children are walked into the same
            ' drAkt, to any depth.
            Case "pan", "tab"
                For Each aktControl In aktSteuerelement.Controls
                    DatenschreibenControl(aktControl, drAkt)
                Next

        End Select
    End Sub

    ''' <summary>
    ''' Writes the position rows of dsProjektDaten in two passes, using the Status column rather
    ''' than RowState to choose the action. Each row gets its own commands and there is no
    ''' transaction. If a row fails, a message is shown and False is returned, while the rows
    ''' written before it stay in the database.
    ''' </summary>
    Private Function DatenschreibenProjektDaten() As Boolean
        ' Aktion auf dem Zieldatensatz dso.Tag ausführen
        ' Existiert datensatz in der Datenbank dann verändern sonst löschen
        Dim cmBuilder As OleDbCommandBuilder
        Dim aktComm As OleDbCommand
        Dim daUpdate As OleDbDataAdapter
        DatenschreibenProjektDaten = False

        Try
            Dim drAkt As DataRow
            Dim aktStatus As String
            Dim strSQL As String
            ' First pass: each row marked Gelöscht is deleted in the database by its ID, then
            ' marked Deleted in the data set.
            For Each drAkt In dsProjektDaten.Tables("staProjekteDaten").Rows
                aktStatus = drAkt("Status").ToString

                If aktStatus = "Gelöscht" Then
                    ' OleDb binds each ? placeholder by its position, so the parameter name does
                    ' not matter.
                    strSQL = "DELETE staProjekteDaten WHERE IDProjektDaten=?;"
                    aktComm = New OleDbCommand(strSQL, myConnUserData)
                    aktComm.Parameters.AddWithValue("@IDProjektDaten", drAkt("IDProjektDaten"))
                    aktComm.ExecuteNonQuery()
                    aktComm.Dispose()
                    drAkt.Delete()
                End If
            Next
            ' AcceptChanges drops the Deleted rows from the table and sets every other row to
            ' Unchanged. This is why the second pass reads Status rather than RowState.
            dsProjektDaten.Tables("staProjekteDaten").AcceptChanges()

            For Each drAkt In dsProjektDaten.Tables("staProjekteDaten").Rows
                aktStatus = drAkt("Status").ToString

                If aktStatus = "Neu" Then
                    strSQL = "SELECT IDProjektDaten, IDProjekt, HG, HGBezeichnung, OG, OGBezeichnung, LG, ULG, Pos, FPos, LGULFPos, Bezeichnung, Herkunftskennzeichen, Einheit, Normalposition, Leistungsteil, LVMenge, Zeile, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
                    strSQL &= " FROM staProjekteDaten"
                    ' This select only loads the column layout of staProjekteDaten. Any row it
                    ' returned would stay Unchanged and be skipped by Update, so only drNew is
                    ' inserted.
                    strSQL &= " WHERE IDProjektDaten = ''"

                    Dim dsLVPos As New System.Data.DataSet
                    aktComm = New OleDbCommand(strSQL, myConnUserData)
                    dsLVPos.Tables.Add("staProjekteDaten")
                    daUpdate = New OleDbDataAdapter(aktComm)
                    daUpdate.Fill(dsLVPos, "staProjekteDaten")
                    daUpdate.Dispose()
                    aktComm.Dispose()

                    ' HGBezeichnung and OGBezeichnung are selected but not copied, so the inserted
                    ' row leaves them DBNull.
                    Dim drNew As DataRow = dsLVPos.Tables("staProjekteDaten").NewRow
                    drNew.BeginEdit()
                    drNew("IDProjektDaten") = drAkt("IDProjektDaten")
                    drNew("IDProjekt") = drAkt("IDProjekt")
                    drNew("HG") = drAkt("HG")
                    drNew("OG") = drAkt("OG")
                    drNew("LG") = drAkt("LG")
                    drNew("ULG") = drAkt("ULG")
                    drNew("Pos") = drAkt("Pos")
                    drNew("FPos") = drAkt("FPos")
                    drNew("LGULFPos") = drAkt("LGULFPos")
                    drNew("Bezeichnung") = drAkt("Bezeichnung")
                    drNew("Herkunftskennzeichen") = drAkt("Herkunftskennzeichen")
                    drNew("Einheit") = drAkt("Einheit")
                    drNew("Normalposition") = drAkt("Normalposition")
                    drNew("Leistungsteil") = drAkt("Leistungsteil")
                    drNew("LVMenge") = drAkt("LVMenge")
                    drNew("Zeile") = drAkt("Zeile")
                    drNew("Pruefgut") = drAkt("Pruefgut")
                    drNew("Pruefart") = drAkt("Pruefart")
                    drNew("Kurzbeschreibung") = drAkt("Kurzbeschreibung")
                    drNew("Beschreibung") = drAkt("Beschreibung")
                    drNew("Haeufigkeit") = drAkt("Haeufigkeit")
                    drNew("Veranlassung") = drAkt("Veranlassung")
                    drNew("Durchführung") = drAkt("Durchführung")
                    drNew("Kostentragung") = drAkt("Kostentragung")
                    drNew("Grundlagen") = drAkt("Grundlagen")
                    drNew("Hilfsmittel") = drAkt("Hilfsmittel")
                    drNew("Dokumentation") = drAkt("Dokumentation")
                    drNew("Bemerkung") = drAkt("Bemerkung")
                    drNew("Aenderung") = drAkt("Aenderung")
                    drNew("AenderungVon") = drAkt("AenderungVon")
                    drNew.EndEdit()
                    dsLVPos.Tables("staProjekteDaten").Rows.Add(drNew)

                    ' Neue Daten aktualisieren
                    daUpdate = New OleDbDataAdapter(strSQL, myConnUserData)
                    ' Erzeugt ein Objekt, das dafür sorgt, dass Daten zurückgeschrieben werden können
                    cmBuilder = New OleDbCommandBuilder(daUpdate)
                    'Abrufbefehl einstellen
                    daUpdate.InsertCommand = cmBuilder.GetInsertCommand
                    daUpdate.UpdateCommand = cmBuilder.GetUpdateCommand
                    ' Update sends one INSERT for the Added drNew, using the command the builder
                    ' made from the same select.
                    daUpdate.Update(dsLVPos, "staProjekteDaten")
                    dsLVPos.Tables("staProjekteDaten").AcceptChanges()
                    cmBuilder.Dispose()
                    daUpdate.Dispose()
                    dsLVPos.Dispose()

                ElseIf aktStatus = "Bearbeitet" Then
                    strSQL = "SELECT IDProjektDaten, IDProjekt, HG, HGBezeichnung, OG, OGBezeichnung, LG, ULG, Pos, FPos, LGULFPos, Bezeichnung, Herkunftskennzeichen, Einheit, Normalposition, Leistungsteil, LVMenge, Zeile, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
                    strSQL &= " FROM staProjekteDaten"
                    strSQL = strSQL & " WHERE IDProjektDaten = ?"

                    Dim dsLVPos As New System.Data.DataSet
                    aktComm = New OleDbCommand(strSQL, myConnUserData)
                    aktComm.Parameters.AddWithValue("@IDProjektDaten", drAkt("IDProjektDaten"))
                    dsLVPos.Tables.Add("staProjekteDaten")
                    daUpdate = New OleDbDataAdapter(aktComm)
                    daUpdate.Fill(dsLVPos, "staProjekteDaten")
                    daUpdate.Dispose()
                    aktComm.Dispose()

                    ' Rows(0) needs the ID to exist in the database. If it does not, this throws
                    ' and the catch ends the method with False.
                    Dim drNew As DataRow = dsLVPos.Tables("staProjekteDaten").Rows(0)
                    drNew.BeginEdit()
                    ' IDProjektDaten is not copied because the row was loaded by that ID and it
                    ' already matches.
                    drNew("IDProjekt") = drAkt("IDProjekt")
                    drNew("HG") = drAkt("HG")
                    drNew("OG") = drAkt("OG")
                    drNew("LG") = drAkt("LG")
                    drNew("ULG") = drAkt("ULG")
                    drNew("Pos") = drAkt("Pos")
                    drNew("FPos") = drAkt("FPos")
                    drNew("LGULFPos") = drAkt("LGULFPos")
                    drNew("Bezeichnung") = drAkt("Bezeichnung")
                    drNew("Herkunftskennzeichen") = drAkt("Herkunftskennzeichen")
                    drNew("Einheit") = drAkt("Einheit")
                    drNew("Normalposition") = drAkt("Normalposition")
                    drNew("Leistungsteil") = drAkt("Leistungsteil")
                    drNew("LVMenge") = drAkt("LVMenge")
                    drNew("Zeile") = drAkt("Zeile")
                    drNew("Pruefgut") = drAkt("Pruefgut")
                    drNew("Pruefart") = drAkt("Pruefart")
                    drNew("Kurzbeschreibung") = drAkt("Kurzbeschreibung")
                    drNew("Beschreibung") = drAkt("Beschreibung")
                    drNew("Haeufigkeit") = drAkt("Haeufigkeit")
                    drNew("Veranlassung") = drAkt("Veranlassung")
                    drNew("Durchführung") = drAkt("Durchführung")
                    drNew("Kostentragung") = drAkt("Kostentragung")
                    drNew("Grundlagen") = drAkt("Grundlagen")
                    drNew("Hilfsmittel") = drAkt("Hilfsmittel")
                    drNew("Dokumentation") = drAkt("Dokumentation")
                    drNew("Bemerkung") = drAkt("Bemerkung")
                    drNew("Aenderung") = drAkt("Aenderung")
                    drNew("AenderungVon") = drAkt("AenderungVon")
                    drNew.EndEdit()
                    ' Neue Daten aktualisieren
                    daUpdate = New OleDbDataAdapter(strSQL, myConnUserData)
                    ' The adapter's select has a ? placeholder, so it gets the same ID parameter
                    ' that the fill above used.
                    daUpdate.SelectCommand.Parameters.AddWithValue("@IDProjektDaten", drAkt("IDProjektDaten"))
                    ' Erzeugt ein Objekt, das dafür sorgt, dass Daten zurückgeschrieben werden können
                    cmBuilder = New OleDbCommandBuilder(daUpdate)
                    'Abrufbefehl einstellen
                    daUpdate.InsertCommand = cmBuilder.GetInsertCommand
                    daUpdate.UpdateCommand = cmBuilder.GetUpdateCommand
                    ' Update sends an UPDATE for the Modified drNew. The builder's WHERE clause
                    ' compares the values as loaded, so a record changed elsewhere between the
                    ' fill and the update raises a concurrency error.
                    daUpdate.Update(dsLVPos, "staProjekteDaten")
                    dsLVPos.Tables("staProjekteDaten").AcceptChanges()
                    cmBuilder.Dispose()
                    daUpdate.Dispose()
                    dsLVPos.Dispose()

                ElseIf aktStatus = "Gelöscht" Then
                    strSQL = "DELETE staProjekteDaten WHERE IDProjektDaten=?"
                    aktComm = New OleDbCommand(strSQL, myConnUserData)
                    aktComm.Parameters.AddWithValue("@IDProjektDaten", drAkt("IDProjektDaten"))
                    aktComm.ExecuteNonQuery()
                    aktComm.Dispose()

                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Function
        End Try
        ' This line is reached only when every row was saved without an error.
        DatenschreibenProjektDaten = True
    End Function

    ''' <summary>
    ''' Looks up the ribbon tab keyed ProjektEingabe, follows AttachedParentTab to the tab it is
    ''' attached to, and selects that tab in its own ribbon. Any failure, such as a missing tab, is
    ''' swallowed and leaves the selection unchanged.
    ''' </summary>
    Public Sub PushRibbonGroup()

        Try
            Dim rbGruppe As Infragistics.Win.UltraWinToolbars.RibbonTab
            Dim rbTab As Infragistics.Win.UltraWinToolbars.RibbonTab
            rbGruppe = MainUltraToolbarsManager.Ribbon.Tabs("ProjektEingabe")
            rbTab = rbGruppe.AttachedParentTab
            rbTab.Ribbon.SelectedTab = rbTab
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' bolFirstTime separates the first activation from later ones. The first resets the grid and
    ''' focuses the identifier box; later activations only select the ribbon tab again.
    ''' </summary>
    Private Sub frmProjekteEingabe_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        'Filter Dropdown Menü löst diesen Event aus.
        If bolFirstTime Then
            MakeProjektDatenSelectionClear()
            txtProjektkennung.Focus()
            bolFirstTime = False

        Else
            Call PushRibbonGroup()

        End If
    End Sub

End Class
