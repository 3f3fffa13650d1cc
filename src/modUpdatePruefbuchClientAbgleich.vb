' Loads the local staPruefbuch and staPruefbuchDaten tables through OLE DB into a DataSet supplied
' by the caller. GetUpdatePruefbuchClientDaten opens the module-level connection and stores the
' target DataSet in the module-level dsUpdate. It then calls the two private readers, which depend
' on that open connection and on dsUpdate being set. The connection is closed in a Finally block
' once both readers have run, and errors are shown by message box and returned as text.
Imports System.Data
Imports System.Data.OleDb
Imports Microsoft.Win32


Module modUpdatePruefbuchClientAbgleich

    '****************************************************************************
    'Beschreibung: Globale Variable für die Datenbank-Connection
    '
    'Parameter: 
    '   -
    '
    'Rückgabewert: 
    '   -
    'Seiteneffekte:
    '****************************************************************************
    Dim myConnData As OleDbConnection
    '****************************************************************************
    'Beschreibung: Globale Variable für das aktuelle DataSet
    '
    'Parameter: 
    '   -
    '
    'Rückgabewert: 
    '   -
    'Seiteneffekte:
    '****************************************************************************
    Dim dsUpdate As DataSet
    '****************************************************************************
    'Beschreibung: Get Pruefbuch Daten
    '
    'Parameter: 
    '   -
    '
    'Rückgabewert: 
    '   Boolean
    'Seiteneffekte:
    '****************************************************************************
    Public Function GetUpdatePruefbuchClientDaten(ByRef dsClientDaten As DataSet) As Boolean
        ' If the open fails, the message is shown and the function exits with its default result
        ' False before dsUpdate is set.
        Try
            myConnData = New System.Data.OleDb.OleDbConnection(strConnectionRead)
            myConnData.Open()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "RENBEDOR Prüfbuch")
            Exit Function
        End Try
        dsUpdate = dsClientDaten
        Try
            ' Both readers run even when the first one fails; each returns Nothing on success
            ' because its result is only assigned in its Catch block.
            Dim strFehlerPruefbuch As String = WritePruefbuch()
            Dim strFehlerDaten As String = WritePruefbuchDaten()
            ' True only when neither reader returned an error text.
            GetUpdatePruefbuchClientDaten = (strFehlerPruefbuch Is Nothing AndAlso strFehlerDaten Is Nothing)
        Finally
            myConnData.Close()
            myConnData.Dispose()
        End Try
    End Function
    '****************************************************************************
    'Beschreibung: Write Pruefbuch
    '
    'Parameter: 
    '   -
    '
    'Rückgabewert: 
    '   string 
    'Seiteneffekte:
    '****************************************************************************
    Private Function WritePruefbuch() As String
        Dim strSQL As String
        Dim cmdData As OleDbCommand
        Dim adData As OleDbDataAdapter
        strSQL = "SELECT IDPruefbuch, AppLizenznummer, "
        strSQL = strSQL & "Bezeichnung, LBVIVersion, ONLVSchema, "
        strSQL = strSQL & "ONLVSchemaNamespaceUri, GueltigAb, GueltigBis, nAktiv, Aenderung, AenderungVon"
        strSQL = strSQL & " FROM staPruefbuch"
        cmdData = New OleDb.OleDbCommand(strSQL, myConnData)

        Try
            ' Tables.Add creates an empty table and Fill adds the columns and rows of the query;
            ' if the DataSet already holds a table of this name, Add throws and the message is
            ' returned.
            dsUpdate.Tables.Add("staPruefbuch")
            adData = New OleDb.OleDbDataAdapter(cmdData)
            adData.Fill(dsUpdate, "staPruefbuch")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "RENBEDOR Prüfbuch")
            WritePruefbuch = ex.Message
        Finally
            ' adData is still Nothing when Tables.Add throws before the adapter is created.
            If adData IsNot Nothing Then adData.Dispose()
            cmdData.Dispose()
        End Try
    End Function


    '****************************************************************************
    'Beschreibung: Write Pruefbuch Daten
    '
    'Parameter: 
    '   -
    '
    'Rückgabewert: 
    '   string  
    'Seiteneffekte:
    '****************************************************************************
    Private Function WritePruefbuchDaten() As String
        Dim strSQL As String
        Dim cmdData As OleDbCommand
        Dim adData As OleDbDataAdapter
        strSQL = "SELECT IDPruefbuchDaten, IDPruefbuch, "
        strSQL = strSQL & "LG, ULG, Pos, FPos, "
        strSQL = strSQL & "LGULFPos, Zeile, Pruefgut, Pruefart, Kurzbeschreibung, "
        strSQL = strSQL & "Beschreibung, Haeufigkeit, Veranlassung, Durchführung, "
        strSQL = strSQL & "Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, "
        strSQL = strSQL & "Bemerkung, Aenderung, AenderungVon"
        strSQL = strSQL & " FROM staPruefbuchDaten"
        cmdData = New OleDb.OleDbCommand(strSQL, myConnData)

        Try
            ' Same pattern as WritePruefbuch: create the table, fill it, and return the error text
            ' on failure.
            dsUpdate.Tables.Add("staPruefbuchDaten")
            adData = New OleDbDataAdapter(cmdData)
            adData.Fill(dsUpdate, "staPruefbuchDaten")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "RENBEDOR Pruefbuch")
            WritePruefbuchDaten = ex.Message
        Finally
            If adData IsNot Nothing Then adData.Dispose()
            cmdData.Dispose()
        End Try
    End Function


End Module
