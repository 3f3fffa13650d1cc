Imports System.Windows.Forms
Imports System.Data
Imports System.Drawing
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win

''' <summary>
''' Ansicht eines Prüfbuchs (aus der Prüfbuchliste): Bezeichnung, Gültigkeit und die Einträge aus
''' staPruefbuchDaten im Raster, ein Eintrag im Detail (frmPruefbuchDatenEingabe), Filter und Druck.
''' Die Prüfbücher kommen vom Online Update und werden hier nur gelesen.
''' </summary>
Public Class frmPruefbuchEingabe
    ''' <summary>
    ''' ID of the opened record book, passed to GetPruefbuch and handed on to the detail dialog; it
    ''' is only read when the first timer tick runs, so it has to be set before that.
    ''' </summary>
    Private strIDPruefbuch As String
    ''' <summary>
    ''' Stored as Integer while aktINTArt exposes Short, so the setter widens the value and the
    ''' getter converts it back; the setter only accepts Short, so the value always fits.
    ''' </summary>
    Private intArt As Integer
    ''' <summary>
    ''' Created fresh in the first timer tick and holding only the table staPruefbuchDaten; the
    ''' detail dialog receives this same DataSet object, not a copy.
    ''' </summary>
    Private dsPruefbuch As DataSet
    ''' <summary>
    ''' Set to True by the first timer tick so that the next Activated focuses the grid once instead
    ''' of selecting the ribbon tab.
    ''' </summary>
    Private bolFirstTime As Boolean
    ''' <summary>
    ''' Starts True and is cleared on the first tick, so the load in timStart_Tick runs at most
    ''' once.
    ''' </summary>
    Private bolFirstStart As Boolean = True

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Icon zuweisen
        Me.Icon = My.Resources.FSVPBIcon
    End Sub

#Region "Properties"
    ''' <summary>
    ''' ID des Prüfbuchs. Muss vor dem Laden gesetzt sein, da der erste Timer-Tick sie liest; die
    ''' Prüfbuchliste erkennt daran ein bereits geöffnetes Prüfbuch.
    ''' </summary>
    Public Property aktSTRIDPruefbuch As String
        Get
            Return strIDPruefbuch
        End Get
        Set(ByVal Value As String)
            strIDPruefbuch = Value
        End Set
    End Property

    ''' <summary>
    ''' Art des Öffnens, wie bei den Eingabeformularen (2 = vorhandener Datensatz). Die Prüfbuchliste
    ''' öffnet immer mit 2; die Ansicht ist in jedem Fall schreibgeschützt.
    ''' </summary>
    Public Property aktINTArt As Short
        Get
            Return intArt
        End Get
        Set(ByVal Value As Short)
            intArt = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Tools are matched by their string key; any other key falls through and does nothing.
    ''' </summary>
    Private Sub MainUltraToolbarsManager_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles MainUltraToolbarsManager.ToolClick
        Select Case e.Tool.Key
            Case "frmPruefbuchEingabeMnuDrucken"
                makePrint()

            Case "frmPruefbuchEingabeMnuBeenden"
                Me.Close()
        End Select
    End Sub

#Region "Datenlesen"
    ''' <summary>
    ''' Liest Kopf und Einträge über GetPruefbuch. Die Einträge stehen danach als Tabelle
    ''' staPruefbuchDaten im DataSet, das auch die Detailansicht bekommt.
    ''' </summary>
    Private Function Datenlesen() As Boolean
        Dim aktPruefbuch As modPruefbuchDaten.PruefbuchDetail

        ' Starting with False means every early Exit Function reports failure, and timStart_Tick
        ' then closes the form.
        Datenlesen = False
        aktPruefbuch = GetPruefbuch(Me.strIDPruefbuch)
        ' A non-empty strMeldung is how GetPruefbuch signals failure; the header fields are then
        ' left untouched.
        If aktPruefbuch.strMeldung <> "" Then
            MsgBox(aktPruefbuch.strMeldung, MsgBoxStyle.Critical)
            Exit Function
        End If

        txtBezeichnung.Text = aktPruefbuch.Bezeichnung
        ' Nothing (01.01.0001) steht für ein leeres Datum.
        If aktPruefbuch.GueltigAb = Nothing Then
            lblGueltigAb.Text = ""
        Else
            lblGueltigAb.Text = aktPruefbuch.GueltigAb.ToShortDateString
        End If
        If aktPruefbuch.GueltigBis = Nothing Then
            lblGueltigBis.Text = ""
        Else
            lblGueltigBis.Text = aktPruefbuch.GueltigBis.ToShortDateString
        End If

        ' The name must be exactly staPruefbuchDaten, because ListfillPruefbuchDaten,
        ' MakePruefbuchDatenSelectionClear and makePrint all look the table up by that name.
        aktPruefbuch.dtDaten.TableName = "staPruefbuchDaten"
        ' Table names must be unique within a DataSet; this works because the tick creates a new
        ' DataSet right before calling Datenlesen, which runs only once.
        dsPruefbuch.Tables.Add(aktPruefbuch.dtDaten)
        ' Marks every loaded row as Unchanged, so the DataSet starts without pending changes.
        dsPruefbuch.AcceptChanges()
        Datenlesen = True
    End Function

    ''' <summary>
    ''' Requires Datenlesen to have succeeded first; each column key used below must exist in the
    ''' table, otherwise the Item lookup throws.
    ''' </summary>
    Public Sub ListfillPruefbuchDaten()

        Dim namen As Infragistics.Win.UltraWinGrid.ColumnsCollection
        Dim ugeBandA As Infragistics.Win.UltraWinGrid.UltraGridBand

        ' Gleiche Reihenfolge wie die Abfrage in GetPruefbuch.
        dsPruefbuch.Tables("staPruefbuchDaten").DefaultView.Sort = "LG, ULG, Pos, Zeile, LGULFPos"
        ' Binding the DefaultView instead of the table makes the grid show rows in the view's sort
        ' order; that order also drives the print order in makePrint.
        dgPruefbuchDaten.DataSource = dsPruefbuch.Tables("staPruefbuchDaten").DefaultView

        ugeBandA = dgPruefbuchDaten.DisplayLayout.Bands(0)
        ugeBandA.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        ugeBandA.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        ugeBandA.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False
        ugeBandA.Override.WrapHeaderText = Infragistics.Win.DefaultableBoolean.False
        ugeBandA.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select
        ugeBandA.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        ' Only releases the local reference; the band settings stay on the grid.
        ugeBandA = Nothing

        namen = Me.dgPruefbuchDaten.DisplayLayout.Bands(0).Columns

        ' The ID columns stay hidden but still carry data; the double-click handler, the display
        ' button and makePrint read IDPruefbuchDaten from them.
        namen.Item("IDPruefbuchDaten").Hidden = True
        namen.Item("IDPruefbuch").Hidden = True
        namen.Item("Zeile").Hidden = True

        SpalteFormatieren(namen.Item("LG"), "LG", Infragistics.Win.HAlign.Center, 50)
        ' Für Zahlen zweistellig, z.B. 3 als 03.
        namen.Item("LG").Format = "00"
        SpalteFormatieren(namen.Item("ULG"), "ULG", Infragistics.Win.HAlign.Center, 50)
        namen.Item("ULG").Format = "00"
        SpalteFormatieren(namen.Item("Pos"), "Pos.", Infragistics.Win.HAlign.Center, 50)
        namen.Item("Pos").Format = "00"
        ' A single space as the caption leaves the header visually empty while still giving it a
        ' caption.
        SpalteFormatieren(namen.Item("FPos"), " ", Infragistics.Win.HAlign.Center, 30)
        SpalteFormatieren(namen.Item("LGULFPos"), "LG/ULG/Pos", Infragistics.Win.HAlign.Left, 100)
        SpalteFormatieren(namen.Item("Pruefgut"), "Prüfgut", Infragistics.Win.HAlign.Left, 200)
        SpalteFormatieren(namen.Item("Pruefart"), "Prüfart", Infragistics.Win.HAlign.Left, 100)
        SpalteFormatieren(namen.Item("Kurzbeschreibung"), "Kurzbeschreibung", Infragistics.Win.HAlign.Left, 200)
        SpalteFormatieren(namen.Item("Beschreibung"), "Beschreibung", Infragistics.Win.HAlign.Left, 200)
        SpalteFormatieren(namen.Item("Haeufigkeit"), "Häufigkeit", Infragistics.Win.HAlign.Left, 150)
        SpalteFormatieren(namen.Item("Veranlassung"), "Veranlassung", Infragistics.Win.HAlign.Center, 150)
        SpalteFormatieren(namen.Item("Durchführung"), "Durchführung", Infragistics.Win.HAlign.Center, 150)
        SpalteFormatieren(namen.Item("Kostentragung"), "Kostentragung", Infragistics.Win.HAlign.Center, 150)
        SpalteFormatieren(namen.Item("Grundlagen"), "Grundlagen", Infragistics.Win.HAlign.Left, 200)
        SpalteFormatieren(namen.Item("Hilfsmittel"), "Hilfsmittel", Infragistics.Win.HAlign.Left, 150)
        SpalteFormatieren(namen.Item("Dokumentation"), "Dokumentation", Infragistics.Win.HAlign.Left, 150)
        SpalteFormatieren(namen.Item("Bemerkung"), "Bemerkung", Infragistics.Win.HAlign.Left, 200)
        SpalteFormatieren(namen.Item("Aenderung"), "Änderung", Infragistics.Win.HAlign.Left, 70)
        SpalteFormatieren(namen.Item("AenderungVon"), "Von", Infragistics.Win.HAlign.Left, 200)

    End Sub

    ''' <summary>
    ''' Applies the same horizontal alignment to header and cells, so both line up; the vertical
    ''' alignment is fixed to the middle for every column.
    ''' </summary>
    Private Sub SpalteFormatieren(ByVal aktSpalte As Infragistics.Win.UltraWinGrid.UltraGridColumn, ByVal strCaption As String, ByVal hAlign As Infragistics.Win.HAlign, ByVal intWidth As Integer)
        aktSpalte.Header.Caption = strCaption
        aktSpalte.Header.Appearance.TextHAlign = hAlign
        aktSpalte.Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        aktSpalte.CellAppearance.TextHAlign = hAlign
        aktSpalte.Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        aktSpalte.Width = intWidth
    End Sub
#End Region

#Region "Raster"
    ''' <summary>
    ''' Refreshes before and after clearing and then calls DoEvents so the cleared selection is
    ''' painted before the caller continues.
    ''' </summary>
    Private Sub MakePruefbuchDatenSelectionClear()
        Me.dgPruefbuchDaten.Refresh()

        ' Selektion löschen
        Me.dgPruefbuchDaten.ActiveRow = Nothing
        Me.dgPruefbuchDaten.ActiveCell = Nothing
        Me.dgPruefbuchDaten.Selected.Rows.Clear()
        Me.dgPruefbuchDaten.Selected.Cells.Clear()
        Me.dgPruefbuchDaten.Selected.Columns.Clear()
        Me.dgPruefbuchDaten.Refresh()
        Application.DoEvents()

        ' Counts every row in the table and ignores any grid filter, which is why
        ' AfterRowFilterChanged overwrites this text afterwards.
        Me.lblDatensaetze.Text = "Datensätze: " & dsPruefbuch.Tables("staPruefbuchDaten").Rows.Count

    End Sub

    ''' <summary>
    ''' Runs when the DataSource is set in ListfillPruefbuchDaten, before that method adjusts bands
    ''' and columns.
    ''' </summary>
    Private Sub dgPruefbuchDaten_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgPruefbuchDaten.InitializeLayout
        e.Layout.GroupByBox.Hidden = True
        e.Layout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        ' Nur Ansicht: keine Änderungen im Raster.
        e.Layout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        e.Layout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        e.Layout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
        ' At most one selected row, and a click on any cell selects its whole row;
        ' butAnzeigenPruefbuchDaten_Click relies on this when it checks for exactly one selected
        ' row.
        e.Layout.Override.MaxSelectedRows = 1
        e.Layout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        ' Plain and alternate rows get slightly different backgrounds so neighbouring rows can be
        ' told apart.
        e.Layout.Override.RowAppearance.BackColor = Color.FromArgb(245, 245, 245)
        e.Layout.Override.RowAlternateAppearance.BackColor = Color.FromArgb(245, 245, 224)
    End Sub

    Private Sub dgPruefbuchDaten_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dgPruefbuchDaten.DoubleClickRow
        ' Passes the Text of the hidden ID cell; it is a string because the detail dialog takes
        ' the ID as a string.
        openPruefbuchDaten(e.Row.Cells("IDPruefbuchDaten").Text)
    End Sub

    Private Sub dgPruefbuchDaten_AfterRowFilterChanged(sender As Object, e As Infragistics.Win.UltraWinGrid.AfterRowFilterChangedEventArgs) Handles dgPruefbuchDaten.AfterRowFilterChanged
        Me.MakePruefbuchDatenSelectionClear()
        ' Nach dem Löschen der Auswahl: nur die Zeilen, die den Filter passieren.
        Me.lblDatensaetze.Text = "Datensätze: " & dgPruefbuchDaten.Rows.GetFilteredInNonGroupByRows.Length
    End Sub

    Private Sub butAnzeigenPruefbuchDaten_Click(sender As Object, e As EventArgs) Handles butAnzeigenPruefbuchDaten.Click
        ' With MaxSelectedRows = 1 the count can only be 0 or 1, so the message appears whenever
        ' no row is selected.
        If dgPruefbuchDaten.Selected.Rows.Count = 1 Then
            openPruefbuchDaten(Me.dgPruefbuchDaten.Selected.Rows(0).Cells("IDPruefbuchDaten").Text)
        Else
            MsgBox("Bitte wählen Sie einen Datensatz aus!", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>Zeigt einen Eintrag im Detail; die Detailansicht liest ihn aus dem DataSet dieses Formulars.</summary>
    Private Sub openPruefbuchDaten(ByVal strID As String)
        Dim Dialog As frmPruefbuchDatenEingabe

        ' A new dialog per call, given this form's book ID, its shared DataSet and mode 2, the
        ' value used for an existing record.
        Dialog = New frmPruefbuchDatenEingabe
        Dialog.aktSTRIDPruefbuch = Me.strIDPruefbuch
        Dialog.aktDSPruefbuchDaten = dsPruefbuch
        Dialog.aktINTArt = 2
        Dialog.aktSTRIDPruefbuchDaten = strID

        Dialog.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Dialog.MaximizeBox = False
        Dialog.MinimizeBox = False
        Dialog.ShowInTaskbar = False
        ' Without a control box or minimize/maximize buttons, the dialog can only be closed by its
        ' own controls.
        Dialog.ControlBox = False
        Dialog.StartPosition = Windows.Forms.FormStartPosition.CenterParent
        Dialog.ShowDialog()

        ' ShowDialog does not dispose the form when it closes, so it is disposed here after it
        ' returns.
        Dialog.Dispose()
    End Sub

    ''' <summary>
    ''' Schaltet die Filterzeile ein oder aus; beim Ausschalten werden alle Spaltenfilter gelöscht.
    ''' </summary>
    Private Sub butFilter_CheckedChanged(sender As Object, e As EventArgs) Handles butFilter.CheckedChanged
        Dim ugeBand As Infragistics.Win.UltraWinGrid.UltraGridBand

        ' Checked turns on a filter row in which typed text is matched with Contains, chosen from
        ' a drop-down operand list.
        If Me.butFilter.Checked Then
            Me.dgPruefbuchDaten.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Me.dgPruefbuchDaten.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
            ' A filter is applied when the user leaves the filter cell, not on every keystroke.
            Me.dgPruefbuchDaten.DisplayLayout.Override.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.OnLeaveCell
            Me.dgPruefbuchDaten.DisplayLayout.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains
            Me.dgPruefbuchDaten.DisplayLayout.Override.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.DropDownList
            ' The operator selector is hidden, so the Contains default is the operator in effect
            ' unless it is changed elsewhere.
            Me.dgPruefbuchDaten.DisplayLayout.Override.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.Hidden
            Me.dgPruefbuchDaten.DisplayLayout.Override.FilterOperatorDropDownItems = Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.All
            Me.dgPruefbuchDaten.DisplayLayout.Override.FilterClearButtonLocation = Infragistics.Win.UltraWinGrid.FilterClearButtonLocation.RowAndCell
            Me.dgPruefbuchDaten.DisplayLayout.Override.FilterRowPrompt = "Klicken Sie hier, um Zeilen zu filtern..."
        Else
            Me.dgPruefbuchDaten.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            Me.dgPruefbuchDaten.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.Default
            Me.dgPruefbuchDaten.DisplayLayout.Override.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.Default
            Me.dgPruefbuchDaten.DisplayLayout.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Default
            Me.dgPruefbuchDaten.DisplayLayout.Override.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.Default
            Me.dgPruefbuchDaten.DisplayLayout.Override.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.Default
            Me.dgPruefbuchDaten.DisplayLayout.Override.FilterOperatorDropDownItems = Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.Default
            Me.dgPruefbuchDaten.DisplayLayout.Override.FilterClearButtonLocation = Infragistics.Win.UltraWinGrid.FilterClearButtonLocation.Default
            Me.dgPruefbuchDaten.DisplayLayout.Override.FilterRowPrompt = ""

            ' Each band's column filters are cleared so that unchecking brings back every row, not
            ' just the filter UI.
            For Each ugeBand In dgPruefbuchDaten.DisplayLayout.Bands
                ugeBand.ColumnFilters.ClearAllFilters()
            Next
        End If

        ' Resets the selection and sets the row count label back to the full table count.
        MakePruefbuchDatenSelectionClear()
    End Sub
#End Region

#Region "Drucken"
    ''' <summary>
    ''' Druckt die Einträge, die der Filter des Rasters durchlässt. Der Bericht bekommt eine Kopie, in
    ''' der LG, ULG und Pos Text sind, da MakePruefbuchReport leere Nummern durch "" ersetzt.
    ''' </summary>
    Private Sub makePrint()
        Dim dtAusgabe As DataTable
        Dim aktURow As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim aktDZeilen() As DataRow

        ' Wenn der Filter alle Zeilen ausblendet, wird nichts gedruckt.
        If dgPruefbuchDaten.Rows.FilteredInRowCount = 0 Then Return

        Me.Cursor = Cursors.WaitCursor
        aktfrmHaupt.Cursor = Cursors.WaitCursor

        ' Clone copies only the structure, which is why the column types can be changed next: a
        ' column's DataType can only be changed while the table holds no rows.
        dtAusgabe = dsPruefbuch.Tables("staPruefbuchDaten").Clone
        dtAusgabe.Columns("LG").DataType = Type.GetType("System.String")
        dtAusgabe.Columns("ULG").DataType = Type.GetType("System.String")
        dtAusgabe.Columns("Pos").DataType = Type.GetType("System.String")
        ' Walks the grid rows in their displayed, sorted order, so the report follows the grid
        ' order and skips rows the filter hides.
        For Each aktURow In dgPruefbuchDaten.Rows
            If aktURow.IsFilteredOut = False Then
                ' Single quotes in the ID are doubled to escape them in the Select filter
                ' expression, e.g. a'b becomes 'a''b'.
                aktDZeilen = dsPruefbuch.Tables("staPruefbuchDaten").Select("IDPruefbuchDaten='" & Replace(aktURow.Cells("IDPruefbuchDaten").Value.ToString, "'", "''") & "'", "")
                If aktDZeilen.Length > 0 Then
                    ' ItemArray copies the values into the text columns, so a numeric LG of 3
                    ' arrives as "3"; the "00" format from the grid is not applied.
                    dtAusgabe.Rows.Add(aktDZeilen(0).ItemArray)
                End If
            End If
        Next
        ' Marks the copied rows as Unchanged before the table goes to the report.
        dtAusgabe.AcceptChanges()

        ' ReportForm instanzieren
        Dim frmP As New frmPrint

        Try
            frmP.aktBOLSpeichernErlaubt = True
            frmP.aktBOLDruckenErlaubt = True
            frmP.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            frmP.MaximizeBox = True
            frmP.MinimizeBox = True
            frmP.ShowInTaskbar = False
            frmP.ControlBox = True
            frmP.StartPosition = FormStartPosition.CenterParent

            ' The main form stays disabled while the preview is built; within this method, only
            ' the Catch branch re-enables it.
            aktfrmHaupt.Enabled = False
            frmP.Cursor = Cursors.WaitCursor
            ' Die Druckvorschau ist zu sehen, bevor der Bericht erzeugt wird.
            frmP.Show(Me)
            ' DoEvents, Refresh and DoEvents again let the newly shown preview paint before the
            ' report work blocks the UI thread.
            Application.DoEvents()
            frmP.Refresh()
            Application.DoEvents()

            ' Report erzeugen
            MakePruefbuchReport(txtBezeichnung.Text, dtAusgabe, Me, frmP)

            Me.Cursor = Cursors.Default
            aktfrmHaupt.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message)
            frmP.Dispose()
            aktfrmHaupt.Enabled = True
            Me.Cursor = Cursors.Default
            aktfrmHaupt.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Wählt den Ribbon-Tab, in den der Tab dieses Formulars übernommen wurde. Ohne übernommenen Tab
    ''' ist AttachedParentTab Nothing und der Fehler wird übergangen.
    ''' </summary>
    Public Sub PushRibbonGroup()
        Try
            Dim RTNeu As RibbonTab
            Dim RTOrg As RibbonTab
            ' The key PruefbuchAnzeigen must match the tab in this form's own ribbon; a missing
            ' key throws and ends up in the empty Catch.
            RTOrg = Me.MainUltraToolbarsManager.Ribbon.Tabs.Item("PruefbuchAnzeigen")
            RTNeu = RTOrg.AttachedParentTab
            ' Selects the parent tab in the ribbon that owns it.
            RTNeu.Ribbon.SelectedTab = RTNeu

        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmPruefbuchEingabe_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activation while the form is first shown happens before the first tick, so that call
        ' goes to PushRibbonGroup; the tick then sets bolFirstTime, and the next activation only
        ' focuses the grid.
        If bolFirstTime Then
            Me.dgPruefbuchDaten.Focus()
            bolFirstTime = False
        Else
            PushRibbonGroup()
        End If
    End Sub

    ''' <summary>
    ''' Load only starts the timer, so the form appears before the data is read in the first tick.
    ''' </summary>
    Private Sub frmPruefbuchEingabe_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.timStart.Enabled = True
        Me.timStart.Start()
    End Sub

    ''' <summary>
    ''' Geladen wird beim ersten Tick, nachdem Load zurückgekehrt ist; der Timer wird zuerst
    ''' gestoppt, damit das nur einmal geschieht.
    ''' </summary>
    Private Sub timStart_Tick(sender As Object, e As EventArgs) Handles timStart.Tick
        If bolFirstStart Then
            bolFirstStart = False
            ' Stopping first prevents another tick from firing while Datenlesen shows a message
            ' box.
            Me.timStart.Stop()
            Me.timStart.Enabled = False
            bolFirstTime = True

            Me.dsPruefbuch = New DataSet
            ' If reading fails, the form closes and skips the grid setup, which would otherwise
            ' fail on the missing table.
            If Not Datenlesen() Then
                Me.Close()
                Exit Sub
            End If
            ListfillPruefbuchDaten()

            Application.DoEvents()
            Me.Refresh()
            ' Runs after the grid is bound and painted, so the label shows the full row count and
            ' no row starts out selected.
            MakePruefbuchDatenSelectionClear()
            ' Selects the ribbon tab now because the earlier activation happened before loading.
            PushRibbonGroup()
        End If

    End Sub

End Class
