''' <summary>
''' Displays one record of the "staProjekteDaten" table from a DataSet that the caller passes in
''' through the properties, together with the record key, before the form is shown. On Load,
''' Datenlesen selects the row by IDProjektDaten and hands each control in the fill panel's client
''' area to DatenlesenControl. That method uses the first three letters of a control's name to
''' decide how to fill it and the rest of the name as the column name, recursing into containers.
''' FindControl resolves the partner radio button by name, and Activated moves focus to the close
''' button once.
''' </summary>
Public Class frmProjekteDatenEingabe
  Private strIDProjektDaten As String
  Private strIDProjekt As String
  Private intArt As Integer
  Private bolAktGeaendert As Boolean = False
  Private bolAufbau As Boolean = True
  Private dsProjektDaten As DataSet
  Private bolGesperrt As Boolean
  Private bolHeadclick As Boolean
  Private strOrg As String
  ''' <summary>
  ''' Set in Load and cleared by the first Activated, so focus is forced onto butBeenden only once.
  ''' </summary>
  Private bolFirstTime As Boolean

  Public Sub New()
    InitializeComponent()
    Icon = My.Resources.Resources.FSVPBIcon
    ' The numeric editors start with DBNull as their value rather than a number, until Datenlesen
    ' fills them.
    txtLG.Value = DBNull.Value
    txtULG.Value = DBNull.Value
    txtPos.Value = DBNull.Value
  End Sub

#Region "Propertys"
  Public Property aktSTRIDProjektDaten() As String
    Get
      Return strIDProjektDaten
    End Get
    Set(ByVal Value As String)
      strIDProjektDaten = Value
    End Set
  End Property

  Public Property aktDSProjektDaten() As DataSet
    Get
      Return dsProjektDaten
    End Get
    Set(ByVal Value As DataSet)
      dsProjektDaten = Value
    End Set
  End Property

  Public Property aktSTRIDProjekt() As String
    Get
      Return strIDProjekt
    End Get
    Set(ByVal Value As String)
      strIDProjekt = Value
    End Set
  End Property

  ''' <summary>
  ''' The Integer field is narrowed to Short on Get, so values outside the Short range overflow
  ''' there.
  ''' </summary>
  Public Property aktINTArt() As Short
    Get
      Return intArt
    End Get
    Set(ByVal Value As Short)
      intArt = Value
    End Set
  End Property

  Public Property aktBOLGeaendert() As Boolean
    Get
      Return bolAktGeaendert
    End Get
    Set(ByVal Value As Boolean)
      bolAktGeaendert = Value
    End Set
  End Property

#End Region

#Region "private Methoden"

  Private Sub Datenlesen()
    Dim aktSteuerelement As Control
    Dim drAkt As DataRow
    Dim drDaten() As DataRow
    ' Only the first matching row is used; if none matches, every control keeps its current
    ' content.
    drDaten = dsProjektDaten.Tables("staProjekteDaten").Select("IDProjektDaten='" & strIDProjektDaten & "'", "")
    If drDaten.Length > 0 Then
      drAkt = drDaten(0)
      ' Only direct children are visited here; nested controls are reached through the "pan"/"tab"
      ' recursion.
      For Each aktSteuerelement In frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls
        DatenlesenControl(aktSteuerelement, drAkt)
      Next

    End If
  End Sub

  Private Sub DatenlesenControl(ByRef aktSteuerelement As Windows.Forms.Control, ByRef drAkt As DataRow)
    Dim strAkt As String
    Dim ele As Control
    Dim CheckBox1 As CheckBox
    Dim Optakt As RadioButton
    Dim cmb As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Dim ctl As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    strAkt = aktSteuerelement.Name.ToString
    ' A name shorter than three characters has no prefix, so the control is skipped.
    If strAkt.Length < 3 Then Exit Sub
    Select Case strAkt.Substring(0, 3)
      Case "txt" ' Textbox
        ' For example, txtLG reads column "LG"; the column must exist, or Item throws.
        strAkt = strAkt.Substring(3, strAkt.Length - 3)

        If IsDBNull(drAkt.Item(strAkt)) Then
          aktSteuerelement.Text = ""
        Else
          aktSteuerelement.Text = drAkt.Item(strAkt).ToString
        End If
      ' The prefixes txr, dtp and dtt are recognised but left untouched.
      Case "txr" ' Textrich
      Case "txd" ' TextDouff
        strAkt = strAkt.Substring(3, strAkt.Length - 3)
        If IsDBNull(drAkt.Item(strAkt)) Then
          aktSteuerelement.Text = 0
        Else
          ' Nur den String ziehen umwandlung int gibt manchmal Probs !!!!
          aktSteuerelement.Text = drAkt.Item(strAkt)
          ' Val only accepts a dot as the separator, so a stored "3,5" becomes 3.5 and is shown as
          ' 3.50, using the current culture's separator.
          aktSteuerelement.Text = Format(Val(Replace(aktSteuerelement.Text, ",", ".")), "0.00")
        End If

      Case "txi" ' NumFeld Ganzzahl
        strAkt = strAkt.Substring(3, strAkt.Length - 3)
        ' The control must be an UltraNumericEditor, or this assignment fails at run time.
        ctl = aktSteuerelement
        If IsDBNull(drAkt.Item(strAkt)) Then
          ctl.Value = DBNull.Value
        Else
          aktSteuerelement.Text = drAkt.Item(strAkt)
        End If
      Case "dtp" 'DatumPicker 

      Case "dtt" ' Datumstext
      Case "chk" 'Checkbox
        strAkt = strAkt.Substring(3, strAkt.Length - 3)
        CheckBox1 = aktSteuerelement
        If IsDBNull(drAkt.Item(strAkt)) Then
          CheckBox1.Checked = False
        Else
          If drAkt.Item(strAkt) = True Then
            CheckBox1.Checked = True
          Else
            CheckBox1.Checked = False
          End If
        End If
      Case "opt" 'Optionboxen
        strAkt = strAkt.Substring(3, strAkt.Length - 3)
        ' Only the button ending in "1" drives its pair; for example, optArt1 reads column "Art",
        ' a 1 checks it, any other value checks optArt2, and null leaves both unchanged.
        If strAkt.Substring(strAkt.Length - 1, 1) = "1" Then
          strAkt = strAkt.Substring(0, strAkt.Length - 1)
          Optakt = aktSteuerelement
          If IsDBNull(drAkt.Item(strAkt)) Then
          Else
            If drAkt.Item(strAkt) = 1 Then
              Optakt.Checked = True
            Else
              ' A VB WithEvents field is exposed as a property, so the partner is found by
              ' reflection; a name that is not found yields Nothing.
              Optakt = FindControl("opt" & strAkt & "2")
              Optakt.Checked = True
            End If
          End If
        End If
      Case "cmb" ' Combo
        strAkt = strAkt.Substring(3, strAkt.Length - 3)
        cmb = aktSteuerelement
        If Not IsDBNull(drAkt.Item(strAkt)) Then
          cmb.Value = drAkt.Item(strAkt)
        Else
          ' "cmb" sets Value, which is matched against the item values, whereas "cmt" sets the
          ' displayed Text.
          cmb.Value = ""
        End If
      Case "cmt" ' Combo - bei Texteditor
        strAkt = strAkt.Substring(3, strAkt.Length - 3)
        cmb = aktSteuerelement
        If Not IsDBNull(drAkt.Item(strAkt)) Then
          cmb.Text = drAkt.Item(strAkt)
        Else
          cmb.Text = ""
        End If
      ' Containers pass the same row down, so fields nested at any depth are filled.
      Case "pan", "tab"
        For Each ele In aktSteuerelement.Controls
          DatenlesenControl(ele, drAkt)
        Next
    End Select
  End Sub

#End Region
#Region "Form - Methoden"

  Private Sub frmProjekteDatenEingabe_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    If bolFirstTime = True Then
      butBeenden.Focus()
      bolFirstTime = False
    End If
  End Sub

  Private Sub frmProjekteDatenEingabe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    bolFirstTime = True

    bolAufbau = True
    ' dsProjektDaten and strIDProjektDaten must already be set here, otherwise the Select call
    ' fails.
    Datenlesen()

    bolAufbau = False


    butBeenden.Focus()
  End Sub

  Private Sub butBeenden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butBeenden.Click
    Me.Close()
  End Sub


  ''' <summary>
  ''' Searches public and non-public instance properties without regard to case, and returns Nothing
  ''' when no property matches or its value is not a Control.
  ''' </summary>
  Public Overridable Function FindControl(ByVal Name As [String]) As Control
    Dim p As System.Reflection.PropertyInfo = Me.GetType().GetProperty([Name], System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.[Public] Or System.Reflection.BindingFlags.NonPublic)
    If p IsNot Nothing Then
      Dim o As [Object] = p.GetValue(Me, Nothing)
      If TypeOf o Is Control Then
        Return DirectCast(o, Control)
      End If
    End If
    Return Nothing
  End Function

#End Region
End Class
