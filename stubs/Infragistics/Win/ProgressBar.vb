' Stand-in for the Infragistics WinForms progress bar (Infragistics.Win.UltraWinProgressBar), which
' can't be had here: a WinForms ProgressBar that draws itself with its Text on the bar. The
' placeholders [Completed], [Range] and [Formatted] (percent) in the text are filled in.

Namespace Infragistics.Win.UltraWinProgressBar

    Public Class UltraProgressBar
        Inherits ProgressBar

        Private _text As String = ""

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        ''' <summary>
        ''' Nothing until set here, whereas Infragistics creates one on first read. Only its
        ''' BackColor and font reach the drawing in this stub.
        ''' </summary>
        Public Property FillAppearance As Global.Infragistics.Win.Appearance
        ''' <summary>
        ''' Only stored in this stub and never changes the drawing.
        ''' </summary>
        Public Property UseFlatMode As DefaultableBoolean

        Public Shadows Property Value As Integer
            Get
                Return MyBase.Value
            End Get
            Set(ByVal value As Integer)
                MyBase.Value = value
                Invalidate()
            End Set
        End Property

        Public Shadows Property Maximum As Integer
            Get
                Return MyBase.Maximum
            End Get
            Set(ByVal value As Integer)
                MyBase.Maximum = value
                Invalidate()
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "")
                Invalidate()
            End Set
        End Property

        ''' <summary>The text as shown: placeholders replaced by the bar's state.</summary>
        Public ReadOnly Property DisplayText As String
            Get
                Dim intRange As Integer = MyBase.Maximum - Minimum
                Dim intDone As Integer = MyBase.Value - Minimum
                Dim intProzent As Integer = If(intRange > 0, CInt(Math.Round(intDone * 100.0 / intRange)), 0)
                Return _text.Replace("[Completed]", intDone.ToString()).Replace("[Range]", intRange.ToString()).Replace("[Formatted]", intProzent & " %")
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim rc As Rectangle = ClientRectangle
            g.Clear(SystemColors.Control)
            Dim intRange As Integer = MyBase.Maximum - Minimum
            Dim rcFill As Rectangle = Rectangle.Empty
            If intRange > 0 AndAlso MyBase.Value > Minimum Then
                rcFill = New Rectangle(1, 1, CInt((rc.Width - 2) * CLng(MyBase.Value - Minimum) \ intRange), rc.Height - 2)
                Dim fill As Color = SystemColors.Highlight
                If FillAppearance IsNot Nothing AndAlso Not FillAppearance.BackColor.IsEmpty Then fill = FillAppearance.BackColor
                Using br As New SolidBrush(fill)
                    g.FillRectangle(br, rcFill)
                End Using
            End If
            g.DrawRectangle(SystemPens.ControlDark, 0, 0, rc.Width - 1, rc.Height - 1)
            Dim fnt As Font = Font
            If FillAppearance IsNot Nothing AndAlso FillAppearance.FontData.IsSet Then fnt = FillAppearance.FontData.ToFont(Font)
            Const flags As TextFormatFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis
            ' Dark text beside the fill, light text on it.
            TextRenderer.DrawText(g, DisplayText, fnt, rc, SystemColors.ControlText, flags)
            If Not rcFill.IsEmpty Then
                g.SetClip(rcFill)
                TextRenderer.DrawText(g, DisplayText, fnt, rc, SystemColors.HighlightText, flags)
                g.ResetClip()
            End If
        End Sub
    End Class

End Namespace
