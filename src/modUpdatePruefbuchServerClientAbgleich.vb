' Builds the update DataSet for the staPruefbuch and staPruefbuchDaten tables. The local data is
' loaded, compared with the server DataSet, and only the client rows the comparison flagged are
' copied into the caller's dsClientUp. MakePruefbuchServerClientAbgleich keeps a fixed order:
' load, add the four tracking columns, compare, then copy. That order matters because the
' comparison routines write those columns and MakeNeu selects on upAenderung. The function returns
' YES when anything changed and NO otherwise.
Imports System.Data
Imports System.Data.OleDb
Imports Microsoft.Win32

Module modUpdatePruefbuchServerClientAbgleich

    '****************************************************************************
    'Beschreibung: Make Detailabgleich
    '
    'Parameter: 
    '   -
    '
    'Rückgabewert: 
    '   -  
    'Seiteneffekte:
    '****************************************************************************
    '***************************************************************************
    Public Function MakePruefbuchServerClientAbgleich(ByRef dsClientUp As DataSet, ByRef dsServer As DataSet) As String
        'Serverdaten in Client einlesen
        Dim dsClient As New DataSet
        Dim strReturn As String = ""

        ' The local tables are read into a fresh DataSet, so each comparison starts from the
        ' stored client state.
        Call modUpdatePruefbuchClientAbgleich.GetUpdatePruefbuchClientDaten(dsClient)

        'Mit zusätzlichen Spalten versehen
        dsClient.Tables("staPruefbuch").Columns.Add("upAenderung", Type.GetType("System.Boolean"))
        ' The tracking columns have no default value, so rows the comparison never touches keep
        ' DBNull in them.
        dsClient.Tables("staPruefbuchDaten").Columns.Add("upAenderung", Type.GetType("System.Boolean"))
        dsClient.Tables("staPruefbuch").Columns.Add("upNeu", Type.GetType("System.Boolean"))
        dsClient.Tables("staPruefbuchDaten").Columns.Add("upNeu", Type.GetType("System.Boolean"))
        dsClient.Tables("staPruefbuch").Columns.Add("upDownload", Type.GetType("System.Boolean"))
        dsClient.Tables("staPruefbuchDaten").Columns.Add("upDownload", Type.GetType("System.Boolean"))

        dsClient.Tables("staPruefbuch").Columns.Add("upDelete", Type.GetType("System.Boolean"))
        dsClient.Tables("staPruefbuchDaten").Columns.Add("upDelete", Type.GetType("System.Boolean"))

        'Abgleichen die notwendigen Daten
        If Not MakeVergleich(dsServer, dsClient) Then Return "NO"

        'Kopien machen
        dsClientUp = dsClient.Copy()
        ' Copy keeps the full schema, tracking columns included; clearing the rows leaves empty
        ' tables for MakeNeu to fill.
        dsClientUp.Tables("staPruefbuch").Clear()
        dsClientUp.Tables("staPruefbuchDaten").Clear()

        'Hinzufügen von Änderungen bzw. neue Datensätze
        Call MakeNeu(dsClient, dsClientUp)
        ' Reached only when the comparison reported a change; on NO the caller's dsClientUp is not
        ' assigned.
        Return "YES"
    End Function
    '****************************************************************************
    'Beschreibung: Vergleich des Detailabgleiches starten
    '
    'Parameter: 
    '
    '
    'Rückgabewert: 
    '   -
    'Seiteneffekte:
    '****************************************************************************
    Private Function MakeVergleich(ByRef dsServer As DataSet, ByRef dsClient As DataSet) As Boolean
        Dim bolAenderungen As Boolean = False
        Dim datStichtag As DateTime
        datStichtag = Now
        ' Each table is first updated and extended from the server, then checked for deletions, so
        ' rows just inserted are not flagged for deletion.
        Call MakeDetailVergleichOhneDatei(dsServer, dsClient, bolAenderungen, "staPruefbuch", "IDPruefbuch", datStichtag)
        Call MakeDetailVergleichDelete(dsServer, dsClient, bolAenderungen, "staPruefbuch", "IDPruefbuch")
        Call MakeAppDetailVergleichMitDatei(dsServer, dsClient, bolAenderungen, "staPruefbuchDaten", "IDPruefbuchDaten", datStichtag)
        Call MakeDetailVergleichDelete(dsServer, dsClient, bolAenderungen, "staPruefbuchDaten", "IDPruefbuchDaten")
        ' Commits all row states; changes remain visible only through the tracking columns.
        dsClient.AcceptChanges()
        Return bolAenderungen

    End Function
    '****************************************************************************
    'Beschreibung: Einfügen der neuen Datensätze in das Client-Update-DataSet
    '
    'Parameter: 
    '   -
    '
    'Rückgabewert: 
    '   -
    'Seiteneffekte:
    '****************************************************************************
    Private Function MakeNeu(ByRef dsClient As DataSet, ByRef dsClientUp As DataSet) As Boolean
        Dim colData As DataColumn
        Dim rowData As DataRow
        Dim rowDataUp As DataRow
        Dim rowSelect() As DataRow
        Dim i As Short
        Dim k As Integer
        Dim tableArray(3) As String
        tableArray(1) = ("staPruefbuch")
        tableArray(2) = ("staPruefbuchDaten")
        ' Indexes 1 and 2 hold the two table names, with staPruefbuch processed before
        ' staPruefbuchDaten.
        For i = 1 To 2

            ' New, changed and to-be-deleted rows all carry upAenderung True; untouched rows hold
            ' DBNull there and are not selected.
            rowSelect = dsClient.Tables(tableArray(i)).Select("upAenderung = True")
            For k = 0 To rowSelect.Length - 1
                rowData = rowSelect(k)
                rowDataUp = dsClientUp.Tables(tableArray(i)).NewRow
                rowDataUp.BeginEdit()
                For Each colData In dsClient.Tables(tableArray(i)).Columns
                    rowDataUp(colData.ColumnName) = rowData(colData.ColumnName)
                    ' Any Boolean column still DBNull is written as False, so the copied rows
                    ' carry no null flags.
                    If colData.DataType.ToString = "System.Boolean" Then
                        If IsDBNull(rowDataUp(colData.ColumnName)) Then
                            rowDataUp(colData.ColumnName) = False
                        End If
                    End If
                Next
                rowDataUp.EndEdit()
                dsClientUp.Tables(tableArray(i)).Rows.Add(rowDataUp)
            Next

            dsClientUp.Tables(tableArray(i)).AcceptChanges()
        Next
        ' The copied rows end up Unchanged, like the rows in the compared DataSet.
        dsClientUp.AcceptChanges()

    End Function

End Module
