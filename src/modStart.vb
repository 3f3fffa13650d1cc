Imports System.Data.OleDb

''' <summary>
''' Start of the program's data: the two databases are written out of the resources on first
''' start, and the lists the forms work from (Prüfbücher, projects, proxy, licence) are read.
''' </summary>
Module modStart

    '****************************************************************************
    'Beschreibung: Datenbank aus den Ressourcen in den Datenordner schreiben
    '
    'Parameter: 
    '   strResource  Name der Ressource (RENBEDORPruef, RENBEDORPruefUser)
    '   strPfad      Datenordner
    '   strDatei     Dateiname der Datenbank
    '
    'Rückgabewert: 
    '   -
    'Seiteneffekte:
    '   Die Datei wird angelegt bzw. überschrieben. frmHaupt ruft es nur auf, wenn sie fehlt.
    '****************************************************************************
    Public Sub MakeExtractDB(ByVal strResource As String, ByVal strPfad As String, ByVal strDatei As String)
        Try
            Dim bytDaten() As Byte = CType(My.Resources.ResourceManager.GetObject(strResource, My.Resources.Culture), Byte())
            If Not System.IO.Directory.Exists(strPfad) Then System.IO.Directory.CreateDirectory(strPfad)
            System.IO.File.WriteAllBytes(strPfad & "\" & strDatei, bytDaten)
        Catch ex As Exception
            MsgBox("Die Datenbank " & strDatei & " konnte nicht angelegt werden!" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "RENBEDOR Prüfbuch")
        End Try
    End Sub

    '****************************************************************************
    'Beschreibung: Startdaten lesen
    '
    'Parameter: 
    '   -
    '
    'Rückgabewert: 
    '   -
    'Seiteneffekte:
    '   dtProxy und die strSYSProxy-Variablen (ProxyDatenlesen), dtAppLizenzen und die
    '   strSYSApp-Variablen mit bolSYSAppLizenzGueltig (LizenzDatenlesen), dtPruefbuch, dtProjekte.
    '   Aufgerufen beim Start (frmHaupt.InitializeLizenzen) und nach Änderungen von den Listen.
    '****************************************************************************
    Public Sub MakeStart()
        ProxyDatenlesen()
        LizenzDatenlesen()
        PruefbuchListeLesen()
        ProjekteListeLesen()
    End Sub

    '****************************************************************************
    'Beschreibung: Die gültigen Prüfbücher lesen (nAktiv leer oder 0, wie frmPruefbuchListe)
    '
    'Parameter: 
    '   -
    '
    'Rückgabewert: 
    '   -
    'Seiteneffekte:
    '   dtPruefbuch wird neu angelegt; ohne Datenbank bleibt sie leer.
    '****************************************************************************
    Private Sub PruefbuchListeLesen()
        Dim strSQL As String
        strSQL = "SELECT IDPruefbuch, AppLizenznummer, Bezeichnung, LBVIVersion, ONLVSchemaNamespaceUri, GueltigAb, GueltigBis, nAktiv"
        strSQL &= " FROM staPruefbuch"
        strSQL &= " WHERE (nAktiv IS NULL OR nAktiv = 0)"
        strSQL &= " ORDER BY Bezeichnung, GueltigAb DESC"
        dtPruefbuch = ListeLesen(strConnectionRead, strSQL)
    End Sub

    '****************************************************************************
    'Beschreibung: Die Projekte für frmProjekteListe lesen
    '
    'Parameter: 
    '   -
    '
    'Rückgabewert: 
    '   -
    'Seiteneffekte:
    '   dtProjekte wird neu angelegt; ohne Datenbank bleibt sie leer.
    '****************************************************************************
    Private Sub ProjekteListeLesen()
        Dim strSQL As String
        strSQL = "SELECT IDProjekt, IDPruefbuch, Projektkennung, Erstelldatum"
        strSQL &= " FROM staProjekte"
        strSQL &= " ORDER BY Projektkennung"
        dtProjekte = ListeLesen(strConnectionUserRead, strSQL)
    End Sub

    Private Function ListeLesen(ByVal strConnection As String, ByVal strSQL As String) As DataTable
        Dim dtListe As New DataTable
        Dim odbConn As New OleDbConnection(strConnection)
        Try
            odbConn.Open()
            Dim odbDAdp As New OleDbDataAdapter(strSQL, odbConn)
            odbDAdp.Fill(dtListe)
            odbDAdp.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "RENBEDOR Prüfbuch")
        Finally
            odbConn.Close()
            odbConn.Dispose()
        End Try
        Return dtListe
    End Function

End Module
