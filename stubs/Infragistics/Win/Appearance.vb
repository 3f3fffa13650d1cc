' Stand-in for the Infragistics WinForms library (Infragistics.Win), which can't be had here:
' the appearance object and the shared enums that the project's designers set.
Imports System.ComponentModel

Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum HAlign
        [Default] = 0
        Left = 1
        Center = 2
        Right = 3
    End Enum

    Public Enum VAlign
        [Default] = 0
        Top = 1
        Middle = 2
        Bottom = 3
    End Enum

    Public Enum GradientStyle
        [Default] = 0
        None = 1
        Vertical = 2
        Horizontal = 3
    End Enum

    Public Enum Alpha
        [Default] = 0
        Opaque = 1
        Transparent = 2
        UseAlphaLevel = 3
    End Enum

    Public Enum ImageBackgroundStyle
        [Default] = 0
        Centered = 1
        Stretched = 2
        Tiled = 3
    End Enum

    ''' <summary>
    ''' This enum has only the six styles the designers set, with its own numbering. The
    ''' Infragistics enum also has Flat, Popup, Borderless and other styles, which cannot be set
    ''' here.
    ''' </summary>
    Public Enum UIElementButtonStyle
        [Default] = 0
        Button = 1
        ButtonSoft = 2
        Office2003ToolbarButton = 3
        Office2007RibbonButton = 4
        VisualStudio2005Button = 5
    End Enum

    ''' <summary>Font settings of an appearance (FontData.Bold, SizeInPoints, Name as the designers set them).</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class FontData
        Public Property Bold As DefaultableBoolean = DefaultableBoolean.Default
        Public Property Italic As DefaultableBoolean = DefaultableBoolean.Default
        Public Property Underline As DefaultableBoolean = DefaultableBoolean.Default
        Public Property Name As String
        Public Property SizeInPoints As Single

        ''' <summary>The designers set Bold/Italic as strings ("True", "False").</summary>
        Public Property BoldAsString As String
            Get
                Return Bold.ToString()
            End Get
            Set(ByVal value As String)
                Bold = CType([Enum].Parse(GetType(DefaultableBoolean), value, True), DefaultableBoolean)
            End Set
        End Property

        Public Property ItalicAsString As String
            Get
                Return Italic.ToString()
            End Get
            Set(ByVal value As String)
                Italic = CType([Enum].Parse(GetType(DefaultableBoolean), value, True), DefaultableBoolean)
            End Set
        End Property

        ''' <summary>The font these settings make of a base font.</summary>
        Public Function ToFont(ByVal baseFont As Font) As Font
            If baseFont Is Nothing Then baseFont = Control.DefaultFont
            Dim style As FontStyle = baseFont.Style
            If Bold = DefaultableBoolean.True Then style = style Or FontStyle.Bold
            If Bold = DefaultableBoolean.False Then style = style And Not FontStyle.Bold
            If Italic = DefaultableBoolean.True Then style = style Or FontStyle.Italic
            If Underline = DefaultableBoolean.True Then style = style Or FontStyle.Underline
            Dim size As Single = If(SizeInPoints > 0, SizeInPoints, baseFont.SizeInPoints)
            Dim family As String = If(String.IsNullOrEmpty(Name), baseFont.FontFamily.Name, Name)
            If style = baseFont.Style AndAlso size = baseFont.SizeInPoints AndAlso family = baseFont.FontFamily.Name Then Return baseFont
            Return New Font(family, size, style)
        End Function

        Public ReadOnly Property IsSet As Boolean
            Get
                Return Bold <> DefaultableBoolean.Default OrElse Italic <> DefaultableBoolean.Default OrElse Underline <> DefaultableBoolean.Default OrElse SizeInPoints > 0 OrElse Not String.IsNullOrEmpty(Name)
            End Get
        End Property
    End Class

    ''' <summary>How a control, tool, cell or row looks: colours, image, alignment, font.</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class Appearance
        Public Sub New()
        End Sub

        Public Sub New(ByVal key As String)
            Me.Key = key
        End Sub

        Public Property Key As String
        ''' <summary>Raised when Image, BackColor or ForeColor changes, so a control showing this appearance can redraw.</summary>
        Public Event Changed As EventHandler

        Private _image As Object
        Public Property Image As Object
            Get
                Return _image
            End Get
            Set(ByVal value As Object)
                _image = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' The remaining setters only store their values and raise no Changed. This covers
        ''' ImageBackground, the alignments, BackColor2, the gradient, the border colours and
        ''' FontData. A control listening to Changed therefore does not redraw when they are set.
        ''' Infragistics, by contrast, reports a change to any appearance property.
        ''' </summary>
        Public Property ImageBackground As Image
        Public Property ImageBackgroundStyle As ImageBackgroundStyle
        Public Property ImageHAlign As HAlign
        Public Property ImageVAlign As VAlign
        Public Property TextHAlign As HAlign
        Public Property TextVAlign As VAlign
        Private _backColor As Color = Color.Empty
        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(ByVal value As Color)
                _backColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property BackColor2 As Color = Color.Empty
        Public Property BackGradientStyle As GradientStyle
        Private _foreColor As Color = Color.Empty
        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(ByVal value As Color)
                _foreColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property BorderColor As Color = Color.Empty
        Public Property BorderColor2 As Color = Color.Empty
        Public Property BorderColor3DBase As Color = Color.Empty
        Public Property ThemedElementAlpha As Alpha
        Public ReadOnly Property FontData As New FontData

        ''' <summary>The designers set the alignments as strings ("Left", "Center", "Middle", ...).</summary>
        Public Property TextHAlignAsString As String
            Get
                Return TextHAlign.ToString()
            End Get
            Set(ByVal value As String)
                TextHAlign = CType([Enum].Parse(GetType(HAlign), value, True), HAlign)
            End Set
        End Property

        Public Property TextVAlignAsString As String
            Get
                Return TextVAlign.ToString()
            End Get
            Set(ByVal value As String)
                TextVAlign = CType([Enum].Parse(GetType(VAlign), value, True), VAlign)
            End Set
        End Property

        ''' <summary>The image as a picture, whether it was set as an Image or an Icon.</summary>
        Public Function GetImage() As Image
            If TypeOf Image Is Image Then Return DirectCast(Image, Image)
            If TypeOf Image Is Icon Then Return DirectCast(Image, Icon).ToBitmap()
            Return Nothing
        End Function

        ''' <summary>Content alignment for WinForms from the horizontal and vertical alignments.</summary>
        Public Shared Function ToContentAlignment(ByVal h As HAlign, ByVal v As VAlign, ByVal defaultAlign As ContentAlignment) As ContentAlignment
            If h = HAlign.Default AndAlso v = VAlign.Default Then Return defaultAlign
            Dim col As Integer = 0
            Select Case h
                Case HAlign.Center : col = 1
                Case HAlign.Right : col = 2
                Case HAlign.Default
                    Select Case defaultAlign
                        Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter : col = 1
                        Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight : col = 2
                    End Select
            End Select
            Dim row As Integer = 1
            Select Case v
                Case VAlign.Top : row = 0
                Case VAlign.Bottom : row = 2
            End Select
            Dim all() As ContentAlignment = {ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight,
                                             ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight,
                                             ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight}
            Return all(row * 3 + col)
        End Function
    End Class

    ''' <summary>Applies an appearance's colours and font to a WinForms control.</summary>
    Public Module AppearanceApplier
        Public Sub ApplyTo(ByVal app As Appearance, ByVal ctl As Control)
            If app Is Nothing OrElse ctl Is Nothing Then Exit Sub
            If Not app.BackColor.IsEmpty AndAlso app.BackColor <> Color.Transparent Then ctl.BackColor = app.BackColor
            If Not app.ForeColor.IsEmpty Then ctl.ForeColor = app.ForeColor
            If app.FontData.IsSet Then ctl.Font = app.FontData.ToFont(ctl.Font)
        End Sub
    End Module

End Namespace
