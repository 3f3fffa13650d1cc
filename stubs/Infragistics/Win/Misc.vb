' Stand-in for the Infragistics WinForms misc controls (Infragistics.Win.Misc), which can't be had
' here: UltraLabel on a WinForms Label, UltraButton on a Button, UltraPanel on a Panel with its
' ClientArea. The Appearance's image, alignment, colours and font show on the control.

Namespace Infragistics.Win.Misc

    Public Class UltraLabel
        Inherits Label

        Private _appearance As Global.Infragistics.Win.Appearance

        Public Sub New()
            Appearance = New Global.Infragistics.Win.Appearance
        End Sub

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

        Public Property BackColorInternal As Color
            Get
                Return BackColor
            End Get
            Set(ByVal value As Color)
                BackColor = value
            End Set
        End Property

        ''' <summary>
        ''' Only stored in this stub: the label never follows an application style, whereas in
        ''' Infragistics this switch decides whether the application style applies to it.
        ''' </summary>
        Public Property UseAppStyling As Boolean = True

        Private Sub Appearance_Changed(ByVal sender As Object, ByVal e As EventArgs)
            If _appearance Is Nothing Then Exit Sub
            ApplyTo(_appearance, Me)
            Image = ImageOf(_appearance, Size.Empty)
            ImageAlign = Global.Infragistics.Win.Appearance.ToContentAlignment(_appearance.ImageHAlign, _appearance.ImageVAlign, ContentAlignment.MiddleLeft)
            TextAlign = Global.Infragistics.Win.Appearance.ToContentAlignment(_appearance.TextHAlign, _appearance.TextVAlign, ContentAlignment.TopLeft)
        End Sub
    End Class

    Public Class UltraButton
        Inherits Button

        Private _appearance As Global.Infragistics.Win.Appearance
        Private _imageSize As Size = Size.Empty

        Public Sub New()
            Appearance = New Global.Infragistics.Win.Appearance
        End Sub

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

        ''' <summary>The size the appearance image is drawn at.</summary>
        Public Property ImageSize As Size
            Get
                Return _imageSize
            End Get
            Set(ByVal value As Size)
                _imageSize = value
                Appearance_Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property BackColorInternal As Color
            Get
                Return BackColor
            End Get
            Set(ByVal value As Color)
                If value <> Color.Transparent Then BackColor = value
            End Set
        End Property

        ''' <summary>
        ''' Only stored in this stub: the button keeps the WinForms look whatever style is set,
        ''' whereas the Infragistics button draws itself in the chosen style.
        ''' </summary>
        Public Property ButtonStyle As UIElementButtonStyle
        Public Property ShowFocusRect As Boolean = True

        Protected Overrides ReadOnly Property ShowFocusCues As Boolean
            Get
                Return ShowFocusRect AndAlso MyBase.ShowFocusCues
            End Get
        End Property

        Private Sub Appearance_Changed(ByVal sender As Object, ByVal e As EventArgs)
            If _appearance Is Nothing Then Exit Sub
            ApplyTo(_appearance, Me)
            Image = ImageOf(_appearance, _imageSize)
            ImageAlign = Global.Infragistics.Win.Appearance.ToContentAlignment(_appearance.ImageHAlign, _appearance.ImageVAlign, ContentAlignment.MiddleLeft)
            TextAlign = Global.Infragistics.Win.Appearance.ToContentAlignment(_appearance.TextHAlign, _appearance.TextVAlign, ContentAlignment.MiddleCenter)
            ' Without a set image position the image stands before the text, as the designers expect.
            TextImageRelation = If(Image IsNot Nothing AndAlso _appearance.ImageHAlign = HAlign.Default, TextImageRelation.ImageBeforeText, TextImageRelation.Overlay)
        End Sub
    End Class

    Public Class UltraPanel
        Inherits Panel

        Private _appearance As Global.Infragistics.Win.Appearance

        Public Sub New()
            ClientArea = New Panel With {.Dock = DockStyle.Fill, .BackColor = Color.Transparent, .Name = "ClientArea"}
            Controls.Add(ClientArea)
        End Sub

        ' The client area follows at once, also while layout is suspended, so controls anchored in it keep their distances.
        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            MyBase.OnSizeChanged(e) : If ClientArea IsNot Nothing Then ClientArea.Bounds = DisplayRectangle
        End Sub

        ''' <summary>The inner panel that holds the panel's controls.</summary>
        Public ReadOnly Property ClientArea As Panel

        ''' <summary>
        ''' Unlike the label and button here, the panel creates no appearance, so this stays Nothing
        ''' until one is set and reading Appearance.BackColor before that throws. Infragistics
        ''' creates an appearance the first time the property is read.
        ''' </summary>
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

        ''' <summary>
        ''' Only stored in this stub and never changes the drawing, whereas Infragistics uses it to
        ''' choose whether the panel is drawn with the system theme.
        ''' </summary>
        Public Property UseOsThemes As DefaultableBoolean

        Private Sub Appearance_Changed(ByVal sender As Object, ByVal e As EventArgs)
            If _appearance Is Nothing Then Exit Sub
            ApplyTo(_appearance, Me)
            If _appearance.ImageBackground IsNot Nothing Then
                BackgroundImage = _appearance.ImageBackground
                Select Case _appearance.ImageBackgroundStyle
                    Case ImageBackgroundStyle.Stretched : BackgroundImageLayout = ImageLayout.Stretch
                    Case ImageBackgroundStyle.Centered : BackgroundImageLayout = ImageLayout.Center
                    Case Else : BackgroundImageLayout = ImageLayout.Tile
                End Select
            End If
        End Sub
    End Class

End Namespace
