Imports System.Reflection
Imports QuadeRex

''' <summary>
''' The program's own reads and writes against the two databases it extracted (MakeExtractDB) into
''' a test folder; the connection-string globals keep their Jet options and point there.
''' </summary>
Public Class DatabaseTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates one instance per test, so each test gets its own folder and deletes it again
    ''' in Dispose.
    ''' </summary>
    Private ReadOnly strOrdner As String = Path.Combine(Path.GetTempPath(), "QuadeRexDB" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Field initializers run before the constructor body, so these are the globals as they were
    ''' before New redirects them. Entries 0 and 1 are the two database folders, and 2 to 5 are the
    ''' common read/write and user read/write connection strings. Dispose puts all six back.
    ''' </summary>
    Private ReadOnly strAlt() As String = {strSYSDBPfad, strSYSDBUserPfad, strConnectionRead, strConnectionWrite, strConnectionUserRead, strConnectionUserWrite}

    Public Sub New()
        strSYSDBPfad = strOrdner & "\common"
        strSYSDBUserPfad = strOrdner & "\user"
        ' Replace swaps every occurrence of the old folder text and keeps the rest of the string,
        ' so the Jet options survive. A string that does not contain the old folder stays
        ' unchanged.
        strConnectionRead = strAlt(2).Replace(strAlt(0), strSYSDBPfad)
        strConnectionWrite = strAlt(3).Replace(strAlt(0), strSYSDBPfad)
        strConnectionUserRead = strAlt(4).Replace(strAlt(1), strSYSDBUserPfad)
        strConnectionUserWrite = strAlt(5).Replace(strAlt(1), strSYSDBUserPfad)
        ' Both databases are extracted afresh into this instance's folder, so no test sees rows
        ' written by another.
        MakeExtractDB("RENBEDORPruef", strSYSDBPfad, "RENBEDORPruef.fgd")
        MakeExtractDB("RENBEDORPruefUser", strSYSDBUserPfad, "RENBEDORPruefUser.fgd")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        strSYSDBPfad = strAlt(0) : strSYSDBUserPfad = strAlt(1)
        strConnectionRead = strAlt(2) : strConnectionWrite = strAlt(3)
        strConnectionUserRead = strAlt(4) : strConnectionUserWrite = strAlt(5)
        Directory.Delete(strOrdner, True)
    End Sub

    ''' <summary>
    ''' GetMethod finds the non-public instance method by name alone, so an overloaded name raises
    ''' AmbiguousMatchException. An exception thrown inside the method arrives wrapped in
    ''' TargetInvocationException.
    ''' </summary>
    Private Shared Function CallPrivate(ByVal objForm As Object, ByVal strName As String, ParamArray args() As Object) As Object
        Return objForm.GetType().GetMethod(strName, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(objForm, args)
    End Function

    <Fact>
    Public Sub ProjektAusDemAssistentenWirdUeberGetProjektGelesen()
        Assert.True(File.Exists(strOrdner & "/user/RENBEDORPruefUser.fgd"))
        ' The ONLV text goes in as Base64 and must come back as plain text. The fixed Erstelldatum
        ' lets the read-back be compared exactly, unlike Aenderung, which uses Now.
        Dim detail As New modProjektDaten.ProjektDetail With {.IDProjekt = Guid.NewGuid.ToString, .IDPruefbuch = "PB1",
            .Projektkennung = "Neubau Halle 3", .Projektdaten = "", .Beschreibung = "", .ONLVDatenBase64 = LoadTextToBase64("<onlv/>"),
            .ONLVNamespaceUri = "urn:onlv", .ONLVSchemaBase64 = "", .Erstelldatum = New DateTime(2024, 5, 6, 7, 8, 9), .Aenderung = Now, .AenderungVon = "Test"}
        Using frm As New frmProjektAssistent
            ' The detail is placed straight into the form's private field, so Datenschreiben
            ' writes it without any wizard page being filled.
            GetType(frmProjektAssistent).GetField("aktProjektDetail", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(frm, detail)
            Assert.True(CallPrivate(frm, "Datenschreiben"))
        End Using

        Dim gelesen = GetProjekt(detail.IDProjekt)
        Assert.Equal("", gelesen.strMeldung)
        Assert.Equal("Neubau Halle 3", gelesen.Projektkennung)
        Assert.Equal("<onlv/>", gelesen.ONLVDatenText)
        Assert.Equal(detail.Erstelldatum, gelesen.Erstelldatum)
    End Sub

    <Fact>
    Public Sub PruefbuchAusDemUpdateStehtNachMakeStartInDerListeNurWennAktiv()
        Dim ds As New DataSet
        Dim tbl = ds.Tables.Add("staPruefbuch")
        For Each strSpalte In {"IDPruefbuch", "AppLizenznummer", "Bezeichnung", "LBVIVersion", "ONLVSchema", "ONLVSchemaNamespaceUri", "AenderungVon"}
            tbl.Columns.Add(strSpalte)
        Next
        For Each strSpalte In {"GueltigAb", "GueltigBis", "Aenderung"} : tbl.Columns.Add(strSpalte, GetType(DateTime)) : Next
        tbl.Columns.Add("nAktiv", GetType(Integer))
        Dim tblDaten = ds.Tables.Add("staPruefbuchDaten")
        For Each tblUp In {tbl, tblDaten}
            For Each strSpalte In {"upAenderung", "upNeu", "upDownload", "upDelete"} : tblUp.Columns.Add(strSpalte, GetType(Boolean)) : Next
        Next
        ' Values follow column order: seven texts, GueltigAb, GueltigBis, Aenderung, nAktiv, then
        ' the four up flags. PB1 and PB2 differ in Bezeichnung, LBVIVersion, GueltigAb and nAktiv
        ' (0 against 1).
        tbl.Rows.Add("PB1", "7", "Prüfbuch Tiefbau", "4", "", "urn:onlv", "Server", New DateTime(2024, 1, 1), DBNull.Value, Now, 0, True, True, False, False)
        tbl.Rows.Add("PB2", "7", "Prüfbuch alt", "3", "", "urn:onlv", "Server", New DateTime(2019, 1, 1), DBNull.Value, Now, 1, True, True, False, False)

        Using frm As New frmLokalWebUpdate
            ' The worker is never started. ReportProgress throws InvalidOperationException unless
            ' WorkerReportsProgress is True, so both flags are set for a routine that may report
            ' or check cancellation.
            Dim bgw As New ComponentModel.BackgroundWorker With {.WorkerReportsProgress = True, .WorkerSupportsCancellation = True}
            WriteUpdatePruefbuchServerClient(ds, frm, bgw)
        End Using
        MakeStart()

        ' Assert.Equal compares the arrays element by element, so the list must hold exactly one
        ' row, PB1.
        Dim ids() As String = dtPruefbuch.Rows.Cast(Of DataRow).Select(Function(r) r("IDPruefbuch").ToString).ToArray
        Assert.Equal(New String() {"PB1"}, ids)
        Assert.Equal("Prüfbuch Tiefbau", dtPruefbuch.Rows(0)("Bezeichnung"))
    End Sub

    <Fact>
    Public Sub LoeschenMitParameterEntferntNurDieZeilenDesProjekts()
        ' Assembly.GetType searches only the program's assembly, so this is the OleDbConnection
        ' compiled into the program.
        Dim tConnection As Type = GetType(frmProjektAssistentChange).Assembly.GetType("System.Data.OleDb.OleDbConnection")
        Dim cn As IDbConnection = CType(Activator.CreateInstance(tConnection, strConnectionUserWrite), IDbConnection)
        cn.Open()
        For Each strID In {"A", "B"}
            Dim cmd As IDbCommand = cn.CreateCommand()
            ' The two ? are filled by position: the first parameter added goes to IDProjektDaten
            ' and the second to IDProjekt, giving the rows A-1/A and B-1/B.
            cmd.CommandText = "INSERT INTO staProjekteDaten (IDProjektDaten, IDProjekt, Zeile) VALUES (?, ?, 1)"
            For Each strWert In {strID & "-1", strID}
                Dim p As IDbDataParameter = cmd.CreateParameter()
                p.Value = strWert
                cmd.Parameters.Add(p)
            Next
            cmd.ExecuteNonQuery()
        Next

        Using frm As New frmProjektAssistentChange
            frm.aktSTRIDProjekt = "A"
            CallPrivate(frm, "DatenloeschenProjekteDatenExport", cn)
        End Using
        cn.Close()

        ' A's rows are gone while B's row B-1 remains, so the delete must be limited to
        ' aktSTRIDProjekt.
        Assert.Equal(0, GetProjekt("A").dtDatenProjekt.Rows.Count)
        Assert.Equal("B-1", GetProjekt("B").dtDatenProjekt.Rows(0)("IDProjektDaten"))
    End Sub

End Class
