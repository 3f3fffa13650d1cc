' Merges supplementary inspection entries (Zusatzdaten) into the project's inspection table and
' then sets up the grid that shows that table. MergeDatenZusatz first removes the rows merged on
' an earlier run (bolZWert=1). It then decodes the Base64 ONLV XML into a table of LV positions
' and asks MakePruefbuchDatenZusatz to keep only the supplementary entries whose LG/ULG/Pos/FPos
' key occurs among those positions. Each kept entry is written onto an existing project row or
' onto a new row marked ZWert='Z'. Calling ListfillProjektDaten afterwards commits these changes,
' sorts the view so each supplementary row follows the regular rows of its key, and binds and
' formats dgProjektDaten. All methods work on the form-level datasets dsProjektDaten and
' dsProjektZDaten.
Imports IO = System.IO
Imports System.Math
Imports Microsoft.Win32
Imports C1.C1Excel
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinTabControl

Partial Public Class frmProjekteEingabe
    Inherits System.Windows.Forms.Form

#Region "Formularweite Klassen, Objekte und Variablen"
#End Region

#Region "Formularweite Funktionen und Methoden zum Lesen und Bestimmen der Daten und Darstelllung des Grid"
    ''' <summary>
    ''' Rebuilds the supplementary rows from scratch on every call, so rows merged earlier do not
    ''' pile up when it runs again. Rows it adds or changes stay pending (Added/Modified) until
    ''' ListfillProjektDaten calls AcceptChanges.
    ''' </summary>
    Private Sub MergeDatenZusatz()
        '#######################################################################################################################################################################################
        ' Merge der Prüfbucheinträge aus dem Projekt mit den Zusatzdaten aus der ONLV
        ' Zusatzdaten werden als Eigener Eintrag aufgeführt, d.h. Zuordnung nach HG, OG, LG, ULG, Pos für die jeweilige Leistungsposition. Diese Daten müssen dann
        ' nach Pos. FPos, LGULFPos, Zeile usw. sortiert sein
        ' Enstehende Leerfelder müssen vor der Druckausgabe identifiziert und korrekt dargestellt werden !!!!!
        '#######################################################################################################################################################################################

        Dim rowDelete As DataRow
        ' Select returns a snapshot array, so deleting rows while looping over it does not disturb
        ' the loop. The filter bolZWert=1 picks up the rows that this method itself marks with
        ' bolZWert=True further down.
        For Each rowDelete In dsProjektDaten.Tables("staProjekteDaten").Select("bolZWert=1")
            rowDelete.Delete()
        Next
        ' AcceptChanges turns the rows marked Deleted into real removals. Without it they would
        ' remain as pending deletions in the dataset.
        dsProjektDaten.Tables("staProjekteDaten").AcceptChanges()

        ' Merging needs both supplementary entries and the ONLV source text. If either is missing,
        ' the method ends here, and the earlier supplementary rows have already been removed. The
        ' non-short-circuit And evaluates both sides, which only reads two values here.
        If dsProjektZDaten.Tables("staPruefbuchZDaten").Rows.Count > 0 And (strXMLONLVDatenBase64 <> "") Then

            Dim dtProjektDaten As DataTable = New DataTable
            Dim clsXSDXMLValid As New clsXMLXSDValidieren
            clsXSDXMLValid.SetNothing()
            ' If the Base64 text cannot be turned into an XML document, the cursor is reset and
            ' the method leaves before any position is read. The project table then keeps no
            ' supplementary rows.
            If clsXSDXMLValid.MakeXMLDocumentTextFromBase64(strXMLONLVDatenBase64) Then
            Else
                Me.Cursor = Cursors.Default
                dtProjektDaten.Dispose()
                Exit Sub
            End If
            ' Fills dtProjektDaten with the LV positions from the XML. The merge below reads the
            ' columns HG, HGUeberschrift, OG, OGUeberschrift, LG, ULG, Pos, FPos, LGULFPos,
            ' IDProjekteDaten and the text and quantity fields from these rows.
            modProjektDaten.GetProjektLGULGPOS(clsXSDXMLValid.newXMLDocument, dtProjektDaten)

            clsXSDXMLValid.SetNothing()
            Dim row As DataRow
            Dim dtPruefbuchProjektDaten As DataTable = Nothing

            ' The filtered copy comes back through the ByRef third argument. It holds only those
            ' supplementary entries whose key matches at least one position, so every row in the
            ' loop below finds at least one position.
            MakePruefbuchDatenZusatz(dsProjektZDaten.Tables("staPruefbuchZDaten"), dtProjektDaten, dtPruefbuchProjektDaten)
            Dim rowsFound() As DataRow
            Dim rowsAlreadyFound() As DataRow
            Dim rowPos As DataRow
            Dim rowPruefbuchProjektDatenNew As DataRow
            Dim strLG As String
            Dim strULG As String
            Dim strPos As String
            Dim strFPos As String
            Dim strQuery As String
            ' The rows are processed sorted by LG, ULG, Pos, FPos. When the lookup below returns
            ' the same existing row for several entries, that row ends up with the values of the
            ' last entry in this order.
            For Each row In dtPruefbuchProjektDaten.Select("", "LG, ULG, Pos, FPos")
                strLG = ""
                strULG = ""
                strPos = ""
                strFPos = ""
                strQuery = ""
                ' Null key parts stay empty strings, which sends them to the "'' OR NULL" branch
                ' of the filter below.
                If Not IsDBNull(row("LG")) Then strLG = row("LG").ToString
                If Not IsDBNull(row("ULG")) Then strULG = row("ULG").ToString
                If Not IsDBNull(row("Pos")) Then strPos = row("Pos").ToString
                If Not IsDBNull(row("FPos")) Then strFPos = row("FPos").ToString
                ' Non-empty LG, ULG and Pos are left-padded and cut to their last two characters.
                ' For example, "5" becomes "005" and then "05", and "12" becomes "0012" and then
                ' "12". The filter therefore always compares a two-character value.
                If strLG.Length > 0 Then
                    strLG = "00" & strLG
                    strLG = strLG.Substring(strLG.Length - 2, 2)
                    strQuery = strQuery & "LG='" & strLG & "' AND "
                Else
                    ' An empty key part must match positions where the column is either '' or
                    ' NULL. A DataTable filter does not treat NULL as equal to '', so both cases
                    ' are listed.
                    strQuery = strQuery & "(LG='' OR LG is NULL) AND "
                End If

                If strULG.Length > 0 Then
                    strULG = "00" & strULG
                    strULG = strULG.Substring(strULG.Length - 2, 2)
                    strQuery = strQuery & "ULG='" & strULG & "' AND "
                Else
                    strQuery = strQuery & "(ULG='' OR ULG is NULL) AND "
                End If

                If strPos.Length > 0 Then
                    strPos = "00" & strPos
                    strPos = strPos.Substring(strPos.Length - 2, 2)
                    strQuery = strQuery & "Pos='" & strPos & "' AND "
                Else
                    strQuery = strQuery & "(Pos='' OR Pos is NULL) AND "
                End If

                ' FPos is compared as given, without padding, so its text must match the
                ' position's FPos exactly.
                If strFPos.Length > 0 Then
                    strQuery = strQuery & "FPos='" & strFPos & "' AND "
                Else
                    strQuery = strQuery & "(FPos='' OR FPos is NULL) AND "
                End If
                ' Each of the four parts ends with " AND ", so the query is always longer than
                ' five characters. Cutting the last five characters removes the final " AND ".
                ' Example result: LG='05' AND ULG='01' AND Pos='03' AND (FPos='' OR FPos is NULL).
                If strQuery.Length > 5 Then
                    strQuery = strQuery.Substring(0, strQuery.Length - 5)
                    ' One supplementary entry can match several positions, and each matching
                    ' position is handled separately below.
                    rowsFound = dtProjektDaten.Select(strQuery, "")
                    For Each rowPos In rowsFound
                        ' Looks for a project row whose IDProjektDaten equals the position's
                        ' IDProjekteDaten. When one is found, its position columns are kept and
                        ' only the inspection fields below are overwritten.
                        rowsAlreadyFound = dsProjektDaten.Tables("staProjekteDaten").Select("IDProjektDaten='" & rowPos("IDProjekteDaten") & "'", "")
                        If rowsAlreadyFound.Length > 0 Then
                            rowPruefbuchProjektDatenNew = rowsAlreadyFound(0)
                        Else
                            ' Otherwise a new row is added with a fresh GUID. That GUID never
                            ' equals a position's IDProjekteDaten, so a later entry for the same
                            ' position does not find this row and creates another one.
                            rowPruefbuchProjektDatenNew = dsProjektDaten.Tables("staProjekteDaten").NewRow
                            dsProjektDaten.Tables("staProjekteDaten").Rows.Add(rowPruefbuchProjektDatenNew)
                            rowPruefbuchProjektDatenNew("IDProjektDaten") = System.Guid.NewGuid.ToString
                            ' Neu ID Projekt an die Projektdaten anhängen
                            rowPruefbuchProjektDatenNew("IDProjekt") = strIDProjekt
                            ' Alle anderen Daten jetzt in die Datentabelle übertragen
                            rowPruefbuchProjektDatenNew("HG") = rowPos("HG")
                            ' The position's heading texts (HGUeberschrift, OGUeberschrift) become
                            ' the row's HGBezeichnung and OGBezeichnung.
                            rowPruefbuchProjektDatenNew("HGBezeichnung") = rowPos("HGUeberschrift")
                            rowPruefbuchProjektDatenNew("OG") = rowPos("OG")
                            rowPruefbuchProjektDatenNew("OGBezeichnung") = rowPos("OGUeberschrift")
                            rowPruefbuchProjektDatenNew("LG") = rowPos("LG")
                            rowPruefbuchProjektDatenNew("ULG") = rowPos("ULG")
                            rowPruefbuchProjektDatenNew("Pos") = rowPos("Pos")
                            rowPruefbuchProjektDatenNew("FPos") = rowPos("FPos")
                            rowPruefbuchProjektDatenNew("LGULFPos") = rowPos("LGULFPos")
                            rowPruefbuchProjektDatenNew("Bezeichnung") = rowPos("Bezeichnung")
                            rowPruefbuchProjektDatenNew("Einheit") = rowPos("Einheit")
                            rowPruefbuchProjektDatenNew("Leistungsteil") = rowPos("Leistungsteil")
                            rowPruefbuchProjektDatenNew("LVMenge") = rowPos("LVMenge")
                            ' Zeile 0, ZWert "Z" and bolZWert True mark the row as supplementary.
                            ' bolZWert drives the deletion at the start of the next run and the
                            ' last sort key in ListfillProjektDaten. ZWert is the value shown in
                            ' the "Zusatz" column.
                            rowPruefbuchProjektDatenNew("Zeile") = 0
                            rowPruefbuchProjektDatenNew("ZWert") = "Z"
                            rowPruefbuchProjektDatenNew("bolZWert") = True
                        End If
                        ' The inspection fields are copied from the supplementary entry in both
                        ' cases, for a reused row and for a new one.
                        rowPruefbuchProjektDatenNew("Pruefgut") = row("Pruefgut")
                        rowPruefbuchProjektDatenNew("Pruefart") = row("Pruefart")

                        rowPruefbuchProjektDatenNew("Kurzbeschreibung") = row("Kurzbeschreibung")
                        rowPruefbuchProjektDatenNew("Beschreibung") = row("Beschreibung")
                        rowPruefbuchProjektDatenNew("Haeufigkeit") = row("Haeufigkeit")
                        rowPruefbuchProjektDatenNew("Veranlassung") = row("Veranlassung")
                        rowPruefbuchProjektDatenNew("Durchführung") = row("Durchführung")
                        rowPruefbuchProjektDatenNew("Kostentragung") = row("Kostentragung")
                        rowPruefbuchProjektDatenNew("Grundlagen") = row("Grundlagen")
                        rowPruefbuchProjektDatenNew("Hilfsmittel") = row("Hilfsmittel")
                        rowPruefbuchProjektDatenNew("Dokumentation") = row("Dokumentation")
                        rowPruefbuchProjektDatenNew("Bemerkung") = row("Bemerkung")

                        ' Each row written here gets the current time and the value of
                        ' strSYSArbeitsplatz as its change stamp.
                        rowPruefbuchProjektDatenNew("Aenderung") = Now()
                        rowPruefbuchProjektDatenNew("AenderungVon") = strSYSArbeitsplatz
                    Next
                End If
            Next
            ' Both working tables are only needed inside this method.
            dtProjektDaten.Dispose()
            dtPruefbuchProjektDaten.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Returns through the ByRef dtPruefbuchProjektDaten a copy of dtPruefbuchZDaten reduced to the
    ''' entries whose LG/ULG/Pos/FPos key matches at least one row of dtProjektDaten. The key is
    ''' built exactly as in MergeDatenZusatz, so FPos takes part in the match even though the
    ''' comment inside mentions only HG to Pos. The other two tables are only read. Every run that
    ''' reaches the end returns True.
    ''' </summary>
    Private Function MakePruefbuchDatenZusatz(ByRef dtPruefbuchZDaten As DataTable, ByRef dtProjektDaten As DataTable, ByRef dtPruefbuchProjektDaten As DataTable) As Boolean
        ' Kopieren aller Prüfbucheinträge der eigenen Datei , merge mit den Zusatzdaten die sich nur auf den HG,OG,LG,ULG,Pos und nicht die FPos beziehen
        ' Hierzu ist in der foreach-Schleife auf jedenFall ein Loop-Through aller Projektdaten notwendig, um alle Pos. Einträge in den Zusätzen zu überarbeiten

        Dim rowPos As DataRow
        Dim rowsFound() As DataRow
        MakePruefbuchDatenZusatz = False

        ' Datentabelle über einen Copy der Zusatzdaten aufbauen, markiert werden die Einträge, deren Positionen in den Projektdaten gefunden werden

        Dim dtFoundKeys As DataTable = dtPruefbuchZDaten.Copy
        ' The helper flag column is added only to the copy, so the caller's table keeps its
        ' schema. The flag is removed again before the copy is handed back.
        dtFoundKeys.Columns.Add("gefunden", Type.GetType("System.Boolean"))
        ' Each row starts with an explicit False, so the comparison in the deletion loop below
        ' always finds a Boolean value and never DBNull.
        For Each rowPos In dtFoundKeys.Rows
            rowPos("gefunden") = False
        Next
        ' Makes every copied row Unchanged. For rows in that state, Delete later only marks them
        ' as Deleted instead of removing them outright, as it would for Added rows. This keeps the
        ' For Each over Rows stable while it deletes.
        dtFoundKeys.AcceptChanges()

        Dim strQuery As String
        Dim strLG As String
        Dim strULG As String
        Dim strPos As String
        Dim strFPos As String

        For Each rowPos In dtFoundKeys.Rows
            strLG = ""
            strULG = ""
            strPos = ""
            strFPos = ""
            strQuery = ""
            ' Null key parts are treated as empty and go to the "'' OR NULL" branch.
            If Not IsDBNull(rowPos("LG")) Then strLG = rowPos("LG").ToString
            If Not IsDBNull(rowPos("ULG")) Then strULG = rowPos("ULG").ToString
            If Not IsDBNull(rowPos("Pos")) Then strPos = rowPos("Pos").ToString
            If Not IsDBNull(rowPos("FPos")) Then strFPos = rowPos("FPos").ToString
            ' LG, ULG and Pos are padded and cut to two characters exactly as in MergeDatenZusatz
            ' ("7" becomes "07"), so both methods build the same filter for the same entry.
            If strLG.Length > 0 Then
                strLG = "00" & strLG
                strLG = strLG.Substring(strLG.Length - 2, 2)
                strQuery = strQuery & "LG='" & strLG & "' AND "
            Else
                strQuery = strQuery & "(LG='' OR LG is NULL) AND "
            End If

            If strULG.Length > 0 Then
                strULG = "00" & strULG
                strULG = strULG.Substring(strULG.Length - 2, 2)
                strQuery = strQuery & "ULG='" & strULG & "' AND "
            Else
                strQuery = strQuery & "(ULG='' OR ULG is NULL) AND "
            End If

            If strPos.Length > 0 Then
                strPos = "00" & strPos
                strPos = strPos.Substring(strPos.Length - 2, 2)
                strQuery = strQuery & "Pos='" & strPos & "' AND "
            Else
                strQuery = strQuery & "(Pos='' OR Pos is NULL) AND "
            End If

            If strFPos.Length > 0 Then
                strQuery = strQuery & "FPos='" & strFPos & "' AND "
            Else
                strQuery = strQuery & "(FPos='' OR FPos is NULL) AND "
            End If

            ' The trailing " AND " is cut off just as in MergeDatenZusatz. The length test always
            ' succeeds because each of the four parts adds text.
            If strQuery.Length > 5 Then
                strQuery = strQuery.Substring(0, strQuery.Length - 5)
                rowsFound = dtProjektDaten.Select(strQuery, "")
                ' A single matching position is enough to keep the entry. The number of matches
                ' does not matter here.
                If rowsFound.Length > 0 Then
                    rowPos("gefunden") = True
                End If
            End If
        Next
        dtFoundKeys.AcceptChanges()

        ' Delete only marks rows here. They leave the collection when AcceptChanges runs after the
        ' loop.
        For Each rowPos In dtFoundKeys.Rows
            If rowPos("gefunden") = False Then
                rowPos.Delete()
            End If
        Next

        dtFoundKeys.AcceptChanges()

        ' Dropping the helper column gives the returned table the same columns as the
        ' supplementary table.
        dtFoundKeys.Columns.Remove("gefunden")
        dtFoundKeys.AcceptChanges()
        ' Hands the filtered copy back through the ByRef parameter. The caller reads from this
        ' same table object and disposes it afterwards.
        dtPruefbuchProjektDaten = dtFoundKeys
        dtFoundKeys.Dispose()
        MakePruefbuchDatenZusatz = True
    End Function

    ''' <summary>
    ''' Binds staProjekteDaten to dgProjektDaten and sets its captions, alignment, visibility,
    ''' widths, row sizing and filter row. It also sets the form flags bolHasHG and bolHasOG, which
    ''' decide whether the HG and OG columns are shown.
    ''' </summary>
    Public Sub ListfillProjektDaten()
        Dim arrRow() As DataRow

        ' Attribut "HasHG", "HasOG"
        arrRow = dsProjektDaten.Tables("staProjekteDaten").Select("HG <> ''")

        If arrRow.Length > 0 Then bolHasHG = True Else bolHasHG = False

        arrRow = dsProjektDaten.Tables("staProjekteDaten").Select("OG <> ''")

        If arrRow.Length > 0 Then bolHasOG = True Else bolHasOG = False

        arrRow = Nothing

        ' Daten sortieren
        dsProjektDaten.Tables("staProjekteDaten").DefaultView.Sort = "HG, OG, LG, ULG, Pos, FPos, LGULFPos, bolZWert"

        ' Commits the rows added or changed by MergeDatenZusatz, so they are no longer pending in
        ' the dataset.
        dsProjektDaten.Tables("staProjekteDaten").AcceptChanges()
        ' Binding the DefaultView instead of the table makes the grid show the sort set above.
        dgProjektDaten.DataSource = dsProjektDaten.Tables("staProjekteDaten").DefaultView
        Dim tmpColumns As ColumnsCollection
        ' Column moving, swapping and grouping are switched off. A header click is set to select,
        ' with column selection set to None, so clicking a header does not change the order that
        ' comes from the view.
        With dgProjektDaten.DisplayLayout.Bands(0)
            .Override.AllowColMoving = AllowColMoving.NotAllowed
            .Override.AllowColSwapping = AllowColSwapping.NotAllowed
            .Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False
            .Override.WrapHeaderText = Infragistics.Win.DefaultableBoolean.False
            .Override.HeaderClickAction = HeaderClickAction.Select
            .Override.SelectTypeCol = SelectType.None
        End With

        tmpColumns = dgProjektDaten.DisplayLayout.Bands(0).Columns
        ' Keys, change stamps and internal markers stay hidden. ZWert is shown again below only
        ' when supplementary data exists.
        tmpColumns("IDProjektDaten").Hidden = True
        tmpColumns("IDProjekt").Hidden = True
        tmpColumns("Aenderung").Hidden = True
        tmpColumns("AenderungVon").Hidden = True
        tmpColumns("LGULFPos").Hidden = True
        tmpColumns("Herkunftskennzeichen").Hidden = True
        tmpColumns("Normalposition").Hidden = True
        tmpColumns("Leistungsteil").Hidden = True
        tmpColumns("Zeile").Hidden = True
        tmpColumns("ZWert").Hidden = True
        tmpColumns("bolZWert").Hidden = True

        ' The HG column appears only when at least one row has an HG value. HGBezeichnung stays
        ' hidden in both branches.
        If bolHasHG Then
            tmpColumns("HG").Header.Caption = "HG"
            tmpColumns("HG").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            tmpColumns("HG").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
            tmpColumns("HG").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            tmpColumns("HG").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

            tmpColumns("HGBezeichnung").Hidden = True
        Else
            tmpColumns("HG").Hidden = True
            tmpColumns("HGBezeichnung").Hidden = True
        End If

        ' The same rule applies to OG: the column is shown only when bolHasOG is set, and
        ' OGBezeichnung is always hidden.
        If bolHasOG Then
            tmpColumns("OG").Header.Caption = "OG"
            tmpColumns("OG").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            tmpColumns("OG").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
            tmpColumns("OG").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            tmpColumns("OG").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

            tmpColumns("OGBezeichnung").Hidden = True
        Else
            tmpColumns("OG").Hidden = True
            tmpColumns("OGBezeichnung").Hidden = True
        End If

        tmpColumns("LG").Header.Caption = "LG"
        tmpColumns("LG").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        tmpColumns("LG").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("LG").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        tmpColumns("LG").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        tmpColumns("ULG").Header.Caption = "ULG"
        tmpColumns("ULG").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        tmpColumns("ULG").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("ULG").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        tmpColumns("ULG").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        tmpColumns("Pos").Header.Caption = "Pos."
        tmpColumns("Pos").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        tmpColumns("Pos").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("Pos").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        tmpColumns("Pos").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        ' The caption is a single space, so the FPos column header shows no text.
        tmpColumns("FPos").Header.Caption = " "
        tmpColumns("FPos").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        tmpColumns("FPos").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("FPos").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        tmpColumns("FPos").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        tmpColumns("Bezeichnung").Header.Caption = "Bezeichnung"
        tmpColumns("Bezeichnung").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Bezeichnung").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("Bezeichnung").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Bezeichnung").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        ' Multiline cells wrap long text. The AutoFree row sizing set at the end lets such rows
        ' grow to show it.
        tmpColumns("Bezeichnung").CellMultiLine = Infragistics.Win.DefaultableBoolean.True

        tmpColumns("Einheit").Header.Caption = "EH"
        tmpColumns("Einheit").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        tmpColumns("Einheit").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("Einheit").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        tmpColumns("Einheit").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        tmpColumns("LVMenge").Header.Caption = "LVM"
        tmpColumns("LVMenge").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        tmpColumns("LVMenge").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("LVMenge").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        tmpColumns("LVMenge").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        tmpColumns("Pruefgut").Header.Caption = "Prüfgut"
        tmpColumns("Pruefgut").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Pruefgut").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("Pruefgut").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Pruefgut").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        tmpColumns("Pruefgut").CellMultiLine = Infragistics.Win.DefaultableBoolean.True

        tmpColumns("Pruefart").Header.Caption = "Prüfart"
        tmpColumns("Pruefart").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Pruefart").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("Pruefart").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Pruefart").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        tmpColumns("Pruefart").CellMultiLine = Infragistics.Win.DefaultableBoolean.True
        tmpColumns("Pruefart").CellMultiLine = Infragistics.Win.DefaultableBoolean.True

        tmpColumns("Kurzbeschreibung").Header.Caption = "Kurzbeschreibung"
        tmpColumns("Kurzbeschreibung").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Kurzbeschreibung").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("Kurzbeschreibung").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Kurzbeschreibung").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        tmpColumns("Kurzbeschreibung").CellMultiLine = Infragistics.Win.DefaultableBoolean.True

        tmpColumns("Beschreibung").Header.Caption = "Beschreibung"
        tmpColumns("Beschreibung").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Beschreibung").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("Beschreibung").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Beschreibung").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        tmpColumns("Beschreibung").CellMultiLine = Infragistics.Win.DefaultableBoolean.True

        tmpColumns("Haeufigkeit").Header.Caption = "Häufigkeit"
        tmpColumns("Haeufigkeit").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Haeufigkeit").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("Haeufigkeit").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Haeufigkeit").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        tmpColumns("Veranlassung").Header.Caption = "Veranlassung"
        tmpColumns("Veranlassung").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Veranlassung").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("Veranlassung").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Veranlassung").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        tmpColumns("Durchführung").Header.Caption = "Durchführung"
        tmpColumns("Durchführung").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Durchführung").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("Durchführung").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Durchführung").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        tmpColumns("Kostentragung").Header.Caption = "Kostentragung"
        tmpColumns("Kostentragung").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Kostentragung").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("Kostentragung").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Kostentragung").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None

        tmpColumns("Grundlagen").Header.Caption = "Grundlagen"
        tmpColumns("Grundlagen").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Grundlagen").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("Grundlagen").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Grundlagen").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        tmpColumns("Grundlagen").CellMultiLine = Infragistics.Win.DefaultableBoolean.True

        tmpColumns("Hilfsmittel").Header.Caption = "Hilfsmittel"
        tmpColumns("Hilfsmittel").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Hilfsmittel").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("Hilfsmittel").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Hilfsmittel").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        tmpColumns("Hilfsmittel").CellMultiLine = Infragistics.Win.DefaultableBoolean.True

        tmpColumns("Dokumentation").Header.Caption = "Dokumentation"
        tmpColumns("Dokumentation").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Dokumentation").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("Dokumentation").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Dokumentation").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        tmpColumns("Dokumentation").CellMultiLine = Infragistics.Win.DefaultableBoolean.True

        tmpColumns("Bemerkung").Header.Caption = "Bemerkung"
        tmpColumns("Bemerkung").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Bemerkung").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        tmpColumns("Bemerkung").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        tmpColumns("Bemerkung").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        tmpColumns("Bemerkung").CellMultiLine = Infragistics.Win.DefaultableBoolean.True

        ' The "Zusatz" column is shown only when supplementary entries exist, which reverses the
        ' Hidden set above. Merged rows display "Z" in it.
        If dsProjektZDaten.Tables("staPruefbuchZDaten").Rows.Count > 0 Then
            tmpColumns("ZWert").Hidden = False
            tmpColumns("ZWert").Header.Caption = "Zusatz"
            tmpColumns("ZWert").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
            tmpColumns("ZWert").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
            tmpColumns("ZWert").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            tmpColumns("ZWert").Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
            tmpColumns("ZWert").Width = 30
        End If
        ' Fixed starting widths are set for both the key columns and the text columns.
        tmpColumns("HG").Width = 40
        tmpColumns("OG").Width = 40
        tmpColumns("LG").Width = 40
        tmpColumns("ULG").Width = 40
        tmpColumns("Pos").Width = 40
        tmpColumns("FPos").Width = 30
        tmpColumns("Bezeichnung").Width = 150
        tmpColumns("Einheit").Width = 50
        tmpColumns("LVMenge").Width = 50

        tmpColumns("Pruefgut").Width = 150
        tmpColumns("Pruefart").Width = 100
        tmpColumns("Kurzbeschreibung").Width = 200
        tmpColumns("Beschreibung").Width = 200
        tmpColumns("Haeufigkeit").Width = 200
        tmpColumns("Veranlassung").Width = 90
        tmpColumns("Durchführung").Width = 90
        tmpColumns("Kostentragung").Width = 90
        tmpColumns("Grundlagen").Width = 200
        tmpColumns("Hilfsmittel").Width = 150
        tmpColumns("Dokumentation").Width = 150
        tmpColumns("Bemerkung").Width = 200
        tmpColumns("Aenderung").Width = 70
        tmpColumns("AenderungVon").Width = 200
        ' AutoFree lets each row have its own height, so wrapped multiline cells are not cut off.
        dgProjektDaten.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.AutoFree
        dgProjektDaten.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.VisibleRows
        ' Adds a filter row whose default operator is Contains and whose operator selector is
        ' hidden. Typed text filters by substring, and the filter takes effect when the cell is
        ' left. Clear buttons appear both per row and per cell.
        dgProjektDaten.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
        dgProjektDaten.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        dgProjektDaten.DisplayLayout.Override.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.OnLeaveCell
        dgProjektDaten.DisplayLayout.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains
        dgProjektDaten.DisplayLayout.Override.FilterOperandStyle = Infragistics.Win.UltraWinGrid.FilterOperandStyle.DropDownList
        dgProjektDaten.DisplayLayout.Override.FilterOperatorLocation = Infragistics.Win.UltraWinGrid.FilterOperatorLocation.Hidden
        dgProjektDaten.DisplayLayout.Override.FilterOperatorDropDownItems = Infragistics.Win.UltraWinGrid.FilterOperatorDropDownItems.All
        dgProjektDaten.DisplayLayout.Override.FilterClearButtonLocation = Infragistics.Win.UltraWinGrid.FilterClearButtonLocation.RowAndCell
        dgProjektDaten.DisplayLayout.Override.FilterRowPrompt = "Klicken Sie hier, um Zeilen zu filtern..."

    End Sub

#End Region

End Class
