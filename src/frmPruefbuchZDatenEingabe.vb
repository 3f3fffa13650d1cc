' Provides an edit dialog for one row of the staPruefbuchZDaten table in a DataSet that the caller
' passes in, either creating a new row or changing an existing one. On Load, Datenlesen finds the
' row by its ID and DatenlesenControl copies each column into the control whose name is a
' three-letter type prefix plus the column name. Edits turn the control's text red and enable the
' write button. butSchreiben runs Datenschreiben, which validates, creates or finds the row and
' uses DatenschreibenControl to copy the controls back. The form only changes the in-memory
' DataSet; it writes nothing to a database itself.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Public Class frmPruefbuchZDatenEingabe

    Private strIDPruefbuchZDaten As String
    Private strIDPruefbuchZ As String
    ''' <summary>
    ''' Value 1 makes Datenschreiben insert a new row with a fresh GUID. Any other value edits the
    ''' row whose ID is in strIDPruefbuchZDaten.
    ''' </summary>
    Private intArt As Integer 'Neue Datensatz?
    ''' <summary>
    ''' Set to True only after a successful write, so the caller can tell whether the DataSet was
    ''' changed.
    ''' </summary>
    Private bolAktGeaendert As Boolean = False
    ''' <summary>
    ''' While True, the change handlers do nothing. It is set during Load and while
    ''' txtLG_AfterExitEditMode rewrites values, so that values set by code are not treated as user
    ''' edits.
    ''' </summary>
    Private bolAufbau As Boolean = True
    Private dsPruefbuchZDaten As DataSet
    Private bolGesperrt As Boolean
    Private bolHeadclick As Boolean
    Private strOrg As String
    ''' <summary>
    ''' Lets Activated move focus to txtLG only once. Load runs first and focuses butBeenden.
    ''' </summary>
    Private bolFirstTime As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.FSVPBIcon
        ' Starts the three code fields with no value, so the code composition in
        ' txtLG_AfterExitEditMode treats them as empty.
        txtLG.Value = DBNull.Value
        txtULG.Value = DBNull.Value
        txtPos.Value = DBNull.Value

    End Sub

#Region "Eigenschaften"
    Public Property aktSTRIDPruefbuchZDaten() As String
        Get
            aktSTRIDPruefbuchZDaten = strIDPruefbuchZDaten
        End Get
        Set(ByVal value As String)
            strIDPruefbuchZDaten = value
        End Set
    End Property
    Public Property aktDSPruefbuchZDaten() As DataSet
        Get
            aktDSPruefbuchZDaten = dsPruefbuchZDaten
        End Get
        Set(ByVal value As DataSet)
            dsPruefbuchZDaten = value
        End Set
    End Property
    Public Property aktSTRIDPruefbuchZ() As String
        Get
            aktSTRIDPruefbuchZ = strIDPruefbuchZ
        End Get
        Set(ByVal value As String)
            strIDPruefbuchZ = value
        End Set
    End Property
    ''' <summary>
    ''' Exposed as Short although the field is an Integer. 1 means new record.
    ''' </summary>
    Public Property aktINTArt() As Short
        Get
            aktINTArt = intArt
        End Get
        Set(ByVal value As Short)
            intArt = value
        End Set
    End Property
    Public Property aktBOLGeaendert() As Boolean
        Get
            aktBOLGeaendert = bolAktGeaendert
        End Get
        Set(ByVal value As Boolean)
            bolAktGeaendert = value
        End Set
    End Property
#End Region

#Region "Generelle Prozeduren"
    ''' <summary>
    ''' When no row has the ID (for example when a new record is being created), the controls keep
    ''' their designer defaults and the change labels stay unchanged.
    ''' </summary>
    Private Sub Datenlesen()
        'Art=0 => Bearbeiten, Art=1 => Eingabe
        'Prüft, ob bereits ein Datensatz in der tblDaten vorhanden ist
        'liest den Datensatz ein, falls vorhanden
        Dim row() As DataRow
        Dim drAkt As DataRow
        Dim objFeld As Control

        row = dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Select("IDPruefbuchZDaten='" & strIDPruefbuchZDaten & "'", "")
        If row.Length > 0 Then
            drAkt = row(0)
            ' Only the fill panel's client area is walked. DatenlesenControl recurses into nested
            ' "pan"/"tab" containers.
            For Each objFeld In frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls
                DatenlesenControl(objFeld, drAkt)
            Next objFeld
            If IsDBNull(drAkt("Aenderung")) Then
                lblAenderung.Text = ""
            Else
                lblAenderung.Text = drAkt("Aenderung")
            End If
            If IsDBNull(drAkt("AenderungVon")) Then
                lblAenderungVon.Text = ""
            Else
                lblAenderungVon.Text = drAkt("AenderungVon")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Maps a control to a column by its name. The first three characters choose the conversion and
    ''' the rest is the column name, for example "txtPruefgut" reads column "Pruefgut". Names
    ''' shorter than three characters, and unknown prefixes such as labels or buttons, are ignored.
    ''' </summary>
    Private Sub DatenlesenControl(ByRef aktSteuerelement As Control, ByRef drAkt As DataRow)

        Dim strNamenLaenge As Integer
        Dim objFeld As Control
        Dim strFeldname As String
        Dim chkFeld As CheckBox
        Dim cmbFeld As Infragistics.Win.UltraWinEditors.UltraComboEditor
        Dim optFeld As RadioButton
        Dim txdFeld As Infragistics.Win.UltraWinEditors.UltraNumericEditor

        strNamenLaenge = aktSteuerelement.Name.ToString.Length
        If strNamenLaenge < 3 Then Exit Sub
        Select Case aktSteuerelement.Name.ToString.Substring(0, 3)
            Case "txt"
                strFeldname = aktSteuerelement.Name.ToString
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                If IsDBNull(drAkt(strFeldname)) Then
                    aktSteuerelement.Text = ""
                Else
                    aktSteuerelement.Text = drAkt(strFeldname).ToString
                End If
            Case "txr" 'Reserviert fuer Datum-Feld
            Case "txd" 'Double-Feld
                strFeldname = aktSteuerelement.Name.ToString
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                If IsDBNull(drAkt(strFeldname)) Then
                    aktSteuerelement.Text = 0
                Else
                    'Uebergabe als Punkt-Kommazahl ! 0.000
                    aktSteuerelement.Text = CStr(drAkt(strFeldname))
                    ' Val stops at a comma, so "3,5" is turned into "3.5" first. Otherwise it
                    ' would give 3 instead of 3.5, which is then shown with two decimals as 3.50.
                    aktSteuerelement.Text = Format(Val(Replace(aktSteuerelement.Text, ",", ".")), "0.00")
                End If
            Case "txi" 'Integer-Feld
                strFeldname = aktSteuerelement.Name.ToString
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                txdFeld = aktSteuerelement
                If IsDBNull(drAkt(strFeldname)) Then
                    txdFeld.Value = DBNull.Value
                Else
                    aktSteuerelement.Text = drAkt(strFeldname)
                End If
            Case "chk"
                strFeldname = aktSteuerelement.Name.ToString
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                chkFeld = aktSteuerelement
                If IsDBNull(drAkt(strFeldname)) Then
                    chkFeld.Checked = False
                ElseIf drAkt(strFeldname) = True Then
                    chkFeld.Checked = True
                Else
                    chkFeld.Checked = False
                End If
            Case "opt"
                strFeldname = aktSteuerelement.Name.ToString
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                ' An option pair is handled only through its "1" control. For "optX1" the column
                ' is "X": value 1 checks optX1, any other non-null value checks optX2, found by
                ' FindControl. A null value leaves both unchanged.
                If strFeldname.Substring(strFeldname.Length - 1, 1) = "1" Then
                    strFeldname = strFeldname.Substring(0, strFeldname.Length - 1)
                    optFeld = aktSteuerelement
                    If Not IsDBNull(drAkt(strFeldname)) Then
                        If drAkt(strFeldname) = 1 Then
                            optFeld.Checked = True
                        Else
                            optFeld = FindControl("opt" & strFeldname & "2")
                            optFeld.Checked = True
                        End If
                    End If
                End If
            Case "cmb"
                strFeldname = aktSteuerelement.Name.ToString
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                cmbFeld = aktSteuerelement
                If Not IsDBNull(drAkt(strFeldname)) Then
                    ' "cmb" controls bind the column to the combo's Value, while "cmt" controls
                    ' below bind it to the displayed Text.
                    cmbFeld.Value = drAkt(strFeldname)
                Else
                    cmbFeld.Value = ""
                End If
            Case "cmt"
                strFeldname = aktSteuerelement.Name.ToString
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                cmbFeld = aktSteuerelement
                If Not IsDBNull(drAkt(strFeldname)) Then
                    cmbFeld.Text = drAkt(strFeldname)
                Else
                    cmbFeld.Text = ""
                End If
            ' Containers carry no column themselves. Their children are read recursively with the
            ' same naming rule.
            Case "pan", "tab"
                For Each objFeld In aktSteuerelement.Controls
                    DatenlesenControl(objFeld, drAkt)
                Next objFeld
        End Select

    End Sub

    ''' <summary>
    ''' Returns True only when validation passes and every control was copied without an exception.
    ''' On False the form stays open.
    ''' </summary>
    Private Function Datenschreiben() As Boolean
        Dim rowAkt As DataRow
        Dim row() As DataRow
        Dim objFeld As Control
        Datenschreiben = False
        Try
            ' LG and Pruefgut are mandatory. The first empty one gets the focus and nothing is
            ' written.
            If txtLG.Text = "" Then
                MsgBox("Bitte tragen Sie eine LG ein!", MsgBoxStyle.Critical)
                txtLG.Focus()
                Exit Function
            ElseIf txtPruefgut.Text = "" Then
                MsgBox("Bitte tragen Sie ein Prüfgut ein!", MsgBoxStyle.Critical)
                txtPruefgut.Focus()
                Exit Function
            End If
            If intArt = 1 Then 'anzulegender Datensatz ist neu => INSERT => zu Sammlung hinzufügen
                ' The new GUID also replaces the form's ID, so aktSTRIDPruefbuchZDaten gives the
                ' inserted row's key to the caller.
                Me.strIDPruefbuchZDaten = System.Guid.NewGuid.ToString
                rowAkt = dsPruefbuchZDaten.Tables("staPruefbuchZDaten").NewRow
                rowAkt.BeginEdit()
                'Neuen Datensatz Beziehung mitgeben
                rowAkt("IDPruefbuchZDaten") = strIDPruefbuchZDaten
                rowAkt("IDPruefbuchZ") = strIDPruefbuchZ
                ' The status "Neu" is kept by the status rule below, so a new row is never marked
                ' "Bearbeitet" before the caller handles it.
                rowAkt("Status") = "Neu"
                rowAkt.EndEdit()
                ' The row is added before the fields are copied, so a failure in the copy must
                ' remove it again, as the Catch block does.
                dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Rows.Add(rowAkt)
            Else 'vorhandener Datensatz
                row = dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Select("IDPruefbuchZDaten='" & strIDPruefbuchZDaten & "'", "")
                rowAkt = row(0)
            End If
            ' All field writes plus the change stamp form one edit, so CancelEdit in the Catch
            ' block can roll them back together.
            rowAkt.BeginEdit()
            For Each objFeld In frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls
                DatenschreibenControl(objFeld, rowAkt)
            Next objFeld
            'Update-Information in tblDaten eintragen
            rowAkt("Aenderung") = Now()
            rowAkt("AenderungVon") = strSYSArbeitsplatz
            If IsDBNull(rowAkt("Status")) Then
                rowAkt("Status") = "Bearbeitet"
            Else
                ' Only rows not marked "Neu" become "Bearbeitet". Null becomes "Bearbeitet" too.
                If rowAkt("Status") <> "Neu" Then rowAkt("Status") = "Bearbeitet"
            End If
            rowAkt.EndEdit()
        Catch ex As Exception
            MsgBox(ex.Message)
            If rowAkt IsNot Nothing Then
                rowAkt.CancelEdit()
                ' For a new record the row was already added to the table. It is removed so that a
                ' failed write leaves no half-filled row behind.
                If intArt = 1 AndAlso rowAkt.RowState <> DataRowState.Detached Then
                    dsPruefbuchZDaten.Tables("staPruefbuchZDaten").Rows.Remove(rowAkt)
                End If
            End If
            Exit Function
        End Try
        Datenschreiben = True
    End Function

    ''' <summary>
    ''' Mirrors DatenlesenControl with the same prefixes and column naming. Empty "txt" and "cmt"
    ''' fields are stored as "", empty "txd" fields as 0, and empty "txi" and "cmb" fields as
    ''' DBNull.
    ''' </summary>
    Private Sub DatenschreibenControl(ByRef aktSteuerelement As Control, ByRef drAkt As DataRow)

        Dim strNamenLaenge As Integer
        Dim objFeld As Control
        Dim strFeldname As String
        Dim chkFeld As CheckBox
        Dim cmbFeld As Infragistics.Win.UltraWinEditors.UltraComboEditor
        Dim optFeld As RadioButton
        Dim txdFeld As Infragistics.Win.UltraWinEditors.UltraNumericEditor

        strNamenLaenge = aktSteuerelement.Name.ToString.Length
        If strNamenLaenge < 3 Then Exit Sub
        Select Case aktSteuerelement.Name.ToString.Substring(0, 3)
            Case "txt"
                strFeldname = aktSteuerelement.Name.ToString
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                If aktSteuerelement.Text = "" Then
                    drAkt(strFeldname) = ""
                Else
                    drAkt(strFeldname) = aktSteuerelement.Text
                End If
            Case "txr" 'Reserviert fuer Datum-Feld
            Case "txd" 'Double-Feld
                strFeldname = aktSteuerelement.Name.ToString
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                If aktSteuerelement.Text = "" Then
                    drAkt(strFeldname) = 0
                Else
                    drAkt(strFeldname) = CDbl(aktSteuerelement.Text)
                End If
            Case "txi" 'Integer-Feld
                strFeldname = aktSteuerelement.Name.ToString
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                txdFeld = aktSteuerelement
                If IsDBNull(txdFeld.Value) Then
                    drAkt(strFeldname) = DBNull.Value
                Else
                    drAkt(strFeldname) = txdFeld.Value
                End If
            Case "chk"
                strFeldname = aktSteuerelement.Name.ToString
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                chkFeld = aktSteuerelement
                If chkFeld.Checked = True Then
                    drAkt(strFeldname) = True
                Else
                    drAkt(strFeldname) = False
                End If
            Case "opt"
                strFeldname = aktSteuerelement.Name.ToString
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                ' Only the "1" control of a pair writes the column. Its Checked state gives 1,
                ' otherwise 2, so the pair is always stored as 1 or 2, never null.
                If strFeldname.Substring(strFeldname.Length - 1, 1) = "1" Then
                    strFeldname = strFeldname.Substring(0, strFeldname.Length - 1)
                    optFeld = aktSteuerelement
                    If optFeld.Checked = True Then
                        drAkt(strFeldname) = 1
                    Else
                        drAkt(strFeldname) = 2
                    End If
                End If
            Case "cmb"
                strFeldname = aktSteuerelement.Name.ToString
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                cmbFeld = aktSteuerelement
                If cmbFeld.Text <> "" Then
                    drAkt(strFeldname) = cmbFeld.Value
                Else
                    drAkt(strFeldname) = DBNull.Value
                End If
            Case "cmt"
                strFeldname = aktSteuerelement.Name.ToString
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                cmbFeld = aktSteuerelement
                If cmbFeld.Text <> "" Then
                    drAkt(strFeldname) = cmbFeld.Text
                Else
                    drAkt(strFeldname) = ""
                End If
            ' Recurses into containers so fields placed on panels or tabs are written as well.
            Case "pan", "tab"
                For Each objFeld In aktSteuerelement.Controls
                    DatenschreibenControl(objFeld, drAkt)
                Next objFeld
        End Select

    End Sub

#End Region

#Region "Initialisierungen"
    Private Sub frmPruefbuchZDatenEingabe_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If bolFirstTime Then
            txtLG.Focus()
            bolFirstTime = False
        End If
    End Sub

    Private Sub frmPruefbuchZDatenEingabe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bolFirstTime = True
        ' The field fills in Datenlesen would otherwise fire the change handlers and enable the
        ' write button at once.
        bolAufbau = True
        Call Datenlesen()
        ' Enabled again only by a user edit through the change handlers.
        Me.butSchreiben.Enabled = False
        bolAufbau = False
        Me.butBeenden.Focus()
    End Sub
#End Region

#Region "Schalterklick"
    Private Sub butSchreiben_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles butSchreiben.Click
        If Datenschreiben() = True Then
            bolAktGeaendert = True
            Me.Close()
        End If
    End Sub

    Private Sub butBeenden_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles butBeenden.Click

        ' Asks only when the write button is enabled, i.e. after an edit. Answering Yes leaves the
        ' form open without writing, so the user can press the write button. Answering No closes
        ' it and drops the edits.
        If (bolGesperrt Or intArt = 1) And butSchreiben.Enabled Then
            If MsgBox("Sie haben Änderungen an dem Datensatz vorgenommen, wollen Sie diese speichern?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If
        Me.Close()
    End Sub
#End Region

#Region "Steuerelementereignisse"


    Private Sub TXT_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLGULFPos.TextChanged, txtHaeufigkeit.TextChanged, txtKurzbeschreibung.TextChanged, txtBeschreibung.TextChanged, txtBemerkung.TextChanged, txtDokumentation.TextChanged, txtHilfsmittel.TextChanged, txtGrundlagen.TextChanged, txtPruefgut.TextChanged
        If bolAufbau Then Exit Sub
        ' Late-bound through Option Strict Off. Every control wired to this handler must have an
        ' Appearance with a ForeColor.
        sender.Appearance.ForeColor = Color.Red
        butSchreiben.Enabled = True
    End Sub

    Private Sub cmb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPruefart.ValueChanged, cmbDurchführung.ValueChanged, cmbKostentragung.ValueChanged, cmbVeranlassung.ValueChanged
        If bolAufbau Then Exit Sub
        sender.Appearance.ForeColor = Color.Red
        butSchreiben.Enabled = True
    End Sub

    ''' <summary>
    ''' On leaving LG, ULG or Pos, the value is upper-cased and left-padded to two characters. For
    ''' example "7" gives "007", whose last two characters are "07", and "abc" gives "BC". The code
    ''' field txtLGULFPos is then rebuilt from all four parts.
    ''' </summary>
    Private Sub txtLG_AfterExitEditMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFPos.AfterExitEditMode, txtLG.AfterExitEditMode, txtULG.AfterExitEditMode, txtPos.AfterExitEditMode
        If bolAufbau Then Exit Sub
        Dim txtAkt As Infragistics.Win.UltraWinEditors.UltraTextEditor = sender
        sender.Appearance.ForeColor = Color.Red
        butSchreiben.Enabled = True
        ' Stops the value rewrites below and the txtLGULFPos text change from running the change
        ' handlers again while this method is still working.
        bolAufbau = True
        Select Case txtAkt.Name
            Case "txtLG"
                If IsNothing(txtLG.Value) = False Then
                    If txtLG.Value.ToString = "" Then
                    Else
                        Dim strLG As String = "00" & txtLG.Value.ToString.ToUpper
                        strLG = strLG.Substring(strLG.Length - 2, 2)
                        txtLG.Value = strLG
                    End If
                End If
            Case "txtULG"
                If IsNothing(txtULG.Value) = False Then
                    If txtULG.Value.ToString <> "" Then
                        Dim strULG As String = "00" & txtULG.Value.ToString.ToUpper
                        strULG = strULG.Substring(strULG.Length - 2, 2)
                        txtULG.Value = strULG
                    End If
                End If
            Case "txtPos"
                If IsNothing(txtPos.Value) = False Then
                    If txtPos.Value.ToString <> "" Then
                        Dim strPos As String = "00" & txtPos.Value.ToString.ToUpper
                        strPos = strPos.Substring(strPos.Length - 2, 2)
                        txtPos.Value = strPos
                    End If
                End If
        End Select
        ' Concatenates the non-empty parts in the order LG, ULG, Pos, FPos. For example "07",
        ' "12", "03" and "A" give "071203A", and an empty part is simply left out.
        Dim strLGULFPos As String
        strLGULFPos = ""

        If Not IsNothing(txtLG.Value) AndAlso txtLG.Value.ToString <> "" Then
            strLGULFPos = txtLG.Value
        End If
        If Not IsNothing(txtULG.Value) AndAlso txtULG.Value.ToString <> "" Then
            strLGULFPos = strLGULFPos & txtULG.Value
        End If
        If Not IsNothing(txtPos.Value) AndAlso txtPos.Value.ToString <> "" Then
            strLGULFPos = strLGULFPos & txtPos.Value
        End If
        If Not IsNothing(txtFPos.Value) AndAlso txtFPos.Value.ToString <> "" Then
            strLGULFPos = strLGULFPos & txtFPos.Value
        End If
        txtLGULFPos.Text = strLGULFPos

        bolAufbau = False
    End Sub

    Private Sub txtLGULGPOS_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPos.ValueChanged, txtULG.ValueChanged, txtLG.ValueChanged

    End Sub


    Private Sub chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If bolAufbau Then Exit Sub
        sender.Appearance.ForeColor = Color.Red
        butSchreiben.Enabled = True
    End Sub

    ''' <summary>
    ''' Looks up an instance property of the form by name, public or non-public and ignoring case.
    ''' It returns the property only if it is a Control, otherwise Nothing. DatenlesenControl uses
    ''' it to find the "2" partner of an option pair.
    ''' </summary>
    Public Overridable Function FindControl(ByVal Name As String) As Control
        Dim property1 As System.Reflection.PropertyInfo = Me.GetType.GetProperty(Name, _
    System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public _
    Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.IgnoreCase)
        If Not (property1 Is Nothing) Then
            Dim obj1 As Object = property1.GetValue(Me, Nothing)
            If TypeOf obj1 Is Control Then
                Return CType(obj1, Control)
            End If
        End If
        Return Nothing
    End Function

#End Region

End Class
