' Reads one test book header from staPruefbuch and its detail rows from staPruefbuchDaten into a
' PruefbuchDetail, using a single OLE DB connection opened on strConnectionRead for both queries.
' Errors are never thrown to the caller: the exception message goes into strMeldung and control
' jumps to Exit_Function, returning whatever had been filled so far. The ONLVSchema column is kept
' as stored Base64 and also decoded to text through modXMLBase64LoadSave.LoadBase64ToText.
Imports System.Data.OleDb

Module modPruefbuchDaten

    ''' <summary>
    ''' Header fields mirror staPruefbuch columns, dtDaten holds the detail rows, and strMeldung is
    ''' empty on success or carries the error text.
    ''' </summary>
    Public Structure PruefbuchDetail
        Public IDPruefbuch As String
        Public Bezeichnung As String
        Public LBVIVersion As String
        Public ONLVSchemaBase64 As String
        Public ONLVSchemaText As String
        Public ONLVSchemaNamespaceUri As String
        Public GueltigAb As Date
        Public GueltigBis As Date
        Public nAktiv As Boolean
        Public dtDaten As DataTable
        Public strMeldung As String
    End Structure

    Public Function GetPruefbuch(ByVal strIDPruefbuch As String) As PruefbuchDetail
        Dim structRetVal As PruefbuchDetail
        ' Every field is preset so each early exit returns defined values; Nothing for a Date
        ' field gives the default Date value.
        structRetVal.IDPruefbuch = ""
        structRetVal.Bezeichnung = ""
        structRetVal.LBVIVersion = ""
        structRetVal.ONLVSchemaBase64 = ""
        structRetVal.ONLVSchemaText = ""
        structRetVal.ONLVSchemaNamespaceUri = ""
        structRetVal.GueltigAb = Nothing
        structRetVal.GueltigBis = Nothing
        structRetVal.nAktiv = False
        structRetVal.dtDaten = Nothing
        structRetVal.strMeldung = ""

        Dim odbConn As OleDbConnection
        Try
            odbConn = New OleDbConnection(strConnectionRead)
            odbConn.Open()
        Catch ex As Exception
            ' A failed open skips both queries, leaving dtDaten as Nothing.
            structRetVal.strMeldung = ex.Message
            GoTo Exit_Function
        End Try

        Dim strSQL As Object = ""
        Dim odbCmd As OleDbCommand
        Dim odbDAdp As OleDbDataAdapter
        Dim dtTemp As New DataTable
        Dim drTemp As DataRow

        strSQL = "SELECT IDPruefbuch, Bezeichnung, LBVIVersion, ONLVSchema, ONLVSchemaNamespaceUri, GueltigAb, GueltigBis, nAktiv"
        strSQL &= " FROM staPruefbuch"
        ' OLE DB binds "?" placeholders by position, so the parameter name is only a label; a
        ' Nothing ID is sent as "".
        strSQL &= " WHERE IDPruefbuch=?"
        odbCmd = New OleDbCommand(strSQL, odbConn)
        odbCmd.Parameters.AddWithValue("@IDPruefbuch", If(strIDPruefbuch, ""))
        Try
            odbDAdp = New OleDbDataAdapter(odbCmd)
            odbDAdp.Fill(dtTemp)
        Catch ex As Exception
            structRetVal.strMeldung = ex.Message
            ' The connection is closed here because GoTo jumps past the normal close at the end.
            odbConn.Close()
            odbConn.Dispose()
            GoTo Exit_Function
        Finally
            odbDAdp.Dispose()
            odbCmd.Dispose()
        End Try
        ' Only exactly one matching row fills the header; zero or several rows leave the defaults
        ' without setting a message, and the detail query still runs.
        If dtTemp.Rows.Count = 1 Then
            drTemp = dtTemp.Rows(0)
            structRetVal.IDPruefbuch = CStr(drTemp.Item("IDPruefbuch"))
            ' Converting DBNull with CStr, CDate or CBool raises an exception, so every nullable
            ' column is checked first.
            If Not IsDBNull(drTemp.Item("Bezeichnung")) Then
                structRetVal.Bezeichnung = CStr(drTemp.Item("Bezeichnung"))
            End If
            If Not IsDBNull(drTemp.Item("LBVIVersion")) Then
                structRetVal.LBVIVersion = CStr(drTemp.Item("LBVIVersion"))
            End If
            If Not IsDBNull(drTemp.Item("ONLVSchema")) Then
                Dim strONLVSchema As String = CStr(drTemp.Item("ONLVSchema"))
                structRetVal.ONLVSchemaBase64 = strONLVSchema
                ' A value that is not valid Base64 yields "" here while ONLVSchemaBase64 still
                ' keeps the raw column value.
                structRetVal.ONLVSchemaText = modXMLBase64LoadSave.LoadBase64ToText(strONLVSchema)
            End If
            If Not IsDBNull(drTemp.Item("ONLVSchemaNamespaceUri")) Then
                structRetVal.ONLVSchemaNamespaceUri = CStr(drTemp.Item("ONLVSchemaNamespaceUri"))
            End If
            If Not IsDBNull(drTemp.Item("GueltigAb")) Then
                structRetVal.GueltigAb = CDate(drTemp.Item("GueltigAb"))
            End If
            If Not IsDBNull(drTemp.Item("GueltigBis")) Then
                structRetVal.GueltigBis = CDate(drTemp.Item("GueltigBis"))
            End If
            If Not IsDBNull(drTemp.Item("nAktiv")) Then
                structRetVal.nAktiv = CBool(drTemp.Item("nAktiv"))
            End If
            structRetVal.strMeldung = ""
        End If

        ' A new table keeps the detail columns separate from the header columns just read.
        dtTemp = New DataTable
        strSQL = "SELECT IDPruefbuchDaten, IDPruefbuch, LG, ULG, Pos, FPos, LGULFPos, Zeile, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
        strSQL &= " FROM staPruefbuchDaten"
        strSQL &= " WHERE IDPruefbuch=?"
        ' Rows are grouped by LG, ULG and Pos, then ordered by Zeile, with LGULFPos deciding ties.
        strSQL &= " ORDER BY LG, ULG, Pos, Zeile, LGULFPos"
        odbCmd = New OleDbCommand(strSQL, odbConn)
        odbCmd.Parameters.AddWithValue("@IDPruefbuch", If(strIDPruefbuch, ""))
        Try
            odbDAdp = New OleDbDataAdapter(odbCmd)
            odbDAdp.Fill(dtTemp)
        Catch ex As Exception
            structRetVal.strMeldung = ex.Message
            odbConn.Close()
            odbConn.Dispose()
            GoTo Exit_Function
        Finally
            odbDAdp.Dispose()
            odbCmd.Dispose()
        End Try
        ' Reached only when the detail query succeeded; with no matching rows this is an empty
        ' table, not Nothing.
        structRetVal.dtDaten = dtTemp

        odbConn.Close()
        odbConn.Dispose()

Exit_Function:
        GetPruefbuch = structRetVal
    End Function

End Module
