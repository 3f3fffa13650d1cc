' Loads one project and its data rows into the form, tracks unsaved edits, and exports the grid to
' an Excel workbook. A one-shot start timer does the initial load over two OleDb connections.
' These connections are opened per operation and closed at its end. Text and combo events mark
' edits by enabling the shared save tool, and the closing handler reads that Enabled state as the
' dirty flag. bolAufbau suppresses this marking while a rebuild fills the controls, and
' bolAktGeaendert asks the closing handler to refresh an open project list. Changing the
' additional combo or the assistant dialog re-reads and re-merges the data before the grid is
' refilled.
Imports System.Data.OleDb

Partial Public Class frmProjekteEingabe
    Inherits System.Windows.Forms.Form

#Region "Events"
    ''' <summary>
    ''' An enabled save tool means there are unsaved edits. Answering Yes only cancels the close so
    ''' the form stays open, and No lets it close. With nothing pending but bolAktGeaendert set,
    ''' each open form named frmProjekteListe gets MakeStart, a refill, a scroll to this project's
    ''' row, and focus.
    ''' </summary>
    Private Sub frmProjekteEingabe_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim tmpForm As Form
        Dim aktfrmPE As frmProjekteListe
        If MainUltraToolbarsManager.Tools("frmProjektEingabeMnuProjektSpeichern").SharedProps.Enabled = True Then
            If MsgBox("Sie haben Änderungen an dem Datensatz vorgenommen, wollen Sie diese speichern?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                e.Cancel = True
            End If
        Else
            If bolAktGeaendert = True Then
                For Each tmpForm In Application.OpenForms
                    If tmpForm.Name = "frmProjekteListe" Then
                        aktfrmPE = CType(tmpForm, frmProjekteListe)
                        MakeStart()
                        aktfrmPE.ListFill()
                        aktfrmPE.BringActiveRowIntoView(strIDProjekt)
                        aktfrmPE.BringToFront()
                        aktfrmPE.Select()
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' The data load is not done here but in the first tick of timStart.
    ''' </summary>
    Private Sub frmProjekteEingabe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        timStart.Enabled = True
        timStart.Start()
    End Sub

    Private Sub timStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timStart.Tick
        ' The load runs only while bolFirstStart is True. Clearing it and stopping the timer
        ' before any work keeps later ticks from loading again.
        If bolFirstStart = True Then
            bolFirstStart = False
            timStart.Stop()
            timStart.Enabled = False
            bolFirstTime = True
            ' While bolAufbau is True, TXT_TextChanged and cmSIDPruefbuchZ_ValueChanged do not
            ' count the values filled in below as user edits.
            bolAufbau = True

            ' New empty DataSets are created before each read, so the read methods below fill
            ' empty sets.
            dsProjekt = New DataSet
            dsProjektDaten = New DataSet
            dsProjektZDaten = New DataSet
            dsProjektExport = New DataSet

            Me.SuspendLayout()
            Try
                ' The main window stays disabled for the whole load. Every exit path below enables
                ' it again, including both connection failures.
                aktfrmHaupt.Enabled = False
                Try
                    ' If either connection fails, the started state (main window, layout,
                    ' bolAufbau) is undone and the form is closed before returning. The reads
                    ' below need both connections open.
                    myConnUserData = New OleDbConnection(strConnectionUserRead)
                    myConnUserData.Open()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    aktfrmHaupt.Enabled = True
                    Me.ResumeLayout()
                    bolAufbau = False
                    Me.Close()
                    Exit Sub
                End Try
                Try
                    myConnData = New OleDbConnection(strConnectionRead)
                    myConnData.Open()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    aktfrmHaupt.Enabled = True
                    Me.ResumeLayout()
                    bolAufbau = False
                    Me.Close()
                    Exit Sub
                End Try

                ' The project record and its data rows are read while both connections are open.
                ' Then the grid is filled and its selection cleared, and only after that are the
                ' connections closed.
                Datenlesen()
                DatenlesenProjektDaten()

                ListfillProjektDaten()

                MakeProjektDatenSelectionClear()
                myConnData.Close()
                myConnData.Dispose()
                myConnUserData.Close()
                myConnUserData.Dispose()
                ' The save tool is disabled after the load, so the form starts with no pending
                ' changes.
                MainUltraToolbarsManager.Tools("frmProjektEingabeMnuProjektSpeichern").SharedProps.Enabled = False
            Catch ex As Exception
                MsgBox(ex.Message)
                If myConnData IsNot Nothing Then myConnData.Dispose()
                If myConnUserData IsNot Nothing Then myConnUserData.Dispose()
            End Try
            ' This cleanup runs both after a successful load and after a caught error. It ends the
            ' rebuild phase and enables the main window again.
            Me.Enabled = True
            Me.Refresh()
            Me.ResumeLayout()
            bolAufbau = False
            aktfrmHaupt.Enabled = True
            Me.BringToFront()
            PushRibbonGroup()
        End If
    End Sub

    Private Sub frmProjekteEingabe_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

    End Sub

    Private Sub dgProjektDaten_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dgProjektDaten.DoubleClickRow
        ' Opens the detail dialog for the double-clicked row, using the text of its IDProjektDaten
        ' cell as the key.
        openProjektDaten(e.Row.Cells("IDProjektDaten").Text)
    End Sub

    Private Sub dgProjektDaten_AfterRowFilterChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterRowFilterChangedEventArgs) Handles dgProjektDaten.AfterRowFilterChanged
        ' A filter change alters the visible rows, so the selection is cleared. The label shows
        ' how many rows still pass the filter.
        MakeProjektDatenSelectionClear()
        lblDatensaetze.Text = "Datensätze: " & dgProjektDaten.Rows.FilteredInRowCount
    End Sub

    Private Sub butNeuProjektDaten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openProjektDaten()
    End Sub

    Private Sub butEditProjektDaten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butEditProjektDaten.Click
        ' Editing needs exactly one selected row. With zero or several selected rows, only a hint
        ' is shown.
        If dgProjektDaten.Selected.Rows.Count = 1 Then
            openProjektDaten(dgProjektDaten.Selected.Rows(0).Cells("IDProjektDaten").Text)
        Else
            MsgBox("Bitte wählen Sie einen Datensatz aus!", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Shows frmProjekteDatenEingabe modally for one data row and passes it the project ID,
    ''' dsProjektDaten and the row ID. An empty ID returns at once without opening anything.
    ''' </summary>
    Private Sub openProjektDaten(Optional ByVal strID As String = "")
        If strID = "" Then
            Exit Sub
        End If

        Dim aktfrm As New frmProjekteDatenEingabe
        aktfrm.aktSTRIDProjekt = strIDProjekt
        aktfrm.aktDSProjektDaten = dsProjektDaten
        If strID <> "" Then
            aktfrm.aktINTArt = 2
            aktfrm.aktSTRIDProjektDaten = strID
        Else
            aktfrm.aktINTArt = 1
        End If
        ' The dialog gets a fixed frame with no control box and no taskbar entry, and is centred
        ' on this form. It is disposed as soon as ShowDialog returns, because a form shown modally
        ' is not disposed when it closes.
        aktfrm.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        aktfrm.MaximizeBox = False
        aktfrm.MinimizeBox = False
        aktfrm.ShowInTaskbar = False
        aktfrm.ControlBox = False
        aktfrm.StartPosition = FormStartPosition.CenterParent
        aktfrm.ShowDialog()
        aktfrm.Dispose()
    End Sub

    ''' <summary>
    ''' Checking the button turns on a filter row with hidden operators, Contains as the default
    ''' operator, and evaluation when a cell is left. Unchecking restores every filter setting to
    ''' its default and clears the column filters of every band, so rows hidden by a filter come
    ''' back.
    ''' </summary>
    Private Sub butFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFilter.CheckedChanged
        If butFilter.Checked Then
            dgProjektDaten.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            dgProjektDaten.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
            dgProjektDaten.DisplayLayout.Override.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.OnLeaveCell
            dgProjektDaten.DisplayLayout.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains
            dgProjektDaten.DisplayLayout.Override.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.DropDownList
            dgProjektDaten.DisplayLayout.Override.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.Hidden
            dgProjektDaten.DisplayLayout.Override.FilterOperatorDropDownItems = Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.All
            dgProjektDaten.DisplayLayout.Override.FilterClearButtonLocation = Infragistics.Win.UltraWinGrid.FilterClearButtonLocation.RowAndCell
            dgProjektDaten.DisplayLayout.Override.FilterRowPrompt = "Klicken Sie hier, um Zeilen zu filtern..."
        Else
            dgProjektDaten.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            dgProjektDaten.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.Default
            dgProjektDaten.DisplayLayout.Override.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.Default
            dgProjektDaten.DisplayLayout.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Default
            dgProjektDaten.DisplayLayout.Override.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.Default
            dgProjektDaten.DisplayLayout.Override.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.Default
            dgProjektDaten.DisplayLayout.Override.FilterOperatorDropDownItems = Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.Default
            dgProjektDaten.DisplayLayout.Override.FilterClearButtonLocation = Infragistics.Win.UltraWinGrid.FilterClearButtonLocation.Default
            dgProjektDaten.DisplayLayout.Override.FilterRowPrompt = ""

            Dim ultraBand As Infragistics.Win.UltraWinGrid.UltraGridBand
            For Each ultraBand In dgProjektDaten.DisplayLayout.Bands
                ultraBand.ColumnFilters.ClearAllFilters()
            Next
        End If
        ' The selection is cleared in both cases, because the set of visible rows may have
        ' changed.
        MakeProjektDatenSelectionClear()

    End Sub

    ''' <summary>
    ''' Outside a rebuild, an edit in either text box turns that box's text red and enables the save
    ''' tool. sender is used late-bound, so it must expose an Appearance property.
    ''' </summary>
    Private Sub TXT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProjektkennung.TextChanged, txtBeschreibung.TextChanged
        If bolAufbau = False Then
            sender.Appearance.ForeColor = Color.Red
            MainUltraToolbarsManager.Tools("frmProjektEingabeMnuProjektSpeichern").SharedProps.Enabled = True
        End If
    End Sub

    Private Sub cmb_ItemNotInList(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.ValidationErrorEventArgs) Handles cmSIDPruefbuchZ.ItemNotInList
        ' When the rejected text is empty, focus may leave the combo. Any other text that is not
        ' in the list keeps the editor's default handling.
        If e.InvalidText = Nothing Or e.InvalidText.Length = 0 Then
            e.RetainFocus = False
        End If
    End Sub

    ''' <summary>
    ''' Outside a rebuild, a new combo value marks the form dirty and reloads the additional data on
    ''' a connection opened with the write connection string. If that connection fails, the form is
    ''' closed and nothing is reloaded.
    ''' </summary>
    Private Sub cmSIDPruefbuchZ_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmSIDPruefbuchZ.ValueChanged
        If bolAufbau = False Then
            sender.Appearance.ForeColor = Color.Red
            MainUltraToolbarsManager.Tools("frmProjektEingabeMnuProjektSpeichern").SharedProps.Enabled = True
            Try
                myConnUserData = New OleDbConnection(strConnectionUserWrite)
                myConnUserData.Open()
            Catch ex As Exception
                MsgBox(ex.Message)
                Me.Close()
                Exit Sub
            End Try

            Dim strIDPruefbuchZ As String

            strIDPruefbuchZ = ""
            ' A value that is not set, or that gives empty text, is passed on as an empty ID.
            If IsNothing(cmSIDPruefbuchZ.Value) = False Then
                If cmSIDPruefbuchZ.Value.ToString <> "" Then
                    strIDPruefbuchZ = cmSIDPruefbuchZ.Value.ToString
                End If
            End If
            ' The additional data is read first and merged into the project data, and only then is
            ' the grid refilled and its selection cleared, so the grid shows the merged result.
            DatenlesenPruefbuchZusatz(strIDPruefbuchZ)
            MergeDatenZusatz()
            ListfillProjektDaten()
            MakeProjektDatenSelectionClear()
            myConnUserData.Close()
            myConnUserData.Dispose()
        End If
    End Sub

#End Region

#Region "Funktionen"
    ''' <summary>
    ''' Shows frmProjektAssistentChange modally for this project. If it reports a change for the
    ''' same project, the form is rebuilt: the old DataSets are disposed, the grid is unbound, new
    ''' sets are read, the combo is refilled and the grid gets the merged data.
    ''' </summary>
    Private Sub MakePruefbuchWechseln()
        Dim aktForm As New frmProjektAssistentChange

        aktForm.aktSTRIDProjekt = strIDProjekt
        aktForm.FormBorderStyle = FormBorderStyle.None
        aktForm.MaximizeBox = False
        aktForm.MinimizeBox = False
        aktForm.ShowInTaskbar = False
        aktForm.ControlBox = False
        aktForm.StartPosition = FormStartPosition.CenterParent
        aktForm.ShowDialog()
        ' The result is taken before the dialog is disposed. A reload happens only when the dialog
        ' reports a change and its project ID still equals strIDProjekt.
        Dim bolNeuLaden As Boolean = (aktForm.aktBOLGeaendert = True And aktForm.aktSTRIDProjekt = strIDProjekt)
        aktForm.Dispose()
        If bolNeuLaden Then
            bolAufbau = True
            dsProjekt.Dispose()
            dsProjektDaten.Dispose()
            dsProjektZDaten.Dispose()

            ' The grid is unbound before the disposed DataSets are replaced, so it does not stay
            ' bound to them.
            dgProjektDaten.DataSource = Nothing

            dsProjekt = New DataSet
            dsProjektDaten = New DataSet
            dsProjektZDaten = New DataSet

            Try
                ' Here a connection failure closes the form directly. The second failure also
                ' closes the user-data connection, which is already open.
                myConnUserData = New OleDbConnection(strConnectionUserRead)
                myConnUserData.Open()
            Catch ex As Exception
                MsgBox(ex.Message)
                Me.Close()
                Exit Sub
            End Try

            Try
                myConnData = New OleDbConnection(strConnectionRead)
                myConnData.Open()
            Catch ex As Exception
                MsgBox(ex.Message)
                myConnUserData.Close()
                myConnUserData.Dispose()
                bolAufbau = False
                Me.Close()
                Exit Sub
            End Try

            Datenlesen()

            ' The combo is refilled for the ID shown in txtIDPruefbuch. The additional data is
            ' then read with an empty ID, before the data rows are read and merged.
            DropDownFillZusatz(txtIDPruefbuch.Text)

            DatenlesenPruefbuchZusatz("")
            DatenlesenProjektDaten()
            MergeDatenZusatz()
            ListfillProjektDaten()

            MakeProjektDatenSelectionClear()
            myConnUserData.Close()
            myConnUserData.Dispose()
            myConnData.Close()
            myConnData.Dispose()
            MainUltraToolbarsManager.Tools("frmProjektEingabeMnuProjektSpeichern").SharedProps.Enabled = False
            ' Nur zum Aktualisieren des vorhergehenden Dialogs
            bolAktGeaendert = True
            bolAufbau = False
        End If
    End Sub

    ''' <summary>
    ''' The wait cursor is shown on this form and on the main form while the grid is exported.
    ''' </summary>
    Private Sub makeExcelExport()
        Me.Cursor = Cursors.WaitCursor
        aktfrmHaupt.Cursor = Cursors.WaitCursor
        Me.SaveExcelInfragistic(dgProjektDaten)
        Me.Cursor = Cursors.Default
        aktfrmHaupt.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes two sheets. The first holds a bold title and three label/value pairs from the form's
    ''' text boxes. The second holds a header row of captions for the columns visible in the layout,
    ''' followed by one row for each grid row that passes the filter. Nothing is written if no row
    ''' passes the filter or the save dialog is cancelled.
    ''' </summary>
    Public Function SaveExcelInfragistic(ByRef aktUltraGrid As Infragistics.Win.UltraWinGrid.UltraGrid) As Boolean
        Dim bolError As Boolean
        Dim saveFile As System.Windows.Forms.SaveFileDialog
        Dim strFileName As String
        Dim aktC1XLBook As C1.C1Excel.C1XLBook
        Dim aktC1XLSheet As C1.C1Excel.XLSheet
        Dim aktC1XLStyle As C1.C1Excel.XLStyle
        Dim aktUltraGridCell As Infragistics.Win.UltraWinGrid.UltraGridCell
        ' The counters are Short, so more than 32767 exported rows or columns would raise an
        ' overflow exception.
        Dim intCelCount As Short
        Dim intRowCount As Short
        Dim aktUltraGridRow As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim longRowAnz As Long

        bolError = True
        ' FilteredInRowCount counts the rows that pass the current filter. When it is zero, no
        ' dialog is shown.
        If aktUltraGrid.Rows.FilteredInRowCount <> 0 Then
            saveFile = New System.Windows.Forms.SaveFileDialog
            saveFile.Filter = "Excel Dateien (*.xls)|*.xls|Alle Dateien (*.*)|*.*"
            saveFile.FilterIndex = 1
            saveFile.RestoreDirectory = True
            If saveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                strFileName = saveFile.FileName()

                aktC1XLBook = New C1.C1Excel.C1XLBook
                aktC1XLStyle = New C1.C1Excel.XLStyle(aktC1XLBook)

                longRowAnz = aktUltraGrid.Rows.Count
                intCelCount = 0
                ' The captions come from the cells of the first row, even if that row is filtered
                ' out. Within the band each row has the same columns.
                aktUltraGridRow = aktUltraGrid.Rows(0)

                With aktC1XLBook
                    ' The book is cleared and its sheets removed, so the two sheets added below
                    ' are its only sheets.
                    .Clear()
                    .Sheets.Clear()

                    aktC1XLSheet = .Sheets.Add("Projekt")

                    With aktC1XLSheet
                        .Book.DefaultFont = aktUltraGrid.Font
                        ' These defaults, converted from pixels to twips, apply to cells the
                        ' autosizing below does not resize.
                        .DefaultRowHeight = C1.C1Excel.C1XLBook.PixelsToTwips(20)
                        .DefaultColumnWidth = C1.C1Excel.C1XLBook.PixelsToTwips(200)
                        ' In Excel print header and footer codes, &L left-aligns the text that
                        ' follows.
                        .PrintSettings.Header = "&L" & txtProjektkennung.Text
                        .PrintSettings.Footer = "&LPersonalisiert für: " & strSYSAppKunde & ", " & strSYSAppOrt & " am " & Now.ToShortDateString
                    End With

                    ' Each formatting variant gets its own new XLStyle. The title goes in row 0,
                    ' column 1, and the labels go in rows 2 to 4 of column 0.
                    aktC1XLStyle = Nothing
                    aktC1XLStyle = New C1.C1Excel.XLStyle(aktC1XLBook)
                    aktC1XLStyle.Font = New Font(aktC1XLSheet.Book.DefaultFont.Name, aktC1XLSheet.Book.DefaultFont.Size, FontStyle.Bold)
                    aktC1XLStyle.AlignVert = C1.C1Excel.XLAlignVertEnum.Top
                    aktC1XLStyle.AlignHorz = C1.C1Excel.XLAlignHorzEnum.Left
                    aktC1XLStyle.WordWrap = True
                    aktC1XLSheet(0, 1).Style = aktC1XLStyle
                    aktC1XLSheet(0, 1).Value = "RENBEDOR Prüfbuch Excel Export vom " & Now.ToShortDateString

                    aktC1XLStyle = Nothing
                    aktC1XLStyle = New C1.C1Excel.XLStyle(aktC1XLBook)
                    aktC1XLStyle.Font = New Font(aktC1XLSheet.Book.DefaultFont.Name, aktC1XLSheet.Book.DefaultFont.Size, FontStyle.Bold)
                    aktC1XLStyle.AlignVert = C1.C1Excel.XLAlignVertEnum.Top
                    aktC1XLStyle.AlignHorz = C1.C1Excel.XLAlignHorzEnum.Right
                    aktC1XLStyle.WordWrap = True
                    aktC1XLSheet(2, 0).Style = aktC1XLStyle
                    aktC1XLSheet(2, 0).Value = "Bezeichnung"
                    aktC1XLSheet(3, 0).Style = aktC1XLStyle
                    aktC1XLSheet(3, 0).Value = "Prüfbuch"
                    aktC1XLSheet(4, 0).Style = aktC1XLStyle
                    aktC1XLSheet(4, 0).Value = "Projektdaten"

                    aktC1XLStyle = Nothing
                    aktC1XLStyle = New C1.C1Excel.XLStyle(aktC1XLBook)
                    aktC1XLStyle.Font = New Font(aktC1XLSheet.Book.DefaultFont.Name, aktC1XLSheet.Book.DefaultFont.Size, FontStyle.Regular)
                    aktC1XLStyle.AlignVert = C1.C1Excel.XLAlignVertEnum.Top
                    aktC1XLStyle.AlignHorz = C1.C1Excel.XLAlignHorzEnum.Left
                    aktC1XLStyle.WordWrap = True
                    ' Each value sits in column 1, to the right of its label in the same row.
                    aktC1XLSheet(2, 1).Style = aktC1XLStyle
                    aktC1XLSheet(2, 1).Value = txtProjektkennung.Text
                    aktC1XLSheet(3, 1).Style = aktC1XLStyle
                    aktC1XLSheet(3, 1).Value = txsPruefbuch.Text
                    aktC1XLSheet(4, 1).Style = aktC1XLStyle
                    aktC1XLSheet(4, 1).Value = txtProjektdaten.Text

                    ' The first sheet is sized before the second is added, because both helpers
                    ' work only on the sheet passed to them.
                    AutoSizeColumns(aktC1XLBook, aktC1XLSheet)
                    AutoSizeRows(aktC1XLBook, aktC1XLSheet)

                    aktC1XLSheet = .Sheets.Add("Projekt Daten")

                    With aktC1XLSheet
                        .Book.DefaultFont = aktUltraGrid.Font
                        .DefaultRowHeight = C1.C1Excel.C1XLBook.PixelsToTwips(20)
                        .DefaultColumnWidth = C1.C1Excel.C1XLBook.PixelsToTwips(200)
                        .PrintSettings.Header = "&L" & txtProjektkennung.Text
                        .PrintSettings.Footer = "&LPersonalisiert für: " & strSYSAppKunde & ", " & strSYSAppOrt & " am " & Now.ToShortDateString
                    End With

                    ' One caption is written for each column visible in the layout, in cell order.
                    ' For example, 5 visible out of 8 cells puts captions in columns 0 to 4 and
                    ' leaves intCelCount at 5.
                    For Each aktUltraGridCell In aktUltraGridRow.Cells
                        If aktUltraGridCell.Column.IsVisibleInLayout = True Then
                            aktC1XLStyle = Nothing
                            aktC1XLStyle = New C1.C1Excel.XLStyle(aktC1XLBook)
                            aktC1XLStyle.Font = New Font(aktC1XLSheet.Book.DefaultFont.Name, aktC1XLSheet.Book.DefaultFont.Size, FontStyle.Bold)
                            aktC1XLStyle.AlignVert = C1.C1Excel.XLAlignVertEnum.Top
                            ' The alignment follows the cell's TextHAlign. Right and Center map
                            ' directly, and every other value becomes Left.
                            Select Case aktUltraGridCell.Appearance.TextHAlign
                                Case Infragistics.Win.HAlign.Right
                                    aktC1XLStyle.AlignHorz = C1.C1Excel.XLAlignHorzEnum.Right
                                Case Infragistics.Win.HAlign.Center
                                    aktC1XLStyle.AlignHorz = C1.C1Excel.XLAlignHorzEnum.Center
                                Case Else
                                    aktC1XLStyle.AlignHorz = C1.C1Excel.XLAlignHorzEnum.Left
                            End Select
                            aktC1XLSheet(0, intCelCount).Style = aktC1XLStyle
                            aktC1XLSheet(0, intCelCount).Value = aktUltraGridCell.Column.Header.Caption.ToString
                            intCelCount = intCelCount + 1
                        End If
                    Next

                    ' Marks sheet row 0, from column 0 to intCelCount, as the range to repeat.
                    aktC1XLSheet.SetRangeToRepeat(0, 0, 0, intCelCount)

                    intRowCount = 0
                    ' intRowCount is raised before each write, so data starts at sheet row 1.
                    ' Filtered-out rows leave no gap, so the third visible row lands in sheet row
                    ' 3. intCelCount restarts at 0 for each row, which keeps the cells under their
                    ' captions.
                    For Each aktUltraGridRow In aktUltraGrid.Rows
                        If aktUltraGridRow.IsFilteredOut = False Then
                            intRowCount = intRowCount + 1
                            intCelCount = 0
                            For Each aktUltraGridCell In aktUltraGridRow.Cells
                                If aktUltraGridCell.Column.IsVisibleInLayout = True Then
                                    aktC1XLStyle = Nothing
                                    aktC1XLStyle = New C1.C1Excel.XLStyle(aktC1XLBook)
                                    aktC1XLStyle.Font = New Font(aktC1XLSheet.Book.DefaultFont.Name, aktC1XLSheet.Book.DefaultFont.Size, FontStyle.Regular)
                                    aktC1XLStyle.AlignVert = C1.C1Excel.XLAlignVertEnum.Top
                                    Select Case aktUltraGridCell.Appearance.TextHAlign
                                        Case Infragistics.Win.HAlign.Right
                                            aktC1XLStyle.AlignHorz = C1.C1Excel.XLAlignHorzEnum.Right
                                        Case Infragistics.Win.HAlign.Center
                                            aktC1XLStyle.AlignHorz = C1.C1Excel.XLAlignHorzEnum.Center
                                        Case Else
                                            aktC1XLStyle.AlignHorz = C1.C1Excel.XLAlignHorzEnum.Left
                                    End Select
                                    ' Word wrap is switched on only for the columns Grundlagen,
                                    ' Hilfsmittel, Dokumentation and Bemerkung.
                                    Select Case aktUltraGridCell.Column.Key
                                        Case "Grundlagen", "Hilfsmittel", "Dokumentation", "Bemerkung"
                                            aktC1XLStyle.WordWrap = True
                                    End Select
                                    aktC1XLSheet(intRowCount, intCelCount).Style = aktC1XLStyle
                                    ' The grid's display text is written, so the values appear as
                                    ' the grid formats them, not as typed values.
                                    aktC1XLSheet(intRowCount, intCelCount).Value = aktUltraGridCell.Text.ToString
                                    intCelCount = intCelCount + 1
                                End If
                            Next
                        End If
                    Next

                    'Prüft auf größtmöglichen Inhalt und setzt dann Zeilen und Spalten auf Optimale Größe
                    AutoSizeColumns(aktC1XLBook, aktC1XLSheet)
                    AutoSizeRows(aktC1XLBook, aktC1XLSheet)
                End With

                Try
                    ' Errors while saving, such as a file held open elsewhere, only show a
                    ' message. The success prompt defaults to its second button, No, and Yes opens
                    ' the file through MakeProcessStart.
                    aktC1XLBook.Save(strFileName)
                    If MessageBox.Show("Der Export wurde erfolgreich durchgeführt!" & vbNewLine & vbNewLine & "Wollen Sie die Datei öffnen?", "Excel Export", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2, MessageBoxOptions.DefaultDesktopOnly, False) = DialogResult.Yes Then
                        MakeProcessStart(strFileName)
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        End If
        Return bolError
    End Function

    ''' <summary>
    ''' Sets each column to the width of the widest measured text in it. A cell value is formatted
    ''' with its style's number format when the value is IFormattable. It is measured in the style's
    ''' font, or the book's default font, and the pixel width is converted to twips. Columns with no
    ''' values keep their width.
    ''' </summary>
    Private Sub AutoSizeColumns(ByRef C1XLBook1 As C1.C1Excel.C1XLBook, ByVal sheet As C1.C1Excel.XLSheet)
        Dim iRow As Int32
        Dim iCol As Int32
        Dim maxRows As Int32
        Dim maxCols As Int32
        Dim maxWidth As Int32

        ' get a graphics object so we can measure text
        Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)

            ' start with the first column
            iCol = 0
            ' The counts are read from the sheet, so they cover every cell written so far,
            ' including the title cells on the first sheet.
            maxCols = sheet.Columns.Count - 1
            While iCol <= maxCols
                ' start with the first row
                maxRows = sheet.Rows.Count - 1
                iRow = 0
                maxWidth = -1
                While iRow <= maxRows
                    ' get a cell
                    Dim cval As Object = sheet.Item(iRow, iCol).Value
                    ' we have a real value?
                    If cval IsNot Nothing Then
                        ' get text for value
                        Dim s As String = cval.ToString()
                        ' formats values
                        Dim style As C1.C1Excel.XLStyle = sheet.Item(iRow, iCol).Style
                        ' Format is read only when a style exists. Values that are not
                        ' IFormattable, such as strings, keep their ToString text.
                        If style IsNot Nothing AndAlso style.Format.Length > 0 Then
                            Dim ifm As IFormattable = TryCast(cval, IFormattable)
                            If ifm IsNot Nothing Then
                                s = ifm.ToString(C1.C1Excel.XLStyle.FormatXLToDotNet(style.Format), System.Globalization.CultureInfo.CurrentCulture)
                            End If
                        End If
                        ' measure the string
                        Dim font1 As Font = C1XLBook1.DefaultFont
                        If style IsNot Nothing AndAlso style.Font IsNot Nothing Then
                            font1 = style.Font
                        End If
                        ' Size.Ceiling rounds the measured size up to whole pixels. The appended
                        ' XX adds about two characters of margin, so a cell reading Bemerkung is
                        ' measured as BemerkungXX.
                        Dim sz As Size = Size.Ceiling(g.MeasureString(s & "XX", font1))
                        If sz.Width > maxWidth Then
                            maxWidth = sz.Width
                        End If
                    End If
                    ' next row
                    iRow += 1
                    ' we want to set this!
                    If maxWidth > -1 Then
                        ' Once any value has been seen, the width is set again after every row, so
                        ' the last setting is the column's maximum.
                        sheet.Columns(iCol).Width = C1.C1Excel.C1XLBook.PixelsToTwips(maxWidth)
                    End If
                End While
                ' next column
                iCol += 1
            End While
        End Using
    End Sub

    ''' <summary>
    ''' Sets each row's height from its tallest measured cell plus 20 percent. The same text, format
    ''' and font rules as AutoSizeColumns apply. Rows without any value keep their default height.
    ''' </summary>
    Private Sub AutoSizeRows(ByRef C1XLBook1 As C1.C1Excel.C1XLBook, ByVal sheet As C1.C1Excel.XLSheet)
        Dim iRow As Int32
        Dim iCol As Int32
        Dim maxRows As Int32
        Dim maxCols As Int32
        Dim maxHeight As Int32

        ' get a graphics object so we can measure text
        Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)

            ' start with the first row
            iRow = 0
            ' The row count is taken once, before the loop, because the loop only changes heights
            ' and adds no rows.
            maxRows = sheet.Rows.Count - 1
            While iRow <= maxRows
                ' we start out with the current height
                maxHeight = -1
                ' start with the first column
                iCol = 0
                maxCols = sheet.Columns.Count - 1
                While iCol <= maxCols
                    ' get a cell
                    Dim cval As Object = sheet.Item(iRow, iCol).Value
                    ' we have a real value?
                    If cval IsNot Nothing Then
                        ' get text for value
                        Dim s As String = cval.ToString()
                        ' formats values
                        Dim style As C1.C1Excel.XLStyle = sheet.Item(iRow, iCol).Style
                        If style IsNot Nothing AndAlso style.Format.Length > 0 Then
                            Dim ifm As IFormattable = TryCast(cval, IFormattable)
                            If ifm IsNot Nothing Then
                                s = ifm.ToString(C1.C1Excel.XLStyle.FormatXLToDotNet(style.Format), System.Globalization.CultureInfo.CurrentCulture)
                            End If
                        End If
                        ' measure the string
                        Dim font1 As Font = C1XLBook1.DefaultFont
                        If style IsNot Nothing AndAlso style.Font IsNot Nothing Then
                            font1 = style.Font
                        End If
                        ' The same XX padding as the column pass is measured, but only the height
                        ' is used here.
                        Dim sz As Size = Size.Ceiling(g.MeasureString(s & "XX", font1))
                        ' The conversion never returns an integer that is exactly calculated. A fudge of + 20% is necessary to make sure the cell contents shows
                        Dim fudge = sz.Height * 1.2
                        ' The fudged height is higher than the height of the cell, reset maxheight to the calculated height

                        If fudge > maxHeight Then
                            ' fudge is a Double, and storing it in the Int32 maxHeight rounds it
                            ' to a whole pixel. A measured 16 px gives 19.2, so the row height
                            ' becomes 19 px before the conversion to twips.
                            maxHeight = fudge
                        End If
                    End If
                    ' next column
                    iCol += 1

                    ' we want to set this!

                    If maxHeight > -1 Then

                        ' Once a value exists, the height is set again after every column, so the
                        ' final setting is the row's maximum. IsCustomHeight is set with each
                        ' assignment.
                        sheet.Rows(iRow).IsCustomHeight = True
                        sheet.Rows(iRow).Height = C1.C1Excel.C1XLBook.PixelsToTwips(maxHeight)

                    End If

                End While

                ' next row
                iRow += 1

            End While
        End Using

    End Sub

    ''' <summary>
    ''' Finds an instance property of this form by name, ignoring case and including non-public
    ''' properties. It returns the property's value when that value is a Control. A missing
    ''' property, or a value that is not a control, returns Nothing. GetProperty throws
    ''' AmbiguousMatchException when names differing only in case match more than one property.
    ''' </summary>
    Public Overloads Overridable Function FindControl _
        (ByVal Name As System.String) As System.Windows.Forms.Control

        Dim prop As System.Reflection.PropertyInfo

        ' Get the Property Info.
        prop = Me.GetType.GetProperty(Name, _
            System.Reflection.BindingFlags.IgnoreCase _
            Or System.Reflection.BindingFlags.Instance _
            Or System.Reflection.BindingFlags.Public _
            Or System.Reflection.BindingFlags.NonPublic)

        If Not (prop Is Nothing) Then

            ' Passing Nothing as the index arguments reads a property without parameters. An
            ' indexed property with this name would throw here.
            Dim value As Object = prop.GetValue(Me, Nothing)
            If TypeOf value Is System.Windows.Forms.Control Then
                Return DirectCast(value, System.Windows.Forms.Control)
            End If

        End If

        Return Nothing

    End Function

#End Region

End Class
