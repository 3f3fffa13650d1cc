' Stand-in for the Infragistics toolbars and ribbon library (Infragistics.Win.UltraWinToolbars), which can't be had here:
' the ribbon with its tabs and groups, and the MDI merge of a child form's tabs into the parent's ribbon.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinToolbars

    ''' <summary>A group of tools on a ribbon tab.</summary>
    Public Class RibbonGroup
        Private bolVisible As Boolean = True
        Private strCaption As String = ""

        Public Sub New(ByVal key As String)
            Me.Key = key
            Tools = New KeyedItemsCollection(Of ToolBase)(Function(t) t.Key)
            AddHandler Tools.ItemAdded, Sub(t)
                                            t.Owner = Me
                                            Changed()
                                        End Sub
        End Sub

        Public Property Key As String
        Public ReadOnly Property Tools As KeyedItemsCollection(Of ToolBase)
        Public Property MergeOrder As Integer

        ''' <summary>The tab this group was designed on (a merged copy in the parent shows it but does not own it).</summary>
        Public Property Tab As RibbonTab

        Public Property Caption As String
            Get
                Return strCaption
            End Get
            Set(ByVal value As String)
                strCaption = If(value, "")
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return bolVisible
            End Get
            Set(ByVal value As Boolean)
                bolVisible = value
                Changed()
            End Set
        End Property

        Friend ReadOnly Property ToolbarsManager As UltraToolbarsManager
            Get
                If Tab Is Nothing OrElse Tab.Ribbon Is Nothing Then Return Nothing
                Return Tab.Ribbon.ToolbarsManager
            End Get
        End Property

        Private Sub Changed()
            If Tab IsNot Nothing Then Tab.Changed()
        End Sub
    End Class

    ''' <summary>A tab of the ribbon with its groups.</summary>
    Public Class RibbonTab
        Private bolVisible As Boolean = True
        Private strCaption As String = ""

        Public Sub New(ByVal key As String)
            Me.Key = key
            Groups = New KeyedItemsCollection(Of RibbonGroup)(Function(g) g.Key)
            AddHandler Groups.ItemAdded, Sub(g)
                                             g.Tab = Me
                                             Changed()
                                         End Sub
        End Sub

        Public Property Key As String
        Public ReadOnly Property Groups As KeyedItemsCollection(Of RibbonGroup)
        Public Property MergeOrder As Integer

        ''' <summary>The ribbon that shows this tab.</summary>
        Public Property Ribbon As Ribbon

        ''' <summary>For a tab the parent's ribbon shows for an MDI child: the child's tab it stands for.</summary>
        Friend Property SourceTab As RibbonTab

        ''' <summary>Groups of MDI children's tabs of the same key, shown on this tab while merged.</summary>
        Friend ReadOnly Property MergedGroups As New List(Of RibbonGroup)

        Private tabAttachedParent As RibbonTab

        ''' <summary>The tab of the MDI parent's ribbon that shows this (child's) tab, Nothing when not merged.</summary>
        Public ReadOnly Property AttachedParentTab As RibbonTab
            Get
                If Ribbon IsNot Nothing AndAlso Ribbon.ToolbarsManager IsNot Nothing Then Ribbon.ToolbarsManager.SyncWithMdiParent()
                Return tabAttachedParent
            End Get
        End Property

        Friend Sub SetAttachedParentTab(ByVal value As RibbonTab)
            tabAttachedParent = value
        End Sub

        Public Property Caption As String
            Get
                Return strCaption
            End Get
            Set(ByVal value As String)
                strCaption = If(value, "")
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                If SourceTab IsNot Nothing Then Return SourceTab.Visible
                Return bolVisible
            End Get
            Set(ByVal value As Boolean)
                If SourceTab IsNot Nothing Then
                    SourceTab.Visible = value
                Else
                    bolVisible = value
                    Changed()
                End If
            End Set
        End Property

        ''' <summary>The groups this tab shows: its own and merged ones, or those of the child's tab it stands for, by merge order.</summary>
        Friend Function ShownGroups() As List(Of RibbonGroup)
            Dim lst As New List(Of RibbonGroup)
            If SourceTab IsNot Nothing Then
                lst.AddRange(SourceTab.Groups)
            Else
                lst.AddRange(Groups)
            End If
            lst.AddRange(MergedGroups)
            Return lst.Select(Function(g, i) New With {.g = g, .i = i}).OrderBy(Function(x) x.g.MergeOrder).ThenBy(Function(x) x.i).Select(Function(x) x.g).ToList()
        End Function

        ''' <summary>Scrolls the tab row so that this tab's header shows.</summary>
        Public Sub BringIntoView()
            If Ribbon IsNot Nothing Then Ribbon.BringTabIntoView(Me)
        End Sub

        Friend Sub Changed()
            If Ribbon IsNot Nothing Then Ribbon.OnChanged()
            If tabAttachedParent IsNot Nothing AndAlso tabAttachedParent.Ribbon IsNot Nothing Then tabAttachedParent.Ribbon.OnChanged()
        End Sub
    End Class

    ''' <summary>A caption over tabs that belong together (kept as the designers set it).</summary>
    Public Class ContextualTabGroup
        Public Sub New(ByVal key As String)
            Me.Key = key
        End Sub

        Public Property Key As String
        Public Property Caption As String
    End Class

    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class QuickAccessToolbar
        Public Property Visible As Boolean = True
    End Class

    ''' <summary>The ribbon of a toolbars manager: its own tabs and, on an MDI parent, the tabs merged from the active child.</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class Ribbon
        Private bolVisible As Boolean
        Private tabSelected As RibbonTab
        Private ReadOnly lstMergedTabs As New List(Of RibbonTab)
        Private ReadOnly lstMergedRibbons As New List(Of Ribbon)

        ''' <summary>Raised when tabs, groups or the selection change, so the view is rebuilt.</summary>
        Friend Event RibbonChanged()
        ''' <summary>Raised by BringIntoView with the tab whose header must show.</summary>
        Friend Event TabBringIntoView(ByVal tab As RibbonTab)

        Friend Sub New(ByVal manager As UltraToolbarsManager)
            ToolbarsManager = manager
            NonInheritedRibbonTabs = New KeyedItemsCollection(Of RibbonTab)(Function(t) t.Key)
            AddHandler NonInheritedRibbonTabs.ItemAdded, Sub(t)
                                                             t.Ribbon = Me
                                                             OnChanged()
                                                         End Sub
        End Sub

        Friend ReadOnly Property ToolbarsManager As UltraToolbarsManager

        Public ReadOnly Property NonInheritedRibbonTabs As KeyedItemsCollection(Of RibbonTab)
        Public ReadOnly Property NonInheritedContextualTabGroups As New KeyedItemsCollection(Of ContextualTabGroup)(Function(c) c.Key)
        Public ReadOnly Property QuickAccessToolbar As New QuickAccessToolbar
        Public Property FileMenuStyle As FileMenuStyle
        Public Property RibbonAreaAppearance As Infragistics.Win.Appearance

        Public Property Visible As Boolean
            Get
                Return bolVisible
            End Get
            Set(ByVal value As Boolean)
                bolVisible = value
                OnChanged()
            End Set
        End Property

        ''' <summary>All tabs: the own ones and those merged from an MDI child, by merge order.</summary>
        Public ReadOnly Property Tabs As KeyedItemsCollection(Of RibbonTab)
            Get
                Dim lst As New List(Of RibbonTab)(NonInheritedRibbonTabs)
                lst.AddRange(lstMergedTabs)
                Dim col As New KeyedItemsCollection(Of RibbonTab)(Function(t) t.Key)
                For Each t As RibbonTab In lst.Select(Function(x, i) New With {.t = x, .i = i}).OrderBy(Function(x) x.t.MergeOrder).ThenBy(Function(x) x.i).Select(Function(x) x.t)
                    col.Add(t)
                Next
                Return col
            End Get
        End Property

        ''' <summary>The tab whose groups show; a hidden or removed tab gives way to the first visible one.</summary>
        Public Property SelectedTab As RibbonTab
            Get
                Dim shown As List(Of RibbonTab) = Tabs.Where(Function(t) t.Visible).ToList()
                If tabSelected Is Nothing OrElse Not shown.Contains(tabSelected) Then Return shown.FirstOrDefault()
                Return tabSelected
            End Get
            Set(ByVal value As RibbonTab)
                tabSelected = value
                OnChanged()
            End Set
        End Property

        Friend Sub OnChanged()
            RaiseEvent RibbonChanged()
        End Sub

        Friend Sub BringTabIntoView(ByVal tab As RibbonTab)
            RaiseEvent TabBringIntoView(tab)
        End Sub

        Friend Function IsMerged(ByVal child As Ribbon) As Boolean
            Return lstMergedRibbons.Contains(child)
        End Function

        ''' <summary>Shows a child's tabs: a tab of the same key takes its groups, any other becomes a tab of its own here.</summary>
        Friend Sub Merge(ByVal child As Ribbon)
            If lstMergedRibbons.Contains(child) Then Exit Sub
            lstMergedRibbons.Add(child)
            For Each ct As RibbonTab In child.NonInheritedRibbonTabs
                If NonInheritedRibbonTabs.Exists(ct.Key) Then
                    Dim own As RibbonTab = NonInheritedRibbonTabs(ct.Key)
                    own.MergedGroups.AddRange(ct.Groups)
                    ct.SetAttachedParentTab(own)
                Else
                    Dim copy As New RibbonTab(ct.Key)
                    copy.Caption = ct.Caption
                    copy.MergeOrder = ct.MergeOrder
                    copy.SourceTab = ct
                    copy.Ribbon = Me
                    lstMergedTabs.Add(copy)
                    ct.SetAttachedParentTab(copy)
                End If
            Next
            OnChanged()
        End Sub

        ''' <summary>Takes a child's tabs and groups off again.</summary>
        Friend Sub Unmerge(ByVal child As Ribbon)
            If Not lstMergedRibbons.Remove(child) Then Exit Sub
            For Each ct As RibbonTab In child.NonInheritedRibbonTabs
                For Each own As RibbonTab In NonInheritedRibbonTabs
                    own.MergedGroups.RemoveAll(Function(g) ct.Groups.Contains(g))
                Next
                lstMergedTabs.RemoveAll(Function(t) t.SourceTab Is ct)
                If tabSelected IsNot Nothing AndAlso tabSelected.SourceTab Is ct Then tabSelected = Nothing
                ct.SetAttachedParentTab(Nothing)
            Next
            OnChanged()
        End Sub
    End Class

End Namespace
