' Stand-in for the Infragistics WinForms editors (Infragistics.Win.UltraWinEditors), which can't be
' had here: UltraTextEditor on a TextBox, UltraComboEditor on a ComboBox (value list or bound
' list, LimitToList with ItemNotInList), UltraCheckEditor on a CheckBox, UltraNumericEditor on a
' NumericUpDown. Value, ValueChanged and AfterExitEditMode behave as the forms expect.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinEditors

    ''' <summary>Raised by a combo editor whose text is not an entry of its list (LimitToList).</summary>
    Public Class ValidationErrorEventArgs
        Inherits EventArgs

        Public Sub New(ByVal invalidText As String)
            Me.InvalidText = invalidText
        End Sub

        Public ReadOnly Property InvalidText As String
        ''' <summary>True (the default) keeps the focus in the editor.</summary>
        Public Property RetainFocus As Boolean = True
    End Class

    Public Class UltraTextEditor
        Inherits TextBox
        Implements ISupportInitialize

        Private _appearance As Global.Infragistics.Win.Appearance
        Private _nullTextAppearance As Global.Infragistics.Win.Appearance
        Private ReadOnly _hint As NullTextHint

        Public Event ValueChanged As EventHandler
        Public Event AfterExitEditMode As EventHandler

        Public Sub New()
            _hint = New NullTextHint(Me, 0)
            Appearance = New Global.Infragistics.Win.Appearance
        End Sub

        ''' <summary>The editor's value: its text; Nothing or DBNull empties it.</summary>
        Public Property Value As Object
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse IsDBNull(value) Then
                    Text = ""
                Else
                    Text = value.ToString()
                End If
            End Set
        End Property

        Public Property Appearance As Global.Infragistics.Win.Appearance
            Get
                Return _appearance
            End Get
            Set(ByVal value As Global.Infragistics.Win.Appearance)
                Rehook(_appearance, value, AddressOf Appearance_Changed)
                _appearance = value
                Appearance_Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Shown in grey while the editor is empty.</summary>
        Public Property NullText As String
            Get
                Return _hint.Text
            End Get
            Set(ByVal value As String)
                _hint.Text = value
            End Set
        End Property

        Public Property NullTextAppearance As Global.Infragistics.Win.Appearance
            Get
                Return _nullTextAppearance
            End Get
            Set(ByVal value As Global.Infragistics.Win.Appearance)
                _nullTextAppearance = value
                _hint.ApplyAppearance(value)
            End Set
        End Property

        Private Sub Appearance_Changed(ByVal sender As Object, ByVal e As EventArgs)
            ApplyTo(_appearance, Me)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            MyBase.OnLeave(e)
            RaiseEvent AfterExitEditMode(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraComboEditor
        Inherits ComboBox
        Implements ISupportInitialize

        Private _appearance As Global.Infragistics.Win.Appearance
        Private _nullTextAppearance As Global.Infragistics.Win.Appearance
        Private _autoCompleteMode As Global.Infragistics.Win.AutoCompleteMode
        Private ReadOnly _hint As NullTextHint
        Private _intStill As Integer
        Private _lastValue As Object

        Public Event ValueChanged As EventHandler
        Public Event ItemNotInList As EventHandler(Of ValidationErrorEventArgs)

        Public Sub New()
            _hint = New NullTextHint(Me, SystemInformation.VerticalScrollBarWidth + 2)
            Appearance = New Global.Infragistics.Win.Appearance
        End Sub

        ''' <summary>Only entries of the list are valid; other text raises ItemNotInList on leaving.</summary>
        Public Property LimitToList As Boolean

        ''' <summary>
        ''' Only stored in this stub: the WinForms auto-complete used here matches entries from
        ''' their start, whereas the Infragistics editor uses this mode to choose how its
        ''' suggestions are filtered.
        ''' </summary>
        Public Property AutoSuggestFilterMode As AutoSuggestFilterMode

        Public Shadows Property AutoCompleteMode As Global.Infragistics.Win.AutoCompleteMode
            Get
                Return _autoCompleteMode
            End Get
            Set(ByVal value As Global.Infragistics.Win.AutoCompleteMode)
                _autoCompleteMode = value
                Select Case value
                    Case Global.Infragistics.Win.AutoCompleteMode.Suggest : MyBase.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
                    Case Global.Infragistics.Win.AutoCompleteMode.Append : MyBase.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
                    Case Global.Infragistics.Win.AutoCompleteMode.SuggestAppend : MyBase.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
                    Case Else : MyBase.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
                End Select
                If MyBase.AutoCompleteMode <> System.Windows.Forms.AutoCompleteMode.None Then AutoCompleteSource = AutoCompleteSource.ListItems
            End Set
        End Property

        ''' <summary>Binding a list keeps the editor's value (no entry is picked by the binding itself).</summary>
        Public Shadows Property DataSource As Object
            Get
                Return MyBase.DataSource
            End Get
            Set(ByVal value As Object)
                Dim objAlt As Object = _lastValue
                _intStill += 1
                Try
                    MyBase.DataSource = value
                    SetValue(objAlt)
                Finally
                    _intStill -= 1
                End Try
                _lastValue = Me.Value
            End Set
        End Property

        ''' <summary>The DataValue of the chosen entry (bound list: its ValueMember); else the typed text (not with LimitToList); Nothing when empty.</summary>
        Public Property Value As Object
            Get
                Dim intIndex As Integer = SelectedIndex
                If intIndex < 0 AndAlso Text <> "" Then intIndex = FindStringExact(Text)
                If intIndex >= 0 Then Return ItemValue(intIndex)
                If Text = "" Then Return Nothing
                ' With LimitToList, typed text that is no entry is no value: the last one stays.
                If LimitToList Then Return _lastValue
                Return Text
            End Get
            Set(ByVal value As Object)
                SetValue(value)
            End Set
        End Property

        Public Property Appearance As Global.Infragistics.Win.Appearance
            Get
                Return _appearance
            End Get
            Set(ByVal value As Global.Infragistics.Win.Appearance)
                Rehook(_appearance, value, AddressOf Appearance_Changed)
                _appearance = value
                Appearance_Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property NullText As String
            Get
                Return _hint.Text
            End Get
            Set(ByVal value As String)
                _hint.Text = value
            End Set
        End Property

        Public Property NullTextAppearance As Global.Infragistics.Win.Appearance
            Get
                Return _nullTextAppearance
            End Get
            Set(ByVal value As Global.Infragistics.Win.Appearance)
                _nullTextAppearance = value
                _hint.ApplyAppearance(value)
            End Set
        End Property

        ''' <summary>Empties the editor's value.</summary>
        Public Sub Clear()
            SetValue(Nothing)
        End Sub

        Private Function ItemValue(ByVal intIndex As Integer) As Object
            Dim objItem As Object = Items(intIndex)
            If TypeOf objItem Is ValueListItem Then Return DirectCast(objItem, ValueListItem).DataValue
            If MyBase.DataSource IsNot Nothing AndAlso Not String.IsNullOrEmpty(ValueMember) Then Return FilterItemOnProperty(objItem, ValueMember)
            Return objItem
        End Function

        Private Sub SetValue(ByVal value As Object)
            Dim intIndex As Integer = -1
            If value IsNot Nothing AndAlso Not IsDBNull(value) Then
                For i As Integer = 0 To Items.Count - 1
                    Dim objWert As Object = ItemValue(i)
                    If Object.Equals(objWert, value) OrElse (objWert IsNot Nothing AndAlso Not IsDBNull(objWert) AndAlso objWert.ToString() = value.ToString()) Then
                        intIndex = i
                        Exit For
                    End If
                Next
            End If
            _intStill += 1
            Try
                SelectedIndex = intIndex
                If intIndex < 0 Then
                    SelectedIndex = -1
                    Text = If(value Is Nothing OrElse IsDBNull(value), "", value.ToString())
                End If
            Finally
                _intStill -= 1
            End Try
            CheckValueChanged()
        End Sub

        Private Sub CheckValueChanged()
            If _intStill > 0 Then Exit Sub
            Dim objNeu As Object = Value
            If Object.Equals(objNeu, _lastValue) Then Exit Sub
            _lastValue = objNeu
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            CheckValueChanged()
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            CheckValueChanged()
        End Sub

        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            MyBase.OnValidating(e)
            Dim intIndex As Integer = FindStringExact(Text)
            If intIndex >= 0 Then
                If SelectedIndex < 0 OrElse GetItemText(Items(SelectedIndex)) <> Text Then SelectedIndex = intIndex
            ElseIf LimitToList Then
                Dim args As New ValidationErrorEventArgs(Text)
                RaiseEvent ItemNotInList(Me, args)
                If args.RetainFocus Then e.Cancel = True
            End If
        End Sub

        Private Sub Appearance_Changed(ByVal sender As Object, ByVal e As EventArgs)
            ApplyTo(_appearance, Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraCheckEditor
        Inherits CheckBox
        Implements ISupportInitialize

        Private _appearance As Global.Infragistics.Win.Appearance
        Private _checkedAppearance As Global.Infragistics.Win.Appearance
        Private _style As EditCheckStyle

        Public Sub New()
            Appearance = New Global.Infragistics.Win.Appearance
        End Sub

        Public Shadows Property Appearance As Global.Infragistics.Win.Appearance
            Get
                Return _appearance
            End Get
            Set(ByVal value As Global.Infragistics.Win.Appearance)
                Rehook(_appearance, value, AddressOf Appearance_Changed)
                _appearance = value
                Appearance_Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Used in place of Appearance while the editor is checked.</summary>
        Public Property CheckedAppearance As Global.Infragistics.Win.Appearance
            Get
                Return _checkedAppearance
            End Get
            Set(ByVal value As Global.Infragistics.Win.Appearance)
                Rehook(_checkedAppearance, value, AddressOf Appearance_Changed)
                _checkedAppearance = value
                Appearance_Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Button shows the editor as a toggle button.</summary>
        Public Property Style As EditCheckStyle
            Get
                Return _style
            End Get
            Set(ByVal value As EditCheckStyle)
                _style = value
                MyBase.Appearance = If(value = EditCheckStyle.Button, System.Windows.Forms.Appearance.Button, System.Windows.Forms.Appearance.Normal)
                Appearance_Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property BackColorInternal As Color
            Get
                Return BackColor
            End Get
            Set(ByVal value As Color)
                BackColor = value
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            Appearance_Changed(Me, EventArgs.Empty)
            MyBase.OnCheckedChanged(e)
        End Sub

        Private Sub Appearance_Changed(ByVal sender As Object, ByVal e As EventArgs)
            If _appearance Is Nothing Then Exit Sub
            ApplyTo(_appearance, Me)
            Dim img As Image = _appearance.GetImage()
            If Checked AndAlso _checkedAppearance IsNot Nothing Then
                ApplyTo(_checkedAppearance, Me)
                If _checkedAppearance.GetImage() IsNot Nothing Then img = _checkedAppearance.GetImage()
            End If
            Image = img
            If img IsNot Nothing Then
                ImageAlign = Global.Infragistics.Win.Appearance.ToContentAlignment(_appearance.ImageHAlign, _appearance.ImageVAlign, If(Text = "", ContentAlignment.MiddleCenter, ContentAlignment.MiddleLeft))
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Numeric editor; its Value may also be DBNull (shown empty).</summary>
    Public Class UltraNumericEditor
        Inherits NumericUpDown

        Public Sub New()
            Minimum = Decimal.MinValue
            Maximum = Decimal.MaxValue
        End Sub

        Public Shadows Property Value As Object
            Get
                If Text = "" Then Return DBNull.Value
                Return MyBase.Value
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse IsDBNull(value) Then
                    Text = ""
                Else
                    MyBase.Value = Convert.ToDecimal(value)
                    Text = MyBase.Value.ToString()
                End If
            End Set
        End Property
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinMaskedEdit

    ''' <summary>Masked editor on a WinForms MaskedTextBox (the main form imports this namespace).</summary>
    Public Class UltraMaskedEdit
        Inherits MaskedTextBox
    End Class

End Namespace
