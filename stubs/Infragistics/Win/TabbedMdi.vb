' Stand-in for the Infragistics WinForms tabbed MDI manager (Infragistics.Win.UltraWinTabbedMdi),
' which can't be had here: for each MDI child of its MdiParent a tab on a strip above the MDI
' area; the child is shown maximized. Selecting a tab activates its form; the manager raises
' TabDisplayed, TabActivated, TabSelected and TabClosed with the tab (MdiTabEventArgs.Tab.Form).
' A tab's context menu closes its form (texts from Resources.Customizer).
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinTabbedMdi

    Public Enum ViewStyle
        [Default] = 0
        Standard = 1
        Office2003 = 2
        Office2007 = 3
        VisualStudio2005 = 4
    End Enum

    ''' <summary>The tabbed MDI manager's texts, which the program can replace.</summary>
    Public NotInheritable Class Resources
        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Customizer As New ResourceCustomizer
    End Class

    Public Class TabGroupSettings
        ''' <summary>
        ''' These three settings are only stored and the strip never reads them. The tabs keep the
        ''' TabControl's own widths and show no close button, whereas the Infragistics tab group
        ''' applies these settings to its tabs.
        ''' </summary>
        Public Property CloseButtonLocation As UltraWinTabs.TabCloseButtonLocation
        Public Property MaxTabWidth As Integer
        Public Property MinTabWidth As Integer
    End Class

    ''' <summary>The tab of one MDI child form.</summary>
    Public Class MdiTab
        Friend ReadOnly Seite As TabPage

        Friend Sub New(ByVal form As Form)
            Me.Form = form
            Seite = New TabPage(form.Text) With {.Tag = Me}
        End Sub

        Public ReadOnly Property Form As Form

        Public ReadOnly Property Text As String
            Get
                Return Seite.Text
            End Get
        End Property
    End Class

    Public Class MdiTabEventArgs
        Inherits EventArgs

        Public Sub New(ByVal tab As MdiTab)
            Me.Tab = tab
        End Sub

        Public ReadOnly Property Tab As MdiTab
    End Class

    Public Class UltraTabbedMdiManager
        Inherits Component
        Implements ISupportInitialize

        Private _mdiParent As Form
        Private ReadOnly _tabs As New List(Of MdiTab)
        Private ReadOnly _strip As New TabControl With {.Dock = DockStyle.Top, .Visible = False, .Name = "TabbedMdiStrip"}
        Private ReadOnly _menu As New ContextMenuStrip
        Private _menuTab As MdiTab
        Private _appearance As Global.Infragistics.Win.Appearance
        Private _intStill As Integer

        Public Event TabActivated As EventHandler(Of MdiTabEventArgs)
        Public Event TabClosed As EventHandler(Of MdiTabEventArgs)
        Public Event TabDisplayed As EventHandler(Of MdiTabEventArgs)
        Public Event TabSelected As EventHandler(Of MdiTabEventArgs)

        Public Sub New()
            _strip.Height = _strip.Font.Height + 10
            AddHandler _strip.SelectedIndexChanged, AddressOf Strip_SelectedIndexChanged
            AddHandler _strip.MouseUp, AddressOf Strip_MouseUp
            AddHandler _menu.Opening, AddressOf Menu_Opening
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property TabGroupSettings As New TabGroupSettings
        ''' <summary>
        ''' ViewStyle is only stored and nothing in this stub reads it. The strip keeps the plain
        ''' TabControl look, whereas Infragistics draws its tabs in the chosen style.
        ''' </summary>
        Public Property ViewStyle As ViewStyle
        Public Property SettingsKey As String

        Public Property Appearance As Global.Infragistics.Win.Appearance
            Get
                Return _appearance
            End Get
            Set(ByVal value As Global.Infragistics.Win.Appearance)
                _appearance = value
                ApplyTo(value, _strip)
                _strip.Height = _strip.Font.Height + 10
            End Set
        End Property

        ''' <summary>The tab of the active MDI child; Nothing when no child is open.</summary>
        Public ReadOnly Property ActiveTab As MdiTab

        ''' <summary>The MDI container whose children get tabs.</summary>
        Public Property MdiParent As Form
            Get
                Return _mdiParent
            End Get
            Set(ByVal value As Form)
                If _mdiParent IsNot Nothing Then
                    RemoveHandler _mdiParent.MdiChildActivate, AddressOf Parent_MdiChildActivate
                    _mdiParent.Controls.Remove(_strip)
                End If
                _mdiParent = value
                If value IsNot Nothing Then
                    AddHandler value.MdiChildActivate, AddressOf Parent_MdiChildActivate
                    value.Controls.Add(_strip)
                    PlaceStrip()
                End If
            End Set
        End Property

        ''' <summary>Docks the strip right above the MDI area, below the form's other docked bars.</summary>
        Private Sub PlaceStrip()
            _strip.BringToFront()
        End Sub

        Private Function TabOf(ByVal frm As Form) As MdiTab
            Return _tabs.FirstOrDefault(Function(t) t.Form Is frm)
        End Function

        Private Sub Parent_MdiChildActivate(ByVal sender As Object, ByVal e As EventArgs)
            Dim frm As Form = _mdiParent.ActiveMdiChild
            If frm Is Nothing OrElse frm.IsDisposed Then Exit Sub
            Dim tab As MdiTab = TabOf(frm)
            If tab Is Nothing Then
                tab = New MdiTab(frm)
                _tabs.Add(tab)
                AddHandler frm.FormClosed, AddressOf Child_FormClosed
                AddHandler frm.TextChanged, AddressOf Child_TextChanged
                _intStill += 1
                _strip.TabPages.Add(tab.Seite)
                _intStill -= 1
                _strip.Visible = True
                PlaceStrip()
                If frm.WindowState <> FormWindowState.Maximized Then frm.WindowState = FormWindowState.Maximized
                RaiseEvent TabDisplayed(Me, New MdiTabEventArgs(tab))
            End If
            If _ActiveTab Is tab Then Exit Sub
            _ActiveTab = tab
            _intStill += 1
            _strip.SelectedTab = tab.Seite
            _intStill -= 1
            RaiseEvent TabActivated(Me, New MdiTabEventArgs(tab))
        End Sub

        Private Sub Child_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim tab As MdiTab = TabOf(DirectCast(sender, Form))
            If tab IsNot Nothing Then tab.Seite.Text = tab.Form.Text
        End Sub

        Private Sub Child_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
            Dim frm As Form = DirectCast(sender, Form)
            RemoveHandler frm.FormClosed, AddressOf Child_FormClosed
            RemoveHandler frm.TextChanged, AddressOf Child_TextChanged
            Dim tab As MdiTab = TabOf(frm)
            If tab Is Nothing Then Exit Sub
            _tabs.Remove(tab)
            _intStill += 1
            _strip.TabPages.Remove(tab.Seite)
            _intStill -= 1
            _strip.Visible = _tabs.Count > 0
            If _ActiveTab Is tab Then
                Dim naechste As MdiTab = Nothing
                If _mdiParent IsNot Nothing AndAlso _mdiParent.ActiveMdiChild IsNot frm Then naechste = TabOf(_mdiParent.ActiveMdiChild)
                If naechste Is Nothing AndAlso _tabs.Count > 0 Then naechste = _tabs(_tabs.Count - 1)
                _ActiveTab = naechste
                If naechste IsNot Nothing Then
                    _intStill += 1
                    _strip.SelectedTab = naechste.Seite
                    _intStill -= 1
                End If
            End If
            ' Mono lays out and draws the remaining tabs anew only when the strip's size changes
            _strip.Height += 1 : _strip.Height -= 1
            RaiseEvent TabClosed(Me, New MdiTabEventArgs(tab))
        End Sub

        Private Sub Strip_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _intStill > 0 OrElse _strip.SelectedTab Is Nothing Then Exit Sub
            Dim tab As MdiTab = DirectCast(_strip.SelectedTab.Tag, MdiTab)
            RaiseEvent TabSelected(Me, New MdiTabEventArgs(tab))
            tab.Form.Activate()
        End Sub

        Private Sub Strip_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
            For i As Integer = 0 To _strip.TabCount - 1
                If _strip.GetTabRect(i).Contains(e.Location) Then
                    _menuTab = DirectCast(_strip.TabPages(i).Tag, MdiTab)
                    If e.Button = MouseButtons.Right Then _menu.Show(_strip, e.Location)
                    Exit Sub
                End If
            Next
        End Sub

        Private Sub Menu_Opening(ByVal sender As Object, ByVal e As CancelEventArgs)
            _menu.Items.Clear()
            _menu.Items.Add(Resources.Customizer.GetCustomizedString("MenuItemClose", "Close"), Nothing, Sub() If _menuTab IsNot Nothing Then _menuTab.Form.Close())
            _menu.Items.Add(New ToolStripSeparator)
            _menu.Items.Add(Resources.Customizer.GetCustomizedString("MenuItemCancel", "Cancel"), Nothing, Sub() _menu.Close())
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                _strip.Dispose()
                _menu.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
