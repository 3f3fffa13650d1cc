' Reassigns an already stored project to a different test-book version and rewrites its derived
' detail rows. On first activation the form loads the project's row, decodes the stored base64 XML
' and reads its namespace URI. It then fills the combo with the other versions in the shared
' dtPruefbuch table that have the same namespace. Picking a version runs MakeDatenComplete, which
' validates the XML against that version's schema and gathers the results in aktProjektDetail. The
' Weiter button appears only after that succeeds, and it calls Datenschreiben to update
' staProjekte and rebuild the project's rows in staProjekteDaten. The validator object and the
' base64 working copy are shared form state, released after every outcome and rebuilt on the next
' choice.
Imports Infragistics.Win.UltraWinEditors
Public Class frmProjektAssistentChange

    'ProjektID (muss zwingend übergeben werden)
    Private strIDProjekt As String = ""
    ''' <summary>
    ''' Must be set before the form is shown: an empty value makes the first activation close the
    ''' form. It is also the key for every read, update and delete against the project tables.
    ''' </summary>
    Public Property aktSTRIDProjekt() As String
        Set(ByVal value As String)
            strIDProjekt = value
        End Set
        Get
            Return strIDProjekt
        End Get
    End Property

    'aktuelle Projektkennung
    Private strProjektkennung As String = ""
    ''' <summary>
    ''' Datenlesen writes the stored value into txtProjektkennung, not into this field.
    ''' MakeDatenComplete overwrites the field with the title read from the XML, so after a
    ''' successful choice this property returns that title.
    ''' </summary>
    Public Property aktSTRProjektkennung() As String
        Set(ByVal value As String)
            strProjektkennung = value
        End Set
        Get
            Return strProjektkennung
        End Get
    End Property

    '-----------------------------------------------------------------------
    'Abfragevariable zur Steuerung der Logik
    Private strOldIDPruefbuch As String = "" 'andere Prüfbuch-Version (NEU) als bereits zugeordnet (ALT)
    Private bolAktGeaendert As Boolean = False 'Wird auf True gesetzt wenn im Formular etwas geändert wurde
    ''' <summary>
    ''' Set to True only by butWeiter_Click, after Datenschreiben reports success. Whoever opened
    ''' the form can read it after closing to tell whether a save happened.
    ''' </summary>
    Public Property aktBOLGeaendert() As Boolean
        Set(ByVal value As Boolean)
            bolAktGeaendert = value
        End Set
        Get
            Return bolAktGeaendert
        End Get
    End Property
    Private bolAufbau As Boolean 'Variable für den Aufbau des Formulars
    ''' <summary>
    ''' Activated fires every time the form regains focus, so this flag limits loading to the first
    ''' activation.
    ''' </summary>
    Private bolFirstTime As Boolean = True
    Private bolManuelleAktivierung As Boolean = False
    Private bolDeAktivierung As Boolean = False
    '-----------------------------------------------------------------------

    '-----------------------------------------------------------------------
    'Variable für Projekt-Daten
    Private strXMLONLVDatenBase64 As String = ""
    ''' <summary>
    ''' Namespace of the loaded XML. It is compared with ONLVSchemaNamespaceUri in dtPruefbuch to
    ''' find the versions that fit the project data.
    ''' </summary>
    Private strONLVNamespaceUri As String = ""
    ''' <summary>
    ''' Untouched copy of the stored base64 data. ClearVariable empties the working copy, and
    ''' MakeDatenComplete restores it from here before a repeated validation.
    ''' </summary>
    Private strXMLONLVDatenBase64Datei As String = ""
    '-----------------------------------------------------------------------

    '-----------------------------------------------------------------------
    'Objekt-Variable
    Private c_XMLXSDValidieren As New clsXMLXSDValidieren()
    ''' <summary>
    ''' Filled by MakeDatenComplete with the last successful choice, then read by Datenschreiben,
    ''' DatenschreibenProjektDaten and MakePruefbuchDaten.
    ''' </summary>
    Private aktProjektDetail As ProjektDetail
    '-----------------------------------------------------------------------

    Public Sub New()
        InitializeComponent()
        Me.Icon = My.Resources.FSVPBIcon
    End Sub
    Private Sub frmProjektAssistentChange_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Runs the load only once. The button stays hidden until a version has validated
        ' successfully.
        If bolFirstTime Then
            bolFirstTime = False
            Me.butWeiter.Visible = False
            If Not strIDProjekt = "" Then
                'Daten-Informationen lesen
                Datenlesen()
            Else
                ' A missing project ID is treated as a call without data, and the form closes
                ' before anything is read.
                Me.Close()
            End If
        End If
    End Sub
    Private Sub frmProjektAssistentChange_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    Private Sub frmProjektAssistentChange_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub
    Private Sub Datenlesen()
        '-----------------------------------------------------------------------------------------------------------
        'Funktion dient dem Einlesen der Daten
        '-----------------------------------------------------------------------------------------------------------
        Dim myConnData As System.Data.OleDb.OleDbConnection
        Dim myCmdData As System.Data.OleDb.OleDbCommand
        Dim myDaData As System.Data.OleDb.OleDbDataAdapter
        Dim dtDaten As System.Data.DataTable
        Dim rowDaten As System.Data.DataRow
        Dim strSql As String

        Try
            'Connection aufbauen

            'User-Datenbank
            myConnData = New System.Data.OleDb.OleDbConnection(strConnectionUserWrite)
            ' If the connection cannot be opened, the error is shown and the form closes without
            ' reading anything.
            myConnData.Open()

        Catch ex As Exception
            MsgBox(ex.Message)
            Me.Close()
            Exit Sub

        End Try

        'DatenTable aufbauen
        dtDaten = New System.Data.DataTable()

        'Daten lesen
        strSql = "SELECT IDProjekt, IDPruefbuch, Projektkennung, ONLVDaten"
        strSql = strSql & " FROM staProjekte"
        strSql = strSql & " WHERE IDProjekt=?"
        ' OleDb binds "?" placeholders by position, so the parameter name added below is not used
        ' for matching.
        myCmdData = New System.Data.OleDb.OleDbCommand(strSql, myConnData)
        myCmdData.Parameters.AddWithValue("@IDProjekt", strIDProjekt)
        Try
            myDaData = New System.Data.OleDb.OleDbDataAdapter(myCmdData)
            ' On a fill error the message is shown and the table stays empty, so the block below
            ' is skipped and the combo remains hidden.
            myDaData.Fill(dtDaten)

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            myDaData.Dispose()
            myCmdData.Dispose()

        End Try

        'Werte übertragen
        If dtDaten.Rows.Count > 0 Then
            'Record am Beginn laden
            rowDaten = dtDaten.Rows(0)

            'Projektkennung
            If Not IsDBNull(rowDaten.Item("Projektkennung")) Then
                txtProjektkennung.Text = rowDaten.Item("Projektkennung")
            End If

            'LGU + LG + POS -> ONLVDatenBase64
            If Not IsDBNull(rowDaten.Item("ONLVDaten")) Then
                strXMLONLVDatenBase64 = rowDaten.Item("ONLVDaten")
                ' Two copies are kept: the first is the working copy that ClearVariable empties,
                ' the second is the source for rebuilding it.
                strXMLONLVDatenBase64Datei = strXMLONLVDatenBase64
            End If

            'IDPruefbuch -> OldIDPruefbuch
            If Not IsDBNull(rowDaten.Item("IDPruefbuch")) Then
                ' The currently assigned version is remembered so that DropDownFillPruefbuch can
                ' leave it out of the choices.
                strOldIDPruefbuch = rowDaten.Item("IDPruefbuch")
            End If

            ' Runs only when the project row exists. Otherwise the form stays open with no message
            ' and no combo.
            FindPruefbuch()

        End If

        'Connection schließen
        myConnData.Close()
        myConnData.Dispose()

    End Sub
    ''' <summary>
    ''' Decodes the project XML with the shared validator and reads its namespace URI. If decoding
    ''' fails or the namespace is empty, it writes an error into txtTab1Meldung and releases the
    ''' data. Otherwise it looks for at least one version in dtPruefbuch with that namespace and, if
    ''' one exists, fills and shows the combo.
    ''' </summary>
    Private Sub FindPruefbuch()
        '-------------------------------------------------------------------------------
        'Funktion dient der Ermittlung der Zuordnung (Prüfbuch - Namespace)
        '-------------------------------------------------------------------------------
        Dim strMeldung As String = ""
        Dim bolLoeschen As Boolean = True
        Dim rowPruefbuch As DataRow
        Dim rowsPruefbuch() As DataRow

        ' The validator is reset before decoding, so no state from an earlier document remains.
        c_XMLXSDValidieren.SetNothing()
        If c_XMLXSDValidieren.MakeXMLDocumentTextFromBase64(strXMLONLVDatenBase64) Then
            strONLVNamespaceUri = c_XMLXSDValidieren.XMLNamespaceUri
            ' A decoded document without a namespace cannot be matched to any version, so it is
            ' handled like a decode failure.
            If strONLVNamespaceUri = "" Then
                'FEHLER - Projektdaten wurden nicht eingelesen
                ClearVariable()
                strMeldung = strMeldung & "Es wurde kein Verweis zu einem Prüfbuch gefunden!" & vbCrLf
                c_XMLXSDValidieren = Nothing

                txtTab1Meldung.Text = strMeldung
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        Else
            'Meldung ausgeben
            ClearVariable()
            strMeldung = strMeldung & "Die gewählte Datei konnte NICHT korrekt geprüft werden!" & vbCrLf
            strMeldung = strMeldung & c_XMLXSDValidieren.Meldung & vbCrLf
            c_XMLXSDValidieren = Nothing

            txtTab1Meldung.Text = strMeldung
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        'Prüfung welche Kennung (dtPruefbuch) verwendet wird
        rowsPruefbuch = dtPruefbuch.Select("ONLVSchemaNamespaceUri='" & strONLVNamespaceUri & "'", "")
        If rowsPruefbuch.Length > 0 Then
            rowPruefbuch = rowsPruefbuch(0)
            Dim strPruefbuch As String = ""
            If Not IsDBNull(rowPruefbuch.Item("Bezeichnung")) Then
                strPruefbuch = rowPruefbuch.Item("Bezeichnung")
            End If
            strMeldung = strMeldung & "Es wurde ein gültiges Prüfbuch in den Daten gefunden." & vbCrLf
            strMeldung = strMeldung & "Bitte wählen Sie die gewünschte Version aus." & vbCrLf

            'Combo-Drop-Down aufbauen
            DropDownFillPruefbuch(strONLVNamespaceUri)

            'Combo-Prüfbuch freischalten
            Me.lblIDPruefbuch.Visible = True
            Me.cmbIDPruefbuch.Visible = True
            ' Starts with no selection. The empty text means cmb_ValueChanged does not run
            ' MakeDatenComplete until the user picks an entry.
            Me.cmbIDPruefbuch.Value = System.DBNull.Value
            Me.Refresh()

        Else
            'FEHLER - Projektdaten wurden nicht eingelesen
            ClearVariable()
            strMeldung = strMeldung & "Es wurde KEIN gültiges Prüfbuch in den Daten gefunden werden!" & vbCrLf
            c_XMLXSDValidieren = Nothing

            txtTab1Meldung.Text = strMeldung
            Me.Cursor = Cursors.Default
            Exit Sub

        End If

        txtTab1Meldung.Text = strMeldung

    End Sub
    ''' <summary>
    ''' Builds the combo's list from a filtered copy of dtPruefbuch. It keeps rows whose namespace
    ''' equals the project's namespace, drops the version already assigned to the project, adds one
    ''' blank entry and sorts the view. The shared table itself is not modified.
    ''' </summary>
    Private Sub DropDownFillPruefbuch(ByVal strONLVNamespaceUri As String)
        '---------------------------------------------------------------------------
        'Diese Funktion dient der Zuordnung von Prübtextversionen zu einem Projekt-LV
        '---------------------------------------------------------------------------

        Dim row, rowNEU As DataRow
        Dim dtDatenTemp As DataTable 'wird als temporäre Tabelle f. Änderungen eingesetzt
        Dim en As IEnumerator

        cmbIDPruefbuch.DisplayMember = Nothing
        cmbIDPruefbuch.ValueMember = Nothing
        ' The old binding is removed first so that the new DataSource binds cleanly to the rebuilt
        ' view.
        cmbIDPruefbuch.DataSource = Nothing

        Try
            'Auf temporäre Tabelle kopieren
            dtDatenTemp = dtPruefbuch.Copy()

            'nicht passende Prüfbuch-Versionen löschen
            en = dtDatenTemp.Rows.GetEnumerator
            Do While en.MoveNext
                row = CType(en.Current, DataRow)

                'nur existierende Prüfbuch-Versionen ROWs verwenden -> der gleiche Namespace darf nur EINMAL vorkommen
                If Not IsDBNull(row.Item("ONLVSchemaNamespaceUri")) Then
                    ' Rows with a different namespace or no namespace are marked deleted; only
                    ' same-namespace versions stay selectable.
                    If row.Item("ONLVSchemaNamespaceUri") <> strONLVNamespaceUri Then
                        row.Delete()
                    End If
                Else
                    row.Delete()
                End If

                'Prüfbuch-Version, welche bereits OLD zugeordnet ist, löschen (darf nicht neuerlich changed werden)
                If row.RowState <> DataRowState.Deleted AndAlso row.Item("IDPruefbuch") = strOldIDPruefbuch Then
                    row.Delete()
                End If

            Loop
            ' AcceptChanges physically removes the rows marked deleted, so the bound view only
            ' shows the remaining versions.
            dtDatenTemp.AcceptChanges()

            'Leerzeile anfügen
            rowNEU = dtDatenTemp.NewRow()
            ' A blank entry with empty ID and name is added. Its empty text means choosing it does
            ' not trigger validation in cmb_ValueChanged.
            dtDatenTemp.Rows.Add(rowNEU)
            rowNEU.BeginEdit()
            rowNEU.Item("IDPruefbuch") = ""
            rowNEU.Item("Bezeichnung") = ""
            rowNEU.EndEdit()
            rowNEU = Nothing
            dtDatenTemp.AcceptChanges()

            'View sortieren
            dtDatenTemp.DefaultView.Sort = "Bezeichnung ASC, GueltigAb DESC"
            dtDatenTemp.AcceptChanges()

            cmbIDPruefbuch.DisplayMember = "Bezeichnung"
            cmbIDPruefbuch.ValueMember = "IDPruefbuch"
            ' DisplayMember and ValueMember are set before DataSource, so cmbIDPruefbuch.Value
            ' yields IDPruefbuch from the start.
            cmbIDPruefbuch.DataSource = dtDatenTemp.DefaultView

        Catch myException As System.Exception
            MsgBox(myException.Message)
            Exit Sub

        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Runs for each chosen version. It reads the version's schema via GetPruefbuch, rebuilds the
    ''' validator if an earlier run released it, and validates the XML. On success it extracts
    ''' positions, document data and title from the parsed document into aktProjektDetail and shows
    ''' Weiter. Every path ends with the validator released and the working data cleared.
    ''' </summary>
    Private Sub MakeDatenComplete(ByVal strIDPruefbuch As String)
        '------------------------------------------------------------------------------------------
        'Funktion dient zu Validierung der Daten mit dem Schema und Aufbereitung aller Daten
        'INPUT: strIDPruefbuch -> ID zum aktuell gewählten Prüfbuch
        '------------------------------------------------------------------------------------------

        Dim result As Boolean 'allgemeine Rückgabe / allgemeines Ergebnis
        Dim strMeldung As String = "" 'diente der Sammlung aller Meldungen
        Dim PruefbuchDetail As PruefbuchDetail 'Detail-Struktur zur Deklaration aller möglichen Werte
        Dim strONLVSchemaBase64 As String

        'Daten des Prüfbuches einlesen
        PruefbuchDetail = modPruefbuchDaten.GetPruefbuch(strIDPruefbuch)
        ' GetPruefbuch signals failure through a non-empty strMeldung rather than through an
        ' exception.
        If Not PruefbuchDetail.strMeldung = "" Then
            'FEHLER - Prüfbuchdaten wurden nicht eingelesen
            ClearVariable()
            strMeldung = strMeldung & "Die Prüfbuch-Daten konnten nicht gelesen werden." & vbCrLf
            c_XMLXSDValidieren = Nothing

            txtTab1Meldung.Text = strMeldung
            Me.Cursor = Cursors.Default
            Exit Sub
        Else
            strONLVSchemaBase64 = PruefbuchDetail.ONLVSchemaBase64  'XSD-Daten aus dem zugehörigen Prüfbuch
        End If
        ' After an earlier choice the validator and data were released, so both are rebuilt from
        ' the project's stored data.
        If IsNothing(c_XMLXSDValidieren) Then
            c_XMLXSDValidieren = New clsXMLXSDValidieren
            strXMLONLVDatenBase64 = strXMLONLVDatenBase64Datei
            c_XMLXSDValidieren.MakeXMLDocumentTextFromBase64(strXMLONLVDatenBase64)
            strONLVNamespaceUri = c_XMLXSDValidieren.XMLNamespaceUri
        End If

        'Schema-Prüfung ausführen
        result = c_XMLXSDValidieren.validateXML(strXMLONLVDatenBase64, strONLVSchemaBase64)
        If result Then
            strMeldung = strMeldung & "Die Validierung gegen das Prüfbuch-Schema war erfolgreich." & vbCrLf

        Else
            'Meldung ausgeben
            ClearVariable()
            strMeldung = strMeldung & "Die Validierung gegen das Prüfbuch-Schema war NICHT erfolgreich." & vbCrLf
            strMeldung = strMeldung & c_XMLXSDValidieren.Meldung & vbCrLf
            c_XMLXSDValidieren = Nothing

            txtTab1Meldung.Text = strMeldung
            Me.Cursor = Cursors.Default
            Exit Sub

        End If

        'Daten aus XML-Strukturen holen
        Dim strMengen As String = ""
        Dim strAusschreibungsdaten, strDokumentdaten As String
        Dim strZeile As String = ""
        Dim dtDatenLGULGPOS As DataTable

        '(1) LGU + LG + POS auslesen
        dtDatenLGULGPOS = New DataTable
        ' The extractors all read from the document the validator parsed, so they must run before
        ' the validator is released below.
        modProjektDaten.GetProjektLGULGPOS(c_XMLXSDValidieren.newXMLDocument, dtDatenLGULGPOS)

        '(2) Dokumentdaten auslesen
        strZeile = ""
        strMengen = ""
        strDokumentdaten = ""
        modProjektDaten.GetProjektDokumentdaten(c_XMLXSDValidieren.newXMLDocument, strDokumentdaten)

        '(3) Ausschreibungsdaten auslesen
        strZeile = ""
        strMengen = ""
        strAusschreibungsdaten = ""
        modProjektDaten.GetProjektAusschreibungsdaten(c_XMLXSDValidieren.newXMLDocument, strAusschreibungsdaten)
        ' The two texts are joined by one blank line. Example: "A" and "B" become "A", an empty
        ' line, then "B". If only one is present, it is used alone.
        If Not strAusschreibungsdaten = "" Then
            If Not strDokumentdaten = "" Then
                strDokumentdaten = strDokumentdaten & vbCrLf & vbCrLf & strAusschreibungsdaten
            Else
                strDokumentdaten = strAusschreibungsdaten
            End If
        End If

        '(4) ProjektTitel --> Projektkennung
        strZeile = ""
        strMengen = ""
        strProjektkennung = ""
        ' The XML title replaces the project identifier. Datenschreiben later writes it into the
        ' Projektkennung column.
        modProjektDaten.GetProjektTitel(c_XMLXSDValidieren.newXMLDocument, strProjektkennung)

        'neues Objekt füllen
        aktProjektDetail.IDProjekt = strIDProjekt

        'IDPruefbuch, mit dem Daten-Import wurde erfasst
        aktProjektDetail.IDPruefbuch = strIDPruefbuch

        aktProjektDetail.Projektkennung = strProjektkennung
        aktProjektDetail.Projektdaten = strDokumentdaten

        'Beschreibung wird NICHT übertragen
        aktProjektDetail.Beschreibung = ""

        aktProjektDetail.ONLVDatenBase64 = strXMLONLVDatenBase64
        aktProjektDetail.ONLVNamespaceUri = strONLVNamespaceUri
        aktProjektDetail.ONLVSchemaBase64 = strONLVSchemaBase64
        aktProjektDetail.Erstelldatum = Now
        aktProjektDetail.Aenderung = Now
        aktProjektDetail.AenderungVon = strSYSArbeitsplatz

        aktProjektDetail.dtDatenExport = dtDatenLGULGPOS
        ' dtDatenPruefbuch stays Nothing when the version has no detail table. Datenschreiben then
        ' skips the detail rows.
        If Not IsNothing(PruefbuchDetail.dtDaten) Then
            aktProjektDetail.dtDatenPruefbuch = PruefbuchDetail.dtDaten 'Daten-Detail aus PruefbuchDetail
        Else
            aktProjektDetail.dtDatenPruefbuch = Nothing
        End If
        aktProjektDetail.strMeldung = ""

        'Variablen wieder freigeben
        ClearVariable()

        'BUTTON WEITER einblenden
        strMeldung = vbCrLf & strMeldung & vbCrLf & "Die ausgewählte Datei kann als neues Projekt abgespeichert werden." & vbCrLf & vbCrLf & "Drücken Sie den Button [Weiter] um das Projekt zu speichern."
        ' Weiter becomes available only here, after a successful validation and extraction.
        Me.butWeiter.Visible = True

        ' The validator is also released on success. A different choice therefore always rebuilds
        ' it from the stored copy.
        c_XMLXSDValidieren = Nothing

        ' On success the message is appended to the existing text. The failure paths above replace
        ' the text instead.
        Me.txtTab1Meldung.Text &= strMeldung

    End Sub
    ''' <summary>
    ''' Clears the loaded data and namespace; MakeDatenComplete rebuilds them from the stored data
    ''' before the next validation.
    ''' </summary>
    Private Sub ClearVariable()
        strXMLONLVDatenBase64 = ""
        strONLVNamespaceUri = ""
    End Sub
    Private Sub cmb_ItemNotInList(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.ValidationErrorEventArgs) Handles cmbIDPruefbuch.ItemNotInList
        ' An empty entry is accepted, so the user can leave the combo without choosing a version.
        If e.InvalidText = Nothing Or e.InvalidText.Length = 0 Then
            e.RetainFocus = False
        End If
    End Sub
    Private Sub cmb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIDPruefbuch.ValueChanged
        ' The blank list entry and an empty combo have empty text, so neither starts a validation.
        If Not Me.cmbIDPruefbuch.Text = "" Then
            ' MakeDatenComplete works on the validator object and the base64 data left by
            ' FindPruefbuch and clears both when it ends, whether validation succeeded or not; a
            ' later choice rebuilds them.
            MakeDatenComplete(Me.cmbIDPruefbuch.Value.ToString)
        End If
    End Sub
    Private Sub butTab1Proxy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub butTab1Abbruch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butTab1Abbruch.Click
        Me.Close()
    End Sub
    Private Sub butWeiter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butWeiter.Click
        ' The form closes and reports a change only when Datenschreiben returns True.
        If Datenschreiben() Then
            bolAktGeaendert = True
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Reads the project's row, overwrites IDPruefbuch, IDPruefbuchZ (set to null), Projektkennung,
    ''' ONLVSchema, Aenderung and AenderungVon from aktProjektDetail, and saves the row. When both
    ''' position and test-book tables exist, it then replaces the project's detail rows. It returns
    ''' False only if the connection cannot be opened. Errors in later steps are shown in a message
    ''' box, and the result is still True, including when no project row is found.
    ''' </summary>
    Private Function Datenschreiben() As Boolean
        '--------------------------------------------------------------------------------------
        'Funktion dient dem Schreiben der aktualisierten Daten
        '--------------------------------------------------------------------------------------
        Dim myConnData As System.Data.OleDb.OleDbConnection
        Dim myCmdData As System.Data.OleDb.OleDbCommand
        Dim myDaData As System.Data.OleDb.OleDbDataAdapter
        Dim myCmdBldData As System.Data.OleDb.OleDbCommandBuilder
        Dim dtDaten As System.Data.DataTable
        Dim rowDaten As System.Data.DataRow
        Dim strSql As String
        Dim result As Boolean = False

        Try
            'Connection aufbauen (UserDB)
            myConnData = New System.Data.OleDb.OleDbConnection(strConnectionUserWrite)
            myConnData.Open()

        Catch ex As Exception
            MsgBox(ex.Message)
            Me.Close()
            ' Skips to the return with result still False, so butWeiter_Click does not set the
            ' change flag.
            GoTo LabelEnd

        End Try

        'DatenTable aufbauen
        dtDaten = New System.Data.DataTable()

        Try
            'Daten lesen
            strSql = "SELECT IDProjekt, IDPruefbuch, IDPruefbuchZ, Projektkennung, Projektdaten, Beschreibung, ONLVDaten, ONLVNamespaceUri, ONLVSchema, Erstelldatum, Aenderung, AenderungVon"
            strSql = strSql & " FROM staProjekte"
            strSql = strSql & " WHERE IDProjekt=?"
            myCmdData = New System.Data.OleDb.OleDbCommand(strSql, myConnData)
            ' The filled row is unchanged at first. Setting its columns below marks it modified,
            ' so Update issues a single UPDATE for it.
            myCmdData.Parameters.AddWithValue("@IDProjekt", strIDProjekt)
            Try
                myDaData = New System.Data.OleDb.OleDbDataAdapter(myCmdData)
                myDaData.Fill(dtDaten)

            Catch ex As Exception
                MsgBox(ex.Message)

            Finally
                myDaData.Dispose()
                myCmdData.Dispose()

            End Try

            'Projekt-Daten laden und speichern
            If dtDaten.Rows.Count > 0 Then
                'Record am Beginn laden
                rowDaten = dtDaten.Rows(0)

                'IDPruefbuch
                rowDaten.Item("IDPruefbuch") = aktProjektDetail.IDPruefbuch

                'IDPruefbuchZ
                rowDaten.Item("IDPruefbuchZ") = System.DBNull.Value

                'Projektkennung
                rowDaten.Item("Projektkennung") = aktProjektDetail.Projektkennung

                'ONLVSchema
                rowDaten.Item("ONLVSchema") = aktProjektDetail.ONLVSchemaBase64

                'Aenderung
                rowDaten.Item("Aenderung") = aktProjektDetail.Aenderung

                'AenderungVon
                rowDaten.Item("AenderungVon") = aktProjektDetail.AenderungVon

                'Daten schreiben
                strSql = "SELECT IDProjekt, IDPruefbuch, IDPruefbuchZ, Projektkennung, Projektdaten, Beschreibung, ONLVDaten, ONLVNamespaceUri, ONLVSchema, Erstelldatum, Aenderung, AenderungVon"
                strSql = strSql & " FROM staProjekte"
                ' This adapter's SELECT has no WHERE clause. It serves only as the template from
                ' which the command builder derives INSERT and UPDATE commands, and Update writes
                ' just the changed rows of dtDaten.
                myDaData = New System.Data.OleDb.OleDbDataAdapter(strSql, myConnData)

                'CMD aufbauen
                myCmdBldData = New System.Data.OleDb.OleDbCommandBuilder(myDaData)
                myDaData.InsertCommand = myCmdBldData.GetInsertCommand()
                myDaData.UpdateCommand = myCmdBldData.GetUpdateCommand()

                'Update ausführen
                myDaData.Update(dtDaten)
                'Objekt freigeben
                myCmdBldData.Dispose()
                myDaData.Dispose()
                dtDaten.Dispose()

                'Subroutine zum Schreiben der Detail-Daten
                'prüfen ob die Daten DID enthalten sind

                If Not IsNothing(aktProjektDetail.dtDatenExport) AndAlso Not IsNothing(aktProjektDetail.dtDatenPruefbuch) Then
                    ' Old export and detail rows are deleted before the new detail rows are
                    ' written, so no rows from the previous version remain.
                    DatenloeschenProjekteDatenExport(myConnData)
                    DatenschreibenProjektDaten(myConnData)
                End If


            End If

        Catch myException As System.Exception
            MsgBox(myException.Message)
        End Try

        'Connection schließen
        myConnData.Close()
        myConnData.Dispose()

        ' Reached whenever the connection opened, even if a step inside the Try above raised an
        ' error and showed it.
        result = True

LabelEnd:
        'Rückgabe
        Return result

    End Function
    ''' <summary>
    ''' Deletes the project's rows from staProjektExport and staProjekteDaten on the caller's open
    ''' connection. Any error is caught without a message, so the caller goes on to write in either
    ''' case.
    ''' </summary>
    Private Function DatenloeschenProjekteDatenExport(ByRef myConnData As System.Data.OleDb.OleDbConnection) As Boolean
        Try
            Dim strSql As String = ""
            Dim myCmdData As System.Data.OleDb.OleDbCommand

            'aktuelles Löschen ProjektExport
            strSql = "DELETE FROM staProjektExport WHERE IDProjekt= ?"
            myCmdData = New System.Data.OleDb.OleDbCommand(strSql, myConnData)
            myCmdData.Parameters.AddWithValue("@IDProjekt", strIDProjekt)
            myCmdData.ExecuteNonQuery()
            myCmdData.Dispose()

            'aktuelles Löschen ProjektDaten
            strSql = "DELETE FROM staProjekteDaten WHERE IDProjekt= ?"
            myCmdData = New System.Data.OleDb.OleDbCommand(strSql, myConnData)
            myCmdData.Parameters.AddWithValue("@IDProjekt", strIDProjekt)
            myCmdData.ExecuteNonQuery()
            myCmdData.Dispose()
        Catch myException As System.Exception
        End Try
    End Function
    ''' <summary>
    ''' Reduces the version's test-book rows to those whose position occurs in the project
    ''' (MakePruefbuchDaten). For each remaining row it then adds one staProjekteDaten row per
    ''' matching position row in dtDatenExport. Position fields come from the export row and the
    ''' test fields from the test-book row. It returns True when there was data to process, even if
    ''' the write raised an error that was shown.
    ''' </summary>
    Private Function DatenschreibenProjektDaten(ByRef myConnUserData As System.Data.OleDb.OleDbConnection) As Boolean
        Dim result As Boolean
        MakePruefbuchDaten()
        If IsNothing(aktProjektDetail.dtDatenProjekt) Then
            'nichts vorhanden
        Else
            'Subroutine zum Schreiben der Detail-Daten
            'prüfen ob die Daten DID enthalten sind

            Dim myDaData As System.Data.OleDb.OleDbDataAdapter
            Dim myCmdBldData As System.Data.OleDb.OleDbCommandBuilder
            Dim dtMengenDaten As System.Data.DataTable
            Dim rowMenge, newRow As System.Data.DataRow
            Dim rowSearchMengen As System.Data.DataRow
            Dim rowsSearchMengen() As System.Data.DataRow
            Dim rowsExistieren() As System.Data.DataRow

            'Mengen, welche je Pos bereits erfasst sind
            dtMengenDaten = New System.Data.DataTable
            result = False

            Try
                'Daten lesen Zeilen-Daten
                Dim strSql As String
                strSql = "SELECT IDProjektDaten, IDProjekt, HG, HGBezeichnung, OG, OGBezeichnung, LG, ULG, Pos, FPos, LGULFPos, Bezeichnung, Herkunftskennzeichen, Einheit, Normalposition, Leistungsteil, LVMenge, Zeile, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
                strSql = strSql & " FROM staProjekteDaten"
                ' Filtering on an empty key is meant to return no rows, only the column structure.
                ' New rows are then added to this table and inserted by Update.
                strSql = strSql & " WHERE IDProjektDaten=''"

                Dim myCmdData As New System.Data.OleDb.OleDbCommand(strSql, myConnUserData)
                Try
                    myDaData = New System.Data.OleDb.OleDbDataAdapter(myCmdData)
                    myDaData.Fill(dtMengenDaten)

                Catch ex As Exception
                    MsgBox(ex.Message)

                Finally
                    myDaData.Dispose()
                    myCmdData.Dispose()

                End Try

                'Mengen, welche je Pos bereits erfasst sind, in DID-Tabelle übertragen
                Dim strSQLFilter As String = ""
                Dim strLG As String = ""
                Dim strULG As String = ""
                Dim strPos As String = ""
                Dim strFPos As String = ""

                ' The test-book rows are processed in LG, ULG, Pos, FPos order. Each one can
                ' produce several detail rows.
                For Each rowMenge In aktProjektDetail.dtDatenProjekt.Select("", "LG, ULG, Pos, FPos")
                    'Ausgangs-Datensätze füllen
                    strLG = ""
                    strULG = ""
                    strPos = ""
                    strFPos = ""

                    strSQLFilter = ""
                    If Not IsDBNull(rowMenge.Item("LG")) Then
                        strLG = rowMenge.Item("LG").ToString
                    End If
                    If Not IsDBNull(rowMenge.Item("ULG")) Then
                        strULG = rowMenge.Item("ULG").ToString
                    End If
                    If Not IsDBNull(rowMenge.Item("Pos")) Then
                        strPos = rowMenge.Item("Pos").ToString
                    End If
                    If Not IsDBNull(rowMenge.Item("FPos")) Then
                        strFPos = rowMenge.Item("FPos").ToString
                    End If

                    If strLG.Length > 0 Then
                        strLG = "00" & strLG
                        ' LG, ULG and Pos are left-padded to two characters before matching.
                        ' Example: "3" becomes "003", and its last two characters give "03". A
                        ' two-digit value such as "12" stays "12".
                        strLG = strLG.Substring(strLG.Length - 2, 2)
                        strSQLFilter = strSQLFilter & "LG='" & strLG & "' AND "
                    Else
                        strSQLFilter = strSQLFilter & "(LG='' OR LG is NULL) AND "
                    End If
                    If strULG.Length > 0 Then
                        strULG = "00" & strULG
                        strULG = strULG.Substring(strULG.Length - 2, 2)
                        strSQLFilter = strSQLFilter & "ULG='" & strULG & "' AND "
                    Else
                        strSQLFilter = strSQLFilter & "(ULG='' OR ULG is NULL) AND "
                    End If
                    If strPos.Length > 0 Then
                        strPos = "00" & strPos
                        strPos = strPos.Substring(strPos.Length - 2, 2)
                        strSQLFilter = strSQLFilter & "Pos='" & strPos & "' AND "
                    Else
                        strSQLFilter = strSQLFilter & "(Pos='' OR Pos is NULL) AND "
                    End If
                    If strFPos.Length > 0 Then
                        ' FPos is compared exactly as stored, without padding.
                        strSQLFilter = strSQLFilter & "FPos='" & strFPos & "' AND "
                    Else
                        strSQLFilter = strSQLFilter & "(FPos='' OR FPos is NULL) AND "
                    End If

                    If strSQLFilter.Length > 5 Then
                        ' Removes the trailing " AND " (five characters). Example: LG='03' AND
                        ' ULG='12' AND (Pos='' OR Pos is NULL) AND FPos='A'.
                        strSQLFilter = strSQLFilter.Substring(0, strSQLFilter.Length - 5)

                        'DID-Daten filtern
                        rowsSearchMengen = aktProjektDetail.dtDatenExport.Select(strSQLFilter, "")

                        'Daten übertragen
                        For Each rowSearchMengen In rowsSearchMengen
                            'existiert bereits ein Eintrag
                            rowsExistieren = dtMengenDaten.Select("IDProjektDaten='" & rowSearchMengen.Item("IDProjekteDaten") & "'", "")
                            ' If a row with the export row's key is already in the table, it is
                            ' reused, and only the test fields below are overwritten.
                            If rowsExistieren.Length > 0 Then
                                'existierenden Record übernehmen
                                newRow = rowsExistieren(0)
                            Else
                                'neuen Record anlegen
                                newRow = dtMengenDaten.NewRow()
                                dtMengenDaten.Rows.Add(newRow)

                                ' New rows get a fresh GUID as key and take the position data,
                                ' headings and quantity from the export row.
                                newRow.Item("IDProjektDaten") = System.Guid.NewGuid.ToString
                                newRow.Item("IDProjekt") = aktProjektDetail.IDProjekt

                                newRow.Item("HG") = rowSearchMengen.Item("HG")
                                newRow.Item("HGBezeichnung") = rowSearchMengen.Item("HGUeberschrift")

                                newRow.Item("OG") = rowSearchMengen.Item("OG")
                                newRow.Item("OGBezeichnung") = rowSearchMengen.Item("OGUeberschrift")

                                newRow.Item("LG") = rowSearchMengen.Item("LG")
                                newRow.Item("ULG") = rowSearchMengen.Item("ULG")
                                newRow.Item("Pos") = rowSearchMengen.Item("Pos")
                                newRow.Item("FPos") = rowSearchMengen.Item("FPos")
                                newRow.Item("LGULFPos") = rowSearchMengen.Item("LGULFPos")

                                newRow.Item("Bezeichnung") = rowSearchMengen.Item("Bezeichnung")
                                newRow.Item("Einheit") = rowSearchMengen.Item("Einheit")
                                newRow.Item("Leistungsteil") = rowSearchMengen.Item("Leistungsteil")
                                newRow.Item("LVMenge") = rowSearchMengen.Item("LVMenge")
                            End If

                            'weitere Infos
                            newRow.Item("Zeile") = rowMenge.Item("Zeile")
                            newRow.Item("Pruefgut") = rowMenge.Item("Pruefgut")
                            newRow.Item("Pruefart") = rowMenge.Item("Pruefart")
                            newRow.Item("Kurzbeschreibung") = rowMenge.Item("Kurzbeschreibung")
                            newRow.Item("Beschreibung") = rowMenge.Item("Beschreibung")
                            newRow.Item("Haeufigkeit") = rowMenge.Item("Haeufigkeit")
                            newRow.Item("Veranlassung") = rowMenge.Item("Veranlassung")
                            newRow.Item("Durchführung") = rowMenge.Item("Durchführung")
                            newRow.Item("Kostentragung") = rowMenge.Item("Kostentragung")
                            newRow.Item("Grundlagen") = rowMenge.Item("Grundlagen")
                            newRow.Item("Hilfsmittel") = rowMenge.Item("Hilfsmittel")
                            newRow.Item("Dokumentation") = rowMenge.Item("Dokumentation")
                            newRow.Item("Bemerkung") = rowMenge.Item("Bemerkung")

                            newRow.Item("Aenderung") = Now
                            newRow.Item("AenderungVon") = strSYSArbeitsplatz

                        Next

                    End If
                Next

                'Mengen schreiben
                strSql = "SELECT IDProjektDaten, IDProjekt, HG, HGBezeichnung, OG, OGBezeichnung, LG, ULG, Pos, FPos, LGULFPos, Bezeichnung, Herkunftskennzeichen, Einheit, Normalposition, Leistungsteil, LVMenge, Zeile, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
                strSql = strSql & " FROM staProjekteDaten"
                ' As in Datenschreiben, the SELECT only lets the command builder derive commands.
                ' The added rows are written as INSERTs.
                myDaData = New System.Data.OleDb.OleDbDataAdapter(strSql, myConnUserData)

                'CMD aufbauen
                myCmdBldData = New System.Data.OleDb.OleDbCommandBuilder(myDaData)
                myDaData.InsertCommand = myCmdBldData.GetInsertCommand()
                myDaData.UpdateCommand = myCmdBldData.GetUpdateCommand()

                'Update ausführen
                myDaData.Update(dtMengenDaten)

                'Objekt freigeben
                myCmdBldData.Dispose()
                myDaData.Dispose()
                dtMengenDaten.Dispose()

            Catch myException As System.Exception
                MsgBox(myException.Message)

            End Try

            result = True

        End If

        'Rückgabe
        Return result

    End Function
    ''' <summary>
    ''' Copies the version's test-book table and keeps only the rows whose LG/ULG/Pos/FPos match at
    ''' least one row in dtDatenExport. Matching uses the same padding and filter as
    ''' DatenschreibenProjektDaten. The result is stored in aktProjektDetail.dtDatenProjekt; the
    ''' original table stays untouched.
    ''' </summary>
    Private Function MakePruefbuchDaten() As Boolean
        '------------------------------------------------------------------
        'diese Funktion überprüft und selektiert die vorhandenen Prüfbuch-Texte
        '------------------------------------------------------------------
        Dim result As Boolean = False
        Dim row As DataRow
        Dim rows() As DataRow
        Dim dtTmp As DataTable

        'Kopie von DT zur Bearbeitung erstellen
        dtTmp = aktProjektDetail.dtDatenPruefbuch.Copy()
        ' The helper column records a match per row and is removed again before the result is
        ' stored.
        dtTmp.Columns.Add("gefunden", Type.GetType("System.Boolean"))

        'Daten aufbereiten (0 = ungeprüft)
        Dim en As IEnumerator
        en = dtTmp.Rows.GetEnumerator
        Do While en.MoveNext
            row = CType(en.Current, DataRow)

            row.Item("gefunden") = False

        Loop
        ' After AcceptChanges all rows are unchanged. Delete in the later pass then only marks
        ' them, which keeps the enumerator valid while the loop runs.
        dtTmp.AcceptChanges()

        'Daten aufbereiten (1.Durchlauf - finden)
        Dim strLG As String = ""
        Dim strULG As String = ""
        Dim strPos As String = ""
        Dim strFPos As String = ""
        Dim strSQLFilter As String = ""
        Dim en1 As IEnumerator
        en1 = dtTmp.Rows.GetEnumerator
        Do While en1.MoveNext
            row = CType(en1.Current, DataRow)

            'Ausgangs-Datensätze füllen
            strLG = ""
            strULG = ""
            strPos = ""
            strFPos = ""
            strSQLFilter = ""


            If Not IsDBNull(row.Item("LG")) Then
                strLG = row.Item("LG").ToString
            End If
            If Not IsDBNull(row.Item("ULG")) Then
                strULG = row.Item("ULG").ToString
            End If
            If Not IsDBNull(row.Item("Pos")) Then
                strPos = row.Item("Pos").ToString
            End If
            If Not IsDBNull(row.Item("FPos")) Then strFPos = row.Item("FPos").ToString

            If strLG.Length > 0 Then
                strLG = "00" & strLG
                strLG = strLG.Substring(strLG.Length - 2, 2)
                strSQLFilter = strSQLFilter & "LG='" & strLG & "' AND "
            Else
                strSQLFilter = strSQLFilter & "(LG='' OR LG is NULL) AND "
            End If
            If strULG.Length > 0 Then
                strULG = "00" & strULG
                strULG = strULG.Substring(strULG.Length - 2, 2)
                strSQLFilter = strSQLFilter & "ULG='" & strULG & "' AND "
            Else
                strSQLFilter = strSQLFilter & "(ULG='' OR ULG is NULL) AND "
            End If
            If strPos.Length > 0 Then
                strPos = "00" & strPos
                strPos = strPos.Substring(strPos.Length - 2, 2)
                strSQLFilter = strSQLFilter & "Pos='" & strPos & "' AND "
            Else
                strSQLFilter = strSQLFilter & "(Pos='' OR Pos is NULL) AND "
            End If
            If strFPos.Length > 0 Then
                strSQLFilter = strSQLFilter & "FPos='" & strFPos & "' AND "
            Else
                strSQLFilter = strSQLFilter & "(FPos='' OR FPos is NULL) AND "
            End If

            If strSQLFilter.Length > 5 Then
                strSQLFilter = strSQLFilter.Substring(0, strSQLFilter.Length - 5)

                ' One matching position row is enough to keep the test-book row.
                rows = aktProjektDetail.dtDatenExport.Select(strSQLFilter, "")
                If rows.Length > 0 Then
                    row.Item("gefunden") = True
                End If
            End If


        Loop
        dtTmp.AcceptChanges()

        'Daten aufbereiten (2.Durchlauf - entfernen)
        Dim en2 As IEnumerator
        en2 = dtTmp.Rows.GetEnumerator
        Do While en2.MoveNext
            row = CType(en2.Current, DataRow)

            'Logik
            If row.Item("gefunden") = False Then
                'wenn nicht gefunden dann ENTFERNEN
                row.Delete()
            End If

        Loop
        ' AcceptChanges removes the rows marked deleted, so the stored table holds only matched
        ' rows.
        dtTmp.AcceptChanges()

        'Spalte entfernen
        dtTmp.Columns.Remove("gefunden")
        dtTmp.AcceptChanges()

        'Daten speichern
        aktProjektDetail.dtDatenProjekt = dtTmp

        result = True

        Return result

    End Function
End Class
