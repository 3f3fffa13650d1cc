' Reads a six-level XML hierarchy into six string-keyed DataTables in a DataSet: hg, og, lg and
' ulg list entries, the grundtextnr positions, and their folgeposition entries. Each row gets a
' fresh GUID and carries its parent's GUID as a foreign key. ONLV4Import creates the tables and
' reads the root element's namespace prefix and URI. It then finds the highest list level present
' and hands that list's children to the matching Make...Daten routine, adding "nv" parent rows for
' any missing upper levels. Each routine walks one level, adds a row only when the element's
' number attribute is non-empty, and then calls the next level's routine with the new row's ID.
' The prefix string is passed down through each call because element names are compared as
' prefixed strings, not by namespace.
Imports System.Xml

Module modONLV4Import
    ''' <summary>
    ''' Entry point. The caller supplies the DataSet to fill, a loaded document, and the project ID
    ''' that becomes IDProjekte of each top-level row. The Tables.Add calls throw
    ''' DuplicateNameException if the DataSet already holds a table of the same name, so a DataSet
    ''' can take this import only once. Results exist only in dsONLV4. If the document has no XML
    ''' declaration, or none of hg-liste, og-liste or lg-liste, the six tables are created but stay
    ''' empty.
    ''' </summary>
    Public Sub ONLV4Import(ByRef dsONLV4 As DataSet, ByRef myDocument As XmlDocument, ByVal strIDProjekte As String)
        '==========> Hauptgewerk/Hauptposition

        dsONLV4.Tables.Add("staProjekteHG")
        ' Key columns hold GUID strings produced by Guid.NewGuid.ToString. IDProjekte is the only
        ' column that links outward, to the caller's project.
        dsONLV4.Tables("staProjekteHG").Columns.Add("IDProjekteHG", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteHG").Columns.Add("IDProjekte", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteHG").Columns.Add("HGNr", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteHG").Columns.Add("HGUeberschrift", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteHG").Columns.Add("HGVorbemerkung", Type.GetType("System.String"))
        '==========> Obergewerk/Position

        dsONLV4.Tables.Add("staProjekteOG")
        ' IDProjekteHG here is the foreign key to the parent staProjekteHG row. Each lower table
        ' repeats this pattern one level down.
        dsONLV4.Tables("staProjekteOG").Columns.Add("IDProjekteOG", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteOG").Columns.Add("IDProjekteHG", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteOG").Columns.Add("OGNr", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteOG").Columns.Add("OGUeberschrift", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteOG").Columns.Add("OGVorbemerkung", Type.GetType("System.String"))
        '==========> Leistungsgewerk/Position

        dsONLV4.Tables.Add("staProjekteLG")
        dsONLV4.Tables("staProjekteLG").Columns.Add("IDProjekteLG", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteLG").Columns.Add("IDProjekteOG", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteLG").Columns.Add("LGNr", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteLG").Columns.Add("LGUeberschrift", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteLG").Columns.Add("LGVorbemerkung", Type.GetType("System.String"))
        '==========> Unterleistungsgewerk/Unterposition

        dsONLV4.Tables.Add("staProjekteULG")
        dsONLV4.Tables("staProjekteULG").Columns.Add("IDProjekteULG", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULG").Columns.Add("IDProjekteLG", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULG").Columns.Add("ULGNr", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULG").Columns.Add("ULGUeberschrift", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULG").Columns.Add("ULGVorbemerkung", Type.GetType("System.String"))
        ' Of the four heading levels, only this one has an origin mark column; MakeULGDaten fills
        ' it from ulg-eigenschaften.
        dsONLV4.Tables("staProjekteULG").Columns.Add("ULGHerkunftskennzeichen", Type.GetType("System.String"))
        '==========> Unterleistungsposition CLeistung

        dsONLV4.Tables.Add("staProjekteULGPos")
        dsONLV4.Tables("staProjekteULGPos").Columns.Add("IDProjekteULGPos", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPos").Columns.Add("IDProjekteULG", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPos").Columns.Add("GrundtextNr", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPos").Columns.Add("Stichwort", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPos").Columns.Add("Langtext", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPos").Columns.Add("Herkunftskennzeichen", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPos").Columns.Add("Einheit", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPos").Columns.Add("Normalposition", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPos").Columns.Add("Leistungsteil", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPos").Columns.Add("LVMenge", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPos").Columns.Add("Nichtangeboten", Type.GetType("System.String"))
        ' This is the only non-string column. MakeULGPosDaten sets it True when the position had a
        ' folgeposition child, and only such rows get child rows in staProjekteULGPosFolgePos.
        dsONLV4.Tables("staProjekteULGPos").Columns.Add("MitFolgeposition", Type.GetType("System.Boolean"))
        '==========> Unterleistungsposition CLeistung FolgePos

        dsONLV4.Tables.Add("staProjekteULGPosFolgePos")
        ' Rows here are keyed by the ftnr attribute of a folgeposition element, not by nr.
        dsONLV4.Tables("staProjekteULGPosFolgePos").Columns.Add("IDProjekteULGPosFolgePos", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPosFolgePos").Columns.Add("IDProjekteULGPos", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPosFolgePos").Columns.Add("FolgepositionNr", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPosFolgePos").Columns.Add("Stichwort", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPosFolgePos").Columns.Add("Langtext", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPosFolgePos").Columns.Add("Herkunftskennzeichen", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPosFolgePos").Columns.Add("Einheit", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPosFolgePos").Columns.Add("Normalposition", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPosFolgePos").Columns.Add("Leistungsteil", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPosFolgePos").Columns.Add("LVMenge", Type.GetType("System.String"))
        dsONLV4.Tables("staProjekteULGPosFolgePos").Columns.Add("Nichtangeboten", Type.GetType("System.String"))

        Dim strName As String
        ' Holds the root element's namespace URI for the list lookups below; it stays empty when
        ' the root has no namespace.
        Dim strnamespace As String = ""
        ' Holds the root's prefix including the colon, for example "p:". It stays empty for
        ' unprefixed roots and is passed to each Make routine for name comparisons.
        Dim strnamespacePrefix As String = ""
        Dim node As XmlNode
        ' The document needs at least one child node; with none, node is Nothing and reading Name
        ' throws NullReferenceException.
        node = myDocument.FirstChild

        strName = node.Name
        ' The import runs only when the first node is the XML declaration, whose Name is "xml".
        ' The node that follows it is treated as the root element. If that node is a comment or
        ' doctype instead, the prefix and URI come out empty and the lists are searched by plain
        ' name.
        If strName.ToLower = "xml" And Not IsNothing(node.NextSibling) Then
            Dim xmlSubnode As XmlNode
            xmlSubnode = node.NextSibling
            If Not IsNothing(xmlSubnode) Then
                Dim strxmlSubnodeName As String
                Dim strSplitArray() As String
                'Hauptknoten
                strxmlSubnodeName = xmlSubnode.Name
                'NamespacePraefix bez.
                If strxmlSubnodeName <> "" Then
                    ' Example: a root named "p:root" splits into "p" and "root", which gives the
                    ' prefix "p:". A root named "root" yields one part, so the prefix stays "".
                    strSplitArray = strxmlSubnodeName.Split(":"c)
                    If strSplitArray.Length > 1 Then
                        If strSplitArray(0).ToString <> "" Then
                            strnamespacePrefix = strSplitArray(0) & ":"
                        End If
                    End If
                End If
                'nadespace ermitteln
                strnamespace = xmlSubnode.NamespaceURI
            End If
            ' Only the first match of each list name, in document order, is used. With a URI the
            ' search matches the local name inside that namespace; without one it matches the full
            ' element name.
            Dim aktNodeList As XmlNodeList
            'weiter mit den Tags der Datei je nach dem, ob Namespace oder nicht
            If strnamespace <> "" Then
                aktNodeList = myDocument.GetElementsByTagName("hg-liste", strnamespace)
            Else
                aktNodeList = myDocument.GetElementsByTagName("hg-liste")
            End If
            If aktNodeList.Count > 0 Then
                ' The HG level exists, so parsing starts at the top. Every lower level is then
                ' reached through the nested lists, not through these document-wide lookups.
                MakeHGDaten(myDocument, aktNodeList.Item(0).ChildNodes, dsONLV4, strIDProjekte, strnamespacePrefix)
            Else
                'keine Hauptgewerke Vorhanden, also wieder Namespace etc beachten
                If strnamespace <> "" Then
                    aktNodeList = myDocument.GetElementsByTagName("og-liste", strnamespace)
                Else
                    aktNodeList = myDocument.GetElementsByTagName("og-liste")
                End If
                ' Without hg-liste the tree starts one level lower. A placeholder HG row with "nv"
                ' in its text columns gives the OG rows a parent ID to point to.
                If aktNodeList.Count > 0 Then
                    'HGdaten anlegen mit "nv" "nv" "nv" da hier nicht vorhanden
                    Dim HGrow1 As DataRow
                    HGrow1 = dsONLV4.Tables("staProjekteHG").NewRow
                    HGrow1("IDProjekteHG") = System.Guid.NewGuid.ToString
                    HGrow1("IDProjekte") = strIDProjekte
                    HGrow1("HGNr") = "nv"
                    HGrow1("HGUeberschrift") = "nv"
                    HGrow1("HGVorbemerkung") = "nv"
                    dsONLV4.Tables("staProjekteHG").Rows.Add(HGrow1)
                    ' The placeholder's GUID is read back from the row, so the OG rows reference
                    ' exactly the ID stored in staProjekteHG.
                    MakeOGDaten(myDocument, aktNodeList.Item(0).ChildNodes, dsONLV4, HGrow1("IDProjekteHG").ToString, strnamespacePrefix)
                Else
                    'Keine OGewerke Vorhanden, also wieder Namespace etc beachten
                    If strnamespace <> "" Then
                        aktNodeList = myDocument.GetElementsByTagName("lg-liste", strnamespace)
                    Else
                        aktNodeList = myDocument.GetElementsByTagName("lg-liste")
                    End If
                    ' With neither upper list present, two placeholder rows are chained, HG and
                    ' then OG under it, before LG parsing starts. If lg-liste is also missing,
                    ' nothing is imported; the ulg and position levels are never searched on their
                    ' own.
                    If aktNodeList.Count > 0 Then
                        'HGdaten anlegen mit "nv" "nv" "nv" da hier nicht vorhanden
                        Dim HGrow1 As DataRow
                        'HG neu
                        HGrow1 = dsONLV4.Tables("staProjekteHG").NewRow
                        HGrow1("IDProjekteHG") = System.Guid.NewGuid.ToString
                        HGrow1("IDProjekte") = strIDProjekte
                        HGrow1("HGNr") = "nv"
                        HGrow1("HGUeberschrift") = "nv"
                        HGrow1("HGVorbemerkung") = "nv"
                        dsONLV4.Tables("staProjekteHG").Rows.Add(HGrow1)
                        'OG neu
                        Dim OGrow1 As DataRow
                        OGrow1 = dsONLV4.Tables("staProjekteOG").NewRow
                        OGrow1("IDProjekteOG") = System.Guid.NewGuid.ToString
                        OGrow1("IDProjekteHG") = HGrow1("IDProjekteHG").ToString
                        OGrow1("OGNr") = "nv"
                        OGrow1("OGUeberschrift") = "nv"
                        OGrow1("OGVorbemerkung") = "nv"
                        dsONLV4.Tables("staProjekteOG").Rows.Add(OGrow1)
                        ' LG rows hang under the placeholder OG, which hangs under the placeholder
                        ' HG, so queries that join through all levels still find them.
                        MakeLGDaten(myDocument, aktNodeList.Item(0).ChildNodes, dsONLV4, OGrow1("IDProjekteOG").ToString, strnamespacePrefix)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns each hg element in an hg-liste into a staProjekteHG row under strIDProjekte, then
    ''' recurses into that hg's og-liste. strNamespaceName is the prefix with its colon, not the
    ''' URI. Non-element children such as whitespace text or comments fail the name test and are
    ''' skipped.
    ''' </summary>
    Private Sub MakeHGDaten(ByRef myDocument As XmlDocument, ByRef aktNodeList As XmlNodeList, ByRef dsONLV4 As DataSet, ByVal strIDProjekte As String, ByVal strNamespaceName As String)
        Dim aktNodeList1 As XmlNodeList
        For Each aktNode As XmlNode In aktNodeList
            ' Reset for each element, so an hg without its own og-liste does not recurse into the
            ' previous sibling's list.
            aktNodeList1 = Nothing
            ' A GUID is drawn for each child node, including ones later skipped. Only the GUID of
            ' a row that is actually added is ever stored or passed down.
            Dim strIDProjekteHG As String = System.Guid.NewGuid.ToString
            Dim strHGNr As String = ""
            Dim strHGUeberschrift As String = ""
            Dim strHGVorbemerkung As String = ""
            ' The element's own name is compared as written, case-sensitively. The property
            ' children below are lowercased before comparison.
            If aktNode.Name = strNamespaceName & "hg" Then
                Dim attrColl As XmlAttributeCollection
                Dim attr As XmlAttribute
                attrColl = aktNode.Attributes
                ' Attribute names are matched without a prefix, and the first "nr" found wins.
                For Each attr In attrColl
                    If attr.Name = "nr" Then
                        strHGNr = attr.Value
                        Exit For
                    End If
                Next

                'Eigenschaften
                Dim aktuellerEintrag As XmlNode
                ' The properties and the og-liste are collected in one pass, and the row is
                ' written only after it, so child order does not matter. A repeated child name
                ' overwrites the earlier value.
                For Each aktuellerEintrag In aktNode.ChildNodes
                    Dim strAktNodeName As String = aktuellerEintrag.Name.ToLower
                    If strAktNodeName = strNamespaceName & "hg-eigenschaften" Then
                        Dim aktuellerEintrag1 As XmlNode
                        For Each aktuellerEintrag1 In aktuellerEintrag.ChildNodes
                            Dim strAktNodeName1 As String = aktuellerEintrag1.Name.ToLower
                            If strAktNodeName1 = strNamespaceName & "ueberschrift" Then
                                ' InnerXml leaves entities escaped. The HtmlDecode applied when
                                ' the row is built turns them back, so "A &amp; B" is stored as "A
                                ' & B".
                                strHGUeberschrift = aktuellerEintrag1.InnerXml.ToString
                            ElseIf strAktNodeName1 = strNamespaceName & "vorbemerkung" Then
                                ' Unlike the heading, Vorbemerkung is stored without HtmlDecode,
                                ' so it keeps its inner markup with entities still escaped.
                                strHGVorbemerkung = aktuellerEintrag1.InnerXml.ToString
                                ' Prefix stripping example with prefix "p:": "<p:b>x</p:b>"
                                ' becomes "<b>x</p:b>" here and "<b>x</b>" on the next line. This
                                ' line cannot touch closing tags, because they have "/" after "<".
                                ' With an empty prefix both calls leave the string unchanged.
                                strHGVorbemerkung = strHGVorbemerkung.Replace("<" & strNamespaceName, "<")
                                strHGVorbemerkung = strHGVorbemerkung.Replace("</" & strNamespaceName, "</")
                            End If

                        Next
                    ElseIf strAktNodeName = strNamespaceName & "og-liste" Then
                        ' If an hg holds more than one og-liste, each one overwrites this
                        ' variable, so only the last is parsed.
                        aktNodeList1 = aktuellerEintrag.ChildNodes
                    End If
                Next
                ' An hg without a non-empty nr is dropped together with its whole subtree, because
                ' the recursion happens only inside this branch.
                If strHGNr <> "" Then
                    Dim HGrow As DataRow
                    HGrow = dsONLV4.Tables("staProjekteHG").NewRow
                    HGrow("IDProjekteHG") = strIDProjekteHG
                    HGrow("IDProjekte") = strIDProjekte
                    HGrow("HGNr") = strHGNr
                    HGrow("HGUeberschrift") = System.Web.HttpUtility.HtmlDecode(strHGUeberschrift)
                    HGrow("HGVorbemerkung") = strHGVorbemerkung
                    dsONLV4.Tables("staProjekteHG").Rows.Add(HGrow)
                    ' The new row's GUID becomes the parent key of each OG row created for this
                    ' hg.
                    If Not IsNothing(aktNodeList1) Then MakeOGDaten(myDocument, aktNodeList1, dsONLV4, strIDProjekteHG, strNamespaceName)
                End If


            End If
        Next
    End Sub
    ''' <summary>
    ''' Same walk one level down. Each og element becomes a staProjekteOG row tied to
    ''' strIDProjekteHG, which is either a parsed hg's ID or the "nv" placeholder from ONLV4Import.
    ''' The lg-liste under each og is passed on to MakeLGDaten.
    ''' </summary>
    Private Sub MakeOGDaten(ByRef myDocument As XmlDocument, ByRef aktHGNodeList As XmlNodeList, ByRef dsONLV4 As DataSet, ByVal strIDProjekteHG As String, ByVal strNamespaceName As String)
        Dim aktNodeList1 As XmlNodeList
        For Each aktNode As XmlNode In aktHGNodeList
            aktNodeList1 = Nothing
            Dim strIDProjekteOG As String = System.Guid.NewGuid.ToString
            Dim strOGNr As String = ""
            Dim strOGUeberschrift As String = ""
            Dim strOGVorbemerkung As String = ""
            If aktNode.Name = strNamespaceName & "og" Then
                Dim attrColl As XmlAttributeCollection
                Dim attr As XmlAttribute
                attrColl = aktNode.Attributes
                For Each attr In attrColl
                    If attr.Name = "nr" Then
                        strOGNr = attr.Value
                        Exit For
                    End If
                Next

                'Eigenschaften
                Dim aktuellerEintrag As XmlNode
                For Each aktuellerEintrag In aktNode.ChildNodes
                    Dim strAktNodeName As String = aktuellerEintrag.Name.ToLower
                    If strAktNodeName = strNamespaceName & "og-eigenschaften" Then
                        Dim aktuellerEintrag1 As XmlNode
                        For Each aktuellerEintrag1 In aktuellerEintrag.ChildNodes
                            Dim strAktNodeName1 As String = aktuellerEintrag1.Name.ToLower
                            If strAktNodeName1 = strNamespaceName & "ueberschrift" Then
                                strOGUeberschrift = aktuellerEintrag1.InnerXml.ToString
                            ElseIf strAktNodeName1 = strNamespaceName & "vorbemerkung" Then
                                ' Same prefix stripping as at the HG level; the heading is decoded
                                ' when the row is built, while this text is not.
                                strOGVorbemerkung = aktuellerEintrag1.InnerXml.ToString
                                strOGVorbemerkung = strOGVorbemerkung.Replace("<" & strNamespaceName, "<")
                                strOGVorbemerkung = strOGVorbemerkung.Replace("</" & strNamespaceName, "</")
                            End If

                        Next
                    ElseIf strAktNodeName = strNamespaceName & "lg-liste" Then
                        aktNodeList1 = aktuellerEintrag.ChildNodes
                    End If
                Next
                ' Only numbered og elements produce a row. The ID was drawn before this check, so
                ' the same value goes into the row and into the recursive call.
                If strOGNr <> "" Then
                    Dim OGrow As DataRow
                    OGrow = dsONLV4.Tables("staProjekteOG").NewRow
                    OGrow("IDProjekteOG") = strIDProjekteOG
                    OGrow("IDProjekteHG") = strIDProjekteHG
                    OGrow("OGNr") = strOGNr
                    OGrow("OGUeberschrift") = System.Web.HttpUtility.HtmlDecode(strOGUeberschrift)
                    OGrow("OGVorbemerkung") = strOGVorbemerkung
                    dsONLV4.Tables("staProjekteOG").Rows.Add(OGrow)
                    If Not IsNothing(aktNodeList1) Then MakeLGDaten(myDocument, aktNodeList1, dsONLV4, strIDProjekteOG, strNamespaceName)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Third level: each lg element becomes a staProjekteLG row under strIDProjekteOG, and its
    ''' ulg-liste feeds MakeULGDaten. This is the first routine called when the document has only
    ''' lg-liste.
    ''' </summary>
    Private Sub MakeLGDaten(ByRef myDocument As XmlDocument, ByRef aktOGNodeList As XmlNodeList, ByRef dsONLV4 As DataSet, ByVal strIDProjekteOG As String, ByVal strNamespaceName As String)
        Dim aktNodeList2 As XmlNodeList
        For Each aktNode As XmlNode In aktOGNodeList
            aktNodeList2 = Nothing
            Dim strIDProjekteLG As String = System.Guid.NewGuid.ToString
            Dim strLGNr As String = ""
            Dim strLGUeberschrift As String = ""
            Dim strLGVorbemerkung As String = ""
            If aktNode.Name = strNamespaceName & "lg" Then
                Dim attrColl As XmlAttributeCollection
                Dim attr As XmlAttribute
                attrColl = aktNode.Attributes
                For Each attr In attrColl
                    If attr.Name = "nr" Then
                        strLGNr = attr.Value
                        Exit For
                    End If
                Next

                'Eigenschaften
                Dim aktuellerEintrag As XmlNode
                For Each aktuellerEintrag In aktNode.ChildNodes
                    Dim strAktNodeName As String = aktuellerEintrag.Name.ToLower
                    If strAktNodeName = strNamespaceName & "lg-eigenschaften" Then
                        Dim aktuellerEintrag1 As XmlNode
                        For Each aktuellerEintrag1 In aktuellerEintrag.ChildNodes
                            Dim strAktNodeName1 As String = aktuellerEintrag1.Name.ToLower
                            If strAktNodeName1 = strNamespaceName & "ueberschrift" Then
                                strLGUeberschrift = aktuellerEintrag1.InnerXml.ToString
                            ElseIf strAktNodeName1 = strNamespaceName & "vorbemerkung" Then
                                strLGVorbemerkung = aktuellerEintrag1.InnerXml.ToString
                                strLGVorbemerkung = strLGVorbemerkung.Replace("<" & strNamespaceName, "<")
                                strLGVorbemerkung = strLGVorbemerkung.Replace("</" & strNamespaceName, "</")
                            End If

                        Next
                    ElseIf strAktNodeName = strNamespaceName & "ulg-liste" Then
                        ' As at the upper levels, a later ulg-liste in the same lg replaces an
                        ' earlier one.
                        aktNodeList2 = aktuellerEintrag.ChildNodes
                    End If
                Next
                If strLGNr <> "" Then
                    Dim LGrow As DataRow
                    LGrow = dsONLV4.Tables("staProjekteLG").NewRow
                    LGrow("IDProjekteLG") = strIDProjekteLG
                    LGrow("IDProjekteOG") = strIDProjekteOG
                    LGrow("LGNr") = strLGNr
                    LGrow("LGUeberschrift") = System.Web.HttpUtility.HtmlDecode(strLGUeberschrift)
                    LGrow("LGVorbemerkung") = strLGVorbemerkung
                    dsONLV4.Tables("staProjekteLG").Rows.Add(LGrow)
                    ' The LG row is added before recursing, so the ULG rows never point at an ID
                    ' that is not yet in staProjekteLG.
                    If Not IsNothing(aktNodeList2) Then MakeULGDaten(myDocument, aktNodeList2, dsONLV4, strIDProjekteLG, strNamespaceName)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fourth level: each ulg element becomes a staProjekteULG row. Besides the heading and
    ''' Vorbemerkung, its properties include herkunftskennzeichen. Its position list is the child
    ''' named positionen rather than a "-liste" element, and that list's grundtextnr entries go to
    ''' MakeULGPosDaten.
    ''' </summary>
    Private Sub MakeULGDaten(ByRef myDocument As XmlDocument, ByRef aktLGNodeList As XmlNodeList, ByRef dsONLV4 As DataSet, ByVal strIDProjekteLG As String, ByVal strNamespaceName As String)
        Dim aktNodeList3 As XmlNodeList
        For Each aktNode As XmlNode In aktLGNodeList
            aktNodeList3 = Nothing
            Dim strIDProjekteULG As String = System.Guid.NewGuid.ToString
            Dim strULGNr As String = ""
            Dim strULGUeberschrift As String = ""
            Dim strULGVorbemerkung As String = ""
            Dim strULGHerkunftskennzeichen As String = ""
            If aktNode.Name = strNamespaceName & "ulg" Then
                Dim attrColl As XmlAttributeCollection
                Dim attr As XmlAttribute
                attrColl = aktNode.Attributes
                For Each attr In attrColl
                    If attr.Name = "nr" Then
                        strULGNr = attr.Value
                        Exit For
                    End If
                Next

                'Eigenschaften
                Dim aktuellerEintrag As XmlNode
                For Each aktuellerEintrag In aktNode.ChildNodes
                    Dim strAktNodeName As String = aktuellerEintrag.Name.ToLower
                    If strAktNodeName = strNamespaceName & "ulg-eigenschaften" Then
                        Dim aktuellerEintrag1 As XmlNode
                        For Each aktuellerEintrag1 In aktuellerEintrag.ChildNodes
                            Dim strAktNodeName1 As String = aktuellerEintrag1.Name.ToLower
                            If strAktNodeName1 = strNamespaceName & "ueberschrift" Then
                                strULGUeberschrift = aktuellerEintrag1.InnerXml.ToString
                            ElseIf strAktNodeName1 = strNamespaceName & "vorbemerkung" Then
                                strULGVorbemerkung = aktuellerEintrag1.InnerXml.ToString
                                strULGVorbemerkung = strULGVorbemerkung.Replace("<" & strNamespaceName, "<")
                                strULGVorbemerkung = strULGVorbemerkung.Replace("</" & strNamespaceName, "</")
                            ElseIf strAktNodeName1 = strNamespaceName & "herkunftskennzeichen" Then
                                ' Taken as raw InnerXml without decoding or prefix stripping, so
                                ' any entities or nested markup are stored as they appear.
                                strULGHerkunftskennzeichen = aktuellerEintrag1.InnerXml.ToString
                            End If

                        Next
                    ElseIf strAktNodeName = strNamespaceName & "positionen" Then
                        aktNodeList3 = aktuellerEintrag.ChildNodes
                    End If
                Next
                If strULGNr <> "" Then
                    Dim ULGrow As DataRow
                    ULGrow = dsONLV4.Tables("staProjekteULG").NewRow
                    ULGrow("IDProjekteULG") = strIDProjekteULG
                    ULGrow("IDProjekteLG") = strIDProjekteLG
                    ULGrow("ULGNr") = strULGNr
                    ULGrow("ULGUeberschrift") = System.Web.HttpUtility.HtmlDecode(strULGUeberschrift)
                    ULGrow("ULGVorbemerkung") = strULGVorbemerkung
                    ULGrow("ULGHerkunftskennzeichen") = strULGHerkunftskennzeichen
                    dsONLV4.Tables("staProjekteULG").Rows.Add(ULGrow)
                    ' A ulg without a positionen child still gets its row, but no position rows.
                    If Not IsNothing(aktNodeList3) Then MakeULGPosDaten(myDocument, aktNodeList3, dsONLV4, strIDProjekteULG, strNamespaceName)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads each grundtextnr under positionen into staProjekteULGPos. Its texts come from two
    ''' possible children: grundtext, which supplies stichwort and langtext, and
    ''' ungeteilteposition/pos-eigenschaften, which supplies stichwort, langtext, einheit,
    ''' leistungsteil and lvmenge. When both supply stichwort or langtext, the child later in
    ''' document order wins. folgeposition children only mark the row; they are read afterwards by
    ''' MakeULGPosFolPosDaten.
    ''' </summary>
    Private Sub MakeULGPosDaten(ByRef myDocument As XmlDocument, ByRef aktULGNodeList As XmlNodeList, ByRef dsONLV4 As DataSet, ByVal strIDProjekteULG As String, ByVal strNamespaceName As String)
        ' Not cleared per iteration. It is read only when boolMitFolgepos, which starts at False
        ' for each element, was set True in the same iteration.
        Dim aktNodeList4 As XmlNodeList
        For Each aktNode As XmlNode In aktULGNodeList
            Dim strIDProjekteULGPos As String = System.Guid.NewGuid.ToString
            Dim strGrundtextNr As String = ""

            Dim strStichwort As String = ""
            Dim strLangText As String = ""
            Dim strHerkunftskennzeichen As String = ""
            Dim strEinheit As String = ""
            Dim strLeistungsteil As String = ""
            Dim strLVMenge As String = ""
            Dim boolMitFolgepos As Boolean = False

            If aktNode.Name = strNamespaceName & "grundtextnr" Then
                Dim attrColl As XmlAttributeCollection
                Dim attr As XmlAttribute
                attrColl = aktNode.Attributes
                For Each attr In attrColl
                    ' The position number comes from the nr attribute; if it is empty, no row is
                    ' written.
                    If attr.Name = "nr" Then
                        strGrundtextNr = attr.Value
                        Exit For
                    End If
                Next

                'Eigenschaften
                Dim aktuellerEintrag As XmlNode
                For Each aktuellerEintrag In aktNode.ChildNodes
                    Dim strAktNodeName As String = aktuellerEintrag.Name.ToLower
                    ' An undivided position nests its properties one level deeper, under
                    ' pos-eigenschaften.
                    If strAktNodeName = strNamespaceName & "ungeteilteposition" Then
                        Dim aktuellerEintrag1 As XmlNode
                        For Each aktuellerEintrag1 In aktuellerEintrag.ChildNodes
                            Dim strAktNodeName1 As String = aktuellerEintrag1.Name.ToLower
                            If strAktNodeName1 = strNamespaceName & "pos-eigenschaften" Then
                                Dim aktuellerEintrag2 As XmlNode
                                For Each aktuellerEintrag2 In aktuellerEintrag1.ChildNodes
                                    Dim strAktNodeName2 As String = aktuellerEintrag2.Name.ToLower
                                    If strAktNodeName2 = strNamespaceName & "stichwort" Then
                                        strStichwort = aktuellerEintrag2.InnerXml.ToString
                                    ElseIf strAktNodeName2 = strNamespaceName & "langtext" Then
                                        strLangText = aktuellerEintrag2.InnerXml.ToString
                                        strLangText = strLangText.Replace("<" & strNamespaceName, "<")
                                        strLangText = strLangText.Replace("</" & strNamespaceName, "</")
                                    ElseIf strAktNodeName2 = strNamespaceName & "einheit" Then
                                        strEinheit = aktuellerEintrag2.InnerXml.ToString
                                    ElseIf strAktNodeName2 = strNamespaceName & "leistungsteil" Then
                                        strLeistungsteil = aktuellerEintrag2.InnerXml.ToString
                                    ElseIf strAktNodeName2 = strNamespaceName & "lvmenge" Then
                                        strLVMenge = aktuellerEintrag2.InnerXml.ToString
                                    End If

                                Next
                            End If
                        Next
                        ' Resetting here ties the flag to document order. A folgeposition child
                        ' that comes before an ungeteilteposition child leaves the flag False, and
                        ' its follow-up positions are not imported. One that comes after sets the
                        ' flag back to True.
                        boolMitFolgepos = False
                    ElseIf strAktNodeName = strNamespaceName & "grundtext" Then
                        Dim aktuellerEintrag1 As XmlNode
                        ' In this branch only stichwort and langtext are read; einheit,
                        ' leistungsteil and lvmenge come from the ungeteilteposition branch alone.
                        For Each aktuellerEintrag1 In aktuellerEintrag.ChildNodes
                            Dim strAktNodeName1 As String = aktuellerEintrag1.Name.ToLower
                            If strAktNodeName1 = strNamespaceName & "stichwort" Then
                                strStichwort = aktuellerEintrag1.InnerXml.ToString
                            ElseIf strAktNodeName1 = strNamespaceName & "langtext" Then
                                strLangText = aktuellerEintrag1.InnerXml.ToString
                                strLangText = strLangText.Replace("<" & strNamespaceName, "<")
                                strLangText = strLangText.Replace("</" & strNamespaceName, "</")
                            End If
                        Next
                    ElseIf strAktNodeName = strNamespaceName & "folgeposition" Then
                        ' This stores the grundtextnr's own child list, not the folgeposition
                        ' element's children. MakeULGPosFolPosDaten filters that list by the name
                        ' folgeposition, so all folgeposition siblings are handled in one call.
                        ' Several folgeposition children just set the same list again.
                        aktNodeList4 = aktNode.ChildNodes
                        boolMitFolgepos = True
                    End If
                Next
                ' Skipped positions also skip their follow-up positions, because the recursion
                ' below sits inside this branch.
                If strGrundtextNr <> "" Then
                    Dim ULGPosrow As DataRow
                    ULGPosrow = dsONLV4.Tables("staProjekteULGPos").NewRow
                    ULGPosrow("IDProjekteULGPos") = strIDProjekteULGPos
                    ULGPosrow("IDProjekteULG") = strIDProjekteULG
                    ULGPosrow("GrundtextNr") = strGrundtextNr
                    ' Short fields are entity-decoded, so an lvmenge of "&lt;10" is stored as
                    ' "<10". Langtext keeps its markup undecoded.
                    ULGPosrow("Stichwort") = System.Web.HttpUtility.HtmlDecode(strStichwort)
                    ULGPosrow("Langtext") = strLangText
                    ULGPosrow("Herkunftskennzeichen") = strHerkunftskennzeichen
                    ULGPosrow("Einheit") = System.Web.HttpUtility.HtmlDecode(strEinheit)
                    ULGPosrow("Leistungsteil") = System.Web.HttpUtility.HtmlDecode(strLeistungsteil)
                    ULGPosrow("LVMenge") = System.Web.HttpUtility.HtmlDecode(strLVMenge)
                    ' Tells readers of the table whether child rows exist in
                    ' staProjekteULGPosFolgePos for this position.
                    ULGPosrow("MitFolgeposition") = boolMitFolgepos
                    dsONLV4.Tables("staProjekteULGPos").Rows.Add(ULGPosrow)
                    ' Runs after the parent row is added, so the follow-up rows can carry its ID.
                    If boolMitFolgepos Then
                        MakeULGPosFolPosDaten(myDocument, aktNodeList4, dsONLV4, strIDProjekteULGPos, strNamespaceName)
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Lowest level, with no further recursion. The list given is the parent grundtextnr's full
    ''' child list, and each folgeposition element in it becomes a staProjekteULGPosFolgePos row
    ''' keyed to strIDProjekteULGPos. Its properties sit directly under pos-eigenschaften and are
    ''' read like those of an undivided position.
    ''' </summary>
    Private Sub MakeULGPosFolPosDaten(ByRef myDocument As XmlDocument, ByRef aktFolgepositionNodeList As XmlNodeList, ByRef dsONLV4 As DataSet, ByVal strIDProjekteULGPos As String, ByVal strNamespaceName As String)
        For Each aktNode As XmlNode In aktFolgepositionNodeList
            Dim strIDProjekteULGPosFolgePos As String = System.Guid.NewGuid.ToString
            Dim strFolgepositionNr As String = ""
            Dim strStichwort As String = ""
            Dim strLangText As String = ""
            Dim strEinheit As String = ""
            Dim strLeistungsteil As String = ""
            Dim strLVMenge As String = ""
            Dim strNichtangeboten As String = ""

            ' Siblings such as grundtext or ungeteilteposition pass through this loop too, and the
            ' name test skips them here.
            If aktNode.Name = strNamespaceName & "folgeposition" Then
                Dim attrColl As XmlAttributeCollection
                Dim attr As XmlAttribute
                attrColl = aktNode.Attributes
                For Each attr In attrColl
                    ' Follow-up positions are numbered by the ftnr attribute; one without it
                    ' produces no row.
                    If attr.Name = "ftnr" Then
                        strFolgepositionNr = attr.Value
                        Exit For
                    End If
                Next

                'Eigenschaften
                Dim aktuellerEintrag As XmlNode
                For Each aktuellerEintrag In aktNode.ChildNodes
                    Dim strAktNodeName As String = aktuellerEintrag.Name.ToLower
                    If strAktNodeName = strNamespaceName & "pos-eigenschaften" Then

                        Dim aktuellerEintrag2 As XmlNode
                        For Each aktuellerEintrag2 In aktuellerEintrag.ChildNodes
                            Dim strAktNodeName2 As String = aktuellerEintrag2.Name.ToLower
                            If strAktNodeName2 = strNamespaceName & "stichwort" Then
                                strStichwort = aktuellerEintrag2.InnerXml.ToString
                            ElseIf strAktNodeName2 = strNamespaceName & "langtext" Then
                                strLangText = aktuellerEintrag2.InnerXml.ToString
                                ' Same prefix stripping as for the parent's Langtext, so both
                                ' tables store tags without the prefix.
                                strLangText = strLangText.Replace("<" & strNamespaceName, "<")
                                strLangText = strLangText.Replace("</" & strNamespaceName, "</")
                            ElseIf strAktNodeName2 = strNamespaceName & "einheit" Then
                                strEinheit = aktuellerEintrag2.InnerXml.ToString
                            ElseIf strAktNodeName2 = strNamespaceName & "leistungsteil" Then
                                strLeistungsteil = aktuellerEintrag2.InnerXml.ToString
                            ElseIf strAktNodeName2 = strNamespaceName & "lvmenge" Then
                                strLVMenge = aktuellerEintrag2.InnerXml.ToString
                            End If

                        Next
                    End If
                Next
                ' Each qualifying folgeposition gets its own GUID, while all of them share the
                ' parent position's ID in IDProjekteULGPos.
                If strFolgepositionNr <> "" Then
                    Dim ULGPosFolPosrow As DataRow
                    ULGPosFolPosrow = dsONLV4.Tables("staProjekteULGPosFolgePos").NewRow
                    ULGPosFolPosrow("IDProjekteULGPosFolgePos") = strIDProjekteULGPosFolgePos
                    ULGPosFolPosrow("IDProjekteULGPos") = strIDProjekteULGPos
                    ULGPosFolPosrow("FolgepositionNr") = strFolgepositionNr
                    ULGPosFolPosrow("Stichwort") = System.Web.HttpUtility.HtmlDecode(strStichwort)
                    ULGPosFolPosrow("Langtext") = strLangText
                    ULGPosFolPosrow("Einheit") = System.Web.HttpUtility.HtmlDecode(strEinheit)
                    ULGPosFolPosrow("Leistungsteil") = System.Web.HttpUtility.HtmlDecode(strLeistungsteil)
                    ' LVMenge goes in as raw InnerXml here, so any entity references stay escaped
                    ' in this table.
                    ULGPosFolPosrow("LVMenge") = strLVMenge
                    ULGPosFolPosrow("Nichtangeboten") = strNichtangeboten
                    dsONLV4.Tables("staProjekteULGPosFolgePos").Rows.Add(ULGPosFolPosrow)
                End If
            End If
        Next
    End Sub

End Module
