' Stand-in for the Infragistics WinForms library (Infragistics.Win), which can't be had here:
' value-list items, the editor enums the designers set, the resource-string customizer and the
' null-text hint shown by empty editors.

Namespace Infragistics.Win

    Public Enum EditCheckStyle
        [Default] = 0
        Check = 1
        Button = 2
    End Enum

    Public Enum AutoCompleteMode
        [Default] = 0
        None = 1
        Suggest = 2
        Append = 3
        SuggestAppend = 4
    End Enum

    Public Enum AutoSuggestFilterMode
        [Default] = 0
        StartsWith = 1
        Contains = 2
    End Enum

    ''' <summary>One entry of a combo editor's list: the value it stands for and the text shown.</summary>
    Public Class ValueListItem
        Public Sub New()
        End Sub

        Public Property DataValue As Object
        Public Property DisplayText As String

        Public Overrides Function ToString() As String
            If DisplayText IsNot Nothing Then Return DisplayText
            If DataValue Is Nothing Then Return ""
            Return DataValue.ToString()
        End Function
    End Class

    ''' <summary>Keeps the texts a program sets in place of a library's built-in UI strings (SetCustomizedString).</summary>
    Public Class ResourceCustomizer
        Private ReadOnly _strings As New Dictionary(Of String, String)(StringComparer.Ordinal)

        Public Sub SetCustomizedString(ByVal resourceName As String, ByVal customizedText As String)
            If customizedText Is Nothing Then
                _strings.Remove(resourceName)
            Else
                _strings(resourceName) = customizedText
            End If
        End Sub

        ''' <summary>The customized text of a resource name, or the given built-in text when none was set.</summary>
        Public Function GetCustomizedString(ByVal resourceName As String, ByVal builtInText As String) As String
            Dim strText As String = Nothing
            If _strings.TryGetValue(resourceName, strText) Then Return strText
            Return builtInText
        End Function
    End Class

    ''' <summary>Shows an editor's NullText in grey over it (a label beside it in the same parent) while it is empty and has no focus.</summary>
    Friend Class NullTextHint
        Private ReadOnly _host As Control
        Private ReadOnly _label As New Label
        Private ReadOnly _rightGap As Integer
        Private _text As String = ""

        Public Sub New(ByVal host As Control, ByVal rightGap As Integer)
            _host = host
            _rightGap = rightGap
            _label.AutoSize = False
            _label.AutoEllipsis = True
            _label.BackColor = SystemColors.Window
            _label.ForeColor = SystemColors.GrayText
            _label.TextAlign = ContentAlignment.MiddleLeft
            _label.Visible = False
            AddHandler _label.Click, Sub() _host.Focus()
            AddHandler _host.ParentChanged, AddressOf Update
            AddHandler _host.LocationChanged, AddressOf Update
            AddHandler _host.SizeChanged, AddressOf Update
            AddHandler _host.VisibleChanged, AddressOf Update
            AddHandler _host.FontChanged, Sub() _label.Font = _host.Font
            AddHandler _host.TextChanged, AddressOf Update
            AddHandler _host.GotFocus, AddressOf Update
            AddHandler _host.LostFocus, AddressOf Update
            AddHandler _host.Leave, AddressOf Update
            AddHandler _host.EnabledChanged, AddressOf Update
        End Sub

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "")
                _label.Text = _text
                Update(Nothing, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Takes the font and colour of the editor's NullTextAppearance.</summary>
        Public Sub ApplyAppearance(ByVal app As Appearance)
            If app Is Nothing Then Exit Sub
            If app.FontData.IsSet Then _label.Font = app.FontData.ToFont(_host.Font)
            If Not app.ForeColor.IsEmpty Then _label.ForeColor = app.ForeColor
        End Sub

        Private Sub Update(ByVal sender As Object, ByVal e As EventArgs)
            If _label.Parent IsNot _host.Parent Then
                If _label.Parent IsNot Nothing Then _label.Parent.Controls.Remove(_label)
                If _host.Parent IsNot Nothing Then _host.Parent.Controls.Add(_label)
            End If
            _label.Bounds = New Rectangle(_host.Left + 2, _host.Top + 2, Math.Max(0, _host.Width - 4 - _rightGap), Math.Max(0, Math.Min(_host.Height - 4, _host.Font.Height + 4)))
            _label.Visible = _text <> "" AndAlso _host.Visible AndAlso _host.Text = "" AndAlso Not _host.ContainsFocus
            If _label.Visible Then _label.BringToFront()
        End Sub
    End Class

    Friend Module AppearanceHook
        ''' <summary>Moves the Changed handler from the old to the new appearance.</summary>
        Public Sub Rehook(ByVal oldApp As Global.Infragistics.Win.Appearance, ByVal newApp As Global.Infragistics.Win.Appearance, ByVal handler As EventHandler)
            If oldApp IsNot Nothing Then RemoveHandler oldApp.Changed, handler
            If newApp IsNot Nothing Then AddHandler newApp.Changed, handler
        End Sub

        ''' <summary>The appearance's image, scaled to the given size when one is set.</summary>
        Public Function ImageOf(ByVal app As Global.Infragistics.Win.Appearance, ByVal size As Size) As Image
            If app Is Nothing Then Return Nothing
            Dim img As Image = app.GetImage()
            If img Is Nothing OrElse size.IsEmpty OrElse img.Size = size Then Return img
            Return New Bitmap(img, size)
        End Function
    End Module

End Namespace
