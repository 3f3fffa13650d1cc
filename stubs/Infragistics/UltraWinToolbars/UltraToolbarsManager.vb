' Stand-in for the Infragistics toolbars and ribbon library (Infragistics.Win.UltraWinToolbars), which can't be had here:
' the toolbars manager component with its tools, toolbars and ribbon, the ToolClick event, and the MDI merge: while an
' MDI child with a manager of its own is the active child, the parent's ribbon shows the child's tabs, and a click on
' one of their tools raises ToolClick on the child's manager.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinToolbars

    Public Class ToolClickEventArgs
        Inherits EventArgs

        Public Sub New(ByVal tool As ToolBase)
            Me.Tool = tool
        End Sub

        ''' <summary>The tool instance that was clicked (its Key names the command).</summary>
        Public ReadOnly Property Tool As ToolBase
    End Class

    Public Delegate Sub ToolClickEventHandler(ByVal sender As Object, ByVal e As ToolClickEventArgs)

    ''' <summary>A named set of state tools (kept as the designers set it).</summary>
    Public Class OptionSet
        Public Sub New(ByVal key As String)
            Me.Key = key
        End Sub

        Public Property Key As String
    End Class

    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class MiniToolbar
        Public Property ToolRowCount As Integer = 1
    End Class

    ''' <summary>A classic toolbar of tools (menu bar, standard bar); the project's are all hidden behind the ribbon.</summary>
    Public Class UltraToolbar
        Public Sub New(ByVal key As String)
            Me.Key = key
            NonInheritedTools = New KeyedItemsCollection(Of ToolBase)(Function(t) t.Key)
            AddHandler NonInheritedTools.ItemAdded, Sub(t) t.Owner = Me
        End Sub

        Public Property Key As String
        Public ReadOnly Property NonInheritedTools As KeyedItemsCollection(Of ToolBase)
        Public Property Text As String
        Public Property Visible As Boolean = True
        Public Property DockedColumn As Integer
        Public Property DockedRow As Integer
        Public Property FloatingLocation As Point
        Public Property FloatingSize As Size
        Friend Property ToolbarsManager As UltraToolbarsManager
    End Class

    ''' <summary>The texts of the toolbars' own captions and tooltips, which the program can replace.</summary>
    Public NotInheritable Class Resources
        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Customizer As New Infragistics.Win.ResourceCustomizer
    End Class

    ''' <summary>The component that holds the tools, toolbars and ribbon of a form and raises ToolClick.</summary>
    Public Class UltraToolbarsManager
        Inherits Component
        Implements ISupportInitialize

        Private Shared ReadOnly lstManagers As New List(Of UltraToolbarsManager)

        Private ctlContainer As ContainerControl
        Private bolInitializing As Boolean
        Private bolClosed As Boolean
        Private mgrMerged As UltraToolbarsManager
        Friend ReadOnly lstDockAreas As New List(Of UltraToolbarsDockArea)

        Public Event ToolClick As ToolClickEventHandler

        Public Sub New()
            Ribbon = New Ribbon(Me)
            Tools = New KeyedItemsCollection(Of ToolBase)(Function(t) t.Key)
            AddHandler Tools.ItemAdded, Sub(t)
                                            t.Owner = Me
                                            Ribbon.OnChanged()
                                        End Sub
            Toolbars = New KeyedItemsCollection(Of UltraToolbar)(Function(t) t.Key)
            AddHandler Toolbars.ItemAdded, Sub(t) t.ToolbarsManager = Me
            SyncLock lstManagers
                lstManagers.Add(Me)
            End SyncLock
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property Ribbon As Ribbon
        Public ReadOnly Property Tools As KeyedItemsCollection(Of ToolBase)
        Public ReadOnly Property Toolbars As KeyedItemsCollection(Of UltraToolbar)
        Public ReadOnly Property OptionSets As New KeyedItemsCollection(Of OptionSet)(Function(o) o.Key)
        Public ReadOnly Property MiniToolbar As New MiniToolbar
        Public Property DesignerFlags As Integer
        Public Property DockWithinContainerBaseType As Type
        Public Property ImageTransparentColor As Color = Color.Empty
        Public Property LockToolbars As Boolean
        Public Property MenuAnimationStyle As MenuAnimationStyle
        Public Property Office2007UICompatibility As Boolean = True
        Public Property ShowFullMenusDelay As Integer
        Public Property Style As ToolbarStyle
        Public Property UseLargeImagesOnToolbar As Boolean

        Friend ReadOnly Property IsInitializing As Boolean
            Get
                Return bolInitializing
            End Get
        End Property

        ''' <summary>The form the toolbars and ribbon belong to.</summary>
        Public Property DockWithinContainer As ContainerControl
            Get
                Return ctlContainer
            End Get
            Set(ByVal value As ContainerControl)
                Dim frmOld As Form = TryCast(ctlContainer, Form)
                If frmOld IsNot Nothing Then
                    RemoveHandler frmOld.MdiChildActivate, AddressOf Container_MdiChildActivate
                    RemoveHandler frmOld.ParentChanged, AddressOf Container_ParentChanged
                    RemoveHandler frmOld.Load, AddressOf Container_ParentChanged
                    RemoveHandler frmOld.Activated, AddressOf Container_Activated
                    RemoveHandler frmOld.FormClosed, AddressOf Container_FormClosed
                End If
                ctlContainer = value
                Dim frm As Form = TryCast(value, Form)
                If frm IsNot Nothing Then
                    AddHandler frm.MdiChildActivate, AddressOf Container_MdiChildActivate
                    AddHandler frm.ParentChanged, AddressOf Container_ParentChanged
                    AddHandler frm.Load, AddressOf Container_ParentChanged
                    AddHandler frm.Activated, AddressOf Container_Activated
                    AddHandler frm.FormClosed, AddressOf Container_FormClosed
                End If
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            bolInitializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            bolInitializing = False
            Ribbon.OnChanged()
        End Sub

        ''' <summary>Raises ToolClick for a tool of this manager, as a click on its button does.</summary>
        Friend Sub OnToolClick(ByVal tool As ToolBase)
            RaiseEvent ToolClick(Me, New ToolClickEventArgs(tool))
        End Sub

#Region "MDI merge"

        ''' <summary>The manager whose DockWithinContainer is the given form.</summary>
        Friend Shared Function FromForm(ByVal frm As Form) As UltraToolbarsManager
            If frm Is Nothing Then Return Nothing
            SyncLock lstManagers
                Return lstManagers.FirstOrDefault(Function(m) m.ctlContainer Is frm AndAlso Not m.bolClosed)
            End SyncLock
        End Function

        ''' <summary>The manager of the MDI parent when this manager's form is an MDI child.</summary>
        Friend Function MdiParentManager() As UltraToolbarsManager
            Dim frm As Form = TryCast(ctlContainer, Form)
            If frm Is Nothing OrElse frm.MdiParent Is Nothing Then Return Nothing
            Return FromForm(frm.MdiParent)
        End Function

        ''' <summary>Brings the merge of the MDI parent's ribbon up to date (this manager's form being a child).</summary>
        Friend Sub SyncWithMdiParent()
            Dim pm As UltraToolbarsManager = MdiParentManager()
            If pm IsNot Nothing Then pm.SyncMdiMerge()
        End Sub

        ''' <summary>Shows the tabs of the active MDI child's manager in this (parent's) ribbon, and only those.</summary>
        Friend Sub SyncMdiMerge()
            Dim frm As Form = TryCast(ctlContainer, Form)
            If frm Is Nothing Then Exit Sub
            Dim mgrWanted As UltraToolbarsManager = Nothing
            Dim frmActive As Form = frm.ActiveMdiChild
            If frmActive IsNot Nothing AndAlso Not frmActive.IsDisposed Then mgrWanted = FromForm(frmActive)
            If mgrWanted Is mgrMerged Then Exit Sub
            If mgrMerged IsNot Nothing Then Ribbon.Unmerge(mgrMerged.Ribbon)
            mgrMerged = mgrWanted
            If mgrMerged IsNot Nothing Then Ribbon.Merge(mgrMerged.Ribbon)
        End Sub

        ''' <summary>An MDI child's own dock areas stay hidden: its ribbon shows in the parent's.</summary>
        Friend Sub UpdateDockAreas()
            Dim bolShow As Boolean = MdiParentManager() Is Nothing
            For Each area As UltraToolbarsDockArea In lstDockAreas
                area.Visible = bolShow
            Next
        End Sub

        Private Sub Container_MdiChildActivate(ByVal sender As Object, ByVal e As EventArgs)
            SyncMdiMerge()
        End Sub

        Private Sub Container_ParentChanged(ByVal sender As Object, ByVal e As EventArgs)
            UpdateDockAreas()
            SyncWithMdiParent()
        End Sub

        Private Sub Container_Activated(ByVal sender As Object, ByVal e As EventArgs)
            SyncWithMdiParent()
        End Sub

        Private Sub Container_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
            Dim pm As UltraToolbarsManager = MdiParentManager()
            bolClosed = True
            If pm IsNot Nothing AndAlso pm.mgrMerged Is Me Then
                pm.Ribbon.Unmerge(Ribbon)
                pm.mgrMerged = Nothing
            End If
        End Sub

#End Region

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                Dim pm As UltraToolbarsManager = MdiParentManager()
                If pm IsNot Nothing AndAlso pm.mgrMerged Is Me Then
                    pm.Ribbon.Unmerge(Ribbon)
                    pm.mgrMerged = Nothing
                End If
                DockWithinContainer = Nothing
                SyncLock lstManagers
                    lstManagers.Remove(Me)
                End SyncLock
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
