' Edits one staPruefbuchZ header record and its detail rows from staPruefbuchZDaten, in new, edit
' or copy mode. Loading runs once from a timer tick: it opens a read connection, fills the combo,
' reads or copies the header and details into the shared DataSet dsPruefbuchZ, and binds the
' details to the grid. Detail changes stay in memory and are tracked in an extra Status column
' (Neu, Bearbeitet, Gelöscht, Kill) that the buttons here set and that the detail dialog reaches
' through the same DataSet. Saving opens a write connection, stores the header first and then
' replays the detail statuses as DELETE, INSERT and UPDATE statements. Closing after a successful
' save reloads the list form and moves it to the saved record.
Imports System.Windows
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing
Imports System
Imports System.Data.Common
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win

''' <summary>
''' Callers set aktSTRIDPruefbuchZ, aktINTArt and bolCopy before the form is shown, and can read
''' aktBOLGeaendert afterwards to learn whether a save happened.
''' </summary>
Public Class frmPruefbuchZEingabe
    ''' <summary>
    ''' Opened and closed per operation. The load timer builds it from strConnectionUserRead and
    ''' Datenschreiben replaces it with one from strConnectionUserWrite, so the read helpers work
    ''' only while the timer tick holds it open.
    ''' </summary>
    Dim myConnUserData As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Set by the caller before loading; True makes the timer copy the record named by
    ''' aktSTRIDPruefbuchZ, together with its details, under a fresh GUID instead of editing it.
    ''' </summary>
    Public bolCopy As Boolean = False
    ''' <summary>
    ''' Key of the header record. Datenlesen in new mode and DatenCopy both replace it with a new
    ''' GUID; it is passed on to the detail dialog, stamped on copied details and handed to the list
    ''' form on close.
    ''' </summary>
    Private strIDPruefbuchZ As String
    ''' <summary>
    ''' Mode of the form: 1 creates a new header row, 2 edits an existing one and hides the combo.
    ''' Copy mode switches it to 1 after copying, so the save inserts.
    ''' </summary>
    Private intArt As Integer
    ''' <summary>
    ''' Set only after a successful save; FormClosing then reloads the list form, and callers read
    ''' it through aktBOLGeaendert.
    ''' </summary>
    Private bolAktGeaendert As Boolean = False
    ''' <summary>
    ''' True while controls are being populated, so the change handlers neither colour them red nor
    ''' enable Save. It starts True and the timer sets it False once loading ends, or before loading
    ''' in copy mode.
    ''' </summary>
    Private bolAufbau As Boolean = True
    ''' <summary>
    ''' Holds table staPruefbuchZ for the header and staPruefbuchZDaten for the details, including
    ''' the in-memory Status column. The detail dialog receives this same instance, so its edits
    ''' appear in the grid without copying.
    ''' </summary>
    Private dsPruefbuchZ As DataSet
    Private strXMLONLVSchemaBase64 As String = ""
    Private bolGesperrt As Boolean
    Private bolHeadclick As Boolean
    Private strOrg As String
    ''' <summary>
    ''' Set by the timer so that the first activation after loading focuses the description box;
    ''' later activations reselect the ribbon tab instead.
    ''' </summary>
    Private bolFirstTime As Boolean
    ''' <summary>
    ''' Guards the timer tick so the load runs once even if the timer fires again before it is
    ''' stopped.
    ''' </summary>
    Private bolFirstStart As Boolean = True

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Icon zuweisen
        Me.Icon = My.Resources.FSVPBIcon
    End Sub

    ''' <summary>
    ''' Must hold the existing key before loading in edit or copy mode. After a new-mode load or a
    ''' copy it returns the GUID generated during loading.
    ''' </summary>
    Public Property aktSTRIDPruefbuchZ As String
        Get
            Return strIDPruefbuchZ
        End Get
        Set(ByVal Value As String)
            strIDPruefbuchZ = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as Short while stored in an Integer field. Callers use 1 for a new record and 2 for
    ''' editing; copy mode sets it to 1 internally.
    ''' </summary>
    Public Property aktINTArt As Short
        Get
            Return intArt
        End Get
        Set(ByVal Value As Short)
            intArt = Value
        End Set
    End Property

    Public Property aktBOLGeaendert As Boolean
        Get
            Return bolAktGeaendert
        End Get
        Set(ByVal Value As Boolean)
            bolAktGeaendert = Value
        End Set
    End Property

    ''' <summary>
    ''' Dispatches ribbon tools by key. Save closes the form only when Datenschreiben returns True;
    ''' on failure the form stays open with its data so the user can correct the input.
    ''' </summary>
    Private Sub MainUltraToolbarsManager_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles MainUltraToolbarsManager.ToolClick
        Select Case e.Tool.Key

            Case "frmProjektEingabeMnuProjektSpeichern"
                If Datenschreiben() Then
                    bolAktGeaendert = True
                    ' Must come before Close: FormClosing reads an enabled Save tool as unsaved
                    ' changes and would ask again, while a disabled one with bolAktGeaendert set
                    ' makes it reload the list form.
                    Me.MainUltraToolbarsManager.Tools("frmProjektEingabeMnuProjektSpeichern").SharedProps.Enabled = False
                    Me.Close()
                End If

            Case "frmProjektEingabeMnuBeenden"
                Me.Close()

            Case "frmProjektEingabeMnuProjektPruefbuchTauschen"
                ' The enabled state of the Save tool is the form's only marker for unsaved
                ' changes, set by the change handlers and the detail buttons.
                If Me.MainUltraToolbarsManager.Tools("frmProjektEingabeMnuProjektSpeichern").SharedProps.Enabled Then
                    MsgBox("Sie haben bereits Änderungen an dem Datensatz vorgenommen!", MsgBoxStyle.Information)
                End If

            Case "frmProjektEingabeMnuProjektDrucken"

        End Select
    End Sub

    ''' <summary>
    ''' Loads the header row for strIDPruefbuchZ into dsPruefbuchZ and, in edit mode, pushes its
    ''' values into the controls. Requires myConnUserData to be open and dsPruefbuchZ to have no
    ''' staPruefbuchZ table yet, because Tables.Add fails on a duplicate name. In new mode the
    ''' filled table supplies the column layout for a fresh row.
    ''' </summary>
    Private Sub Datenlesen()
        Dim strSQL As String
        Dim objCommand As System.Data.OleDb.OleDbCommand
        Dim objAdapter As OleDbDataAdapter
        Dim aktDR As DataRow
        Dim dr() As DataRow
        Dim drPruefbuch As DataRow

        ' Projekt
        strSQL = "SELECT IDPruefbuchZ, IDPruefbuch, Bezeichnung, Aenderung, AenderungVon"
        strSQL = strSQL & " FROM staPruefbuchZ"
        strSQL = strSQL & " WHERE IDPruefbuchZ=?"
        objCommand = New System.Data.OleDb.OleDbCommand(strSQL, myConnUserData)
        ' A key that is Nothing is passed as an empty string so the parameter always carries a
        ' value.
        objCommand.Parameters.AddWithValue("@IDPruefbuchZ", If(Me.strIDPruefbuchZ, ""))
        Try
            dsPruefbuchZ.Tables.Add("staPruefbuchZ")
            objAdapter = New System.Data.OleDb.OleDbDataAdapter(objCommand)
            objAdapter.Fill(dsPruefbuchZ, "staPruefbuchZ")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            objAdapter.Dispose()
            objCommand.Dispose()
        End Try

        ' New mode is the only place in normal loading where the GUID is created, so the caller
        ' sees a different key afterwards. The controls keep their designer values because nothing
        ' is pushed into them here.
        If intArt = 1 Then
            Me.strIDPruefbuchZ = System.Guid.NewGuid.ToString
            aktDR = dsPruefbuchZ.Tables("staPruefbuchZ").NewRow
            dsPruefbuchZ.Tables("staPruefbuchZ").Rows.Add(aktDR)
            aktDR("IDPruefbuchZ") = Me.strIDPruefbuchZ
        Else
            ' Edit mode expects the query to have returned the record; Rows(0) throws on an empty
            ' result, and that exception is not caught here.
            aktDR = dsPruefbuchZ.Tables("staPruefbuchZ").Rows(0)
            ' Each control is matched to a column by its name prefix; nested panels and tabs are
            ' walked inside DatenlesenControl.
            For Each ctl As Control In frmPruefbuchZEingabe_Fill_Panel.ClientArea.Controls
                DatenlesenControl(ctl, aktDR)
            Next

            ' Prüfbuch
            If aktDR("IDPruefbuch").ToString <> "" Then
                dr = dtPruefbuch.Select("IDPruefbuch='" & aktDR("IDPruefbuch") & "'")
                If dr.Length > 0 Then
                    drPruefbuch = dr(0)
                    txSPruefbuch.Text = drPruefbuch("Bezeichnung").ToString
                End If
            End If

            ' Audit stamps from the last save are shown in labels; DBNull shows as blank.
            If IsDBNull(aktDR("Aenderung")) Then
                lblAenderung.Text = ""
            Else
                lblAenderung.Text = aktDR("Aenderung")
            End If

            If IsDBNull(aktDR("AenderungVon")) Then
                lblAenderungVon.Text = ""
            Else
                lblAenderungVon.Text = aktDR("AenderungVon")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Prepares a copy of the header. The source row is read by the current strIDPruefbuchZ into a
    ''' throwaway DataSet, the column layout of staPruefbuchZ is loaded into dsPruefbuchZ, and one
    ''' new row is built under a fresh GUID. IDPruefbuch and Bezeichnung are cleared so the user
    ''' must choose them again, while the audit columns come over from the source. Must run after
    ''' DatenlesenPruefbuchZDaten, which still needs the old key, and before
    ''' DatenCopyPruefbuchZDaten, which stamps the new key on the details.
    ''' </summary>
    Private Sub DatenCopy()
        Dim strSQL As String
        Dim objCommand As System.Data.OleDb.OleDbCommand
        Dim objAdapter As OleDbDataAdapter
        Dim aktDR As DataRow
        Dim aktDRneu As DataRow
        Dim aktDC As DataColumn
        Dim dsPruefbuchZalt As New DataSet

        ' Prüfbuch
        strSQL = "SELECT IDPruefbuchZ, IDPruefbuch, Bezeichnung, Aenderung, AenderungVon"
        strSQL = strSQL & " FROM staPruefbuchZ"
        strSQL = strSQL & " WHERE IDPruefbuchZ=?"
        objCommand = New System.Data.OleDb.OleDbCommand(strSQL, myConnUserData)
        objCommand.Parameters.AddWithValue("@IDPruefbuchZ", If(Me.strIDPruefbuchZ, ""))
        Try
            dsPruefbuchZalt.Tables.Add("staPruefbuchZ")
            objAdapter = New System.Data.OleDb.OleDbDataAdapter(objCommand)
            objAdapter.Fill(dsPruefbuchZalt, "staPruefbuchZ")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            objAdapter.Dispose()
            objCommand.Dispose()
        End Try

        ' Prüfbuch
        strSQL = "SELECT IDPruefbuchZ, IDPruefbuch, Bezeichnung, Aenderung, AenderungVon"
        strSQL = strSQL & " FROM staPruefbuchZ"
        ' This query only provides the table and its columns in dsPruefbuchZ; the copied row is
        ' built on that layout further down.
        strSQL = strSQL & " WHERE IDPruefbuchZ=''"
        objCommand = New System.Data.OleDb.OleDbCommand(strSQL, myConnUserData)
        Try
            dsPruefbuchZ.Tables.Add("staPruefbuchZ")
            objAdapter = New System.Data.OleDb.OleDbDataAdapter(objCommand)
            objAdapter.Fill(dsPruefbuchZ, "staPruefbuchZ")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            objAdapter.Dispose()
            objCommand.Dispose()
        End Try

        ' neue ID Prüfbuch
        Me.strIDPruefbuchZ = System.Guid.NewGuid.ToString

        ' Rows(0) throws if the source record no longer exists.
        aktDR = dsPruefbuchZalt.Tables("staPruefbuchZ").Rows(0)
        aktDRneu = dsPruefbuchZ.Tables("staPruefbuchZ").NewRow

        ' Prüfbuch
        aktDRneu.BeginEdit()
        ' Columns are driven by the source table, so a column added to the SELECT is copied
        ' automatically through the Case Else branch.
        For Each aktDC In dsPruefbuchZalt.Tables("staPruefbuchZ").Columns
            Select Case aktDC.ColumnName
                Case "IDPruefbuchZ"
                    aktDRneu("IDPruefbuchZ") = Me.strIDPruefbuchZ
                Case "IDPruefbuch"
                    aktDRneu("IDPruefbuch") = DBNull.Value
                Case "Bezeichnung"
                    aktDRneu("Bezeichnung") = DBNull.Value
                Case Else
                    aktDRneu(aktDC.ColumnName) = aktDR(aktDC.ColumnName)
            End Select
        Next
        aktDRneu.EndEdit()

        dsPruefbuchZ.Tables("staPruefbuchZ").Rows.Add(aktDRneu)
        dsPruefbuchZalt.Dispose()

        ' The first row is read back as the row to display, so the controls show the copied values
        ' with Bezeichnung and the combo blank.
        aktDRneu = dsPruefbuchZ.Tables("staPruefbuchZ").Rows(0)
        For Each ctl As Control In frmPruefbuchZEingabe_Fill_Panel.ClientArea.Controls
            DatenlesenControl(ctl, aktDRneu)
        Next

    End Sub

    ''' <summary>
    ''' Copies one column into one control, choosing the column by the control's name: the first
    ''' three characters pick the handling and the rest is the column name, e.g. txtBezeichnung
    ''' reads Bezeichnung and cmbIDPruefbuch sets the combo's Value from IDPruefbuch. Names shorter
    ''' than three characters and unknown prefixes are ignored; a known prefix whose remainder is
    ''' not a column makes the row indexer throw. DatenschreibenControl mirrors this method, so both
    ''' must keep the same prefixes.
    ''' </summary>
    Private Sub DatenlesenControl(ByRef aktSteuerelement As Control, ByRef drAkt As DataRow)

        Dim Name As String
        Dim Title As String
        Dim TeileName As String
        Dim chkAkt As CheckBox
        Dim cmdAkt As Infragistics.Win.UltraWinEditors.UltraComboEditor

        Name = aktSteuerelement.Name.ToString
        If Name.Length < 3 Then Exit Sub

        Title = Name.Substring(0, 3)
        Select Case Title
            Case "txt"
                TeileName = Name.Substring(3, Name.Length - 3)
                If IsDBNull(drAkt(TeileName)) Then
                    aktSteuerelement.Text = ""
                Else
                    aktSteuerelement.Text = drAkt(TeileName).ToString
                End If
            Case "txr"
                ' Nur Ausgabe
            Case "txd"
                ' Example: a stored 12.5 is turned into text, commas become dots so Val can parse
                ' it, and Format with 0.00 produces 12.50 in the current culture's notation.
                ' Without the Replace, Val would stop at a comma and read 12. DBNull shows as 0.
                TeileName = Name.Substring(3, Name.Length - 3)
                If IsDBNull(drAkt(TeileName)) Then
                    aktSteuerelement.Text = 0
                Else
                    aktSteuerelement.Text = drAkt(TeileName)
                    aktSteuerelement.Text = Format(Val(Replace(aktSteuerelement.Text, ",", ".")), "0.00")
                End If
            Case "txi"
                TeileName = Name.Substring(3, Name.Length - 3)
                ' Integer column: DBNull shows as 0, any other value as its text.
                If IsDBNull(drAkt(TeileName)) Then
                    aktSteuerelement.Text = 0
                Else
                    aktSteuerelement.Text = drAkt(TeileName)
                End If
            Case "chk"
                TeileName = Name.Substring(3, Name.Length - 3)
                chkAkt = aktSteuerelement
                ' DBNull leaves the box unchecked; otherwise the stored value decides.
                If IsDBNull(drAkt(TeileName)) Then
                    chkAkt.Checked = False
                Else
                    If drAkt(TeileName) = True Then
                        chkAkt.Checked = True
                    Else
                        chkAkt.Checked = False
                    End If
                End If
            ' Radio pairs share one column. Only the control whose name ends in 1 is processed and
            ' that digit is dropped to get the column, so optX1 reads column X. A value of 1
            ' checks optX1, any other value checks optX2 found through FindControl, and DBNull
            ' leaves both as they are.
            Case "opt"
                TeileName = Name.Substring(3, Name.Length - 3)
                If TeileName.Substring(TeileName.Length - 1, 1) = "1" Then
                    TeileName = TeileName.Substring(0, TeileName.Length - 1)
                    Dim optAkt As RadioButton
                    optAkt = aktSteuerelement
                    If Not IsDBNull(drAkt(TeileName)) Then
                        If drAkt(TeileName) = 1 Then
                            optAkt.Checked = True
                        Else
                            optAkt = FindControl("opt" & TeileName & "2")
                            optAkt.Checked = True
                        End If
                    End If
                End If
            ' Setting Value makes the combo select the item whose ValueMember matches. DBNull sets
            ' Value to an empty string, the same IDPruefbuch the blank entry from
            ' DropDownFillPruefbuch carries.
            Case "cmb"
                TeileName = Name.Substring(3, Name.Length - 3)
                cmdAkt = aktSteuerelement


                If Not IsDBNull(drAkt(TeileName)) Then
                    cmdAkt.Value = drAkt(TeileName)
                Else
                    cmdAkt.Value = ""
                End If

            ' For cmt combos the stored value is the text itself, so Text is set instead of Value.
            Case "cmt"
                TeileName = Name.Substring(3, Name.Length - 3)
                cmdAkt = aktSteuerelement
                If Not IsDBNull(drAkt(TeileName)) Then
                    cmdAkt.Text = drAkt(TeileName)
                Else
                    cmdAkt.Text = ""
                End If

            ' Containers are walked recursively so controls nested in panels and tabs follow the
            ' same naming rule.
            Case "pan", "tab"
                For Each ctl As Control In aktSteuerelement.Controls
                    DatenlesenControl(ctl, drAkt)
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Loads all detail rows of strIDPruefbuchZ into a new staPruefbuchZDaten table, adds the
    ''' in-memory Status column and fixes the column order for the grid. Status stays DBNull for
    ''' loaded rows, which DatenschreibenPruefbuchZDaten treats as unchanged. Needs the open
    ''' connection and no existing table of that name.
    ''' </summary>
    Private Sub DatenlesenPruefbuchZDaten()
        Dim strSQL As String
        Dim objCommand As System.Data.OleDb.OleDbCommand
        Dim objAdapter As OleDbDataAdapter

        strSQL = "SELECT IDPruefbuchZDaten, IDPruefbuchZ, LG, ULG, Pos, FPos, LGULFPos, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
        strSQL = strSQL & " FROM staPruefbuchZDaten"
        strSQL = strSQL & " WHERE IDPruefbuchZ=?"
        ' This ordering only sets the initial row order; the grid displays the DefaultView sorted
        ' in ListfillPruefbuchZDaten.
        strSQL = strSQL & " ORDER BY LG, ULG, Pos, FPos, Zeile, LGULFPos"

        objCommand = New System.Data.OleDb.OleDbCommand(strSQL, myConnUserData)
        objCommand.Parameters.AddWithValue("@IDPruefbuchZ", If(Me.strIDPruefbuchZ, ""))
        Try
            dsPruefbuchZ.Tables.Add("staPruefbuchZDaten")
            objAdapter = New System.Data.OleDb.OleDbDataAdapter(objCommand)
            objAdapter.Fill(dsPruefbuchZ, "staPruefbuchZDaten")

            ' Status is not a database column. It lives only in memory, and the save code copies
            ' named columns, so it is never written back.
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns.Add("Status", System.Type.GetType("System.String"))
            ' After Fill only Status is out of place, since it was appended last; these calls pin
            ' it at position 2 behind the two hidden keys, and the grid's column order follows the
            ' table's.
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("IDPruefbuchZDaten").SetOrdinal(0)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("IDPruefbuchZ").SetOrdinal(1)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("Status").SetOrdinal(2)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("LG").SetOrdinal(3)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("ULG").SetOrdinal(4)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("Pos").SetOrdinal(5)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("FPos").SetOrdinal(6)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("LGULFPos").SetOrdinal(7)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("Pruefgut").SetOrdinal(8)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("Pruefart").SetOrdinal(9)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("Kurzbeschreibung").SetOrdinal(10)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("Beschreibung").SetOrdinal(11)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("Haeufigkeit").SetOrdinal(12)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("Veranlassung").SetOrdinal(13)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("Durchführung").SetOrdinal(14)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("Kostentragung").SetOrdinal(15)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("Grundlagen").SetOrdinal(16)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("Hilfsmittel").SetOrdinal(17)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("Dokumentation").SetOrdinal(18)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("Bemerkung").SetOrdinal(19)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("Aenderung").SetOrdinal(20)
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns("AenderungVon").SetOrdinal(21)

            ' AcceptChanges leaves every row Unchanged, so DataRow states carry no meaning here;
            ' the Status column alone decides what is saved.
            dsPruefbuchZ.AcceptChanges()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            objAdapter.Dispose()
            objCommand.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Turns the loaded detail rows into copies for the new header: each row gets a new GUID, the
    ''' new strIDPruefbuchZ and Status Neu, so saving inserts all of them. The copies are built in a
    ''' separate table with the same layout, then the original table is cleared and refilled from
    ''' them, so dsPruefbuchZ keeps its existing table and columns. Must run after DatenCopy has set
    ''' the new key.
    ''' </summary>
    Private Sub DatenCopyPruefbuchZDaten()
        Dim strSQL As String
        Dim objCommand As System.Data.OleDb.OleDbCommand
        Dim objAdapter As OleDbDataAdapter
        Dim aktDR As DataRow
        Dim aktDRneu As DataRow
        Dim aktDC As DataColumn
        Dim dsPruefbuchZDaten As New DataSet

        strSQL = "SELECT IDPruefbuchZDaten, IDPruefbuchZ, LG, ULG, Pos, FPos, LGULFPos, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
        strSQL = strSQL & " FROM staPruefbuchZDaten"
        strSQL = strSQL & " WHERE IDPruefbuchZ=''"

        objCommand = New System.Data.OleDb.OleDbCommand(strSQL, myConnUserData)
        Try
            dsPruefbuchZDaten.Tables.Add("staPruefbuchZDaten")
            objAdapter = New System.Data.OleDb.OleDbDataAdapter(objCommand)
            objAdapter.Fill(dsPruefbuchZDaten, "staPruefbuchZDaten")

            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns.Add("Status", System.Type.GetType("System.String"))
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("IDPruefbuchZDaten").SetOrdinal(0)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("IDPruefbuchZ").SetOrdinal(1)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("Status").SetOrdinal(2)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("LG").SetOrdinal(3)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("ULG").SetOrdinal(4)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("Pos").SetOrdinal(5)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("FPos").SetOrdinal(6)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("LGULFPos").SetOrdinal(7)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("Pruefgut").SetOrdinal(8)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("Pruefart").SetOrdinal(9)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("Kurzbeschreibung").SetOrdinal(10)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("Beschreibung").SetOrdinal(11)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("Haeufigkeit").SetOrdinal(12)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("Veranlassung").SetOrdinal(13)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("Durchführung").SetOrdinal(14)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("Kostentragung").SetOrdinal(15)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("Grundlagen").SetOrdinal(16)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("Hilfsmittel").SetOrdinal(17)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("Dokumentation").SetOrdinal(18)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("Bemerkung").SetOrdinal(19)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("Aenderung").SetOrdinal(20)
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Columns("AenderungVon").SetOrdinal(21)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            objAdapter.Dispose()
            objCommand.Dispose()
        End Try

        Try
            ' Columns are driven by the source table; every column not named below, including
            ' Aenderung and AenderungVon, keeps its source value.
            For Each aktDR In dsPruefbuchZ.Tables("staPruefbuchZDaten").Rows
                aktDRneu = dsPruefbuchZDaten.Tables("staPruefbuchZDaten").NewRow
                aktDRneu.BeginEdit()

                For Each aktDC In dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns
                    Select Case aktDC.ColumnName
                        Case "IDPruefbuchZDaten"
                            aktDRneu("IDPruefbuchZDaten") = System.Guid.NewGuid.ToString
                        Case "IDPruefbuchZ"
                            aktDRneu("IDPruefbuchZ") = Me.strIDPruefbuchZ
                        Case "Status"
                            ' Marking each copy as Neu is what makes DatenschreibenPruefbuchZDaten
                            ' insert it.
                            aktDRneu("Status") = "Neu"
                        Case Else
                            aktDRneu(aktDC.ColumnName) = aktDR(aktDC.ColumnName)
                    End Select
                Next
                aktDRneu.EndEdit()
                dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Rows.Add(aktDRneu)

            Next
            dsPruefbuchZDaten.Tables("staPruefbuchZDaten").AcceptChanges()


            ' Clear drops the source rows; the rebuilt rows are added back in source order, and
            ' the view sort orders them for display.
            dsPruefbuchZ.Tables("staPruefbuchZDaten").Clear()
            For Each aktDR In dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Rows
                aktDRneu = dsPruefbuchZ.Tables("staPruefbuchZDaten").NewRow
                aktDRneu.BeginEdit()
                For Each aktDC In dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns
                    aktDRneu(aktDC.ColumnName) = aktDR(aktDC.ColumnName)
                Next
                aktDRneu.EndEdit()
                dsPruefbuchZ.Tables("staPruefbuchZDaten").Rows.Add(aktDRneu)
            Next
            dsPruefbuchZ.Tables("staPruefbuchZDaten").AcceptChanges()
            dsPruefbuchZ.Tables("staPruefbuchZDaten").DefaultView.Sort = "LG, ULG, Pos, FPos, LGULFPos"

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Binds the grid to the sorted DefaultView of the detail table and sets band behaviour,
    ''' captions, alignment and widths per column. Every column name used here must exist in the
    ''' table, since Columns.Item throws on an unknown key. A column added to the queries needs its
    ''' own entry here to get a caption and width.
    ''' </summary>
    Public Sub ListfillPruefbuchZDaten()

        Dim namen As Infragistics.Win.UltraWinGrid.ColumnsCollection
        Dim ugeBandA As Infragistics.Win.UltraWinGrid.UltraGridBand

        dsPruefbuchZ.Tables("staPruefbuchZDaten").DefaultView.Sort = "LG, ULG, Pos, FPos, LGULFPos"
        ' Committing before binding leaves every row Unchanged; edits are tracked through Status,
        ' not row states.
        dsPruefbuchZ.Tables("staPruefbuchZDaten").AcceptChanges()
        dgPruefbuchZDaten.DataSource = dsPruefbuchZ.Tables("staPruefbuchZDaten").DefaultView

        ugeBandA = dgPruefbuchZDaten.DisplayLayout.Bands(0)
        ugeBandA.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        ugeBandA.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        ugeBandA.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False
        ugeBandA.Override.WrapHeaderText = Infragistics.Win.DefaultableBoolean.False
        ugeBandA.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select
        ugeBandA.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        ugeBandA = Nothing

        namen = Me.dgPruefbuchZDaten.DisplayLayout.Bands(0).Columns

        ' The keys stay in the table for lookups by the buttons and the detail dialog but are
        ' hidden from the user.
        namen.Item("IDPruefbuchZDaten").Hidden = True
        namen.Item("IDPruefbuchZ").Hidden = True

        namen.Item("Status").Header.Caption = "Status"
        namen.Item("Status").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        namen.Item("Status").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("Status").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        namen.Item("Status").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        namen.Item("LG").Header.Caption = "LG"
        namen.Item("LG").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        namen.Item("LG").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("LG").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        namen.Item("LG").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        ' The format 00 pads numbers to two digits, e.g. 3 shows as 03; it applies only when the
        ' column holds numbers.
        namen.Item("LG").Format = "00"

        namen.Item("ULG").Header.Caption = "ULG"
        namen.Item("ULG").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        namen.Item("ULG").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("ULG").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        namen.Item("ULG").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        namen.Item("ULG").Format = "00"

        namen.Item("Pos").Header.Caption = "Pos."
        namen.Item("Pos").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        namen.Item("Pos").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("Pos").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        namen.Item("Pos").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        namen.Item("Pos").Format = "00"

        ' FPos gets a blank caption with a narrow width.
        namen.Item("FPos").Header.Caption = " "
        namen.Item("FPos").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        namen.Item("FPos").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("FPos").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        namen.Item("FPos").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        namen.Item("LGULFPos").Header.Caption = "LG/ULG/Pos"
        namen.Item("LGULFPos").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("LGULFPos").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("LGULFPos").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("LGULFPos").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        namen.Item("Pruefgut").Header.Caption = "Prüfgut"
        namen.Item("Pruefgut").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Pruefgut").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("Pruefgut").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Pruefgut").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        namen.Item("Pruefart").Header.Caption = "Prüfart"
        namen.Item("Pruefart").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Pruefart").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("Pruefart").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Pruefart").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        namen.Item("Kurzbeschreibung").Header.Caption = "Kurzbeschreibung"
        namen.Item("Kurzbeschreibung").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Kurzbeschreibung").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("Kurzbeschreibung").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Kurzbeschreibung").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        namen.Item("Beschreibung").Header.Caption = "Beschreibung"
        namen.Item("Beschreibung").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Beschreibung").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("Beschreibung").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Beschreibung").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        namen.Item("Haeufigkeit").Header.Caption = "Häufigkeit"
        namen.Item("Haeufigkeit").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Haeufigkeit").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("Haeufigkeit").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Haeufigkeit").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        namen.Item("Veranlassung").Header.Caption = "Veranlassung"
        namen.Item("Veranlassung").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        namen.Item("Veranlassung").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("Veranlassung").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        namen.Item("Veranlassung").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        namen.Item("Durchführung").Header.Caption = "Durchführung"
        namen.Item("Durchführung").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        namen.Item("Durchführung").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("Durchführung").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        namen.Item("Durchführung").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        namen.Item("Kostentragung").Header.Caption = "Kostentragung"
        namen.Item("Kostentragung").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        namen.Item("Kostentragung").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("Kostentragung").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        namen.Item("Kostentragung").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        namen.Item("Grundlagen").Header.Caption = "Grundlagen"
        namen.Item("Grundlagen").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Grundlagen").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("Grundlagen").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Grundlagen").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        namen.Item("Hilfsmittel").Header.Caption = "Hilfsmittel"
        namen.Item("Hilfsmittel").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Hilfsmittel").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("Hilfsmittel").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Hilfsmittel").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        namen.Item("Dokumentation").Header.Caption = "Dokumentation"
        namen.Item("Dokumentation").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Dokumentation").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("Dokumentation").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Dokumentation").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        namen.Item("Bemerkung").Header.Caption = "Bemerkung"
        namen.Item("Bemerkung").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Bemerkung").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("Bemerkung").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Bemerkung").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        namen.Item("Aenderung").Header.Caption = "Änderung"
        namen.Item("Aenderung").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Aenderung").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("Aenderung").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("Aenderung").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        namen.Item("AenderungVon").Header.Caption = "Von"
        namen.Item("AenderungVon").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("AenderungVon").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        namen.Item("AenderungVon").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        namen.Item("AenderungVon").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        ' Widths are in pixels; together they make the grid wider than most windows, so it scrolls
        ' horizontally.
        namen.Item("Status").Width = 70
        namen.Item("LG").Width = 50
        namen.Item("ULG").Width = 50
        namen.Item("Pos").Width = 50
        namen.Item("FPos").Width = 30
        namen.Item("LGULFPos").Width = 100
        namen.Item("Pruefgut").Width = 200
        namen.Item("Pruefart").Width = 100
        namen.Item("Kurzbeschreibung").Width = 200
        namen.Item("Beschreibung").Width = 200
        namen.Item("Haeufigkeit").Width = 150
        namen.Item("Veranlassung").Width = 150
        namen.Item("Durchführung").Width = 150
        namen.Item("Kostentragung").Width = 150
        namen.Item("Grundlagen").Width = 200
        namen.Item("Hilfsmittel").Width = 150
        namen.Item("Dokumentation").Width = 150
        namen.Item("Bemerkung").Width = 200
        namen.Item("Aenderung").Width = 70
        namen.Item("AenderungVon").Width = 200

    End Sub

    ''' <summary>
    ''' Removes the active row, active cell and all selections, then shows the record count. The
    ''' count comes from the table, so it includes rows marked Gelöscht that are still listed; the
    ''' filter handler overwrites it with the filtered count.
    ''' </summary>
    Private Sub MakePruefbuchZDatenSelectionClear()
        Me.dgPruefbuchZDaten.Refresh()

        ' Selektion löschen
        Me.dgPruefbuchZDaten.ActiveRow = Nothing
        Me.dgPruefbuchZDaten.ActiveCell = Nothing
        Me.dgPruefbuchZDaten.Selected.Rows.Clear()
        Me.dgPruefbuchZDaten.Selected.Cells.Clear()
        Me.dgPruefbuchZDaten.Selected.Columns.Clear()
        Me.dgPruefbuchZDaten.Refresh()
        ' DoEvents lets the grid finish repainting before the label changes.
        Application.DoEvents()

        Me.lblDatensaetze.Text = "Datensätze: " & dsPruefbuchZ.Tables("staPruefbuchZDaten").Rows.Count

    End Sub

    ''' <summary>
    ''' Makes the grid a read-only single-band list: no adding, deleting or editing in cells, and a
    ''' click selects the whole row. All changes go through the detail dialog and the buttons, which
    ''' edit dsPruefbuchZ directly.
    ''' </summary>
    Private Sub dgPruefbuchZDaten_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgPruefbuchZDaten.InitializeLayout
        e.Layout.GroupByBox.Hidden = True
        e.Layout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        e.Layout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        e.Layout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        e.Layout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
        e.Layout.Override.MaxSelectedRows = 0
        e.Layout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        e.Layout.Override.RowAppearance.BackColor = Color.FromArgb(245, 245, 245)
        e.Layout.Override.RowAlternateAppearance.BackColor = Color.FromArgb(245, 245, 224)
    End Sub

    Private Sub dgPruefbuchZDaten_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles dgPruefbuchZDaten.InitializeRow
    End Sub

    ''' <summary>
    ''' Clears the selection, then scans the grid's top-level rows in display order for the first
    ''' row whose IDPruefbuchZDaten equals strID, and activates, selects and scrolls to it. With no
    ''' match nothing stays selected. Exceptions are swallowed, so the caller continues even if the
    ''' row cannot be reached.
    ''' </summary>
    Private Sub BringPruefbuchZDatenActiveRowIntoView(ByVal strID As String)
        Dim aktDG As Infragistics.Win.UltraWinGrid.UltraGrid
        Dim aktUR As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim i As Long

        Try
            aktDG = Me.dgPruefbuchZDaten
            aktDG.ActiveRow = Nothing
            aktDG.ActiveCell = Nothing
            aktDG.Selected.Rows.Clear()
            aktDG.Selected.Cells.Clear()
            aktDG.Selected.Columns.Clear()

            For i = 0 To aktDG.Rows.Count - 1
                aktUR = aktDG.Rows(i)
                If aktUR.Cells("IDPruefbuchZDaten").Value.ToString = strID Then
                    aktDG.ActiveRow = aktUR
                    aktDG.Selected.Rows.Add(aktUR)
                    aktDG.ActiveRowScrollRegion.ScrollRowIntoView(aktUR)
                    Exit For
                End If
            Next i
            aktDG.Refresh()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fills cmbIDPruefbuch from a copy of the global dtPruefbuch plus one blank entry, so the
    ''' shared table is not changed and the user can choose an empty value. The blank row has empty
    ''' IDPruefbuch and Bezeichnung and sorts ahead of every non-empty name under Bezeichnung ASC;
    ''' equal names are ordered newest GueltigAb first. Any error is shown and leaves the combo
    ''' unbound.
    ''' </summary>
    Private Sub DropDownFillPruefbuch()
        Dim dvOrg As DataView
        Dim daStandard As DataRow

        Me.cmbIDPruefbuch.DisplayMember = Nothing
        Me.cmbIDPruefbuch.ValueMember = Nothing
        Me.cmbIDPruefbuch.DataSource = Nothing

        Try
            ' View mit zusätzlichem Datensatz
            dvOrg = dtPruefbuch.Copy.DefaultView
            daStandard = dvOrg.Table.NewRow
            dvOrg.Table.Rows.Add(daStandard)
            daStandard.BeginEdit()
            daStandard("IDPruefbuch") = ""
            daStandard("Bezeichnung") = ""
            daStandard.EndEdit()

            daStandard = Nothing
            dvOrg.Table.AcceptChanges()
            ' GueltigAb must exist in dtPruefbuch, or setting the sort throws and the catch below
            ' reports it.
            dvOrg.Sort = "Bezeichnung ASC, GueltigAb DESC"
            dvOrg.Table.AcceptChanges()

            Me.cmbIDPruefbuch.DisplayMember = "Bezeichnung"
            Me.cmbIDPruefbuch.ValueMember = "IDPruefbuch"
            Me.cmbIDPruefbuch.DataSource = dvOrg
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Saves the header and then the details on a fresh write connection, returning True only if
    ''' every step succeeds. Validation fails early with a message and focus on the offending
    ''' control. The stored header row is read again before the controls are written into it, so the
    ''' adapter updates that row; in new mode a new row keyed by strIDPruefbuchZ is added instead.
    ''' Header and details are written by separate statements, so the header is already stored when
    ''' detail saving starts.
    ''' </summary>
    Private Function Datenschreiben() As Boolean
        Dim strSQL As String
        Dim objCommand As System.Data.OleDb.OleDbCommand
        Dim objAdapter As OleDbDataAdapter
        Dim objCB As OleDb.OleDbCommandBuilder = Nothing
        Dim aktDR As DataRow

        ' Datenbank öffnen
        Try
            myConnUserData = New OleDbConnection(strConnectionUserWrite)
            myConnUserData.Open()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' A failed open closes the whole form and the function returns False, its default
            ' value.
            Me.Close()
            Exit Function
        End Try

        Datenschreiben = False

        Try
            ' Prüfen, ob Datensatz nicht leer ist

            If txtBezeichnung.Text = "" Then
                MsgBox("Bitte tragen Sie eine Bezeichnung ein!", MsgBoxStyle.Critical)
                Me.txtBezeichnung.Focus()
                myConnUserData.Close()
                myConnUserData.Dispose()
                Exit Function
            End If

            ' The combo is hidden in edit mode, so the selection is checked only when creating or
            ' copying a record.
            If Me.cmbIDPruefbuch.Visible Then
                If Me.cmbIDPruefbuch.Text = "" Then
                    MsgBox("Bitte wählen sie eine Prüfbuch aus!", MsgBoxStyle.Critical)
                    Me.cmbIDPruefbuch.Focus()
                    myConnUserData.Close()
                    myConnUserData.Dispose()
                    Exit Function
                End If
            End If

            ' Prüfbuch
            strSQL = "SELECT IDPruefbuchZ, IDPruefbuch, Bezeichnung, Aenderung, AenderungVon"
            strSQL = strSQL & " FROM staPruefbuchZ"
            strSQL = strSQL & " WHERE IDPruefbuchZ=?"
            objCommand = New System.Data.OleDb.OleDbCommand(strSQL, myConnUserData)
            objCommand.Parameters.AddWithValue("@IDPruefbuchZ", If(Me.strIDPruefbuchZ, ""))
            Try
                ' The table is dropped and added again so the fill starts empty with the current
                ' stored row. Remove requires the table to exist, which the load in Datenlesen or
                ' DatenCopy guarantees.
                dsPruefbuchZ.Tables.Remove("staPruefbuchZ")
                dsPruefbuchZ.Tables.Add("staPruefbuchZ")
                objAdapter = New System.Data.OleDb.OleDbDataAdapter(objCommand)
                objAdapter.Fill(dsPruefbuchZ, "staPruefbuchZ")
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                objAdapter.Dispose()
                objCommand.Dispose()
            End Try

            ' New mode, including copy mode after the timer sets intArt to 1: the row is Added, so
            ' the later Update issues an INSERT.
            If intArt = 1 Then
                aktDR = dsPruefbuchZ.Tables("staPruefbuchZ").NewRow
                dsPruefbuchZ.Tables("staPruefbuchZ").Rows.Add(aktDR)
                aktDR.BeginEdit()
                aktDR("IDPruefbuchZ") = Me.strIDPruefbuchZ
            Else
                aktDR = dsPruefbuchZ.Tables("staPruefbuchZ").Rows(0)
                aktDR.BeginEdit()
            End If

            ' Controls write back through the same name prefixes used for loading.
            For Each ctl As Control In frmPruefbuchZEingabe_Fill_Panel.ClientArea.Controls
                DatenschreibenControl(ctl, aktDR)
            Next

            ' Every save stamps the current time and the global strSYSArbeitsplatz.
            aktDR("Aenderung") = Now
            aktDR("AenderungVon") = strSYSArbeitsplatz
            aktDR.EndEdit()


            ' Projekt speichern
            strSQL = "SELECT IDPruefbuchZ, IDPruefbuch, Bezeichnung, Aenderung, AenderungVon"
            strSQL = strSQL & " FROM staPruefbuchZ"
            objAdapter = New OleDb.OleDbDataAdapter(strSQL, myConnUserData)
            objCB = New OleDb.OleDbCommandBuilder(objAdapter)
            objAdapter.InsertCommand = objCB.GetInsertCommand
            objAdapter.UpdateCommand = objCB.GetUpdateCommand
            objAdapter.Update(dsPruefbuchZ, "staPruefbuchZ")
            dsPruefbuchZ.Tables("staPruefbuchZ").AcceptChanges()
            objCB.Dispose()
            objAdapter.Dispose()

            ' Projektdetails
            If Not DatenschreibenPruefbuchZDaten() Then
                myConnUserData.Close()
                myConnUserData.Dispose()
                Exit Function
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            myConnUserData.Close()
            myConnUserData.Dispose()
            Exit Function
        End Try
        myConnUserData.Close()
        myConnUserData.Dispose()

        Datenschreiben = True
    End Function

    ''' <summary>
    ''' Mirror of DatenlesenControl that writes each control back into drAkt by the same name
    ''' prefixes. Empty text is stored as an empty string for txt and cmt, 0 for txd and txi, and
    ''' DBNull for cmb; chk writes True or False. Exceptions from conversions propagate to
    ''' Datenschreiben, which shows them and returns False.
    ''' </summary>
    Private Sub DatenschreibenControl(ByRef aktSteuerelement As Control, ByRef drAkt As DataRow)
        Dim Name As String
        Dim Title As String
        Dim TeileName As String
        Dim chkAkt As CheckBox
        Dim cmdAkt As Infragistics.Win.UltraWinEditors.UltraComboEditor

        Name = aktSteuerelement.Name.ToString
        If Name.Length < 3 Then Exit Sub

        Title = Name.Substring(0, 3)
        Select Case Title
            Case "txt"
                TeileName = Name.Substring(3, Name.Length - 3)
                If aktSteuerelement.Text = "" Then
                    drAkt(TeileName) = ""
                Else
                    drAkt(TeileName) = aktSteuerelement.Text
                End If
            Case "txr"
                ' Nur Ausgabe
            Case "txd"
                TeileName = Name.Substring(3, Name.Length - 3)
                If aktSteuerelement.Text = "" Then
                    drAkt(TeileName) = 0
                Else
                    ' CType parses with the current culture and throws on text that is not a
                    ' number.
                    drAkt(TeileName) = CType(aktSteuerelement.Text, Double)
                End If
            Case "txi"
                TeileName = Name.Substring(3, Name.Length - 3)
                If aktSteuerelement.Text = "" Then
                    drAkt(TeileName) = 0
                Else
                    ' The value must fit a Short; text such as 40000 or 1.5 makes CType throw.
                    drAkt(TeileName) = CType(aktSteuerelement.Text, Short)
                End If
            Case "chk"
                TeileName = Name.Substring(3, Name.Length - 3)
                chkAkt = aktSteuerelement
                If chkAkt.Checked = True Then
                    drAkt(TeileName) = True
                Else
                    drAkt(TeileName) = False
                End If
            ' Radio pair: optX1 checked writes 1 to column X, otherwise 2 is written, even when
            ' neither button of the pair is checked.
            Case "opt"
                TeileName = Name.Substring(3, Name.Length - 3)
                If TeileName.Substring(TeileName.Length - 1, 1) = "1" Then
                    TeileName = TeileName.Substring(0, TeileName.Length - 1)
                    Dim optAkt As RadioButton
                    optAkt = aktSteuerelement
                    If optAkt.Checked = True Then
                        drAkt(TeileName) = 1
                    Else
                        drAkt(TeileName) = 2
                    End If
                End If
            Case "cmb"
                TeileName = Name.Substring(3, Name.Length - 3)
                cmdAkt = aktSteuerelement
                ' The visible text decides: an empty text writes DBNull even if a Value is still
                ' set.
                If cmdAkt.Text <> "" Then
                    drAkt(TeileName) = cmdAkt.Value
                Else
                    drAkt(TeileName) = DBNull.Value
                End If
            Case "cmt"
                TeileName = Name.Substring(3, Name.Length - 3)
                cmdAkt = aktSteuerelement
                If cmdAkt.Text <> "" Then
                    drAkt(TeileName) = cmdAkt.Text
                Else
                    drAkt(TeileName) = ""
                End If
            Case "pan", "tab"
                For Each ctl As Control In aktSteuerelement.Controls
                    DatenschreibenControl(ctl, drAkt)
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Replays the Status column against staPruefbuchZDaten on the open write connection. First
    ''' every Gelöscht row is deleted in the database and marked deleted in memory; then each Neu
    ''' row is inserted and each Bearbeitet row updated. Rows whose Status is DBNull were loaded
    ''' unchanged and are skipped. Each insert and update uses its own single-row DataSet and
    ''' command builder, so the in-memory table with its Status column never reaches an adapter. Any
    ''' exception shows a message and returns False, while statements already executed stay in
    ''' effect.
    ''' </summary>
    Private Function DatenschreibenPruefbuchZDaten() As Boolean
        Dim strSQL As String
        Dim objCommand As System.Data.OleDb.OleDbCommand
        Dim objAdapter As OleDbDataAdapter
        Dim objCB As OleDb.OleDbCommandBuilder
        Dim dsPruefbuchZDaten As DataSet
        DatenschreibenPruefbuchZDaten = False
        Dim aktDR As DataRow
        Dim aktDRneu As DataRow

        Try
            ' Erst die zu löschenden Datensätze in der DB löschen!
            For Each aktDR In dsPruefbuchZ.Tables("staPruefbuchZDaten").Rows
                Select Case aktDR("Status").ToString
                    Case "Gelöscht"
                        strSQL = "DELETE FROM staPruefbuchZDaten WHERE IDPruefbuchZDaten=?"
                        objCommand = New System.Data.OleDb.OleDbCommand(strSQL, myConnUserData)
                        objCommand.Parameters.AddWithValue("@IDPruefbuchZDaten", aktDR("IDPruefbuchZDaten"))
                        objCommand.ExecuteNonQuery()
                        objCommand.Dispose()
                        ' Delete on an Unchanged row only marks it Deleted, so it stays in the
                        ' collection while the loop runs; the AcceptChanges that follows removes
                        ' it.
                        aktDR.Delete()
                End Select
            Next
            dsPruefbuchZ.Tables("staPruefbuchZDaten").AcceptChanges()

            ' Nun den Rest hinzufügen!
            For Each aktDR In dsPruefbuchZ.Tables("staPruefbuchZDaten").Rows
                Select Case aktDR("Status").ToString
                    Case "Neu"
                        strSQL = "SELECT IDPruefbuchZDaten, IDPruefbuchZ, LG, ULG, Pos, FPos, LGULFPos, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
                        strSQL = strSQL & " FROM staPruefbuchZDaten"
                        ' This SELECT supplies the column layout for the row to insert and the
                        ' base from which the command builder derives its INSERT.
                        strSQL = strSQL & " WHERE IDPruefbuchZDaten = ''"

                        dsPruefbuchZDaten = New DataSet
                        objCommand = New System.Data.OleDb.OleDbCommand(strSQL, myConnUserData)
                        dsPruefbuchZDaten.Tables.Add("staPruefbuchZDaten")
                        objAdapter = New System.Data.OleDb.OleDbDataAdapter(objCommand)
                        objAdapter.Fill(dsPruefbuchZDaten, "staPruefbuchZDaten")
                        objAdapter.Dispose()
                        objCommand.Dispose()

                        ' All columns except Status are copied; the new row is Added, so Update
                        ' issues an INSERT.
                        aktDRneu = dsPruefbuchZDaten.Tables("staPruefbuchZDaten").NewRow
                        aktDRneu.BeginEdit()
                        aktDRneu("IDPruefbuchZDaten") = aktDR("IDPruefbuchZDaten")
                        aktDRneu("IDPruefbuchZ") = aktDR("IDPruefbuchZ")
                        aktDRneu("LG") = aktDR("LG")
                        aktDRneu("ULG") = aktDR("ULG")
                        aktDRneu("Pos") = aktDR("Pos")
                        aktDRneu("FPos") = aktDR("FPos")
                        aktDRneu("LGULFPos") = aktDR("LGULFPos")
                        aktDRneu("Pruefgut") = aktDR("Pruefgut")
                        aktDRneu("Pruefart") = aktDR("Pruefart")
                        aktDRneu("Kurzbeschreibung") = aktDR("Kurzbeschreibung")
                        aktDRneu("Beschreibung") = aktDR("Beschreibung")
                        aktDRneu("Haeufigkeit") = aktDR("Haeufigkeit")
                        aktDRneu("Veranlassung") = aktDR("Veranlassung")
                        aktDRneu("Durchführung") = aktDR("Durchführung")
                        aktDRneu("Kostentragung") = aktDR("Kostentragung")
                        aktDRneu("Grundlagen") = aktDR("Grundlagen")
                        aktDRneu("Hilfsmittel") = aktDR("Hilfsmittel")
                        aktDRneu("Dokumentation") = aktDR("Dokumentation")
                        aktDRneu("Bemerkung") = aktDR("Bemerkung")
                        aktDRneu("Aenderung") = aktDR("Aenderung")
                        aktDRneu("AenderungVon") = aktDR("AenderungVon")
                        aktDRneu.EndEdit()
                        dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Rows.Add(aktDRneu)

                        objAdapter = New System.Data.OleDb.OleDbDataAdapter(strSQL, myConnUserData)
                        objCB = New OleDb.OleDbCommandBuilder(objAdapter)
                        objAdapter.InsertCommand = objCB.GetInsertCommand
                        objAdapter.UpdateCommand = objCB.GetUpdateCommand
                        objAdapter.Update(dsPruefbuchZDaten, "staPruefbuchZDaten")
                        dsPruefbuchZDaten.Tables("staPruefbuchZDaten").AcceptChanges()
                        objCB.Dispose()
                        objAdapter.Dispose()
                        dsPruefbuchZDaten.Dispose()

                    ' Edited rows: the stored row is read again by key and overwritten, so the
                    ' adapter sees a Modified row and issues an UPDATE. Rows(0) throws if the row
                    ' no longer exists in the database. The key itself is not reassigned.
                    Case "Bearbeitet"
                        strSQL = "SELECT IDPruefbuchZDaten, IDPruefbuchZ, LG, ULG, Pos, FPos, LGULFPos, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
                        strSQL = strSQL & " FROM staPruefbuchZDaten"
                        strSQL = strSQL & " WHERE IDPruefbuchZDaten =?"

                        dsPruefbuchZDaten = New DataSet
                        objCommand = New System.Data.OleDb.OleDbCommand(strSQL, myConnUserData)
                        objCommand.Parameters.AddWithValue("@IDPruefbuchZDaten", aktDR("IDPruefbuchZDaten"))
                        dsPruefbuchZDaten.Tables.Add("staPruefbuchZDaten")
                        objAdapter = New System.Data.OleDb.OleDbDataAdapter(objCommand)
                        objAdapter.Fill(dsPruefbuchZDaten, "staPruefbuchZDaten")
                        objAdapter.Dispose()
                        objCommand.Dispose()

                        aktDRneu = dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Rows(0)
                        aktDRneu.BeginEdit()

                        aktDRneu("IDPruefbuchZ") = aktDR("IDPruefbuchZ")
                        aktDRneu("LG") = aktDR("LG")
                        aktDRneu("ULG") = aktDR("ULG")
                        aktDRneu("Pos") = aktDR("Pos")
                        aktDRneu("FPos") = aktDR("FPos")
                        aktDRneu("LGULFPos") = aktDR("LGULFPos")
                        aktDRneu("Pruefgut") = aktDR("Pruefgut")
                        aktDRneu("Pruefart") = aktDR("Pruefart")
                        aktDRneu("Kurzbeschreibung") = aktDR("Kurzbeschreibung")
                        aktDRneu("Beschreibung") = aktDR("Beschreibung")
                        aktDRneu("Haeufigkeit") = aktDR("Haeufigkeit")
                        aktDRneu("Veranlassung") = aktDR("Veranlassung")
                        aktDRneu("Durchführung") = aktDR("Durchführung")
                        aktDRneu("Kostentragung") = aktDR("Kostentragung")
                        aktDRneu("Grundlagen") = aktDR("Grundlagen")
                        aktDRneu("Hilfsmittel") = aktDR("Hilfsmittel")
                        aktDRneu("Dokumentation") = aktDR("Dokumentation")
                        aktDRneu("Bemerkung") = aktDR("Bemerkung")
                        aktDRneu("Aenderung") = aktDR("Aenderung")
                        aktDRneu("AenderungVon") = aktDR("AenderungVon")
                        aktDRneu.EndEdit()

                        objAdapter = New System.Data.OleDb.OleDbDataAdapter(strSQL, myConnUserData)
                        ' The adapter's select command gets the same key parameter as the fill
                        ' command, since the command builder derives its commands from that
                        ' select.
                        objAdapter.SelectCommand.Parameters.AddWithValue("@IDPruefbuchZDaten", aktDR("IDPruefbuchZDaten"))
                        objCB = New OleDb.OleDbCommandBuilder(objAdapter)
                        objAdapter.InsertCommand = objCB.GetInsertCommand
                        objAdapter.UpdateCommand = objCB.GetUpdateCommand
                        objAdapter.Update(dsPruefbuchZDaten, "staPruefbuchZDaten")
                        dsPruefbuchZDaten.Tables("staPruefbuchZDaten").AcceptChanges()
                        objCB.Dispose()
                        objAdapter.Dispose()
                        dsPruefbuchZDaten.Dispose()

                    Case "Gelöscht"
                        strSQL = "DELETE FROM staPruefbuchZDaten WHERE IDPruefbuchZDaten=?"

                        objCommand = New System.Data.OleDb.OleDbCommand(strSQL, myConnUserData)
                        objCommand.Parameters.AddWithValue("@IDPruefbuchZDaten", aktDR("IDPruefbuchZDaten"))
                        objCommand.ExecuteNonQuery()
                        objCommand.Dispose()
                End Select
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Function
        Finally
        End Try
        DatenschreibenPruefbuchZDaten = True
    End Function

    ''' <summary>
    ''' Selects the parent ribbon tab to which the tab PruefbuchZusatzBearbeiten of this form's
    ''' toolbar manager is attached. Errors such as a missing tab or no attached parent are ignored.
    ''' </summary>
    Public Sub PushRibbonGroup()
        Try
            Dim RTNeu As RibbonTab
            Dim RTOrg As RibbonTab
            RTOrg = Me.MainUltraToolbarsManager.Ribbon.Tabs.Item("PruefbuchZusatzBearbeiten")
            RTNeu = RTOrg.AttachedParentTab
            RTNeu.Ribbon.SelectedTab = RTNeu

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The first activation after loading focuses the description box; every later activation
    ''' reselects the ribbon tab.
    ''' </summary>
    Private Sub frmPruefbuchZEingabe_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bolFirstTime Then
            Me.txtBezeichnung.Focus()
            bolFirstTime = False
        Else
            PushRibbonGroup()
        End If
    End Sub

    ''' <summary>
    ''' An enabled Save tool means unsaved changes. Answering Yes cancels the close so the user can
    ''' save; answering No closes and discards them. After a successful save every open form named
    ''' frmPruefbuchZListe is reloaded and moved to the saved record.
    ''' </summary>
    Private Sub frmPruefbuchZEingabe_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Check auf geöffnetem Datensatz

        If Me.MainUltraToolbarsManager.Tools("frmProjektEingabeMnuProjektSpeichern").SharedProps.Enabled Then
            If MsgBox("Sie haben Änderungen an dem Datensatz vorgenommen, wollen Sie diese speichern?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                e.Cancel = True
            End If
        Else
            If bolAktGeaendert Then
                For Each Form As Form In Application.OpenForms
                    If Form.Name = "frmPruefbuchZListe" Then
                        Dim aktfrmProjektListe As frmPruefbuchZListe = CType(Form, frmPruefbuchZListe)
                        aktfrmProjektListe.ListFill()
                        ' In new or copy mode this is the GUID generated during loading, so the
                        ' list can find the inserted record.
                        aktfrmProjektListe.BringActiveRowIntoView(Me.strIDPruefbuchZ)
                        aktfrmProjektListe.BringToFront()
                        aktfrmProjektListe.Select()
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Starts timStart so the data load runs from its Tick, after Load has returned.
    ''' </summary>
    Private Sub frmPruefbuchZEingabe_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.timStart.Enabled = True
        Me.timStart.Start()
    End Sub

    ''' <summary>
    ''' Performs the one-time load. The connection and combo come first because the read helpers use
    ''' the connection and cmb controls need their items; in copy mode the details are read under
    ''' the old key before DatenCopy switches to a new one. The read connection is closed at the
    ''' end, so later database work needs a new one, as Datenschreiben opens.
    ''' </summary>
    Private Sub timStart_Tick(sender As Object, e As EventArgs) Handles timStart.Tick
        If bolFirstStart Then
            bolFirstStart = False
            Me.timStart.Stop()
            Me.timStart.Enabled = False
            bolFirstTime = True

            Me.dsPruefbuchZ = New DataSet

            Try
                myConnUserData = New OleDbConnection(strConnectionUserRead)
                myConnUserData.Open()
            Catch ex As Exception
                MsgBox(ex.Message)
                Me.Close()
                Exit Sub
            End Try

            DropDownFillPruefbuch()

            ' Copy
            If bolCopy Then
                ' Copy mode clears bolAufbau before loading, so filling the controls already
                ' counts as a change; Save is also enabled explicitly at the end.
                bolAufbau = False

                DatenlesenPruefbuchZDaten()
                DatenCopy()

                DatenCopyPruefbuchZDaten()
                ListfillPruefbuchZDaten()

                ' After copying, the form behaves as new: saving inserts the header under the GUID
                ' from DatenCopy, and the combo stays visible for a new selection.
                intArt = 1
                txtBezeichnung.Text = ""

                MainUltraToolbarsManager.Tools("frmProjektEingabeMnuProjektSpeichern").SharedProps.Enabled = True
            Else
                bolAufbau = True

                ' Edit mode puts the read-only txSPruefbuch at the combo's position, so the linked
                ' record cannot be changed; Datenlesen then replaces its text with the looked-up
                ' name.
                If intArt = 2 Then
                    Me.cmbIDPruefbuch.Visible = False
                    Me.txSPruefbuch.Top = Me.cmbIDPruefbuch.Top
                    Me.txSPruefbuch.Text = Me.cmbIDPruefbuch.Text
                    Me.txSPruefbuch.Visible = True
                End If

                Datenlesen()
                DatenlesenPruefbuchZDaten()
                ListfillPruefbuchZDaten()

                ' With bolAufbau True, filling the controls left Save untouched; it is disabled
                ' here as the starting state FormClosing relies on.
                Me.MainUltraToolbarsManager.Tools("frmProjektEingabeMnuProjektSpeichern").SharedProps.Enabled = False
                bolAufbau = False
            End If
            myConnUserData.Close()
            myConnUserData.Dispose()

            Application.DoEvents()
            Me.Refresh()
            ' Also sets the record count label for the freshly bound grid.
            MakePruefbuchZDatenSelectionClear()
            PushRibbonGroup()
        End If

    End Sub

    Private Sub frmPersonenEingabe_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

    End Sub

    ''' <summary>
    ''' Double-clicking a row opens the detail dialog in edit mode for that row.
    ''' </summary>
    Private Sub dgPruefbuchZDaten_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dgPruefbuchZDaten.DoubleClickRow
        openPruefbuchZDaten(e.Row.Cells("IDPruefbuchZDaten").Text)
    End Sub

    Private Sub dgProjektDaten_AfterRowFilterChanged(sender As Object, e As Infragistics.Win.UltraWinGrid.AfterRowFilterChangedEventArgs) Handles dgPruefbuchZDaten.AfterRowFilterChanged
        Me.MakePruefbuchZDatenSelectionClear()
        ' Overwrites the table count set just before with the number of rows that pass the filter.
        Me.lblDatensaetze.Text = "Datensätze: " & dgPruefbuchZDaten.Rows.GetFilteredInNonGroupByRows.Length
    End Sub
    Private Sub butNeuPruefbuchZDaten_Click(sender As Object, e As EventArgs) Handles butNeuPruefbuchZDaten.Click
        openPruefbuchZDaten()
    End Sub

    ''' <summary>
    ''' Editing requires exactly one selected row; none or several selected rows show a hint.
    ''' </summary>
    Private Sub butEditPruefbuchZDaten_Click(sender As Object, e As EventArgs) Handles butEditPruefbuchZDaten.Click
        If dgPruefbuchZDaten.Selected.Rows.Count = 1 Then
            openPruefbuchZDaten(Me.dgPruefbuchZDaten.Selected.Rows(0).Cells("IDPruefbuchZDaten").Text)
        Else
            MsgBox("Bitte wählen Sie einen Datensatz aus!", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Marks every selected detail row for deletion in memory. Rows never saved (Status Neu) become
    ''' Kill and are removed at once; all others, including Bearbeitet and DBNull rows, become
    ''' Gelöscht and stay listed until the save deletes them in the database. Example: selecting a
    ''' loaded row and a copied row leaves the first as Gelöscht and removes the second. Save is
    ''' enabled afterwards.
    ''' </summary>
    Private Sub butDeletePruefbuchZDaten_Click(sender As Object, e As EventArgs) Handles butDeletePruefbuchZDaten.Click
        Dim aktDRap As DataRow
        Dim aktDRDetails() As DataRow
        Dim aktDRarr() As DataRow
        Dim i As Long

        If Me.dgPruefbuchZDaten.Selected.Rows.Count >= 1 Then
            For i = 0 To Me.dgPruefbuchZDaten.Selected.Rows.Count - 1
                aktDRDetails = dsPruefbuchZ.Tables("staPruefbuchZDaten").Select("IDPruefbuchZDaten='" & Me.dgPruefbuchZDaten.Selected.Rows(i).Cells("IDPruefbuchZDaten").Value.ToString & "'", "")
                If aktDRDetails.Length > 0 Then
                    aktDRap = aktDRDetails(0)
                    If IsDBNull(aktDRap("Status")) Then
                        aktDRap("Status") = "Gelöscht"
                    Else
                        If aktDRap("Status") = "Neu" Then
                            aktDRap("Status") = "Kill"
                        Else
                            aktDRap("Status") = "Gelöscht"
                        End If
                    End If
                End If
            Next i

            ' Delete marks the Unchanged Kill rows as Deleted; AcceptChanges then removes them
            ' from the table and from the grid.
            aktDRarr = dsPruefbuchZ.Tables("staPruefbuchZDaten").Select("Status='Kill'", "")
            For i = 0 To aktDRarr.Length - 1
                aktDRap = aktDRarr(i)
                aktDRap.Delete()
            Next
            dsPruefbuchZ.Tables("staPruefbuchZDaten").AcceptChanges()

            Me.MainUltraToolbarsManager.Tools("frmProjektEingabeMnuProjektSpeichern").SharedProps.Enabled = True

            MakePruefbuchZDatenSelectionClear()
        Else
            MsgBox("Bitte wählen Sie einen Datensatz aus!", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Duplicates the single selected detail row under a new GUID with Status Neu and fresh audit
    ''' stamps. IDPruefbuchZ is copied, so the new row belongs to the same header, and the save will
    ''' insert it. The grid then jumps to the new row.
    ''' </summary>
    Private Sub butCopyPruefbuchZDaten_Click(sender As Object, e As EventArgs) Handles butCopyPruefbuchZDaten.Click
        Dim aktDRap As DataRow
        Dim aktDR As DataRow
        Dim aktDRarr() As DataRow
        Dim aktDC As DataColumn
        Dim strNewID As String

        If Me.dgPruefbuchZDaten.Selected.Rows.Count = 1 Then
            aktDRarr = dsPruefbuchZ.Tables("staPruefbuchZDaten").Select("IDPruefbuchZDaten='" & Me.dgPruefbuchZDaten.Selected.Rows(0).Cells("IDPruefbuchZDaten").Text & "'", "")
            If aktDRarr.Length > 0 Then
                aktDRap = aktDRarr(0)

                aktDR = dsPruefbuchZ.Tables("staPruefbuchZDaten").NewRow

                strNewID = System.Guid.NewGuid.ToString
                For Each aktDC In dsPruefbuchZ.Tables("staPruefbuchZDaten").Columns
                    If aktDC.ColumnName = "IDPruefbuchZDaten" Then
                        aktDR("IDPruefbuchZDaten") = strNewID
                    Else
                        aktDR(aktDC.ColumnName) = aktDRap(aktDC.ColumnName)
                    End If
                Next

                aktDR("Aenderung") = Now
                aktDR("AenderungVon") = strSYSArbeitsplatz
                aktDR("Status") = "Neu"

                dsPruefbuchZ.Tables("staPruefbuchZDaten").Rows.Add(aktDR)
                dsPruefbuchZ.Tables("staPruefbuchZDaten").AcceptChanges()

                Me.MainUltraToolbarsManager.Tools("frmProjektEingabeMnuProjektSpeichern").SharedProps.Enabled = True

                Me.dgPruefbuchZDaten.Refresh()
                Me.MakePruefbuchZDatenSelectionClear()
                Me.BringPruefbuchZDatenActiveRowIntoView(strNewID)

            End If
        Else
            MsgBox("Bitte wählen Sie einen Datensatz aus!", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Opens frmPruefbuchZDatenEingabe modally on the same dsPruefbuchZ instance, so its edits land
    ''' directly in the table the grid shows. An empty strID opens it in mode 1 for a new row, any
    ''' other value in mode 2 for that row. If the dialog reports a change and the row named by its
    ''' aktSTRIDPruefbuchZDaten exists, Save is enabled and the grid moves to that row.
    ''' </summary>
    Private Sub openPruefbuchZDaten(Optional strID As String = "")
        Dim Dialog As frmPruefbuchZDatenEingabe
        Dim aktDRevraktualisieren() As DataRow

        Dialog = New frmPruefbuchZDatenEingabe
        Dialog.aktSTRIDPruefbuchZ = Me.strIDPruefbuchZ
        Dialog.aktDSPruefbuchZDaten = dsPruefbuchZ
        If strID <> "" Then
            Dialog.aktINTArt = 2
            Dialog.aktSTRIDPruefbuchZDaten = strID
        Else
            Dialog.aktINTArt = 1
        End If

        Dialog.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Dialog.MaximizeBox = False
        Dialog.MinimizeBox = False
        Dialog.ShowInTaskbar = False
        Dialog.ControlBox = False
        Dialog.StartPosition = Windows.Forms.FormStartPosition.CenterParent
        Dialog.ShowDialog()

        If Dialog.aktBOLGeaendert Then
            ' Eintrag aktualisieren
            dsPruefbuchZ.Tables("staPruefbuchZDaten").AcceptChanges()
            aktDRevraktualisieren = dsPruefbuchZ.Tables("staPruefbuchZDaten").Select("IDPruefbuchZDaten='" & Dialog.aktSTRIDPruefbuchZDaten & "'", "")
            If aktDRevraktualisieren.Length > 0 Then
                MainUltraToolbarsManager.Tools("frmProjektEingabeMnuProjektSpeichern").SharedProps.Enabled = True
                Me.dgPruefbuchZDaten.Refresh()
                Me.MakePruefbuchZDatenSelectionClear()
                Me.BringPruefbuchZDatenActiveRowIntoView(Dialog.aktSTRIDPruefbuchZDaten)
            End If
        End If

        Dialog.Dispose()
    End Sub

    ''' <summary>
    ''' Handles both chkFilter and butFilter but reads only butFilter.Checked. When on, a filter row
    ''' appears with Contains as the default operator, evaluated when a filter cell is left. When
    ''' off, every filter setting returns to its default and all band filters are cleared, so every
    ''' row shows again.
    ''' </summary>
    Private Sub chkFilter_CheckedChanged(sender As Object, e As EventArgs) Handles chkFilter.CheckedChanged, butFilter.CheckedChanged
        Dim ugeBand As Infragistics.Win.UltraWinGrid.UltraGridBand

        If Me.butFilter.Checked Then
            Me.dgPruefbuchZDaten.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Me.dgPruefbuchZDaten.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
            Me.dgPruefbuchZDaten.DisplayLayout.Override.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.OnLeaveCell
            Me.dgPruefbuchZDaten.DisplayLayout.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains
            Me.dgPruefbuchZDaten.DisplayLayout.Override.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.DropDownList
            Me.dgPruefbuchZDaten.DisplayLayout.Override.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.Hidden
            Me.dgPruefbuchZDaten.DisplayLayout.Override.FilterOperatorDropDownItems = Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.All
            Me.dgPruefbuchZDaten.DisplayLayout.Override.FilterClearButtonLocation = Infragistics.Win.UltraWinGrid.FilterClearButtonLocation.RowAndCell
            Me.dgPruefbuchZDaten.DisplayLayout.Override.FilterRowPrompt = "Klicken Sie hier, um Zeilen zu filtern..."
        Else
            Me.dgPruefbuchZDaten.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            Me.dgPruefbuchZDaten.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.Default
            Me.dgPruefbuchZDaten.DisplayLayout.Override.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.Default
            Me.dgPruefbuchZDaten.DisplayLayout.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Default
            Me.dgPruefbuchZDaten.DisplayLayout.Override.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.Default
            Me.dgPruefbuchZDaten.DisplayLayout.Override.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.Default
            Me.dgPruefbuchZDaten.DisplayLayout.Override.FilterOperatorDropDownItems = Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.Default
            Me.dgPruefbuchZDaten.DisplayLayout.Override.FilterClearButtonLocation = Infragistics.Win.UltraWinGrid.FilterClearButtonLocation.Default
            Me.dgPruefbuchZDaten.DisplayLayout.Override.FilterRowPrompt = ""

            For Each ugeBand In dgPruefbuchZDaten.DisplayLayout.Bands
                ugeBand.ColumnFilters.ClearAllFilters()
            Next
        End If

        MakePruefbuchZDatenSelectionClear()
    End Sub

    ''' <summary>
    ''' Outside of loading, any edit of txtBezeichnung turns its text red and enables Save, which
    ''' FormClosing reads as unsaved changes. sender is used late-bound, so the handler works only
    ''' for editors that have an Appearance property.
    ''' </summary>
    Private Sub TXT_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtBezeichnung.TextChanged

        If Not bolAufbau Then
            sender.Appearance.ForeColor = Drawing.Color.Red
            Me.MainUltraToolbarsManager.Tools("frmProjektEingabeMnuProjektSpeichern").SharedProps.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' An empty entry lets the focus leave the combo; any other text not in the list keeps the
    ''' editor's default handling.
    ''' </summary>
    Private Sub cmb_ItemNotInList(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.ValidationErrorEventArgs) Handles cmbIDPruefbuch.ItemNotInList
        If e.InvalidText = Nothing Or e.InvalidText.Length = 0 Then
            e.RetainFocus = False
        End If

    End Sub

    ''' <summary>
    ''' Same change marking as TXT_TextChanged, triggered by a new combo value outside of loading.
    ''' </summary>
    Private Sub cmb_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbIDPruefbuch.ValueChanged
        If Not bolAufbau Then
            sender.Appearance.ForeColor = Drawing.Color.Red
            Me.MainUltraToolbarsManager.Tools("frmProjektEingabeMnuProjektSpeichern").SharedProps.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Looks up a property of the form's type whose name matches Name, ignoring case and including
    ''' non-public members, and returns its value when it is a Control; otherwise Nothing.
    ''' DatenlesenControl uses it to find the second button of a radio pair. A plain field of that
    ''' name is not found and also yields Nothing.
    ''' </summary>
    Public Overridable Function FindControl(ByVal Name As String) As Control
        Dim p As Reflection.PropertyInfo


        p = Me.GetType().GetProperty(Name,
         Reflection.BindingFlags.Public _
        Or Reflection.BindingFlags.NonPublic _
        Or Reflection.BindingFlags.IgnoreCase _
        Or Reflection.BindingFlags.Instance)
        If p IsNot Nothing Then
            Dim o As Object =
            p.GetValue(Me, Nothing)
            If TypeOf o Is Control Then Return CType(o, Control)
        End If
        Return Nothing
    End Function

End Class
