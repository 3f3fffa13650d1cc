' Copies changed Prüfbuch records (table staPruefbuch) and their detail rows (table
' staPruefbuchDaten) from a client DataSet into the database reached through strConnectionWrite,
' while running inside a BackgroundWorker. WriteUpdatePruefbuchServerClient opens one shared
' connection and stores the DataSet, form and worker in module fields. It then calls
' WritePruefbuch before WritePruefbuchDaten. Each client row is inserted, deleted or overwritten
' according to its upNeu and upDelete flags, with one adapter round trip per row and no
' transaction, so rows written before a cancel or an error stay written. Status text and counts
' reach the form through its fields and the worker's ReportProgress.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Module modUpdatePruefbuchServerClientSchreiben
    ''' <summary>
    ''' Opened by WriteUpdatePruefbuchServerClient and used by both write routines, which never open
    ''' it themselves and rely on it being open.
    ''' </summary>
    Dim myConnData As OleDbConnection

    ''' <summary>
    ''' Client data for the current run, set before the write routines start; a second run started
    ''' at the same time would overwrite it and the two fields below.
    ''' </summary>
    Dim dsUpdate As DataSet

    ''' <summary>
    ''' Target for log text and progress values, written by subMeldung and both write routines.
    ''' </summary>
    Dim frmAktLokalWebUpdate As frmLokalWebUpdate
    Dim bgwAktCopyThread As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Returns True only when both tables were processed to the end. A failed open, a cancel
    ''' request or a caught exception leaves the default False. The ByRef arguments are only read
    ''' and stored, never reassigned.
    ''' </summary>
    Public Function WriteUpdatePruefbuchServerClient(ByRef dsClientUPDaten As DataSet, ByRef aktFRMLokalWebUpdate As frmLokalWebUpdate, ByRef bgwCopyThread As System.ComponentModel.BackgroundWorker) As Boolean

        Try
            myConnData = New OleDbConnection(strConnectionWrite)
            myConnData.Open()

        Catch eOleDb As Exception
            ' On a failed open the error is shown and False is returned before any module field is
            ' set.
            myConnData.Dispose()
            MsgBox(eOleDb.Message, MsgBoxStyle.Critical, "RENBEDOR Prüfbuch")
            Exit Function
        End Try

        ' A cancel request that arrives before any work leaves the database untouched.
        If bgwCopyThread.CancellationPending Then
            myConnData.Dispose()
            Exit Function
        Else
            ' Stored in module fields so the private routines and subMeldung can reach them
            ' without parameters.
            dsUpdate = dsClientUPDaten
            frmAktLokalWebUpdate = aktFRMLokalWebUpdate
            bgwAktCopyThread = bgwCopyThread
            Try
                ' Books are written before details; the detail rows carry IDPruefbuch, so this
                ' order keeps each book ahead of the rows that refer to it.
                WritePruefbuch()
                ' The write routines stop mid-loop on cancel without signalling it, so this check
                ' is what turns a partial run into a False result.
                If bgwCopyThread.CancellationPending Then
                    myConnData.Dispose()
                    Exit Function
                End If
                WritePruefbuchDaten()
                If bgwCopyThread.CancellationPending Then
                    myConnData.Dispose()
                    Exit Function
                End If
                ' Reached only when neither routine threw and no cancel was requested.
                WriteUpdatePruefbuchServerClient = True
                myConnData.Close()

            Catch eOleDb As Exception
                ' Exceptions rethrown by the write routines end here, for example a failed schema
                ' read for a new row, or a concurrency error from an update or delete. The message
                ' goes to the form log and a message box, and the function returns False.
                subMeldung("Fehler Datenschreiben")
                MsgBox(eOleDb.Message)

            End Try
            ' Runs on both the success path and the error path; closing an OleDbConnection that is
            ' already closed has no effect.
            myConnData.Close()
            myConnData.Dispose()
        End If
    End Function

    ''' <summary>
    ''' Prepends the message with a timestamp to the form's log, so the newest entry is on top, and
    ''' shows it as the detail caption. ReportProgress then raises the worker's ProgressChanged
    ''' event. Its percentage is 0 here; the real counts travel in the form's intCopyPgbDetail
    ''' fields. ReportProgress throws unless the worker has WorkerReportsProgress enabled.
    ''' </summary>
    Private Sub subMeldung(ByVal strMeldung As String)
        frmAktLokalWebUpdate.strCopyTxtLogText = CStr(Now) & " " & strMeldung & "" & vbNewLine & "" & frmAktLokalWebUpdate.strCopyTxtLogText
        frmAktLokalWebUpdate.strCopyPgbDetailText = strMeldung
        Application.DoEvents()
        bgwAktCopyThread.ReportProgress(0)
    End Sub

    ''' <summary>
    ''' Walks every row of the client's staPruefbuch table. Rows marked upNeu are inserted. For
    ''' every other row, the server row with the same IDPruefbuch is fetched and then either
    ''' deleted, when upDelete is set, or overwritten column by column. A non-new row with no server
    ''' match is skipped without a message.
    ''' </summary>
    Private Function WritePruefbuch() As String
        Dim myCommandPruefbuch As OleDbCommand
        Dim myAdapterPruefbuch As OleDbDataAdapter
        Dim strSQLPruefbuch As String
        Dim myDaPruefbucherBuilder As OleDbCommandBuilder
        Dim tblPruefbuch As DataTable
        Dim colPruefbuch As DataColumn

        Dim rowPruefbuch As DataRow
        Dim rowPruefbuchCopy As DataRow
        Dim rowsPruefbuch As DataRow()

        Dim lngAnz As Long = 0

        tblPruefbuch = New DataTable

        ' Only rows flagged upAenderung count toward the progress maximum, while the loop still
        ' visits every row and decides only by upNeu and upDelete. For example, 10 client rows of
        ' which 3 are flagged give a maximum of 3.
        rowsPruefbuch = dsUpdate.Tables("staPruefbuch").Select("upAenderung = True")
        frmAktLokalWebUpdate.intCopyPgbDetailValue = 0
        frmAktLokalWebUpdate.intCopyPgbDetailMaximum = rowsPruefbuch.Length
        lngAnz = 0

        subMeldung("Prüfbücher werden überprüft")

        For Each rowPruefbuch In dsUpdate.Tables("staPruefbuch").Rows
            ' A cancel stops between rows; rows already sent stay in the database.
            If bgwAktCopyThread.CancellationPending Then
                Exit Function
            Else
                ' With Option Strict Off this is a late-bound comparison of the column value with
                ' True.
                If rowPruefbuch("upNeu") = True Then
                    Try
                        ' For a new row the whole server table is loaded only to obtain its column
                        ' set. The loaded rows stay Unchanged, so the later Update sends only the
                        ' single insert.
                        strSQLPruefbuch = "SELECT IDPruefbuch, AppLizenznummer, Bezeichnung, LBVIVersion, ONLVSchema, ONLVSchemaNamespaceUri, GueltigAb, GueltigBis, nAktiv, Aenderung, AenderungVon"
                        strSQLPruefbuch = strSQLPruefbuch & " FROM staPruefbuch"
                        myCommandPruefbuch = New OleDbCommand(strSQLPruefbuch, myConnData)
                        tblPruefbuch.Dispose()
                        tblPruefbuch = New DataTable
                        myAdapterPruefbuch = New OleDbDataAdapter(myCommandPruefbuch)

                        ' Fill runs on the already open shared connection and leaves it open.
                        myAdapterPruefbuch.Fill(tblPruefbuch)
                    Catch eOleDb As Exception
                        MsgBox(eOleDb.Message, MsgBoxStyle.Critical, "RENBEDOR Prüfbuch")
                        ' Unlike the lookup for existing rows, a failure here is rethrown and ends
                        ' the whole run through the caller's catch.
                        Throw
                    Finally
                        myAdapterPruefbuch.Dispose()
                        myCommandPruefbuch.Dispose()
                    End Try
                    rowPruefbuchCopy = tblPruefbuch.NewRow
                    rowPruefbuchCopy.BeginEdit()
                    ' Values are copied by the server's column names, so the client table must
                    ' contain every selected column; extra client columns such as upNeu or
                    ' upDelete are not copied.
                    For Each colPruefbuch In tblPruefbuch.Columns
                        rowPruefbuchCopy(colPruefbuch.ColumnName) = rowPruefbuch(colPruefbuch.ColumnName)
                    Next
                    rowPruefbuchCopy.EndEdit()
                    tblPruefbuch.Rows.Add(rowPruefbuchCopy)
                    strSQLPruefbuch = "SELECT IDPruefbuch, AppLizenznummer, Bezeichnung, LBVIVersion, ONLVSchema, ONLVSchemaNamespaceUri, GueltigAb, GueltigBis, nAktiv, Aenderung, AenderungVon"
                    strSQLPruefbuch = strSQLPruefbuch & " FROM staPruefbuch"
                    myAdapterPruefbuch = New OleDbDataAdapter(strSQLPruefbuch, myConnData)
                    ' The command builder derives INSERT, UPDATE and DELETE from this SELECT. It
                    ' needs a primary or unique key among the selected columns, otherwise
                    ' GetUpdateCommand throws.
                    myDaPruefbucherBuilder = New OleDbCommandBuilder(myAdapterPruefbuch)
                    myAdapterPruefbuch.InsertCommand = myDaPruefbucherBuilder.GetInsertCommand()
                    myAdapterPruefbuch.UpdateCommand = myDaPruefbucherBuilder.GetUpdateCommand()

                    myAdapterPruefbuch.Update(tblPruefbuch)                  ' Start the insert.
                    tblPruefbuch.AcceptChanges()
                    myDaPruefbucherBuilder.Dispose()
                    myAdapterPruefbuch.Dispose()
                    ' The counter advances once per written row and feeds the detail progress bar;
                    ' skipped rows do not advance it.
                    lngAnz = lngAnz + 1
                    frmAktLokalWebUpdate.intCopyPgbDetailValue = lngAnz
                    subMeldung("Prüfbuch " & rowPruefbuch("Bezeichnung") & " hinzugefügt")
                Else
                    Try
                        strSQLPruefbuch = "SELECT IDPruefbuch, AppLizenznummer, Bezeichnung, LBVIVersion, ONLVSchema, ONLVSchemaNamespaceUri, GueltigAb, GueltigBis, nAktiv, Aenderung, AenderungVon"
                        strSQLPruefbuch = strSQLPruefbuch & " FROM staPruefbuch"
                        ' OleDb binds the ? placeholder by position, so the parameter name below
                        ' is only a label.
                        strSQLPruefbuch = strSQLPruefbuch & " WHERE IDPruefbuch = ?"
                        myCommandPruefbuch = New OleDbCommand(strSQLPruefbuch, myConnData)
                        myCommandPruefbuch.Parameters.AddWithValue("@IDPruefbuch", rowPruefbuch("IDPruefbuch"))
                        tblPruefbuch.Dispose()
                        tblPruefbuch = New DataTable
                        myAdapterPruefbuch = New OleDbDataAdapter(myCommandPruefbuch)

                        myAdapterPruefbuch.Fill(tblPruefbuch)
                    Catch eOleDb As Exception
                        ' A lookup error is shown but not rethrown, so one failed lookup does not
                        ' stop the loop.
                        MsgBox(eOleDb.Message, MsgBoxStyle.Critical, "RENBEDOR Prüfbuch")
                    Finally
                        myAdapterPruefbuch.Dispose()
                        myCommandPruefbuch.Dispose()
                    End Try
                    ' When no server row has this ID, nothing is written for it, not even an
                    ' insert.
                    If tblPruefbuch.Rows.Count > 0 Then
                        If rowPruefbuch("upDelete") = True Then
                            rowPruefbuchCopy = tblPruefbuch.Rows(0)
                            ' Delete only marks the row Deleted. No DeleteCommand is assigned, so
                            ' the builder, still attached to the adapter, supplies the DELETE
                            ' while Update runs; it must therefore stay undisposed until then.
                            rowPruefbuchCopy.Delete()
                            strSQLPruefbuch = "SELECT IDPruefbuch, AppLizenznummer, Bezeichnung, LBVIVersion, ONLVSchema, ONLVSchemaNamespaceUri, GueltigAb, GueltigBis, nAktiv, Aenderung, AenderungVon"
                            strSQLPruefbuch = strSQLPruefbuch & " FROM staPruefbuch"
                            myAdapterPruefbuch = New OleDbDataAdapter(strSQLPruefbuch, myConnData)
                            myDaPruefbucherBuilder = New OleDbCommandBuilder(myAdapterPruefbuch)
                            myAdapterPruefbuch.InsertCommand = myDaPruefbucherBuilder.GetInsertCommand()
                            myAdapterPruefbuch.UpdateCommand = myDaPruefbucherBuilder.GetUpdateCommand()

                            ' The builder's DELETE matches on the values loaded just before. If
                            ' the server row changed in between, a DBConcurrencyException escapes
                            ' to the caller.
                            myAdapterPruefbuch.Update(tblPruefbuch)
                            tblPruefbuch.AcceptChanges()
                            myDaPruefbucherBuilder.Dispose()
                            myAdapterPruefbuch.Dispose()
                            lngAnz = lngAnz + 1
                            frmAktLokalWebUpdate.intCopyPgbDetailValue = lngAnz
                            subMeldung("Prüfbuch " & rowPruefbuch("Bezeichnung") & " gelöscht")
                        Else
                            ' Every selected column is overwritten, including IDPruefbuch with its
                            ' own value, which marks the row Modified so that Update sends an
                            ' UPDATE.
                            rowPruefbuchCopy = tblPruefbuch.Rows(0)
                            rowPruefbuchCopy.BeginEdit()
                            For Each colPruefbuch In tblPruefbuch.Columns
                                rowPruefbuchCopy(colPruefbuch.ColumnName) = rowPruefbuch(colPruefbuch.ColumnName)
                            Next
                            rowPruefbuchCopy.EndEdit()
                            strSQLPruefbuch = "SELECT IDPruefbuch, AppLizenznummer, Bezeichnung, LBVIVersion, ONLVSchema, ONLVSchemaNamespaceUri, GueltigAb, GueltigBis, nAktiv, Aenderung, AenderungVon"
                            strSQLPruefbuch = strSQLPruefbuch & " FROM staPruefbuch"
                            myAdapterPruefbuch = New OleDbDataAdapter(strSQLPruefbuch, myConnData)
                            myDaPruefbucherBuilder = New OleDbCommandBuilder(myAdapterPruefbuch)
                            myAdapterPruefbuch.InsertCommand = myDaPruefbucherBuilder.GetInsertCommand()
                            myAdapterPruefbuch.UpdateCommand = myDaPruefbucherBuilder.GetUpdateCommand()

                            ' As with the delete, the UPDATE's WHERE clause uses the values
                            ' fetched just before, so a concurrent change on the server makes this
                            ' write fail and ends the run.
                            myAdapterPruefbuch.Update(tblPruefbuch)
                            tblPruefbuch.AcceptChanges()
                            myDaPruefbucherBuilder.Dispose()
                            myAdapterPruefbuch.Dispose()
                            lngAnz = lngAnz + 1
                            frmAktLokalWebUpdate.intCopyPgbDetailValue = lngAnz
                            subMeldung("Prüfbuch " & rowPruefbuch("Bezeichnung") & " geändert")
                        End If
                    End If
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Follows the same procedure as WritePruefbuch, but for staPruefbuchDaten, matched by
    ''' IDPruefbuchDaten. Log messages name each row by that ID rather than by a designation.
    ''' </summary>
    Private Function WritePruefbuchDaten() As String
        Dim myCommandPruefbuchDaten As OleDbCommand
        Dim myAdapterPruefbuchDaten As OleDbDataAdapter
        Dim strSQLPruefbuchDaten As String
        Dim myDaPruefbucherDatenBuilder As OleDbCommandBuilder
        Dim tblPruefbuchDaten As DataTable
        Dim colPruefbuchDaten As DataColumn

        Dim rowPruefbuchDaten As DataRow
        Dim rowPruefbuchDatenCopy As DataRow
        Dim rowsPruefbuchDaten As DataRow()

        Dim lngAnz As Long = 0

        tblPruefbuchDaten = New DataTable

        rowsPruefbuchDaten = dsUpdate.Tables("staPruefbuchDaten").Select("upAenderung = True")
        ' Resets the detail progress to 0 with this table's own maximum, so the bar starts again
        ' after the books.
        frmAktLokalWebUpdate.intCopyPgbDetailValue = 0
        frmAktLokalWebUpdate.intCopyPgbDetailMaximum = rowsPruefbuchDaten.Length
        lngAnz = 0

        subMeldung("Prüfbücher Daten werden überprüft")

        For Each rowPruefbuchDaten In dsUpdate.Tables("staPruefbuchDaten").Rows
            If bgwAktCopyThread.CancellationPending Then
                Exit Function
            Else
                If rowPruefbuchDaten("upNeu") = True Then
                    Try
                        strSQLPruefbuchDaten = "SELECT IDPruefbuchDaten, IDPruefbuch, LG, ULG, Pos, FPos, LGULFPos, Zeile, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
                        strSQLPruefbuchDaten = strSQLPruefbuchDaten & " FROM staPruefbuchDaten"
                        myCommandPruefbuchDaten = New OleDbCommand(strSQLPruefbuchDaten, myConnData)
                        tblPruefbuchDaten.Dispose()
                        tblPruefbuchDaten = New DataTable
                        myAdapterPruefbuchDaten = New OleDbDataAdapter(myCommandPruefbuchDaten)

                        myAdapterPruefbuchDaten.Fill(tblPruefbuchDaten)
                    Catch eOleDb As Exception
                        MsgBox(eOleDb.Message, MsgBoxStyle.Critical, "RENBEDOR Prüfbuch")
                        ' A failed schema read for a new detail row aborts the whole run, while
                        ' book rows and detail rows written earlier remain.
                        Throw
                    Finally
                        myAdapterPruefbuchDaten.Dispose()
                        myCommandPruefbuchDaten.Dispose()
                    End Try
                    rowPruefbuchDatenCopy = tblPruefbuchDaten.NewRow
                    rowPruefbuchDatenCopy.BeginEdit()
                    For Each colPruefbuchDaten In tblPruefbuchDaten.Columns
                        rowPruefbuchDatenCopy(colPruefbuchDaten.ColumnName) = rowPruefbuchDaten(colPruefbuchDaten.ColumnName)
                    Next
                    rowPruefbuchDatenCopy.EndEdit()
                    ' The added row is the only changed row in the loaded table, so the Update
                    ' below inserts just this one.
                    tblPruefbuchDaten.Rows.Add(rowPruefbuchDatenCopy)
                    strSQLPruefbuchDaten = "SELECT IDPruefbuchDaten, IDPruefbuch, LG, ULG, Pos, FPos, LGULFPos, Zeile, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
                    strSQLPruefbuchDaten = strSQLPruefbuchDaten & " FROM staPruefbuchDaten"
                    myAdapterPruefbuchDaten = New OleDbDataAdapter(strSQLPruefbuchDaten, myConnData)
                    myDaPruefbucherDatenBuilder = New OleDbCommandBuilder(myAdapterPruefbuchDaten)
                    myAdapterPruefbuchDaten.InsertCommand = myDaPruefbucherDatenBuilder.GetInsertCommand()
                    myAdapterPruefbuchDaten.UpdateCommand = myDaPruefbucherDatenBuilder.GetUpdateCommand()

                    myAdapterPruefbuchDaten.Update(tblPruefbuchDaten)                  ' Start the insert.
                    tblPruefbuchDaten.AcceptChanges()
                    myDaPruefbucherDatenBuilder.Dispose()
                    myAdapterPruefbuchDaten.Dispose()
                    lngAnz = lngAnz + 1
                    frmAktLokalWebUpdate.intCopyPgbDetailValue = lngAnz
                    subMeldung("Prüfbuch Daten " & rowPruefbuchDaten("IDPruefbuchDaten") & " hinzugefügt")
                Else
                    Try
                        strSQLPruefbuchDaten = "SELECT IDPruefbuchDaten, IDPruefbuch, LG, ULG, Pos, FPos, LGULFPos, Zeile, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
                        strSQLPruefbuchDaten = strSQLPruefbuchDaten & " FROM staPruefbuchDaten"
                        strSQLPruefbuchDaten = strSQLPruefbuchDaten & " WHERE IDPruefbuchDaten = ?"
                        myCommandPruefbuchDaten = New OleDbCommand(strSQLPruefbuchDaten, myConnData)
                        ' The ? placeholder is bound by position, as in WritePruefbuch.
                        myCommandPruefbuchDaten.Parameters.AddWithValue("@IDPruefbuchDaten", rowPruefbuchDaten("IDPruefbuchDaten"))
                        tblPruefbuchDaten.Dispose()
                        tblPruefbuchDaten = New DataTable
                        myAdapterPruefbuchDaten = New OleDbDataAdapter(myCommandPruefbuchDaten)

                        myAdapterPruefbuchDaten.Fill(tblPruefbuchDaten)
                    Catch eOleDb As Exception
                        ' A lookup error is only shown; the loop continues with the next row.
                        MsgBox(eOleDb.Message, MsgBoxStyle.Critical, "RENBEDOR Prüfbuch")
                    Finally
                        myAdapterPruefbuchDaten.Dispose()
                        myCommandPruefbuchDaten.Dispose()
                    End Try
                    If tblPruefbuchDaten.Rows.Count > 0 Then
                        If rowPruefbuchDaten("upDelete") = True Then
                            rowPruefbuchDatenCopy = tblPruefbuchDaten.Rows(0)
                            ' The DELETE comes from the builder attached below, as it does for
                            ' books.
                            rowPruefbuchDatenCopy.Delete()
                            strSQLPruefbuchDaten = "SELECT IDPruefbuchDaten, IDPruefbuch, LG, ULG, Pos, FPos, LGULFPos, Zeile, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
                            strSQLPruefbuchDaten = strSQLPruefbuchDaten & " FROM staPruefbuchDaten"
                            myAdapterPruefbuchDaten = New OleDbDataAdapter(strSQLPruefbuchDaten, myConnData)
                            myDaPruefbucherDatenBuilder = New OleDbCommandBuilder(myAdapterPruefbuchDaten)
                            myAdapterPruefbuchDaten.InsertCommand = myDaPruefbucherDatenBuilder.GetInsertCommand()
                            myAdapterPruefbuchDaten.UpdateCommand = myDaPruefbucherDatenBuilder.GetUpdateCommand()

                            myAdapterPruefbuchDaten.Update(tblPruefbuchDaten)
                            tblPruefbuchDaten.AcceptChanges()
                            myDaPruefbucherDatenBuilder.Dispose()
                            myAdapterPruefbuchDaten.Dispose()
                            lngAnz = lngAnz + 1
                            frmAktLokalWebUpdate.intCopyPgbDetailValue = lngAnz
                            subMeldung("Prüfbuch Daten " & rowPruefbuchDaten("IDPruefbuchDaten") & " gelöscht")
                        Else
                            ' All client values are copied onto the fetched row, which becomes
                            ' Modified for the UPDATE below.
                            rowPruefbuchDatenCopy = tblPruefbuchDaten.Rows(0)
                            rowPruefbuchDatenCopy.BeginEdit()
                            For Each colPruefbuchDaten In tblPruefbuchDaten.Columns
                                rowPruefbuchDatenCopy(colPruefbuchDaten.ColumnName) = rowPruefbuchDaten(colPruefbuchDaten.ColumnName)
                            Next
                            rowPruefbuchDatenCopy.EndEdit()
                            strSQLPruefbuchDaten = "SELECT IDPruefbuchDaten, IDPruefbuch, LG, ULG, Pos, FPos, LGULFPos, Zeile, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
                            strSQLPruefbuchDaten = strSQLPruefbuchDaten & " FROM staPruefbuchDaten"
                            myAdapterPruefbuchDaten = New OleDbDataAdapter(strSQLPruefbuchDaten, myConnData)
                            myDaPruefbucherDatenBuilder = New OleDbCommandBuilder(myAdapterPruefbuchDaten)
                            myAdapterPruefbuchDaten.InsertCommand = myDaPruefbucherDatenBuilder.GetInsertCommand()
                            myAdapterPruefbuchDaten.UpdateCommand = myDaPruefbucherDatenBuilder.GetUpdateCommand()

                            myAdapterPruefbuchDaten.Update(tblPruefbuchDaten)
                            tblPruefbuchDaten.AcceptChanges()
                            myDaPruefbucherDatenBuilder.Dispose()
                            myAdapterPruefbuchDaten.Dispose()
                            lngAnz = lngAnz + 1
                            frmAktLokalWebUpdate.intCopyPgbDetailValue = lngAnz
                            ' The counter advances only for rows that were actually deleted or
                            ' changed, so unmatched rows leave the progress bar where it is.
                            subMeldung("Prüfbuch Daten " & rowPruefbuchDaten("IDPruefbuchDaten") & " geändert")
                        End If
                    End If
                End If
            End If
        Next
    End Function
End Module
