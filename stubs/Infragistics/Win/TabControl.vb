' Stand-in for the Infragistics WinForms tab control (Infragistics.Win.UltraWinTabControl and the
' shared tab enums of Infragistics.Win.UltraWinTabs), which can't be had here: UltraTabControl on a
' WinForms TabControl. Its tabs (UltraTab, found by key) each show an UltraTabPageControl; a hidden
' tab's page is taken out of the control, a disabled one can't be selected; the shared controls
' are shown on whichever page is selected.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinTabs

    Public Enum TabCloseButtonVisibility
        [Default] = 0
        Always = 1
        Never = 2
        WhenSelected = 3
        WhenSelectedOrHotTracked = 4
    End Enum

    Public Enum TabCloseButtonLocation
        [Default] = 0
        None = 1
        HeaderArea = 2
        Tab = 3
    End Enum

End Namespace

Namespace Infragistics.Win.UltraWinTabControl

    Public Enum UltraTabControlStyle
        [Default] = 0
        Flat = 1
        Wizard = 2
    End Enum

    Public Enum ViewStyle
        [Default] = 0
        Standard = 1
        Office2003 = 2
        Office2007 = 3
        VisualStudio2005 = 4
    End Enum

    ''' <summary>The page shown by one tab.</summary>
    Public Class UltraTabPageControl
        Inherits TabPage

        ''' <summary>The page keeps the size its tab control gives it while the form scales (AutoScaleBaseSize):
        ''' controls anchored right or bottom keep their scaled distance to those edges of the page.</summary>
        Protected Overrides Sub ScaleCore(ByVal dx As Single, ByVal dy As Single)
            Dim abstaende = Controls.Cast(Of Control)().ToDictionary(Function(c) c, Function(c) New Size(ClientSize.Width - c.Right, ClientSize.Height - c.Bottom))
            MyBase.ScaleCore(dx, dy)
            For Each ctl As Control In abstaende.Keys
                Dim intRechts As Integer = ClientSize.Width - CInt(abstaende(ctl).Width * dx)
                Dim intUnten As Integer = ClientSize.Height - CInt(abstaende(ctl).Height * dy)
                If (ctl.Anchor And AnchorStyles.Right) <> 0 Then
                    If (ctl.Anchor And AnchorStyles.Left) <> 0 Then ctl.Width = intRechts - ctl.Left Else ctl.Left = intRechts - ctl.Width
                End If
                If (ctl.Anchor And AnchorStyles.Bottom) <> 0 Then
                    If (ctl.Anchor And AnchorStyles.Top) <> 0 Then ctl.Height = intUnten - ctl.Top Else ctl.Top = intUnten - ctl.Height
                End If
            Next
        End Sub
    End Class

    ''' <summary>Holds the controls shown on every page (SharedControls).</summary>
    Public Class UltraTabSharedControlsPage
        Inherits Panel
    End Class

    ''' <summary>Margins of the pages inside the tab control.</summary>
    Public Class Margins
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
    End Class

    Public Class UltraTab
        Private _text As String = ""
        Private _toolTipText As String = ""
        Private _page As UltraTabPageControl
        Private _visible As Boolean = True
        Private _enabled As Boolean = True

        Public Sub New()
        End Sub

        Friend Property Owner As UltraTabControl

        Public Property Key As String
        Public Property Tag As Object

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "")
                If _page IsNot Nothing Then _page.Text = _text
            End Set
        End Property

        Public Property ToolTipText As String
            Get
                Return _toolTipText
            End Get
            Set(ByVal value As String)
                _toolTipText = If(value, "")
                If _page IsNot Nothing Then _page.ToolTipText = _toolTipText
            End Set
        End Property

        Public Property TabPage As UltraTabPageControl
            Get
                Return _page
            End Get
            Set(ByVal value As UltraTabPageControl)
                _page = value
                If _page IsNot Nothing Then
                    _page.Text = _text
                    _page.ToolTipText = _toolTipText
                    _page.Enabled = _enabled
                End If
                If Owner IsNot Nothing Then Owner.ArrangePages()
            End Set
        End Property

        ''' <summary>A hidden tab and its page are not shown.</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                If Owner IsNot Nothing Then Owner.ArrangePages()
            End Set
        End Property

        ''' <summary>A disabled tab can't be selected and its page takes no input.</summary>
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                If _page IsNot Nothing Then _page.Enabled = value
                ' a tab enabled while none is selected becomes the selected one
                If value AndAlso Owner IsNot Nothing AndAlso Owner.SelectedTab Is Nothing Then Owner.ArrangePages()
            End Set
        End Property
    End Class

    ''' <summary>The tabs of a tab control, by position or by key.</summary>
    Public Class UltraTabsCollection
        Implements IEnumerable(Of UltraTab)

        Private ReadOnly _owner As UltraTabControl
        Private ReadOnly _tabs As New List(Of UltraTab)

        Friend Sub New(ByVal owner As UltraTabControl)
            _owner = owner
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraTab
            Get
                Return _tabs(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal key As String) As UltraTab
            Get
                For Each t As UltraTab In _tabs
                    If String.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase) Then Return t
                Next
                Throw New ArgumentException("Key not found: " & key, NameOf(key))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _tabs.Count
            End Get
        End Property

        Public Sub AddRange(ByVal tabs() As UltraTab)
            For Each t As UltraTab In tabs
                t.Owner = _owner
                _tabs.Add(t)
            Next
            _owner.ArrangePages()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of UltraTab) Implements IEnumerable(Of UltraTab).GetEnumerator
            Return _tabs.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _tabs.GetEnumerator()
        End Function
    End Class

    Public Class UltraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private _sharedControlsPage As UltraTabSharedControlsPage
        Private _appearance As Global.Infragistics.Win.Appearance
        Private _tabSize As Size = Size.Empty
        Private _tabsPerRow As Integer
        Friend bolEinfuegen As Boolean

        Public Sub New()
            Tabs = New UltraTabsCollection(Me)
        End Sub

        Public ReadOnly Property Tabs As UltraTabsCollection
        ''' <summary>Controls shown on every page.</summary>
        Public ReadOnly Property SharedControls As New List(Of Control)
        ''' <summary>
        ''' Only stored in this stub: the pages sit where the WinForms tab control puts them,
        ''' whereas Infragistics places them with these margins.
        ''' </summary>
        Public ReadOnly Property TabPageMargins As New Margins

        Public Property SharedControlsPage As UltraTabSharedControlsPage
            Get
                Return _sharedControlsPage
            End Get
            Set(ByVal value As UltraTabSharedControlsPage)
                If _sharedControlsPage IsNot Nothing Then RemoveHandler _sharedControlsPage.ControlAdded, AddressOf SharedPage_ControlAdded
                _sharedControlsPage = value
                If value IsNot Nothing Then AddHandler value.ControlAdded, AddressOf SharedPage_ControlAdded
            End Set
        End Property

        ''' <summary>
        ''' Applied once, when set: later changes to the appearance's properties don't reach the
        ''' control in this stub, unlike the editors here and Infragistics, which follow their
        ''' appearance. It is also Nothing until set, whereas Infragistics creates one on first
        ''' read.
        ''' </summary>
        Public Shadows Property Appearance As Global.Infragistics.Win.Appearance
            Get
                Return _appearance
            End Get
            Set(ByVal value As Global.Infragistics.Win.Appearance)
                _appearance = value
                ApplyTo(value, Me)
            End Set
        End Property

        ''' <summary>
        ''' Style, ViewStyle, ShowTabListButton, TabCloseButtonVisibility and ImageSize are only
        ''' stored in this stub, so the tabs keep the WinForms look. In Infragistics they change how
        ''' the tabs, the tab list button, the close buttons and the tab images are drawn.
        ''' </summary>
        Public Property Style As UltraTabControlStyle
        Public Property ViewStyle As ViewStyle
        Public Property ShowTabListButton As DefaultableBoolean
        Public Property TabCloseButtonVisibility As UltraWinTabs.TabCloseButtonVisibility
        Public Property ImageSize As Size

        ''' <summary>Size of the tabs; a height of 0 or a width of 0 keeps the standard one.</summary>
        Public Property TabSize As Size
            Get
                Return _tabSize
            End Get
            Set(ByVal value As Size)
                _tabSize = value
                ApplyTabSize()
            End Set
        End Property

        ''' <summary>The tabs share the control's width in this many equal parts.</summary>
        Public Property TabsPerRow As Integer
            Get
                Return _tabsPerRow
            End Get
            Set(ByVal value As Integer)
                _tabsPerRow = value
                ApplyTabSize()
            End Set
        End Property

        Private Sub ApplyTabSize()
            Dim intHoehe As Integer = If(_tabSize.Height > 0, _tabSize.Height, ItemSize.Height)
            Dim intBreite As Integer = _tabSize.Width
            If _tabsPerRow > 0 Then intBreite = Math.Max(intBreite, (Width - 6) \ _tabsPerRow)
            If intBreite > 0 Then SizeMode = TabSizeMode.Fixed
            ItemSize = New Size(If(intBreite > 0, intBreite, ItemSize.Width), intHoehe)
        End Sub

        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            MyBase.OnSizeChanged(e)
            If _tabsPerRow > 0 Then ApplyTabSize()
        End Sub

        Protected Overrides Function CreateControlsInstance() As Control.ControlCollection
            Return New UltraTabControlControls(Me)
        End Function

        ''' <summary>Shows the pages of the visible tabs, in the order of the tabs.</summary>
        Friend Sub ArrangePages()
            Dim aktSeite As TabPage = SelectedTab
            Dim lstSoll As New List(Of TabPage)
            For Each t As UltraTab In Tabs
                If t.Visible AndAlso t.TabPage IsNot Nothing Then lstSoll.Add(t.TabPage)
            Next
            Dim zielSeite As TabPage = Nothing
            If aktSeite IsNot Nothing AndAlso lstSoll.Contains(aktSeite) Then
                zielSeite = aktSeite
            Else
                Dim erste As UltraTab = Tabs.FirstOrDefault(Function(t) t.Visible AndAlso t.Enabled AndAlso t.TabPage IsNot Nothing)
                If erste IsNot Nothing Then zielSeite = erste.TabPage Else zielSeite = lstSoll.FirstOrDefault()
            End If
            bolEinfuegen = True
            Try
                ' Pages come in first and go last, so the control never runs out of pages while
                ' the focus is on one that goes.
                For i As Integer = 0 To lstSoll.Count - 1
                    If i < TabPages.Count AndAlso TabPages(i) Is lstSoll(i) Then Continue For
                    If TabPages.Contains(lstSoll(i)) Then TabPages.Remove(lstSoll(i))
                    TabPages.Insert(i, lstSoll(i))
                Next
                If zielSeite IsNot Nothing Then SelectedTab = zielSeite
                If TabPages.Count > lstSoll.Count AndAlso ContainsFocus AndAlso Not Focused Then Focus()
                For i As Integer = TabPages.Count - 1 To lstSoll.Count Step -1
                    TabPages.RemoveAt(i)
                Next
            Finally
                bolEinfuegen = False
            End Try
            If SelectedTab Is Nothing AndAlso zielSeite IsNot Nothing Then SelectedTab = zielSeite
            ShowSharedControls()
        End Sub

        Private Function TabOf(ByVal page As TabPage) As UltraTab
            Return Tabs.FirstOrDefault(Function(t) t.TabPage Is page)
        End Function

        Protected Overrides Sub OnSelecting(ByVal e As TabControlCancelEventArgs)
            Dim t As UltraTab = TabOf(e.TabPage)
            If t IsNot Nothing AndAlso Not t.Enabled Then e.Cancel = True
            MyBase.OnSelecting(e)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            ShowSharedControls()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            ShowSharedControls()
        End Sub

        Private Sub SharedPage_ControlAdded(ByVal sender As Object, ByVal e As ControlEventArgs)
            If IsHandleCreated Then ShowSharedControls()
        End Sub

        ''' <summary>Puts the shared controls on the selected page, in front of its own controls.</summary>
        Private Sub ShowSharedControls()
            Dim aktSeite As TabPage = SelectedTab
            If aktSeite Is Nothing Then Exit Sub
            For Each ctl As Control In SharedControls
                If ctl.Parent IsNot aktSeite Then aktSeite.Controls.Add(ctl)
                ctl.BringToFront()
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowSharedControls()
        End Sub
    End Class

    ''' <summary>Keeps pages and the shared-controls page aside until the tabs place them.</summary>
    Friend Class UltraTabControlControls
        Inherits TabControl.ControlCollection

        Private ReadOnly _owner As UltraTabControl

        Public Sub New(ByVal owner As UltraTabControl)
            MyBase.New(owner)
            _owner = owner
        End Sub

        Public Overrides Sub Add(ByVal value As Control)
            If TypeOf value Is UltraTabSharedControlsPage Then
                _owner.SharedControlsPage = DirectCast(value, UltraTabSharedControlsPage)
                Exit Sub
            End If
            If TypeOf value Is UltraTabPageControl AndAlso Not _owner.bolEinfuegen Then Exit Sub
            MyBase.Add(value)
        End Sub
    End Class

End Namespace
