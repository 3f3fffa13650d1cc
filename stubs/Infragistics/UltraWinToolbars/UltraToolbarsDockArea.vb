' Stand-in for the Infragistics toolbars and ribbon library (Infragistics.Win.UltraWinToolbars), which can't be had here:
' the dock areas the designers put on the form edges. The top area shows the manager's ribbon: a row of tab headers and
' the groups of the selected tab with a button per tool (large: 32 pixel image above the caption, else 16 pixels beside it).

Namespace Infragistics.Win.UltraWinToolbars

    ''' <summary>An edge of the form that shows the toolbars manager's ribbon (top) or its toolbars docked there.</summary>
    Public Class UltraToolbarsDockArea
        Inherits Control

        Private mgrManager As UltraToolbarsManager
        Private dpPosition As DockedPosition = DockedPosition.Top
        Private viewRibbon As RibbonView
        Private intDesignedExtent As Integer = -1

        Public Sub New()
            Dock = DockStyle.Top
        End Sub

        Public Property InitialResizeAreaExtent As Integer

        Public Property DockedPosition As DockedPosition
            Get
                Return dpPosition
            End Get
            Set(ByVal value As DockedPosition)
                dpPosition = value
                Select Case value
                    Case DockedPosition.Top : Dock = DockStyle.Top
                    Case DockedPosition.Bottom : Dock = DockStyle.Bottom
                    Case DockedPosition.Left : Dock = DockStyle.Left
                    Case DockedPosition.Right : Dock = DockStyle.Right
                End Select
            End Set
        End Property

        Public Property ToolbarsManager As UltraToolbarsManager
            Get
                Return mgrManager
            End Get
            Set(ByVal value As UltraToolbarsManager)
                If mgrManager IsNot Nothing Then mgrManager.lstDockAreas.Remove(Me)
                If viewRibbon IsNot Nothing Then
                    Controls.Remove(viewRibbon)
                    viewRibbon.Dispose()
                    viewRibbon = Nothing
                End If
                mgrManager = value
                intDesignedExtent = If(dpPosition = DockedPosition.Top OrElse dpPosition = DockedPosition.Bottom, Height, Width)
                If mgrManager Is Nothing Then Exit Property
                mgrManager.lstDockAreas.Add(Me)
                If dpPosition = DockedPosition.Top Then
                    viewRibbon = New RibbonView(mgrManager, Me)
                    Controls.Add(viewRibbon)
                End If
                UpdateExtent()
            End Set
        End Property

        ''' <summary>The ribbon shown here (top area only), for finding a tool's button.</summary>
        Friend ReadOnly Property Ribbon As RibbonView
            Get
                Return viewRibbon
            End Get
        End Property

        ''' <summary>The top area is as high as the ribbon with its tabs; a ribbon without tabs keeps the designed
        ''' caption strip. The other edges hold no shown toolbar and take no room.</summary>
        Friend Sub UpdateExtent()
            Select Case dpPosition
                Case DockedPosition.Top
                    If viewRibbon IsNot Nothing AndAlso viewRibbon.HasTabs Then
                        Height = viewRibbon.PreferredRibbonHeight
                    ElseIf intDesignedExtent >= 0 Then
                        Height = intDesignedExtent
                    End If
                ' Bottom, left and right areas shrink to nothing here, because this stub shows no
                ' toolbars docked on those edges; in the library, a dock area takes the size of
                ' the toolbars docked on its edge.
                Case DockedPosition.Bottom
                    Height = 0
                Case Else
                    Width = 0
            End Select
        End Sub
    End Class

    ''' <summary>The ribbon: tab headers drawn in a row at the top, the selected tab's groups below.</summary>
    Friend Class RibbonView
        Inherits Control

        Private Const intHeaderHeight As Integer = 24
        Private Const intGroupsHeight As Integer = 94

        Private ReadOnly mgrManager As UltraToolbarsManager
        Private ReadOnly areaOwner As UltraToolbarsDockArea
        Private ReadOnly pnlGroups As New Panel
        Private ReadOnly lstHeaders As New List(Of KeyValuePair(Of RibbonTab, Rectangle))
        Private intScroll As Integer
        Private bolRebuildPending As Boolean
        Friend Shared bolInToolClick As Boolean

        Public Sub New(ByVal manager As UltraToolbarsManager, ByVal area As UltraToolbarsDockArea)
            mgrManager = manager
            areaOwner = area
            Dock = DockStyle.Fill
            DoubleBuffered = True
            SetStyle(ControlStyles.ResizeRedraw, True)
            pnlGroups.BackColor = Color.FromArgb(223, 234, 247)
            pnlGroups.SetBounds(0, intHeaderHeight, Width, intGroupsHeight)
            pnlGroups.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            Controls.Add(pnlGroups)
            AddHandler manager.Ribbon.RibbonChanged, AddressOf RequestRebuild
            AddHandler manager.Ribbon.TabBringIntoView, AddressOf Ribbon_TabBringIntoView
            Rebuild()
        End Sub

        Friend ReadOnly Property PreferredRibbonHeight As Integer
            Get
                Return intHeaderHeight + intGroupsHeight
            End Get
        End Property

        Friend ReadOnly Property HasTabs As Boolean
            Get
                Return mgrManager.Ribbon.Visible AndAlso mgrManager.Ribbon.Tabs.Any(Function(t) t.Visible)
            End Get
        End Property

        ''' <summary>The buttons now shown for the selected tab's tools.</summary>
        Friend Function ToolButtons() As List(Of RibbonToolButton)
            Dim lst As New List(Of RibbonToolButton)
            For Each grp As Control In pnlGroups.Controls
                lst.AddRange(grp.Controls.OfType(Of RibbonToolButton)())
            Next
            Return lst
        End Function

        Friend Sub RequestRebuild()
            If mgrManager.IsInitializing Then Exit Sub
            If bolInToolClick AndAlso IsHandleCreated Then
                ' A tool's click handler changed the ribbon: rebuild once it is done, not under the clicked button.
                If Not bolRebuildPending Then
                    bolRebuildPending = True
                    BeginInvoke(New MethodInvoker(AddressOf Rebuild))
                End If
                Exit Sub
            End If
            Rebuild()
        End Sub

        Private Sub Ribbon_TabBringIntoView(ByVal tab As RibbonTab)
            For Each kv As KeyValuePair(Of RibbonTab, Rectangle) In lstHeaders
                If kv.Key Is tab Then
                    Dim r As Rectangle = kv.Value
                    If r.Left < 0 Then intScroll += r.Left
                    If r.Right > Width Then intScroll += r.Right - Width
                    If intScroll < 0 Then intScroll = 0
                    Exit For
                End If
            Next
            MakeHeaders()
            Invalidate()
        End Sub

        ''' <summary>Shows the groups of the selected tab anew and sizes the dock area.</summary>
        Friend Sub Rebuild()
            bolRebuildPending = False
            If IsDisposed Then Exit Sub
            Dim tabSel As RibbonTab = mgrManager.Ribbon.SelectedTab
            pnlGroups.SuspendLayout()
            Dim lstOld As List(Of Control) = pnlGroups.Controls.Cast(Of Control)().ToList()
            pnlGroups.Controls.Clear()
            For Each ctl As Control In lstOld
                ctl.Dispose()
            Next
            If tabSel IsNot Nothing AndAlso HasTabs Then
                Dim x As Integer = 2
                For Each grp As RibbonGroup In tabSel.ShownGroups()
                    If Not grp.Visible Then Continue For
                    Dim pnl As New RibbonGroupPanel(grp, mgrManager, Me)
                    If pnl.Controls.Count = 0 Then
                        pnl.Dispose()
                        Continue For
                    End If
                    pnl.Location = New Point(x, 2)
                    pnlGroups.Controls.Add(pnl)
                    x += pnl.Width + 2
                Next
            End If
            pnlGroups.ResumeLayout()
            MakeHeaders()
            areaOwner.UpdateExtent()
            Invalidate()
        End Sub

        ''' <summary>
        ''' Only the tab captions are laid out in the header row; the library's ribbon also shows an
        ''' application menu and a quick access toolbar, which this stub never draws.
        ''' </summary>
        Private Sub MakeHeaders()
            lstHeaders.Clear()
            If Not mgrManager.Ribbon.Visible Then Exit Sub
            Dim x As Integer = 6 - intScroll
            For Each tab As RibbonTab In mgrManager.Ribbon.Tabs
                If Not tab.Visible Then Continue For
                Dim w As Integer = TextRenderer.MeasureText(tab.Caption, Font).Width + 18
                lstHeaders.Add(New KeyValuePair(Of RibbonTab, Rectangle)(tab, New Rectangle(x, 3, w, intHeaderHeight - 3)))
                x += w + 2
            Next
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            pnlGroups.SetBounds(0, intHeaderHeight, Width, intGroupsHeight)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim tabSel As RibbonTab = mgrManager.Ribbon.SelectedTab
            Using penBorder As New Pen(Color.FromArgb(141, 178, 227))
                g.DrawLine(penBorder, 0, intHeaderHeight - 1, Width, intHeaderHeight - 1)
                For Each kv As KeyValuePair(Of RibbonTab, Rectangle) In lstHeaders
                    Dim r As Rectangle = kv.Value
                    If kv.Key Is tabSel Then
                        Using br As New SolidBrush(pnlGroups.BackColor)
                            g.FillRectangle(br, r.X, r.Y, r.Width, r.Height + 1)
                        End Using
                        g.DrawLines(penBorder, {New Point(r.Left, r.Bottom), New Point(r.Left, r.Top), New Point(r.Right, r.Top), New Point(r.Right, r.Bottom)})
                    End If
                    TextRenderer.DrawText(g, kv.Key.Caption, Font, r, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                Next
            End Using
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            For Each kv As KeyValuePair(Of RibbonTab, Rectangle) In lstHeaders
                If kv.Value.Contains(e.Location) Then
                    mgrManager.Ribbon.SelectedTab = kv.Key
                    Exit For
                End If
            Next
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                RemoveHandler mgrManager.Ribbon.RibbonChanged, AddressOf RequestRebuild
                RemoveHandler mgrManager.Ribbon.TabBringIntoView, AddressOf Ribbon_TabBringIntoView
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>One ribbon group: its tools' buttons (large ones side by side, others three to a column) over the caption.</summary>
    Friend Class RibbonGroupPanel
        Inherits Panel

        Private Const intToolsHeight As Integer = 68
        Private Const intSmallHeight As Integer = 22
        Private ReadOnly strCaption As String

        Public Sub New(ByVal grp As RibbonGroup, ByVal manager As UltraToolbarsManager, ByVal view As RibbonView)
            strCaption = grp.Caption
            DoubleBuffered = True
            Dim x As Integer = 3
            Dim intRow As Integer = 0
            Dim intColWidth As Integer = 0
            For Each tool As ToolBase In grp.Tools
                If Not tool.SharedProps.Visible Then Continue For
                ' Each group is laid out once, with its tools at their preferred or minimum size,
                ' and never shrinks when the ribbon is too narrow; the library steps group and
                ' tool sizes down to fit the width.
                Dim bolLarge As Boolean = tool.InstanceProps.PreferredSizeOnRibbon = RibbonToolSize.Large OrElse tool.InstanceProps.MinimumSizeOnRibbon = RibbonToolSize.Large
                ' Each tool becomes a child WinForms Button of the group panel, while the library
                ' draws its ribbon tools itself without hosting a control per tool.
                Dim btn As New RibbonToolButton(tool, bolLarge, view)
                If tool.InstanceProps.IsFirstInGroup AndAlso Controls.Count > 0 Then
                    x += intColWidth + 6
                    intRow = 0
                    intColWidth = 0
                End If
                If bolLarge Then
                    If intRow > 0 Then x += intColWidth + 1
                    btn.Location = New Point(x, 1)
                    x += btn.Width + 1
                    intRow = 0
                    intColWidth = 0
                Else
                    If intRow = 3 Then
                        x += intColWidth + 1
                        intRow = 0
                        intColWidth = 0
                    End If
                    btn.Location = New Point(x, 1 + intRow * intSmallHeight)
                    intColWidth = Math.Max(intColWidth, btn.Width)
                    intRow += 1
                End If
                Controls.Add(btn)
            Next
            If intRow > 0 Then x += intColWidth + 1
            Dim intCaptionWidth As Integer = TextRenderer.MeasureText(strCaption, Font).Width + 8
            Size = New Size(Math.Max(x + 3, intCaptionWidth), intToolsHeight + 20)
            BackColor = Color.FromArgb(223, 234, 247)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim rCaption As New Rectangle(0, intToolsHeight + 2, Width - 2, 16)
            TextRenderer.DrawText(e.Graphics, strCaption, Font, rCaption, Color.FromArgb(62, 106, 170), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Using pen As New Pen(Color.FromArgb(174, 201, 234))
                e.Graphics.DrawLine(pen, Width - 1, 3, Width - 1, Height - 3)
            End Using
        End Sub
    End Class

    ''' <summary>The button of one tool instance; a click raises ToolClick on the manager that owns the tool.</summary>
    Friend Class RibbonToolButton
        Inherits Button

        Private ReadOnly spProps As SharedProps
        Private ReadOnly viewOwner As RibbonView

        Public Sub New(ByVal tool As ToolBase, ByVal bolLarge As Boolean, ByVal view As RibbonView)
            Me.Tool = tool
            viewOwner = view
            spProps = tool.SharedProps
            FlatStyle = FlatStyle.Flat
            FlatAppearance.BorderSize = 0
            FlatAppearance.MouseOverBackColor = Color.FromArgb(255, 231, 162)
            FlatAppearance.MouseDownBackColor = Color.FromArgb(251, 200, 110)
            BackColor = Color.FromArgb(223, 234, 247)
            TabStop = False
            Enabled = spProps.Enabled
            Dim mgr As UltraToolbarsManager = tool.ToolbarsManager
            Dim clrTransparent As Color = If(mgr IsNot Nothing, mgr.ImageTransparentColor, Color.Empty)
            If bolLarge Then
                Text = WrapCaption(spProps.Caption)
                Image = ToolImage(If(spProps.AppearancesLarge.GetImage(), spProps.AppearancesSmall.GetImage()), 32, clrTransparent)
                TextImageRelation = TextImageRelation.ImageAboveText
                ImageAlign = ContentAlignment.TopCenter
                TextAlign = ContentAlignment.BottomCenter
                Dim szText As Size = TextRenderer.MeasureText(Text, Font)
                Size = New Size(Math.Max(44, szText.Width + 10), 66)
            Else
                Text = spProps.Caption
                Image = ToolImage(If(spProps.AppearancesSmall.GetImage(), spProps.AppearancesLarge.GetImage()), 16, clrTransparent)
                TextImageRelation = TextImageRelation.ImageBeforeText
                ImageAlign = ContentAlignment.MiddleLeft
                TextAlign = ContentAlignment.MiddleLeft
                Size = New Size(TextRenderer.MeasureText(Text, Font).Width + If(Image Is Nothing, 12, 32), 22)
            End If
            AddHandler spProps.Changed, AddressOf Props_Changed
        End Sub

        ''' <summary>The tool instance this button stands for.</summary>
        Public ReadOnly Property Tool As ToolBase

        ''' <summary>A long caption of a large tool goes on two lines, split at the space nearest its middle.</summary>
        Private Shared Function WrapCaption(ByVal strCaption As String) As String
            If strCaption.Length < 12 OrElse Not strCaption.Contains(" ") Then Return strCaption
            Dim intMid As Integer = strCaption.Length \ 2
            Dim intBest As Integer = -1
            For i As Integer = 0 To strCaption.Length - 1
                If strCaption(i) = " "c AndAlso (intBest < 0 OrElse Math.Abs(i - intMid) < Math.Abs(intBest - intMid)) Then intBest = i
            Next
            Return strCaption.Substring(0, intBest) & vbLf & strCaption.Substring(intBest + 1)
        End Function

        ''' <summary>The tool's image at the given size, its transparent colour keyed out.</summary>
        Private Shared Function ToolImage(ByVal objImage As Object, ByVal intSize As Integer, ByVal clrTransparent As Color) As Image
            If objImage Is Nothing Then Return Nothing
            Dim bmp As New Bitmap(intSize, intSize)
            ' An icon gives its picture of the wanted size, a bitmap is scaled to it.
            Using src As Bitmap = If(TypeOf objImage Is Icon, New Icon(DirectCast(objImage, Icon), intSize, intSize).ToBitmap(), New Bitmap(DirectCast(objImage, Image)))
                If Not clrTransparent.IsEmpty Then src.MakeTransparent(clrTransparent)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    If src.Width = intSize AndAlso src.Height = intSize Then
                        g.DrawImageUnscaled(src, 0, 0)
                    Else
                        g.DrawImage(src, New Rectangle(0, 0, intSize, intSize))
                    End If
                End Using
            End Using
            Return bmp
        End Function

        Private Sub Props_Changed(ByVal propertyName As String)
            If IsDisposed Then Exit Sub
            If propertyName = "Enabled" Then
                Enabled = spProps.Enabled
            Else
                ' Caption, image or visibility change the group's layout.
                viewOwner.RequestRebuild()
            End If
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            Dim mgr As UltraToolbarsManager = Tool.ToolbarsManager
            If mgr Is Nothing OrElse Not spProps.Enabled Then Exit Sub
            RibbonView.bolInToolClick = True
            Try
                mgr.OnToolClick(Tool)
            Finally
                RibbonView.bolInToolClick = False
            End Try
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                RemoveHandler spProps.Changed, AddressOf Props_Changed
                If Image IsNot Nothing Then Image.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
