' Stand-in for the Infragistics toolbars and ribbon library (Infragistics.Win.UltraWinToolbars), which can't be had here:
' the tools (ButtonTool, PopupMenuTool), their shared and instance properties, and the keyed collections.
' A tool in a ribbon group, popup menu or toolbar is an instance; the manager's Tools collection holds the root tool of
' the same key, whose SharedProps (caption, images, enabled, visible) all instances share.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinToolbars

    ''' <summary>A list of items found by index or by key (case-insensitive, as the designers' keys are matched).</summary>
    Public Class KeyedItemsCollection(Of T)
        Implements IEnumerable(Of T)

        Private ReadOnly lstItems As New List(Of T)
        Private ReadOnly fnKey As Func(Of T, String)
        Friend Event ItemAdded(ByVal item As T)

        Friend Sub New(ByVal keyOf As Func(Of T, String))
            fnKey = keyOf
        End Sub

        Public Function Add(ByVal item As T) As T
            lstItems.Add(item)
            RaiseEvent ItemAdded(item)
            Return item
        End Function

        Public Sub AddRange(ByVal items() As T)
            For Each item As T In items
                Add(item)
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return lstItems.Count
            End Get
        End Property

        Public Function Exists(ByVal key As String) As Boolean
            Return IndexOf(key) >= 0
        End Function

        Public Function IndexOf(ByVal key As String) As Integer
            For i As Integer = 0 To lstItems.Count - 1
                If String.Equals(fnKey(lstItems(i)), key, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Default Public ReadOnly Property Item(ByVal key As String) As T
            Get
                Dim i As Integer = IndexOf(key)
                If i < 0 Then Throw New KeyNotFoundException("Key not found: " & key)
                Return lstItems(i)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As T
            Get
                Return lstItems(index)
            End Get
        End Property

        Friend Sub Remove(ByVal item As T)
            lstItems.Remove(item)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return lstItems.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return lstItems.GetEnumerator()
        End Function
    End Class

    ''' <summary>The images of a tool at one size (AppearancesSmall: 16 pixels, AppearancesLarge: 32 pixels).</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class ToolAppearances
        Private appAppearance As Infragistics.Win.Appearance
        Private ReadOnly owner As SharedProps

        Friend Sub New(ByVal owner As SharedProps)
            Me.owner = owner
        End Sub

        Public Property Appearance As Infragistics.Win.Appearance
            Get
                If appAppearance Is Nothing Then appAppearance = New Infragistics.Win.Appearance
                Return appAppearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                appAppearance = value
                owner.OnChanged("Appearance")
            End Set
        End Property

        ''' <summary>The image as it was set: a Bitmap or an Icon (Nothing when none).</summary>
        Friend Function GetImage() As Object
            If appAppearance Is Nothing OrElse Not (TypeOf appAppearance.Image Is Image OrElse TypeOf appAppearance.Image Is Icon) Then Return Nothing
            Return appAppearance.Image
        End Function
    End Class

    ''' <summary>Properties all instances of a tool share.</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class SharedProps
        Private strCaption As String = ""
        Private bolEnabled As Boolean = True
        Private bolVisible As Boolean = True
        Private scShortcut As Shortcut = Shortcut.None

        ''' <summary>Raised with the property name when a shown property changes, so the ribbon buttons follow.</summary>
        Friend Event Changed(ByVal propertyName As String)

        Friend Sub New()
            AppearancesSmall = New ToolAppearances(Me)
            AppearancesLarge = New ToolAppearances(Me)
        End Sub

        Friend Sub OnChanged(ByVal propertyName As String)
            RaiseEvent Changed(propertyName)
        End Sub

        Public Property Caption As String
            Get
                Return strCaption
            End Get
            Set(ByVal value As String)
                strCaption = If(value, "")
                OnChanged("Caption")
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return bolEnabled
            End Get
            Set(ByVal value As Boolean)
                If bolEnabled = value Then Exit Property
                bolEnabled = value
                OnChanged("Enabled")
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return bolVisible
            End Get
            Set(ByVal value As Boolean)
                If bolVisible = value Then Exit Property
                bolVisible = value
                OnChanged("Visible")
            End Set
        End Property

        Public Property Shortcut As Shortcut
            Get
                Return scShortcut
            End Get
            Set(ByVal value As Shortcut)
                scShortcut = value
                OnChanged("Shortcut")
            End Set
        End Property

        Public Property MergeOrder As Integer

        Public ReadOnly Property AppearancesSmall As ToolAppearances
        Public ReadOnly Property AppearancesLarge As ToolAppearances
    End Class

    ''' <summary>Properties of one instance of a tool (its place in a ribbon group).</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class InstanceProps
        Public Property IsFirstInGroup As Boolean
        Public Property MinimumSizeOnRibbon As RibbonToolSize = RibbonToolSize.Default
        Public Property PreferredSizeOnRibbon As RibbonToolSize = RibbonToolSize.Default
    End Class

    ''' <summary>The base of all tools: a key, shared and instance properties, and the place that holds it.</summary>
    Public MustInherit Class ToolBase
        Private ReadOnly spOwn As New SharedProps

        Protected Sub New(ByVal key As String)
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As String
        Public ReadOnly Property InstanceProps As New InstanceProps

        ''' <summary>The collection owner: the manager (root tool), a ribbon group, a popup menu or a toolbar.</summary>
        Friend Property Owner As Object

        ''' <summary>The root tool's own properties, as the designers set them.</summary>
        Public ReadOnly Property SharedPropsInternal As SharedProps
            Get
                Return spOwn
            End Get
        End Property

        ''' <summary>The properties shared by every instance of this key: those of the manager's root tool.</summary>
        Public ReadOnly Property SharedProps As SharedProps
            Get
                Dim root As ToolBase = RootTool
                If root Is Nothing OrElse root Is Me Then Return spOwn
                Return root.SharedPropsInternal
            End Get
        End Property

        ''' <summary>The manager this tool belongs to, found through the group, tab and ribbon that hold it.</summary>
        Public ReadOnly Property ToolbarsManager As UltraToolbarsManager
            Get
                If TypeOf Owner Is UltraToolbarsManager Then Return DirectCast(Owner, UltraToolbarsManager)
                If TypeOf Owner Is RibbonGroup Then Return DirectCast(Owner, RibbonGroup).ToolbarsManager
                If TypeOf Owner Is ToolBase Then Return DirectCast(Owner, ToolBase).ToolbarsManager
                If TypeOf Owner Is UltraToolbar Then Return DirectCast(Owner, UltraToolbar).ToolbarsManager
                Return Nothing
            End Get
        End Property

        ''' <summary>The manager's root tool with this key (Nothing while the tool is not yet joined to a manager).</summary>
        Friend ReadOnly Property RootTool As ToolBase
            Get
                If TypeOf Owner Is UltraToolbarsManager Then Return Me
                Dim mgr As UltraToolbarsManager = ToolbarsManager
                If mgr Is Nothing OrElse Not mgr.Tools.Exists(Key) Then Return Nothing
                Return mgr.Tools(Key)
            End Get
        End Property
    End Class

    Public Class ButtonTool
        Inherits ToolBase

        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub
    End Class

    ''' <summary>A tool that opens a menu of further tools.</summary>
    Public Class PopupMenuTool
        Inherits ToolBase

        Public Sub New(ByVal key As String)
            MyBase.New(key)
            Tools = New KeyedItemsCollection(Of ToolBase)(Function(t) t.Key)
            AddHandler Tools.ItemAdded, Sub(t) t.Owner = Me
        End Sub

        Public ReadOnly Property Tools As KeyedItemsCollection(Of ToolBase)
    End Class

End Namespace
