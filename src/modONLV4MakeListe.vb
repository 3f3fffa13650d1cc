''' <summary>
''' Flattens a project's bill-of-quantities hierarchy, held in the staProjekteHG, OG, LG, ULG,
''' ULGPos and ULGPosFolgePos tables of a DataSet, into one string-only DataTable. ONLV4MakeListe
''' defines the columns, then MakeHGDaten starts a depth-first walk. Each Make…Daten level selects
''' the children of the current parent by its ID, sorted by number, fills their fields into an
''' ONLV4Liste value and hands that value down to the next level. The structure is passed by value,
''' so a child level's changes never return to its caller, and each sibling starts from its parent's
''' fields only. MakeONLV4ListeSchreiben turns the accumulated value into a row, deriving combined
''' number columns and a display label from the deepest filled level.
''' </summary>
Module modONLV4MakeListe
    ''' <summary>
    ''' Carries one path through the hierarchy, from project down to follow-up position; levels not
    ''' yet reached stay empty strings, which MakeONLV4ListeSchreiben reads as absent.
    ''' </summary>
    Structure ONLV4Liste
        Public strIDProjekteDaten As String
        Public strIDProjekte As String
        Public strIDProjekteHG As String
        Public strIDProjekteOG As String
        Public strIDProjekteLG As String
        Public strIDProjekteULG As String
        Public strIDProjekteULGPos As String
        Public strIDProjekteULGPosFolgePos As String
        Public strHGNr As String
        Public strHGUeberschrift As String
        Public strOGNr As String
        Public strOGUeberschrift As String
        Public strLGNr As String
        Public strLGUeberschrift As String
        Public strULGNr As String
        Public strULGUeberschrift As String
        Public strGrundtextNr As String
        Public strPosStichwort As String
        Public strFolgepositionNr As String
        Public strFPosStichwort As String
        Public strEinheit As String
        Public strLeistungsteil As String
        Public strLVMenge As String
    End Structure


    ''' <summary>
    ''' Defines 27 string columns on the caller's table and then fills it for the given project. The
    ''' table must not already hold these column names, because Columns.Add rejects duplicates.
    ''' HGOG, LGULFPos, LGULGPosFPos and Bezeichnung have no struct field and are computed per row.
    ''' </summary>
    Public Sub ONLV4MakeListe(ByRef dsONLV4 As DataSet,
                              ByRef dtONLV4Liste As DataTable, strIDProjekte As String)

        dtONLV4Liste.Columns.Add("IDProjekteDaten", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("IDProjekte", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("IDProjekteHG", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("IDProjekteOG", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("IDProjekteLG", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("IDProjekteULG", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("IDProjekteULGPos", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("IDProjekteULGPosFolgePos", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("HGOG", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("LGULFPos", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("LGULGPosFPos", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("HG", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("HGUeberschrift", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("OG", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("OGUeberschrift", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("LG", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("LGUeberschrift", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("ULG", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("ULGUeberschrift", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("Pos", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("PosStichwort", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("FPos", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("FPosStichwort", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("Bezeichnung", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("Einheit", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("Leistungsteil", Type.GetType("System.String"))
        dtONLV4Liste.Columns.Add("LVMenge", Type.GetType("System.String"))

        ' Rows are appended in walk order, so the table's row order follows the hierarchy and the
        ' number sort at each level.
        MakeHGDaten(dsONLV4, dtONLV4Liste, strIDProjekte)

    End Sub

    ''' <summary>
    ''' Top level: for each HG of the project, sorted by HGNr, it builds a fresh ONLV4Liste. It then
    ''' either descends into the HG's OGs or, when the HG has none, writes the HG alone as a row. An
    ''' HG that has OGs gets no row of its own.
    ''' </summary>
    Private Sub MakeHGDaten(ByRef dsONLV4 As DataSet,
                            ByRef dtONLV4Liste As DataTable,
                            strIDProjekte As String)
        Dim findRows() As DataRow
        Dim dRowHG As DataRow
        Dim aktONLV4Liste As ONLV4Liste


        ' Quotes in the project ID are doubled so the value stays one literal inside the Select
        ' filter expression; the second argument sorts the matches by HGNr.
        findRows = dsONLV4.Tables("staProjekteHG").Select("IDProjekte = '" & Replace(strIDProjekte, "'", "''") & "'", "HGNr")

        If findRows.Length > 0 Then
            For Each dRowHG In findRows
                ' One GUID is created per HG and copied into every row written beneath it, so all
                ' rows from the same HG share this value.
                aktONLV4Liste.strIDProjekteDaten = Guid.NewGuid.ToString
                aktONLV4Liste.strIDProjekte = strIDProjekte
                ' Every field is reset to an empty string so nothing from the previous HG carries
                ' over; to the row writer, an empty string means the level is absent.
                aktONLV4Liste.strIDProjekteHG = ""
                aktONLV4Liste.strIDProjekteOG = ""
                aktONLV4Liste.strIDProjekteLG = ""
                aktONLV4Liste.strIDProjekteULG = ""
                aktONLV4Liste.strIDProjekteULGPos = ""
                aktONLV4Liste.strIDProjekteULGPosFolgePos = ""
                aktONLV4Liste.strHGNr = ""
                aktONLV4Liste.strHGUeberschrift = ""
                aktONLV4Liste.strOGNr = ""
                aktONLV4Liste.strOGUeberschrift = ""
                aktONLV4Liste.strLGNr = ""
                aktONLV4Liste.strLGUeberschrift = ""
                aktONLV4Liste.strULGNr = ""
                aktONLV4Liste.strULGUeberschrift = ""
                aktONLV4Liste.strGrundtextNr = ""
                aktONLV4Liste.strPosStichwort = ""
                aktONLV4Liste.strFolgepositionNr = ""
                aktONLV4Liste.strFPosStichwort = ""
                aktONLV4Liste.strEinheit = ""
                aktONLV4Liste.strLeistungsteil = ""
                aktONLV4Liste.strLVMenge = ""

                aktONLV4Liste.strIDProjekteHG = dRowHG("IDProjekteHG").ToString
                ' Number and heading are converted implicitly to String, and a DBNull here fails
                ' that conversion; the ID above uses ToString, which turns DBNull into an empty
                ' string.
                aktONLV4Liste.strHGNr = dRowHG("HGNr")
                aktONLV4Liste.strHGUeberschrift = dRowHG("HGUeberschrift")
                Dim findOGRows() As DataRow

                ' Runs the same lookup that MakeOGDaten repeats; here it only decides whether to
                ' descend or to write the HG as a leaf row.
                findOGRows = dsONLV4.Tables("staProjekteOG").Select("IDProjekteHG = '" & Replace(aktONLV4Liste.strIDProjekteHG, "'", "''") & "'", "OGNr")

                If findOGRows.Length > 0 Then
                    MakeOGDaten(dsONLV4, dtONLV4Liste, aktONLV4Liste)
                Else
                    MakeONLV4ListeSchreiben(dtONLV4Liste, aktONLV4Liste)
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Receives a copy of the HG-level value and adds the fields of each OG, sorted by OGNr. It
    ''' descends into LGs when they exist, otherwise it writes the OG as a row. As at HG level, an
    ''' OG with LGs is not written itself.
    ''' </summary>
    Private Sub MakeOGDaten(ByRef dsONLV4 As DataSet,
                            ByRef dtONLV4Liste As DataTable,
                            aktONLV4Liste As ONLV4Liste)
        Dim findRows() As DataRow
        Dim dRowOG As DataRow

        findRows = dsONLV4.Tables("staProjekteOG").Select("IDProjekteHG = '" & Replace(aktONLV4Liste.strIDProjekteHG, "'", "''") & "'", "OGNr")
        If findRows.Length > 0 Then

            For Each dRowOG In findRows
                ' Overwriting on each iteration is enough, since deeper fields set by callees live
                ' only in their own copies and never reach this one.
                aktONLV4Liste.strIDProjekteOG = dRowOG("IDProjekteOG").ToString
                aktONLV4Liste.strOGNr = dRowOG("OGNr")
                aktONLV4Liste.strOGUeberschrift = dRowOG("OGUeberschrift")

                Dim findLGRows() As DataRow

                findLGRows = dsONLV4.Tables("staProjekteLG").Select("IDProjekteOG = '" & Replace(aktONLV4Liste.strIDProjekteOG, "'", "''") & "'", "LGNr")
                If findLGRows.Length > 0 Then
                    MakeLGDaten(dsONLV4, dtONLV4Liste, aktONLV4Liste)
                Else
                    MakeONLV4ListeSchreiben(dtONLV4Liste, aktONLV4Liste)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Unlike the levels above, each LG is written as a row before its ULGs are processed, so the
    ''' list shows the group line followed by its subgroups. Both branches write the LG row; the
    ''' branch only decides whether to descend as well.
    ''' </summary>
    Private Sub MakeLGDaten(ByRef dsONLV4 As DataSet,
                            ByRef dtONLV4Liste As DataTable,
                            aktONLV4Liste As ONLV4Liste)
        Dim findRows() As DataRow
        Dim dRowLG As DataRow

        findRows = dsONLV4.Tables("staProjekteLG").Select("IDProjekteOG = '" & Replace(aktONLV4Liste.strIDProjekteOG, "'", "''") & "'", "LGNr")
        If findRows.Length > 0 Then

            For Each dRowLG In findRows
                aktONLV4Liste.strIDProjekteLG = dRowLG("IDProjekteLG").ToString
                aktONLV4Liste.strLGNr = dRowLG("LGNr")
                aktONLV4Liste.strLGUeberschrift = dRowLG("LGUeberschrift")

                Dim findULGRows() As DataRow

                findULGRows = dsONLV4.Tables("staProjekteULG").Select("IDProjekteLG = '" & Replace(aktONLV4Liste.strIDProjekteLG, "'", "''") & "'", "ULGNr")
                If findULGRows.Length > 0 Then
                    ' Writing before descending puts the LG row ahead of all its ULG rows in the
                    ' table.
                    MakeONLV4ListeSchreiben(dtONLV4Liste, aktONLV4Liste)
                    MakeULGDaten(dsONLV4, dtONLV4Liste, aktONLV4Liste)
                Else
                    MakeONLV4ListeSchreiben(dtONLV4Liste, aktONLV4Liste)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same pattern one level down: each ULG, sorted by ULGNr, is written as a row, and its
    ''' positions follow when any exist.
    ''' </summary>
    Private Sub MakeULGDaten(ByRef dsONLV4 As DataSet,
                            ByRef dtONLV4Liste As DataTable,
                            aktONLV4Liste As ONLV4Liste)
        Dim findRows() As DataRow
        Dim dRowULG As DataRow

        findRows = dsONLV4.Tables("staProjekteULG").Select("IDProjekteLG = '" & Replace(aktONLV4Liste.strIDProjekteLG, "'", "''") & "'", "ULGNr")
        If findRows.Length > 0 Then

            For Each dRowULG In findRows
                aktONLV4Liste.strIDProjekteULG = dRowULG("IDProjekteULG").ToString
                aktONLV4Liste.strULGNr = dRowULG("ULGNr")
                aktONLV4Liste.strULGUeberschrift = dRowULG("ULGUeberschrift")

                Dim findULGPosRows() As DataRow

                findULGPosRows = dsONLV4.Tables("staProjekteULGPos").Select("IDProjekteULG = '" & Replace(aktONLV4Liste.strIDProjekteULG, "'", "''") & "'", "GrundtextNr")
                If findULGPosRows.Length > 0 Then
                    MakeONLV4ListeSchreiben(dtONLV4Liste, aktONLV4Liste)
                    MakeULGPosDaten(dsONLV4, dtONLV4Liste, aktONLV4Liste)
                Else
                    MakeONLV4ListeSchreiben(dtONLV4Liste, aktONLV4Liste)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' For each position, sorted by GrundtextNr, it copies number, keyword, unit, Leistungsteil and
    ''' quantity. A position with follow-up positions is not written itself, only its follow-ups
    ''' are; otherwise the position becomes one row.
    ''' </summary>
    Private Sub MakeULGPosDaten(ByRef dsONLV4 As DataSet,
                                ByRef dtONLV4Liste As DataTable,
                                aktONLV4Liste As ONLV4Liste)
        Dim findRows() As DataRow
        Dim dRowULGPos As DataRow

        findRows = dsONLV4.Tables("staProjekteULGPos").Select("IDProjekteULG = '" & Replace(aktONLV4Liste.strIDProjekteULG, "'", "''") & "'", "GrundtextNr")
        If findRows.Length > 0 Then

            For Each dRowULGPos In findRows
                aktONLV4Liste.strIDProjekteULGPos = dRowULGPos("IDProjekteULGPos").ToString
                ' Einheit, Leistungsteil and LVMenge set here are written for a position without
                ' follow-ups, and they are replaced by the follow-up's values at the next level.
                aktONLV4Liste.strGrundtextNr = dRowULGPos("GrundtextNr")
                aktONLV4Liste.strPosStichwort = dRowULGPos("Stichwort")
                aktONLV4Liste.strEinheit = dRowULGPos("Einheit")
                aktONLV4Liste.strLeistungsteil = dRowULGPos("Leistungsteil")
                aktONLV4Liste.strLVMenge = dRowULGPos("LVMenge")

                Dim findULGPosFolPosRows() As DataRow

                findULGPosFolPosRows = dsONLV4.Tables("staProjekteULGPosFolgePos").Select("IDProjekteULGPos = '" & Replace(aktONLV4Liste.strIDProjekteULGPos, "'", "''") & "'", "FolgepositionNr")
                If findULGPosFolPosRows.Length > 0 Then
                    MakeULGPosFolPosDaten(dsONLV4, dtONLV4Liste, aktONLV4Liste)
                Else
                    MakeONLV4ListeSchreiben(dtONLV4Liste, aktONLV4Liste)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Innermost level: writes one row per follow-up position, sorted by FolgepositionNr. The
    ''' follow-up's unit, Leistungsteil and quantity replace those of the parent position, while the
    ''' position's number and keyword remain in the row.
    ''' </summary>
    Private Sub MakeULGPosFolPosDaten(ByRef dsONLV4 As DataSet,
                                    ByRef dtONLV4Liste As DataTable,
                                    aktONLV4Liste As ONLV4Liste)
        Dim findRows() As DataRow
        Dim dRowULGPosFolPos As DataRow

        findRows = dsONLV4.Tables("staProjekteULGPosFolgePos").Select("IDProjekteULGPos = '" & Replace(aktONLV4Liste.strIDProjekteULGPos, "'", "''") & "'", "FolgepositionNr")
        If findRows.Length > 0 Then

            For Each dRowULGPosFolPos In findRows
                aktONLV4Liste.strIDProjekteULGPosFolgePos = dRowULGPosFolPos("IDProjekteULGPosFolgePos").ToString
                aktONLV4Liste.strFolgepositionNr = dRowULGPosFolPos("FolgepositionNr")
                aktONLV4Liste.strFPosStichwort = dRowULGPosFolPos("Stichwort")
                aktONLV4Liste.strEinheit = dRowULGPosFolPos("Einheit")
                aktONLV4Liste.strLeistungsteil = dRowULGPosFolPos("Leistungsteil")
                aktONLV4Liste.strLVMenge = dRowULGPosFolPos("LVMenge")

                MakeONLV4ListeSchreiben(dtONLV4Liste, aktONLV4Liste)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Converts the accumulated path into one table row. IDs are copied, combined number strings
    ''' are built, and Ebene, the deepest filled level, picks the text for Bezeichnung.
    ''' </summary>
    Private Sub MakeONLV4ListeSchreiben(ByRef dtONLV4Liste As DataTable,
                                        aktONLV4Liste As ONLV4Liste)
        Dim aktRow As DataRow
        aktRow = dtONLV4Liste.NewRow

        aktRow("IDProjekteDaten") = aktONLV4Liste.strIDProjekteDaten
        aktRow("IDProjekte") = aktONLV4Liste.strIDProjekte
        aktRow("IDProjekteHG") = aktONLV4Liste.strIDProjekteHG
        aktRow("IDProjekteOG") = aktONLV4Liste.strIDProjekteOG
        aktRow("IDProjekteLG") = aktONLV4Liste.strIDProjekteLG
        aktRow("IDProjekteULG") = aktONLV4Liste.strIDProjekteULG
        aktRow("IDProjekteULGPos") = aktONLV4Liste.strIDProjekteULGPos
        aktRow("IDProjekteULGPosFolgePos") = aktONLV4Liste.strIDProjekteULGPosFolgePos

        Dim Ebene As Int16
        Dim strHGOG As String = ""

        ' The value "nv" is treated like empty for HG and OG numbers and headings only; LG and
        ' deeper values are copied as they are. Example: HGNr "01" with OGNr "nv" gives HGOG "01".
        If aktONLV4Liste.strHGNr <> "" Then
            If aktONLV4Liste.strHGNr <> "nv" Then
                strHGOG = strHGOG & aktONLV4Liste.strHGNr
            End If
        End If

        If aktONLV4Liste.strOGNr <> "" Then
            If aktONLV4Liste.strOGNr <> "nv" Then
                strHGOG = strHGOG & aktONLV4Liste.strOGNr
            End If
        End If
        aktRow("HGOG") = strHGOG

        Dim strLGULPos As String = ""

        ' Concatenates LG, ULG and position numbers without separators; for example LG "02", ULG
        ' "03" and Grundtext "01" give "020301", while an LG row alone gives "02".
        If aktONLV4Liste.strLGNr <> "" Then
            strLGULPos = strLGULPos & aktONLV4Liste.strLGNr
        End If
        If aktONLV4Liste.strULGNr <> "" Then
            strLGULPos = strLGULPos & aktONLV4Liste.strULGNr
        End If
        If aktONLV4Liste.strGrundtextNr <> "" Then
            strLGULPos = strLGULPos & aktONLV4Liste.strGrundtextNr
        End If
        aktRow("LGULFPos") = strLGULPos

        ' Filled only on follow-up rows: with the values above and FolgepositionNr "A" it becomes
        ' "020301A". Any row lacking a position number or a follow-up number gets an empty string.
        Dim strLGULGPosFPos As String = strLGULPos

        If aktONLV4Liste.strGrundtextNr <> "" Then
            If aktONLV4Liste.strFolgepositionNr <> "" Then
                strLGULGPosFPos = strLGULGPosFPos & aktONLV4Liste.strFolgepositionNr
            Else
                strLGULGPosFPos = ""
            End If
        Else
            strLGULGPosFPos = ""
        End If
        aktRow("LGULGPosFPos") = strLGULGPosFPos

        aktRow("HG") = ""
        If aktONLV4Liste.strHGNr <> "" Then
            If aktONLV4Liste.strHGNr <> "nv" Then
                aktRow("HG") = aktONLV4Liste.strHGNr
            End If
        End If

        aktRow("HGUeberschrift") = ""
        If aktONLV4Liste.strHGUeberschrift <> "" Then
            If aktONLV4Liste.strHGUeberschrift <> "nv" Then
                aktRow("HGUeberschrift") = aktONLV4Liste.strHGUeberschrift
            End If
        End If

        aktRow("OG") = ""
        If aktONLV4Liste.strOGNr <> "" Then
            If aktONLV4Liste.strOGNr <> "nv" Then
                aktRow("OG") = aktONLV4Liste.strOGNr
            End If
        End If

        aktRow("OGUeberschrift") = ""
        If aktONLV4Liste.strOGUeberschrift <> "" Then
            If aktONLV4Liste.strOGUeberschrift <> "nv" Then
                aktRow("OGUeberschrift") = aktONLV4Liste.strOGUeberschrift
            End If
        End If

        ' Each later check overwrites Ebene, so the deepest non-empty number wins. HG or OG rows
        ' without an LG keep 0 and get an empty Bezeichnung.
        Ebene = 0
        If aktONLV4Liste.strLGNr <> "" Then
            Ebene = 1
        End If

        aktRow("LG") = aktONLV4Liste.strLGNr
        aktRow("LGUeberschrift") = aktONLV4Liste.strLGUeberschrift

        If aktONLV4Liste.strULGNr <> "" Then
            Ebene = 2
        End If
        aktRow("ULG") = aktONLV4Liste.strULGNr
        aktRow("ULGUeberschrift") = aktONLV4Liste.strULGUeberschrift

        If aktONLV4Liste.strGrundtextNr <> "" Then
            Ebene = 3
        End If
        aktRow("Pos") = aktONLV4Liste.strGrundtextNr
        aktRow("PosStichwort") = aktONLV4Liste.strPosStichwort

        If aktONLV4Liste.strFolgepositionNr <> "" Then
            Ebene = 4
        End If

        aktRow("FPos") = aktONLV4Liste.strFolgepositionNr
        aktRow("FPosStichwort") = aktONLV4Liste.strFPosStichwort

        ' Example: a position row has LG, ULG and Grundtext set but no follow-up number, so Ebene
        ' is 3 and Bezeichnung takes the position keyword.
        Select Case Ebene
            Case 1
                aktRow("Bezeichnung") = aktONLV4Liste.strLGUeberschrift
            Case 2
                aktRow("Bezeichnung") = aktONLV4Liste.strULGUeberschrift
            Case 3
                aktRow("Bezeichnung") = aktONLV4Liste.strPosStichwort
            Case 4
                aktRow("Bezeichnung") = aktONLV4Liste.strFPosStichwort
            Case Else
                aktRow("Bezeichnung") = ""
        End Select

        aktRow("Einheit") = aktONLV4Liste.strEinheit
        aktRow("Leistungsteil") = aktONLV4Liste.strLeistungsteil
        aktRow("LVMenge") = aktONLV4Liste.strLVMenge

        ' AcceptChanges after every add commits the new row, so the finished table holds no rows
        ' in the Added state for a later GetChanges or update.
        dtONLV4Liste.Rows.Add(aktRow)
        dtONLV4Liste.AcceptChanges()
    End Sub

End Module
