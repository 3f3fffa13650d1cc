' A project entry form that loads one staProjekte record and its detail rows over OleDb, copies
' field values into controls chosen by name prefix, and handles the toolbar commands for save,
' close, Prüfbuch swap, print and Excel export. Datenlesen is the entry point for the master
' record. It needs strIDProjekt and intArt set first through the properties, then fills dsProjekt
' and the supplementary dropdown, and finally loads the Prüfbuch schema and the supplementary
' rows. makePrint copies only the grid rows that pass the current filter into a separate table for
' the report. The ONLV Base64 strings and bolAktGeaendert are shared state that the caller reads
' back through the properties.
Partial Public Class frmProjekteEingabe
    Inherits System.Windows.Forms.Form

#Region "Deklarationen"

    ' 1 = Neuanlage

    ' Dataset fuer Master-Tabelle
    ' Dataset staProjekteDaten
    ' Dataset staPruefbuchZDaten

#End Region

#Region "Eigenschaften"

    ' #### String
    Public Property aktSTRIDProjekt() As String
        Get
            Return strIDProjekt
        End Get
        Set(ByVal value As String)
            ' Must be set before Datenlesen runs because it is the query key there; for a new
            ' record (aktINTArt = 1) Datenlesen overwrites it with a freshly generated GUID, which
            ' the caller can read back here.
            strIDProjekt = value
        End Set
    End Property

    ' #### Short
    Public Property aktINTArt() As Short
        Get
            Return intArt
        End Get
        Set(ByVal value As Short)
            ' The value 1 makes Datenlesen create a new record with a new ID instead of loading an
            ' existing one; any other value loads the record for aktSTRIDProjekt.
            intArt = value
        End Set
    End Property

    ' #### Bool
    Public Property aktBOLGeaendert() As Boolean
        Get
            ' Becomes True only after a successful save, so the opening dialog can tell after
            ' Close whether it has to refresh its data.
            Return bolAktGeaendert
        End Get
        Set(ByVal value As Boolean)
            bolAktGeaendert = value
        End Set
    End Property

    ' #### String
    Public Property aktSTRXMLONLVDatenBase64() As String
        Get
            ' Holds the ONLVDaten column of the loaded project as stored, or an empty string when
            ' that column is null.
            Return strXMLONLVDatenBase64
        End Get
        Set(ByVal value As String)
            strXMLONLVDatenBase64 = value
        End Set
    End Property

    ' #### String
    Public Property aktSTRXMLONLVSchemaBase64() As String
        Get
            ' Filled by DatenlesenPruefbuchSchema from staPruefbuch.ONLVSchema; keeps its previous
            ' value when no Prüfbuch row is found or the column is null.
            Return strXMLONLVSchemaBase64
        End Get
        Set(ByVal value As String)
            strXMLONLVSchemaBase64 = value
        End Set
    End Property

#End Region

#Region "Click-Events"

    ''' <summary>
    ''' Dispatches toolbar commands by tool key; keys not listed here are ignored.
    ''' </summary>
    Private Sub MainUltraToolbarsManager_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles MainUltraToolbarsManager.ToolClick

        Select Case e.Tool.Key

            Case "frmProjektEingabeMnuProjektSpeichern"
                ' Projektdaten und Daten 
                If Datenschreiben() = True Then
                    ' Nur zum Aktualisieren des vorhergehenden Dialogs
                    bolAktGeaendert = True
                    ' Disabling the save tool also clears the marker that the swap command below
                    ' treats as pending edits.
                    MainUltraToolbarsManager.Tools("frmProjektEingabeMnuProjektSpeichern").SharedProps.Enabled = False
                    Me.Close()
                End If

            Case "frmProjektEingabeMnuBeenden"
                Me.Close()

            Case "frmProjektEingabeMnuProjektPruefbuchTauschen"
                ' The Enabled state of the save tool serves as the unsaved-changes flag, so
                ' swapping the Prüfbuch is refused while edits are pending.
                If MainUltraToolbarsManager.Tools("frmProjektEingabeMnuProjektSpeichern").SharedProps.Enabled = True Then
                    MsgBox("Sie haben bereits Änderungen an dem Datensatz vorgenommen!", MsgBoxStyle.Information)
                Else
                    ' Prueftbuch Projektdaten
                    MakePruefbuchWechseln()
                End If

            Case "frmProjektEingabeMnuProjektDrucken"
                ' FilteredInRowCount counts only rows that pass the grid filter; for example, 301
                ' visible rows show the message and print nothing, while exactly 300 rows are
                ' still printed.
                If dgProjektDaten.Rows.FilteredInRowCount > 300 Then
                    MessageBox.Show("Die Anzahl der Einträge überschreitet die zulässige Druck-Anzahl." & vbCrLf & vbCrLf & _
                             "Über die Filterfunktion (erste Zeile) der Prüfbuch-Ergebnis-Liste kann die Anzahl reduziert werden.", _
                             "Export Projektdaten", _
                             MessageBoxButtons.OK, _
                             MessageBoxIcon.Information)
                    Exit Sub
                Else
                    ' False selects the normal page format in makePrint.
                    makePrint(False)
                End If

            Case "frmProjektEingabeMnuProjektDruckenA3"
                ' The same 300-row limit as normal printing, checked against the rows that are
                ' currently filtered in.
                If dgProjektDaten.Rows.FilteredInRowCount > 300 Then
                    MessageBox.Show("Die Anzahl der Einträge überschreitet die zulässige Druck-Anzahl." & vbCrLf & vbCrLf & _
                             "Über die Filterfunktion (erste Zeile) der Prüfbuch-Ergebnis-Liste kann die Anzahl reduziert werden.", _
                             "Export Projektdaten", _
                             MessageBoxButtons.OK, _
                             MessageBoxIcon.Information)
                    Exit Sub
                Else
                    ' True asks makePrint for the A3 layout.
                    makePrint(True)
                End If

            Case "frmProjektEingabeMnuProjektExcelExport"
                ' Export uses the same visible-row limit as printing before makeExcelExport is
                ' called.
                If dgProjektDaten.Rows.FilteredInRowCount > 300 Then
                    MessageBox.Show("Die Anzahl der Einträge überschreitet die zulässige Export-Anzahl." & vbCrLf & vbCrLf & _
                             "Über die Filterfunktion (erste Zeile) der Prüfbuch-Ergebnis-Liste kann die Anzahl reduziert werden.", _
                             "Export Projektdaten", _
                             MessageBoxButtons.OK, _
                             MessageBoxIcon.Information)
                    Exit Sub
                Else
                    makeExcelExport()
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Builds a report table containing only the rows the grid currently shows, then opens frmPrint
    ''' and has MakeProjektPruefbuchReport render into it.
    ''' </summary>
    Private Sub makePrint(ByVal bolA3 As Boolean)
        ' With no visible rows nothing happens, and the cursors are not changed.
        If dgProjektDaten.Rows.FilteredInRowCount = 0 Then
            Return
        Else
            Me.Cursor = Cursors.WaitCursor
            aktfrmHaupt.Cursor = Cursors.WaitCursor

            Dim aktURow As Infragistics.Win.UltraWinGrid.UltraGridRow

            Dim aktDRow As DataRow

            ' The report works on a copy, so marking and deleting rows below leaves the grid's
            ' bound table untouched.
            Dim dtAusgabe As DataTable = dsProjektDaten.Tables("staProjekteDaten").Copy
            ' Spalte anfuegen zum Loeschen in as Table
            dtAusgabe.Columns.Add("Loeschen", Type.GetType("System.Boolean"))

            ' Alle Datenelemente zum Loeschen markieren
            For Each aktDRow In dtAusgabe.Rows
                ' Every row starts marked for removal; the grid pass below unmarks the visible
                ' ones.
                aktDRow.Item("Loeschen") = True
            Next

            ' Commits the marks so every row in the copy is in the Unchanged state before the
            ' filtering pass.
            dtAusgabe.AcceptChanges()

            ' Grid rows are matched to table rows by IDProjektDaten, not by position, because
            ' filtering and sorting in the grid change the order.
            For Each aktURow In dgProjektDaten.Rows

                Dim aktDZeilen() As DataRow
                Dim strIDProjektDaten As String
                If aktURow.IsFilteredOut = False Then
                    strIDProjektDaten = aktURow.Cells("IDProjektDaten").Value.ToString

                    ' Only the first match is unmarked; the value is inserted between quotes
                    ' because IDProjektDaten is compared as a string.
                    aktDZeilen = dtAusgabe.Select("IDProjektDaten='" & strIDProjektDaten & "'", "")

                    If aktDZeilen.Length > 0 Then
                        aktDRow = aktDZeilen(0)
                        aktDRow.Item("Loeschen") = False
                    End If
                End If
            Next

            ' Muss der nicht angezeigten Datensaetze aus dem DataTable entfernt werden
            Dim aktDZeilen1() As DataRow = dtAusgabe.Select("Loeschen=True", "")
            ' Loops over the array returned by Select rather than over dtAusgabe.Rows, so deleting
            ' rows does not disturb the loop; for example, 5 rows with 2 visible gives 3 rows to
            ' delete.
            For i As Integer = 0 To aktDZeilen1.Length - 1
                aktDRow = aktDZeilen1(i)
                aktDRow.Delete()
            Next
            ' Delete only marks rows as deleted; AcceptChanges removes them physically, so the
            ' report sees just the visible rows (2 of 5 in the example).
            dtAusgabe.AcceptChanges()

            ' Spalte zum Loeschen wieder entfernen
            dtAusgabe.Columns.Remove("Loeschen")
            ' After the helper column is removed, the report table has the same columns as
            ' staProjekteDaten again.
            dtAusgabe.AcceptChanges()

            ' ReportForm instanzieren
            Dim frmP As New frmPrint

            ' The print window is configured before it is shown, because it opens non-modally with
            ' this form as its owner.
            Try
                frmP.aktBOLSpeichernErlaubt = True
                frmP.aktBOLDruckenErlaubt = True
                frmP.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                frmP.MaximizeBox = True
                frmP.MinimizeBox = True
                frmP.ShowInTaskbar = False
                frmP.ControlBox = True
                frmP.StartPosition = FormStartPosition.CenterParent

                ' The main form stays disabled while the report is built; on the success path this
                ' method does not re-enable it, and only the Catch branch below does.
                aktfrmHaupt.Enabled = False
                frmP.Cursor = Cursors.WaitCursor
                frmP.Show(Me)
                ' The DoEvents and Refresh calls let the print window paint with its wait cursor
                ' before the report build, which may take some time, blocks the UI thread.
                Application.DoEvents()
                frmP.Refresh()
                Application.DoEvents()

                ' Report erzeugen
                MakeProjektPruefbuchReport(txtProjektkennung.Text, txsPruefbuch.Text, dtAusgabe, Me, frmP, bolA3)

                ' Only this form's cursor and the main form's cursor are reset here; frmP keeps
                ' the wait cursor set above.
                Me.Cursor = Cursors.Default
                aktfrmHaupt.Cursor = Cursors.Default
            Catch ex As Exception
                ' On any error the print window is discarded and the main form is usable again;
                ' the exception is not shown to the user.
                frmP.Dispose()
                aktfrmHaupt.Enabled = True
                Me.Cursor = Cursors.Default
                aktfrmHaupt.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

#Region "Public Sub´s and Function´s"

    ''' <summary>
    ''' Loads the master record, or creates a new one when intArt = 1, and then pulls in the
    ''' Prüfbuch name, the ONLV schema and the supplementary rows that depend on it.
    ''' </summary>
    Private Sub Datenlesen()
        Dim strSQL As String
        Dim mySqlDA As OleDb.OleDbDataAdapter
        Dim mySqlCmd As OleDb.OleDbCommand

        strSQL = "SELECT IDProjekt, IDPruefbuch, IDPruefbuchZ, Projektkennung, Projektdaten, Beschreibung, ONLVDaten, ONLVNamespaceUri, ONLVSchema, Erstelldatum, Aenderung, AenderungVon"
        strSQL &= " FROM staProjekte"
        strSQL &= " WHERE IDProjekt=?"

        mySqlCmd = New OleDb.OleDbCommand(strSQL, myConnUserData)
        ' If() turns a Nothing ID into an empty string, so the query matches nothing but Fill
        ' still creates the table columns that NewRow needs further down.
        mySqlCmd.Parameters.AddWithValue("@IDProjekt", If(strIDProjekt, ""))
        Try
            ' The table name must not already exist in dsProjekt, so this method expects to run
            ' once per dataset.
            dsProjekt.Tables.Add("staProjekt")

            mySqlDA = New OleDb.OleDbDataAdapter(mySqlCmd)
            mySqlDA.Fill(dsProjekt, "staProjekt")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mySqlDA.Dispose()
            mySqlCmd.Dispose()
        End Try

        Dim drAkt As DataRow
        ' A new record gets a GUID key and a single row holding only IDProjekt; the other fields
        ' stay null until the user enters them.
        If intArt = 1 Then
            strIDProjekt = System.Guid.NewGuid.ToString
            drAkt = dsProjekt.Tables("staProjekt").NewRow
            drAkt.BeginEdit()
            drAkt("IDProjekt") = strIDProjekt
            drAkt.EndEdit()
            dsProjekt.Tables("staProjekt").Rows.Add(drAkt)

            ' With an empty key the dropdown is loaded for an empty IDPruefbuch and always
            ' contains its blank entry.
            DropDownFillZusatz("")
        Else
            '1 Satz Projektkennung, Text DataTable staProjekte, Feld Projektkennung
            drAkt = dsProjekt.Tables("staProjekt").Rows(0)

            ' Each control whose name follows the prefix convention receives the column named
            ' after the prefix; panels and tabs are searched recursively.
            For Each fControl As Control In frmProjekteEingabe_Fill_Panel.ClientArea.Controls
                DatenlesenControl(fControl, drAkt)
            Next

            ' Schauen ob Datenbanksatz angelegt ist
            If IsDBNull(drAkt("IDPruefbuch")) = True Then
                ' The dropdown must be refilled before its value is set, because
                ' DropDownFillZusatz clears the combo and replaces its data source.
                DropDownFillZusatz("")
                cmSIDPruefbuchZ.Value = DBNull.Value
            Else
                ' The entries are loaded for the stored Prüfbuch first, so the stored IDPruefbuchZ
                ' can match one of the new ValueMember entries.
                DropDownFillZusatz(drAkt("IDPruefbuch"))
                If IsDBNull(drAkt("IDPruefbuchZ")) = True Then
                    cmSIDPruefbuchZ.Value = DBNull.Value
                Else
                    cmSIDPruefbuchZ.Value = drAkt("IDPruefbuchZ")
                End If
            End If

            ' An empty string stands for "no ONLV data", so later readers don't have to test for
            ' DBNull.
            If IsDBNull(drAkt("ONLVDaten")) Then
                strXMLONLVDatenBase64 = ""
            Else
                strXMLONLVDatenBase64 = drAkt.Item("ONLVDaten")
            End If

            If IsDBNull(drAkt("Aenderung")) = True Then
                lblAenderung.Text = ""
            Else
                lblAenderung.Text = drAkt("Aenderung")
            End If

            If IsDBNull(drAkt("AenderungVon")) = True Then
                lblAenderungVon.Text = ""
            Else
                lblAenderungVon.Text = drAkt("AenderungVon")
            End If
        End If

        '--- Daten die zu Pruefbuch-Master-Datensatz fehlen anlesen
        ' Pruefbuch
        If txtIDPruefbuch.Text <> "" Then DatenlesenPruefbuchSchema(txtIDPruefbuch.Text)

        ' Pruefbuch Zusatz
        If Not IsNothing(cmSIDPruefbuchZ.Value) Then
            ' A DBNull value is not Nothing, so it also reaches this branch, where DBNull.ToString
            ' gives an empty string, just as the Else branch passes; txtIDPruefbuch, tested just
            ' above, is filled only by DatenlesenControl for existing records.
            DatenlesenPruefbuchZusatz(cmSIDPruefbuchZ.Value.ToString)
        Else
            DatenlesenPruefbuchZusatz("")
        End If
    End Sub

    ''' <summary>
    ''' Reads the Prüfbuch name and its ONLV schema over myConnData, a different connection from the
    ''' project tables.
    ''' </summary>
    Private Sub DatenlesenPruefbuchSchema(ByVal strIDPruefbuch As String)
        Dim strSQL As String
        Dim dtPruefbuch As DataTable = New DataTable
        Dim mySqlDA As OleDb.OleDbDataAdapter
        Dim mySqlCmd As OleDb.OleDbCommand

        strSQL = "SELECT IDPruefbuch, Bezeichnung, ONLVSchema"
        strSQL &= " FROM staPruefbuch"
        strSQL &= " WHERE IDPruefbuch=?"

        mySqlCmd = New OleDb.OleDbCommand(strSQL, myConnData)
        mySqlCmd.Parameters.AddWithValue("@IDPruefbuch", If(strIDPruefbuch, ""))
        Try
            mySqlDA = New OleDb.OleDbDataAdapter(mySqlCmd)
            mySqlDA.Fill(dtPruefbuch)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mySqlDA.Dispose()
            mySqlCmd.Dispose()
        End Try

        ' With no matching row, txsPruefbuch and the schema string keep whatever they held before.
        If dtPruefbuch.Rows.Count > 0 Then
            Dim drAkt As DataRow
            drAkt = dtPruefbuch.Rows(0)

            If IsDBNull(drAkt("Bezeichnung")) = False Then txsPruefbuch.Text = drAkt("Bezeichnung")
            If IsDBNull(drAkt("ONLVSchema")) = False Then strXMLONLVSchemaBase64 = drAkt.Item("ONLVSchema")
        End If

        dtPruefbuch.Dispose()
    End Sub

    ''' <summary>
    ''' Reloads the supplementary dropdown with the staPruefbuchZ entries of the given Prüfbuch plus
    ''' one blank entry, sorted by name.
    ''' </summary>
    Private Sub DropDownFillZusatz(ByVal strIDPruefbuch As String)
        Dim dtZusatz As DataTable

        Dim mySqlDA As OleDb.OleDbDataAdapter
        Dim mySqlCmd As OleDb.OleDbCommand

        Dim drZusatz As DataRow

        'Zuerst Combo leeren
        cmSIDPruefbuchZ.Clear()

        dtZusatz = New DataTable
        Try
            ' Neu fuellen
            Dim aSQL As String = "SELECT IDPruefbuchZ, Bezeichnung"
            aSQL &= " FROM staPruefbuchZ"
            aSQL &= " WHERE IDPruefbuch=?"
            aSQL &= " ORDER BY Bezeichnung"

            mySqlCmd = New OleDb.OleDbCommand(aSQL, myConnUserData)
            mySqlCmd.Parameters.AddWithValue("@IDPruefbuch", If(strIDPruefbuch, ""))

            mySqlDA = New OleDb.OleDbDataAdapter(mySqlCmd)
            mySqlDA.Fill(dtZusatz)
            mySqlDA.Dispose()
            mySqlCmd.Dispose()

            ' The blank row lets the user choose "no supplementary book"; its empty Bezeichnung
            ' sorts ahead of the non-empty names in the ascending view.
            drZusatz = dtZusatz.NewRow
            dtZusatz.Rows.Add(drZusatz)
            drZusatz.BeginEdit()
            drZusatz("IDPruefbuchZ") = ""
            drZusatz("Bezeichnung") = ""
            drZusatz.EndEdit()
            drZusatz = Nothing

            dtZusatz.DefaultView.Sort = "Bezeichnung ASC"
            ' AcceptChanges leaves the added blank row in the Unchanged state like the loaded
            ' rows.
            dtZusatz.AcceptChanges()

            cmSIDPruefbuchZ.DisplayMember = "Bezeichnung"
            cmSIDPruefbuchZ.ValueMember = "IDPruefbuchZ"
            ' The data source is assigned after DisplayMember and ValueMember, so the combo binds
            ' with the names and IDs already mapped.
            cmSIDPruefbuchZ.DataSource = dtZusatz.DefaultView

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mySqlDA.Dispose()
            mySqlCmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills a control from drAkt based on its name: the first three characters pick the handling
    ''' and the rest is the column name, so txtProjektkennung shows the Projektkennung column.
    ''' </summary>
    Private Sub DatenlesenControl(ByRef aktSteuerelement As Control, ByRef drAkt As DataRow)
        Dim aktCheckBox As CheckBox
        Dim aktOpt As RadioButton
        Dim aktCMB As Infragistics.Win.UltraWinEditors.UltraComboEditor

        Dim strWert As String

        strWert = aktSteuerelement.Name.ToString
        ' Names shorter than three characters cannot carry a prefix and are skipped.
        If strWert.Length < 3 Then
            Exit Sub
        End If

        Select Case strWert.Substring(0, 3)
            Case "txt"
                strWert = strWert.Substring(3, strWert.Length - 3)
                If IsDBNull(drAkt(strWert)) = True Then
                    aktSteuerelement.Text = ""
                Else
                    aktSteuerelement.Text = drAkt(strWert).ToString
                End If
            ' The txr, dtp and dtt prefixes are recognized but not filled here.
            Case "txr"

            Case "txd"
                strWert = strWert.Substring(3, strWert.Length - 3)
                If IsDBNull(drAkt(strWert)) = True Then
                    ' A null numeric field shows 0 instead of an empty box.
                    aktSteuerelement.Text = 0
                Else
                    aktSteuerelement.Text = drAkt(strWert)
                    ' Val reads only '.' as the decimal separator, so commas are swapped first;
                    ' for example, "12,5" becomes 12.5, and Format then shows it with two decimals
                    ' in the current culture's separator.
                    aktSteuerelement.Text = Format(Val(Replace(aktSteuerelement.Text, ",", ".")), "0.00")
                End If
            Case "txi"
                strWert = strWert.Substring(3, strWert.Length - 3)
                If IsDBNull(drAkt(strWert)) = True Then
                    aktSteuerelement.Text = 0
                Else
                    aktSteuerelement.Text = drAkt(strWert)
                End If
            Case "dtp"

            Case "dtt"

            Case "chk"
                strWert = strWert.Substring(3, strWert.Length - 3)
                aktCheckBox = aktSteuerelement
                If IsDBNull(drAkt(strWert)) = True Then
                    aktCheckBox.Checked = False
                Else
                    ' Any non-null value that does not compare equal to True unchecks the box.
                    If drAkt(strWert) = True Then
                        aktCheckBox.Checked = True
                    Else
                        aktCheckBox.Checked = False
                    End If
                End If
            Case "opt"
                strWert = strWert.Substring(3, strWert.Length - 3)
                ' Only the button whose name ends in "1" does the work for its pair; for example,
                ' with optArt1/optArt2 and Art = 2, optArt2 is found by name and checked, and a
                ' null value changes neither button.
                If strWert.Substring(strWert.Length - 1, 1) = "1" Then
                    strWert = strWert.Substring(0, strWert.Length - 1)

                    aktOpt = aktSteuerelement
                    If IsDBNull(drAkt(strWert)) = False Then
                        If drAkt(strWert) = 1 Then
                            aktOpt.Checked = True
                        Else
                            aktOpt = FindControl("opt" & strWert & "2")
                            aktOpt.Checked = True
                        End If
                    End If
                End If
            ' cmb sets Value, which must match the combo's ValueMember entries, while cmt below
            ' sets only the displayed Text.
            Case "cmb"
                strWert = strWert.Substring(3, strWert.Length - 3)

                aktCMB = aktSteuerelement
                If IsDBNull(drAkt(strWert)) = False Then
                    aktCMB.Value = drAkt(strWert)
                Else
                    aktCMB.Value = ""
                End If
            Case "cmt"
                strWert = strWert.Substring(3, strWert.Length - 3)

                aktCMB = aktSteuerelement
                If IsDBNull(drAkt(strWert)) = False Then
                    aktCMB.Text = drAkt(strWert)
                Else
                    aktCMB.Text = ""
                End If
            ' Containers are walked recursively, so nested controls receive the same name mapping.
            Case "pan", "tab"
                For Each aktControl As Control In aktSteuerelement.Controls
                    DatenlesenControl(aktControl, drAkt)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Loads the project's detail rows into dsProjektDaten, adds the ZWert and bolZWert columns,
    ''' and fixes the column order the grid shows.
    ''' </summary>
    Private Sub DatenlesenProjektDaten()
        Dim strSQL As String
        Dim mySqlDA As OleDb.OleDbDataAdapter
        Dim mySqlCmd As OleDb.OleDbCommand

        strSQL = "SELECT IDProjektDaten, IDProjekt, HG, HGBezeichnung, OG, OGBezeichnung, LG, ULG, Pos, FPos, LGULFPos, Bezeichnung, Herkunftskennzeichen, Einheit, Normalposition, Leistungsteil, LVMenge, Zeile, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
        strSQL &= " FROM staProjekteDaten"
        strSQL &= " WHERE IDProjekt=?"
        ' Rows come sorted by the group and position hierarchy so the grid starts in document
        ' order.
        strSQL &= " ORDER BY HG, OG, LG, ULG, Pos, FPos, Zeile, LGULFPos"

        mySqlCmd = New OleDb.OleDbCommand(strSQL, myConnUserData)
        mySqlCmd.Parameters.AddWithValue("@IDProjekt", If(strIDProjekt, ""))
        Try
            dsProjektDaten.Tables.Add("staProjekteDaten")

            mySqlDA = New OleDb.OleDbDataAdapter(mySqlCmd)
            mySqlDA.Fill(dsProjektDaten, "staProjekteDaten")

            ' Drop-Down-Spalte erzeugen, Datentyp drauf machen und Inhalte reinfuellen
            dsProjektDaten.Tables("staProjekteDaten").Columns.Add("ZWert", Type.GetType("System.String"))

            ' Loeschen-Spalte erzeugen, Datentyp drauf machen und Inhalte reinfuellen
            dsProjektDaten.Tables("staProjekteDaten").Columns.Add("bolZWert", Type.GetType("System.Boolean"))

            ' SetOrdinal places ZWert right after the two key columns and bolZWert last, at
            ' position 33, ahead of the grid's column layout.
            dsProjektDaten.Tables("staProjekteDaten").Columns("IDProjektDaten").SetOrdinal(0)
            dsProjektDaten.Tables("staProjekteDaten").Columns("IDProjekt").SetOrdinal(1)
            dsProjektDaten.Tables("staProjekteDaten").Columns("ZWert").SetOrdinal(2)
            dsProjektDaten.Tables("staProjekteDaten").Columns("HG").SetOrdinal(3)
            dsProjektDaten.Tables("staProjekteDaten").Columns("HGBezeichnung").SetOrdinal(4)
            dsProjektDaten.Tables("staProjekteDaten").Columns("OG").SetOrdinal(5)
            dsProjektDaten.Tables("staProjekteDaten").Columns("OGBezeichnung").SetOrdinal(6)
            dsProjektDaten.Tables("staProjekteDaten").Columns("LG").SetOrdinal(7)
            dsProjektDaten.Tables("staProjekteDaten").Columns("ULG").SetOrdinal(8)
            dsProjektDaten.Tables("staProjekteDaten").Columns("Pos").SetOrdinal(9)
            dsProjektDaten.Tables("staProjekteDaten").Columns("FPos").SetOrdinal(10)
            dsProjektDaten.Tables("staProjekteDaten").Columns("LGULFPos").SetOrdinal(11)
            dsProjektDaten.Tables("staProjekteDaten").Columns("Bezeichnung").SetOrdinal(12)
            dsProjektDaten.Tables("staProjekteDaten").Columns("Herkunftskennzeichen").SetOrdinal(13)
            dsProjektDaten.Tables("staProjekteDaten").Columns("Einheit").SetOrdinal(14)
            dsProjektDaten.Tables("staProjekteDaten").Columns("Normalposition").SetOrdinal(15)
            dsProjektDaten.Tables("staProjekteDaten").Columns("Leistungsteil").SetOrdinal(16)
            dsProjektDaten.Tables("staProjekteDaten").Columns("LVMenge").SetOrdinal(17)
            dsProjektDaten.Tables("staProjekteDaten").Columns("Zeile").SetOrdinal(18)

            dsProjektDaten.Tables("staProjekteDaten").Columns("Pruefgut").SetOrdinal(19)
            dsProjektDaten.Tables("staProjekteDaten").Columns("Pruefart").SetOrdinal(20)
            dsProjektDaten.Tables("staProjekteDaten").Columns("Kurzbeschreibung").SetOrdinal(21)
            dsProjektDaten.Tables("staProjekteDaten").Columns("Beschreibung").SetOrdinal(22)

            dsProjektDaten.Tables("staProjekteDaten").Columns("Haeufigkeit").SetOrdinal(23)
            dsProjektDaten.Tables("staProjekteDaten").Columns("Veranlassung").SetOrdinal(24)
            dsProjektDaten.Tables("staProjekteDaten").Columns("Durchführung").SetOrdinal(25)
            dsProjektDaten.Tables("staProjekteDaten").Columns("Kostentragung").SetOrdinal(26)
            dsProjektDaten.Tables("staProjekteDaten").Columns("Grundlagen").SetOrdinal(27)
            dsProjektDaten.Tables("staProjekteDaten").Columns("Hilfsmittel").SetOrdinal(28)
            dsProjektDaten.Tables("staProjekteDaten").Columns("Dokumentation").SetOrdinal(29)
            dsProjektDaten.Tables("staProjekteDaten").Columns("Bemerkung").SetOrdinal(30)
            dsProjektDaten.Tables("staProjekteDaten").Columns("Aenderung").SetOrdinal(31)
            dsProjektDaten.Tables("staProjekteDaten").Columns("AenderungVon").SetOrdinal(32)
            dsProjektDaten.Tables("staProjekteDaten").Columns("bolZWert").SetOrdinal(33)

            ' Committing here leaves the freshly loaded rows Unchanged, so only later edits appear
            ' as changes.
            dsProjektDaten.AcceptChanges()

            ' Anlesen der Spalte Zusatz-Merkmale
            MergeDatenZusatz()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mySqlDA.Dispose()
            mySqlCmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Discards the previous supplementary data and starts a new DataSet, so adding the table name
    ''' below cannot collide with an earlier call.
    ''' </summary>
    Private Sub DatenlesenPruefbuchZusatz(ByVal strIDPruefbuchZ As String)
        dsProjektZDaten.Dispose()
        dsProjektZDaten = New DataSet

        Dim strSQL As String
        Dim mySqlDA As OleDb.OleDbDataAdapter
        Dim mySqlCmd As OleDb.OleDbCommand

        strSQL = "SELECT IDPruefbuchZDaten, IDPruefbuchZ, LG, ULG, Pos, FPos, LGULFPos, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
        strSQL &= " FROM staPruefbuchZDaten"
        strSQL &= " WHERE IDPruefbuchZ=?"
        strSQL &= " ORDER BY LG, ULG, Pos, FPos, LGULFPos"

        mySqlCmd = New OleDb.OleDbCommand(strSQL, myConnUserData)
        ' An empty ID matches no rows, but Fill still gives staPruefbuchZDaten its columns, so
        ' readers of the table find the schema even when nothing is selected.
        mySqlCmd.Parameters.AddWithValue("@IDPruefbuchZ", If(strIDPruefbuchZ, ""))
        Try
            dsProjektZDaten.Tables.Add("staPruefbuchZDaten")

            mySqlDA = New OleDb.OleDbDataAdapter(mySqlCmd)
            mySqlDA.Fill(dsProjektZDaten, "staPruefbuchZDaten")

            dsProjektZDaten.AcceptChanges()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mySqlDA.Dispose()
            mySqlCmd.Dispose()
        End Try
    End Sub

#End Region

End Class
