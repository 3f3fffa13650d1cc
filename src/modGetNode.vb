' Finds a descendant node by comparing a path built from the LocalNames of nodes along the way,
' joined with no separator and starting below the start node. The search goes depth first, and the
' first match in document order is returned, or Nothing if there is none.
Imports System.Xml

Module modGetNode

    Public Function GetNodeByPathName(ByRef aktStartNode As Xml.XmlNode, ByVal strPfad As String) As XmlNode
        Dim aktNode As XmlNode

        aktNode = Nothing
        'Rekursionsverfahren
        Call FindeNode(aktStartNode, aktNode, strPfad, "")
        GetNodeByPathName = aktNode
    End Function
    Private Sub FindeNode(ByRef aktNodeHaupt As XmlNode, ByRef aktZielNode As XmlNode, ByVal strPfad As String, ByVal strAktPfad As String)
        Dim aktChildNode As XmlNode
        Dim strAktName As String
        'Falls bereits gescannt, dann raus
        If Not IsNothing(aktZielNode) Then Exit Sub

        'Durchlaufe alle children
        For Each aktChildNode In aktNodeHaupt.ChildNodes
            'name child
            strAktName = ""
            strAktName = aktChildNode.LocalName.ToString
            ' Example: for a child "a" with its own child "b", the path "ab" matches b. Text nodes
            ' contribute "#text" to the path.
            If strAktPfad & strAktName = strPfad Then
                aktZielNode = aktChildNode
                Exit Sub
            Else
                FindeNode(aktChildNode, aktZielNode, strPfad, strAktPfad & strAktName)
            End If
        Next aktChildNode

    End Sub

End Module
