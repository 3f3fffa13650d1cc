' Shows one record of a Pruefbuch data table in a form. On Load, Datenlesen picks the row of table
' staPruefbuchDaten whose IDPruefbuchDaten matches the ID property. DatenlesenControl then walks
' the fill panel's controls recursively and copies each column into the control whose name, minus
' a three-letter prefix, equals the column name. The prefix decides how the value is converted.
' The caller must set aktDSPruefbuchDaten and aktSTRIDPruefbuchDaten before the form loads,
' because Load reads both.
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win
Imports IO = System.IO
Imports Microsoft
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.Misc

Public Class frmPruefbuchDatenEingabe
    Private strIDPruefbuchDaten As String
    Private strIDPruefbuch As String
    Private intArt As Integer
    Private bolAktGeaendert As Boolean = False
    ''' <summary>
    ''' True from construction until Load has finished copying the row into the controls.
    ''' </summary>
    Private bolAufbau As Boolean = True
    Private dsPruefbuchDaten As DataSet
    Private bolGesperrt As Boolean
    Private bolHeadclick As Boolean
    Private strOrg As String
    ''' <summary>
    ''' Set in Load and cleared by the first Activated, so focus moves to txtLG only once and not on
    ''' every later activation.
    ''' </summary>
    Private bolFirstTime As Boolean
    '******************************************************************************************************
    'Aufbau des Formulares
    '******************************************************************************************************
    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        Me.Icon = My.Resources.FSVPBIcon
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        txtLG.Value = DBNull.Value
        txtULG.Value = DBNull.Value
        txtPos.Value = DBNull.Value
    End Sub 'New

#Region "Properties"

    Public Property aktSTRIDPruefbuchDaten() As String
        Get
            Return strIDPruefbuchDaten
        End Get
        Set(ByVal value As String)
            strIDPruefbuchDaten = value
        End Set
    End Property

    Public Property aktDSPruefbuchDaten() As Data.DataSet
        Get
            Return dsPruefbuchDaten
        End Get
        Set(ByVal value As Data.DataSet)
            dsPruefbuchDaten = value
        End Set
    End Property

    Public Property aktSTRIDPruefbuch() As String
        Get
            Return strIDPruefbuch
        End Get
        Set(ByVal value As String)
            strIDPruefbuch = value
        End Set
    End Property

    ''' <summary>
    ''' The field is an Integer but the property is Short, so values are widened on set and narrowed
    ''' on get.
    ''' </summary>
    Public Property aktINTArt() As Short
        Get
            Return intArt
        End Get
        Set(ByVal value As Short)
            intArt = value
        End Set
    End Property

    Public Property aktBOLGeaendert() As Boolean
        Get
            Return bolAktGeaendert
        End Get
        Set(ByVal value As Boolean)
            bolAktGeaendert = value
        End Set
    End Property

#End Region

    Private Sub Datenlesen()
        Dim drAkt As DataRow()
        Dim aktSteuerelement As Control
        ' Apostrophes in the ID are doubled so the filter expression stays valid, e.g. O'K becomes
        ' 'O''K'.
        drAkt = dsPruefbuchDaten.Tables("staPruefbuchDaten").Select("IDPruefbuchDaten='" & Replace(strIDPruefbuchDaten, "'", "''") & "'", "")
        ' With no match, the controls keep their designer or constructor values. With several
        ' matches, only the first row is used.
        If drAkt.Length > 0 Then
            For Each aktSteuerelement In Me.frmPruefbuchDatenEingabe_Fill_Panel.ClientArea.Controls
                Call DatenlesenControl(aktSteuerelement, drAkt(0))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Any control name shorter than three characters is skipped, and unknown prefixes are ignored.
    ''' For handled prefixes, the rest of the name must be a column of the row, or the DataRow
    ''' indexer throws ArgumentException.
    ''' </summary>
    Private Sub DatenlesenControl(ByRef aktSteuerelement As Control, ByRef drAkt As DataRow)
        Dim strTyp As String
        Dim strFeldname As String
        Dim aktCheckbox As CheckBox
        Dim aktOption As RadioButton
        Dim aktCombo As UltraComboEditor
        Dim aktNumeric As UltraNumericEditor
        Dim aktSteuerelementCon As Control
        strFeldname = aktSteuerelement.Name.ToString
        If strFeldname.Length < 3 Then Exit Sub
        strTyp = strFeldname.Substring(0, 3)
        Select Case strTyp
            Case "txt"
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                If IsDBNull(drAkt(strFeldname)) Then
                    aktSteuerelement.Text = ""
                Else
                    aktSteuerelement.Text = drAkt(strFeldname).ToString()
                End If
            ' The txr, dtp and dtt prefixes are recognised but their controls are left untouched.
            Case "txr"
            Case "txd"
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                If IsDBNull(drAkt(strFeldname)) Then
                    ' A null decimal is shown as 0 rather than blank.
                    aktSteuerelement.Text = 0
                Else
                    aktSteuerelement.Text = drAkt(strFeldname)
                    ' Commas are turned into points because Val only reads a point as the decimal
                    ' separator. Format then applies two decimals in the current culture, e.g.
                    ' "12,5" gives 12.5 and shows as 12,50 under a comma culture.
                    aktSteuerelement.Text = Format(Val(Replace(aktSteuerelement.Text, ",", ".")), "0.00")
                End If
            Case "txi"
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                ' A txi control must be an UltraNumericEditor, or CType throws
                ' InvalidCastException.
                aktNumeric = CType(aktSteuerelement, UltraNumericEditor)
                If IsDBNull(drAkt(strFeldname)) Then
                    aktNumeric.Value = DBNull.Value
                Else
                    aktSteuerelement.Text = CStr(drAkt(strFeldname))
                End If
            Case "dtp"
            Case "dtt"
            Case "chk"
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                aktCheckbox = CType(aktSteuerelement, CheckBox)
                If IsDBNull(drAkt(strFeldname)) Then
                    aktCheckbox.Checked = False
                Else
                    ' Non-null values are compared late-bound with True, so the column must hold
                    ' something convertible to Boolean.
                    If drAkt(strFeldname) = True Then
                        aktCheckbox.Checked = True
                    Else
                        aktCheckbox.Checked = False
                    End If
                End If
            ' Option buttons come in pairs optX1/optX2 for column X, e.g. optArt1 and optArt2 for
            ' column Art. Only the button ending in 1 does the work, so each pair is set once.
            Case "opt"
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                'Nur den ersten Optionbutton bearbeiten...
                'Die anderen kommen automatisch...
                If strFeldname.Substring(strFeldname.Length - 1, 1) <> "1" Then
                    'Mach Nischt...
                Else
                    strFeldname = strFeldname.Substring(0, strFeldname.Length - 1)

                    aktOption = CType(aktSteuerelement, RadioButton)
                    If IsDBNull(drAkt(strFeldname)) Then
                        'MachNischt...
                    ElseIf drAkt(strFeldname) = 1 Then
                        aktOption.Checked = True
                    Else
                        ' If no optX2 can be found, FindControl returns Nothing and setting
                        ' Checked throws NullReferenceException.
                        aktOption = CType(FindControl("opt" & strFeldname & "2"), RadioButton)
                        aktOption.Checked = True
                    End If
                End If
            Case "cmb"
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                aktCombo = CType(aktSteuerelement, UltraComboEditor)
                If Not IsDBNull(drAkt(strFeldname)) Then
                    ' cmb controls select by item value, while cmt controls below set the
                    ' displayed text directly.
                    aktCombo.Value = drAkt(strFeldname)
                Else
                    aktCombo.Value = ""
                End If
            Case "cmt"
                strFeldname = strFeldname.Substring(3, strFeldname.Length - 3)
                aktCombo = CType(aktSteuerelement, UltraComboEditor)
                If Not IsDBNull(drAkt(strFeldname)) Then
                    aktCombo.Text = drAkt(strFeldname)
                Else
                    aktCombo.Text = ""
                End If
            ' Panels and tab controls are descended into, so fields nested at any depth are
            ' filled.
            Case "pan", "tab"
                For Each aktSteuerelementCon In aktSteuerelement.Controls
                    Call DatenlesenControl(aktSteuerelementCon, drAkt)
                Next
        End Select
    End Sub

    Private Sub frmPruefbuchDatenEingabe_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If bolFirstTime Then
            Me.txtLG.Focus()
            bolFirstTime = False
        End If
    End Sub

    Private Sub frmPruefbuchDatenEingabe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bolFirstTime = True
        bolAufbau = True
        ' Reading happens inside the bolAufbau window, before focus is placed on the exit button.
        Call Datenlesen()
        bolAufbau = False
        Me.butBeenden.Focus()
    End Sub

    Private Sub butBeenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBeenden.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Looks up a property, case-insensitively and public or not, whose value is a Control. It
    ''' returns Nothing if there is no such property or its value is not a Control.
    ''' </summary>
    Public Overridable Function FindControl(ByVal Name As String) As Control
        Dim piSteuerelement As System.Reflection.PropertyInfo = Me.GetType().GetProperty(Name, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic)
        If piSteuerelement IsNot Nothing Then
            Dim objWert As Object = piSteuerelement.GetValue(Me, Nothing)
            If TypeOf objWert Is Control Then
                Return CType(objWert, Control)
            End If
        End If
        Return Nothing
    End Function

End Class
