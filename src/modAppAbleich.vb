' Reconciles one table of a local client DataSet against the same table of a server DataSet,
' matching rows through a key column. The result is recorded in the client rows' Boolean columns
' upAenderung, upNeu, upDownload and upDelete rather than in DataRow states.
' MakeAppDetailVergleichMitDatei handles tables with an md5FGD checksum and file columns, and
' decides whether a download is needed. MakeDetailVergleichOhneDatei handles plain tables, and
' MakeDetailVergleichDelete flags client rows the server no longer has. Each routine ends with
' AcceptChanges on the client table and can only raise the shared ByRef bolAenderungen flag, never
' clear it.
Imports System.Data

Module modAppAbleich
    ''' <summary>
    ''' The client table must contain every column of the server table, plus md5FGDCheck and the
    ''' four up* columns, because each server column name is used to index the client row as well.
    ''' </summary>
    Public Sub MakeAppDetailVergleichMitDatei(ByRef dsServer As DataSet, ByRef dsClient As DataSet, ByRef bolAenderungen As Boolean, _
                                   ByVal strTable As String, ByVal strID As String, ByVal datStichdatum As DateTime)
        Dim colData As DataColumn
        Dim rowClientServer As DataRow()
        Dim rowClient As DataRow
        Dim rowServer As DataRow
        Dim bolOhneDatei As Boolean = False
        Dim ContentServer, ContentClient, ContentClientServer As String
        For Each rowServer In dsServer.Tables(strTable).Rows
            ' The server key is written as a quoted literal into a DataTable.Select filter; only
            ' the first matching client row is used, so further client rows with the same key are
            ' left untouched.
            rowClientServer = dsClient.Tables(strTable).Select(strID & " = '" & rowServer(strID) & "'")
            If rowClientServer.GetLength(0) > 0 Then
                rowClient = rowClientServer(0)
                ' bolOhneDatei serves as the row-differs flag of the first pass and is reset for
                ' each matched row.
                bolOhneDatei = False
                For Each colData In dsServer.Tables(strTable).Columns
                    ' The checksum is compared case-insensitively and a null counts as empty, so
                    ' NULL on both sides is equal and "ab12" equals "AB12"; the normalised values
                    ' are written back into both rows even when nothing differs.
                    If colData.ColumnName = "md5FGD" Then
                        ContentServer = ""
                        ContentClient = ""
                        ContentClientServer = ""
                        If Not IsDBNull(rowClient("md5FGD")) Then
                            ContentServer = rowClient("md5FGD")
                            rowClient.BeginEdit()
                            rowClient("md5FGD") = UCase(rowClient("md5FGD"))
                            rowClient.EndEdit()
                        Else
                            rowClient.BeginEdit()
                            rowClient("md5FGD") = ""
                            rowClient.EndEdit()
                        End If
                        ' md5FGDCheck is only normalised to uppercase or empty; the comparison
                        ' below uses just the two md5FGD values.
                        If Not IsDBNull(rowClient("md5FGDCheck")) Then
                            ContentClient = rowClient("md5FGDCheck")
                            rowClient.BeginEdit()
                            rowClient("md5FGDCheck") = UCase(rowClient("md5FGDCheck"))
                            rowClient.EndEdit()
                        Else
                            rowClient.BeginEdit()
                            rowClient("md5FGDCheck") = ""
                            rowClient.EndEdit()
                        End If
                        If Not IsDBNull(rowServer("md5FGD")) Then
                            ContentClientServer = rowServer("md5FGD")
                            rowServer.BeginEdit()
                            rowServer("md5FGD") = UCase(rowServer("md5FGD"))
                            rowServer.EndEdit()
                        Else
                            rowServer.BeginEdit()
                            rowServer("md5FGD") = ""
                            rowServer.EndEdit()
                        End If
                        ' Example: client "ab12", server "AB12" gives no change; client NULL,
                        ' server "AB12" compares "" with "AB12" and marks the row.
                        If UCase(ContentServer) <> UCase(ContentClientServer) Then
                            bolOhneDatei = True
                        End If
                    Else
                        ' Null Booleans become False and null Strings become empty on both rows,
                        ' so for these types a null on one side against False or "" on the other
                        ' is not a change; other types keep DBNull and are compared below.
                        If colData.DataType.ToString = "System.Boolean" Then
                            If IsDBNull(rowClient(colData.ColumnName)) Then
                                rowClient.BeginEdit()
                                rowClient(colData.ColumnName) = False
                                rowClient.EndEdit()
                            End If
                            If IsDBNull(rowServer(colData.ColumnName)) Then
                                rowServer.BeginEdit()
                                rowServer(colData.ColumnName) = False
                                rowServer.EndEdit()
                            End If
                        End If
                        If colData.DataType.ToString = "System.String" Then
                            If IsDBNull(rowClient(colData.ColumnName)) Then
                                rowClient.BeginEdit()
                                rowClient(colData.ColumnName) = ""
                                rowClient.EndEdit()
                            End If
                            If IsDBNull(rowServer(colData.ColumnName)) Then
                                rowServer.BeginEdit()
                                rowServer(colData.ColumnName) = ""
                                rowServer.EndEdit()
                            End If
                        End If
                        ' A value present on only one side, or two differing values, marks the
                        ' row.
                        If Not (IsDBNull(rowClient(colData.ColumnName)) And IsDBNull(rowServer(colData.ColumnName))) Then
                            If IsDBNull(rowServer(colData.ColumnName)) Then
                                If Not IsDBNull(rowClient(colData.ColumnName)) Then
                                    bolOhneDatei = True
                                End If
                            ElseIf IsDBNull(rowClient(colData.ColumnName)) Then
                                bolOhneDatei = True
                            ElseIf rowClient(colData.ColumnName) <> rowServer(colData.ColumnName) Then
                                ' For ArtikelLink, ArtikelDatei and ArtikelExt a difference is
                                ' ignored when the server value is empty and the client value is
                                ' not: server "" against client "plan.pdf" leaves the row alone,
                                ' server "a.pdf" against client "b.pdf" marks it.
                                If colData.ColumnName = "ArtikelLink" Or _
                                   colData.ColumnName = "ArtikelDatei" Or _
                                   colData.ColumnName = "ArtikelExt" Then
                                    If Not (rowServer(colData.ColumnName) = "" And rowClient(colData.ColumnName) <> "") Then
                                        bolOhneDatei = True
                                    End If
                                Else
                                    bolOhneDatei = True
                                End If
                            End If
                        End If
                    End If
                Next


                ' Second pass: the client row is overwritten with server data, and upDownload is
                ' decided per column; it starts False and can only be switched on.
                If bolOhneDatei Then
                    rowClient.BeginEdit()
                    rowClient("upDownload") = False
                    For Each colData In dsServer.Tables(strTable).Columns
                        ' md5FGD is skipped rather than copied, so the client keeps its own
                        ' checksum value.
                        If colData.ColumnName = "md5FGD" Then
                            'nichts machen
                        ElseIf colData.DataType.ToString = "System.DateTime" Then
                            ' A DateTime column is compared only when the server has a value; a
                            ' null server date is still copied over but cannot set upDownload.
                            If Not IsDBNull(rowServer(colData.ColumnName)) Then
                                bolOhneDatei = False
                                If Not (IsDBNull(rowClient(colData.ColumnName)) And IsDBNull(rowServer(colData.ColumnName))) Then
                                    If IsDBNull(rowServer(colData.ColumnName)) Then
                                        If Not IsDBNull(rowClient(colData.ColumnName)) Then
                                            bolOhneDatei = True
                                        End If
                                    ElseIf IsDBNull(rowClient(colData.ColumnName)) Then
                                        bolOhneDatei = True
                                    ElseIf rowClient(colData.ColumnName) <> rowServer(colData.ColumnName) Then
                                        bolOhneDatei = True
                                    End If
                                End If
                                ' A difference in any listed date or file column means the file
                                ' must be fetched again; for example a newer Aenderungsdatum sets
                                ' upDownload even though the checksum matched.
                                If bolOhneDatei Then
                                    Select Case colData.ColumnName
                                        Case "Erstelldatum"
                                            rowClient("upDownload") = True
                                        Case "Ausgabedatum"
                                            rowClient("upDownload") = True
                                        Case "Aenderungsdatum"
                                            rowClient("upDownload") = True
                                        Case "AenderungsdatumIntern"
                                            rowClient("upDownload") = True
                                        Case "ArtikelLink"
                                            rowClient("upDownload") = True
                                        Case "ArtikelDatei"
                                            rowClient("upDownload") = True
                                        Case "ArtikelExt"
                                            rowClient("upDownload") = True
                                    End Select

                                End If

                            End If
                            ' Every column except md5FGD is copied to the client, null server
                            ' values included.
                            rowClient(colData.ColumnName) = rowServer(colData.ColumnName)
                        Else
                            ' For non-date columns the same presence-and-value test decides; e.g.
                            ' ArtikelDatei "a.pdf" against "b.pdf" sets upDownload, while a
                            ' differing non-listed column is only copied.
                            bolOhneDatei = False
                            If Not (IsDBNull(rowClient(colData.ColumnName)) And IsDBNull(rowServer(colData.ColumnName))) Then
                                If IsDBNull(rowServer(colData.ColumnName)) Then
                                    If Not IsDBNull(rowClient(colData.ColumnName)) Then
                                        bolOhneDatei = True
                                    End If
                                ElseIf IsDBNull(rowClient(colData.ColumnName)) Then
                                    bolOhneDatei = True
                                ElseIf rowClient(colData.ColumnName) <> rowServer(colData.ColumnName) Then
                                    bolOhneDatei = True
                                End If
                            End If

                            If bolOhneDatei Then
                                Select Case colData.ColumnName
                                    Case "Erstelldatum"
                                        rowClient("upDownload") = True
                                    Case "Ausgabedatum"
                                        rowClient("upDownload") = True
                                    Case "Aenderungsdatum"
                                        rowClient("upDownload") = True
                                    Case "AenderungsdatumIntern"
                                        rowClient("upDownload") = True
                                    Case "ArtikelLink"
                                        rowClient("upDownload") = True
                                    Case "ArtikelDatei"
                                        rowClient("upDownload") = True
                                    Case "ArtikelExt"
                                        rowClient("upDownload") = True
                                End Select

                            End If
                            rowClient(colData.ColumnName) = rowServer(colData.ColumnName)
                        End If
                    Next
                    ' The row is marked changed, not new and not for deletion; this block is
                    ' reached only when the first pass found a difference.
                    rowClient("upAenderung") = True
                    rowClient("upNeu") = False
                    rowClient("upDelete") = False
                    rowClient.EndEdit()
                    bolAenderungen = True
                End If


            Else
                ' A server row with no client counterpart is copied completely, md5FGD included,
                ' and marked new, changed and for download.
                rowClient = dsClient.Tables(strTable).NewRow
                rowClient.BeginEdit()
                For Each colData In dsServer.Tables(strTable).Columns
                    rowClient(colData.ColumnName) = rowServer(colData.ColumnName)
                Next
                rowClient("upAenderung") = True
                rowClient("upNeu") = True
                rowClient("upDownload") = True
                rowClient("upDelete") = False
                rowClient.EndEdit()
                dsClient.Tables(strTable).Rows.Add(rowClient)
                bolAenderungen = True
            End If
        Next
        ' Committing makes every client row Unchanged, so later steps see the outcome only through
        ' the up* columns.
        dsClient.Tables(strTable).AcceptChanges()

    End Sub

    ''' <summary>
    ''' Wie MakeAppDetailVergleichMitDatei, für Tabellen ohne Datei (kein md5FGD, kein Download): jede
    ''' Abweichung in einer Spalte übernimmt die Serverzeile und kennzeichnet sie als geändert, fehlende
    ''' Zeilen werden als neu angefügt.
    ''' </summary>
    Public Sub MakeDetailVergleichOhneDatei(ByRef dsServer As DataSet, ByRef dsClient As DataSet, ByRef bolAenderungen As Boolean, _
                                   ByVal strTable As String, ByVal strID As String, ByVal datStichdatum As DateTime)
        Dim colData As DataColumn
        Dim rowClientServer As DataRow()
        Dim rowClient As DataRow
        Dim rowServer As DataRow
        Dim bolAenderung As Boolean
        For Each rowServer In dsServer.Tables(strTable).Rows
            rowClientServer = dsClient.Tables(strTable).Select(strID & " = '" & rowServer(strID) & "'")
            If rowClientServer.GetLength(0) > 0 Then
                rowClient = rowClientServer(0)
                bolAenderung = False
                ' Both rows stay in edit mode during the comparison, so the null defaults written
                ' into them take effect together at EndEdit.
                rowClient.BeginEdit()
                rowServer.BeginEdit()
                For Each colData In dsServer.Tables(strTable).Columns
                    'DBNull bei Boolean = False, bei String = "" auf beiden Seiten
                    If colData.DataType.ToString = "System.Boolean" Then
                        If IsDBNull(rowClient(colData.ColumnName)) Then rowClient(colData.ColumnName) = False
                        If IsDBNull(rowServer(colData.ColumnName)) Then rowServer(colData.ColumnName) = False
                    End If
                    If colData.DataType.ToString = "System.String" Then
                        If IsDBNull(rowClient(colData.ColumnName)) Then rowClient(colData.ColumnName) = ""
                        If IsDBNull(rowServer(colData.ColumnName)) Then rowServer(colData.ColumnName) = ""
                    End If
                    ' Xor catches a value present on exactly one side; both null counts as equal,
                    ' and only two present values are compared, e.g. 3 against 4 marks the row.
                    If IsDBNull(rowClient(colData.ColumnName)) Xor IsDBNull(rowServer(colData.ColumnName)) Then
                        bolAenderung = True
                    ElseIf Not IsDBNull(rowServer(colData.ColumnName)) Then
                        If rowClient(colData.ColumnName) <> rowServer(colData.ColumnName) Then bolAenderung = True
                    End If
                Next
                ' The server row's defaults are committed now; the client edit stays open until
                ' the copy below is done.
                rowServer.EndEdit()
                If bolAenderung Then
                    ' Every server column, null or not, replaces the client value; upDownload is
                    ' False because these tables carry no file.
                    For Each colData In dsServer.Tables(strTable).Columns
                        rowClient(colData.ColumnName) = rowServer(colData.ColumnName)
                    Next
                    rowClient("upAenderung") = True
                    rowClient("upNeu") = False
                    rowClient("upDownload") = False
                    rowClient("upDelete") = False
                    bolAenderungen = True
                End If
                rowClient.EndEdit()
            Else
                ' Missing rows are copied completely and marked new and changed, without download.
                rowClient = dsClient.Tables(strTable).NewRow
                rowClient.BeginEdit()
                For Each colData In dsServer.Tables(strTable).Columns
                    rowClient(colData.ColumnName) = rowServer(colData.ColumnName)
                Next
                rowClient("upAenderung") = True
                rowClient("upNeu") = True
                rowClient("upDownload") = False
                rowClient("upDelete") = False
                rowClient.EndEdit()
                dsClient.Tables(strTable).Rows.Add(rowClient)
                bolAenderungen = True
            End If
        Next
        ' The commit resets row states; the result remains visible only in the up* columns.
        dsClient.Tables(strTable).AcceptChanges()

    End Sub

    ''' <summary>
    ''' Client-Zeilen, deren ID der Server nicht mehr liefert, werden zum Löschen gekennzeichnet.
    ''' </summary>
    Public Sub MakeDetailVergleichDelete(ByRef dsServer As DataSet, ByRef dsClient As DataSet, ByRef bolAenderungen As Boolean, _
                                   ByVal strTable As String, ByVal strID As String)
        Dim rowClient As DataRow
        ' Every client row, including rows just inserted by an update routine, is looked up by key
        ' on the server; inserted rows carry server keys and therefore stay unflagged, which is
        ' why callers run this after the update routine.
        For Each rowClient In dsClient.Tables(strTable).Rows
            If dsServer.Tables(strTable).Select(strID & " = '" & rowClient(strID) & "'").GetLength(0) = 0 Then
                rowClient.BeginEdit()
                ' upAenderung is set together with upDelete so that a selection on upAenderung, as
                ' in MakeNeu, also picks up deletions.
                rowClient("upAenderung") = True
                rowClient("upNeu") = False
                rowClient("upDownload") = False
                rowClient("upDelete") = True
                rowClient.EndEdit()
                bolAenderungen = True
            End If
        Next
        ' Row states are committed like in the update routines; deletion is expressed only by
        ' upDelete.
        dsClient.Tables(strTable).AcceptChanges()

    End Sub

End Module
