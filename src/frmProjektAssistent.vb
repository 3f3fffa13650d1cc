' Walks the user from an .onlv file to a stored project. The file is read as Base64 and parsed,
' and its namespace URI picks the matching Pruefbuch entries offered in a combo box. Choosing an
' entry validates the file against that Pruefbuch schema, extracts position, document, tender and
' title data into aktProjektDetail, and shows Weiter. Weiter inserts a staProjekte row. When both
' the export and Pruefbuch tables exist, it also inserts staProjekteDaten rows that pair exported
' positions with checking entries of the same LG/ULG/Pos/FPos key. After a save, the public
' properties expose the new project ID and a changed flag.
Imports C1.C1Zip
Imports System.IO

Public Class frmProjektAssistent
    ''' <summary>
    ''' Holds the new project's ID; it is set only in butWeiter_Click after Datenschreiben succeeds
    ''' and otherwise stays empty.
    ''' </summary>
    Private strIDProjekt As String = ""
    Public Property aktSTRIDProjekt() As String
        Get
            Return strIDProjekt
        End Get
        Set(ByVal value As String)
            strIDProjekt = value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the XML title by GetProjektTitel in MakeDatenComplete and copied into
    ''' aktProjektDetail.Projektkennung.
    ''' </summary>
    Private strProjektkennung As String = ""
    Public Property aktSTRProjektkennung() As String
        Get
            Return strProjektkennung
        End Get
        Set(ByVal value As String)
            strProjektkennung = value
        End Set
    End Property

    ''' <summary>
    ''' Becomes True only when a project was written, so a reader of the property can tell a save
    ''' from a cancel.
    ''' </summary>
    Private bolAktGeaendert As Boolean = False
    Public Property aktBOLGeaendert() As Boolean
        Get
            Return bolAktGeaendert
        End Get
        Set(ByVal value As Boolean)
            bolAktGeaendert = value
        End Set
    End Property
    Private bolAufbau As Boolean

    ''' <summary>
    ''' Lets the Activated handler run its setup once, since Activated fires each time the form
    ''' regains focus.
    ''' </summary>
    Private bolFirstTime As Boolean = True
    Private bolManuelleAktivierung As Boolean = False
    Private bolDeAktivierung As Boolean = False

    ''' <summary>
    ''' Working copy of the file text; ClearVariable empties it on every failure and after a
    ''' successful choice.
    ''' </summary>
    Private strXMLONLVDatenBase64 As String = ""
    Private strONLVNamespaceUri As String = ""
    ''' <summary>
    ''' Second copy of the same text that ClearVariable never touches, so MakeDatenComplete can
    ''' restore the working copy when the user picks another Pruefbuch.
    ''' </summary>
    Private strXMLONLVDatenBase64Datei As String = ""
    ''' <summary>
    ''' Set to Nothing after each finished check, failed or not; MakeDatenComplete creates a new one
    ''' when it finds Nothing.
    ''' </summary>
    Private c_XMLXSDValidieren As New clsXMLXSDValidieren

    ''' <summary>
    ''' Filled by MakeDatenComplete and read by Datenschreiben, DatenschreibenProjektDaten and
    ''' MakePruefbuchDaten; it carries everything the save needs.
    ''' </summary>
    Private aktProjektDetail As modProjektDaten.ProjektDetail

    '_______________________________________________________________________________________
    '********** Event: **********
    '
    '     Name:            Activated
    '     Object:          
    '     Caller:          me
    '
    '     Parameters
    '     Sender (form)
    '     e (eventargs)
    '
    '     Description:
    '
    '     Created:         vom 09.02.2011 um 07:21:39 by Administrator
    '
    '     Modification History:
    '
    '     Date      By      Reason
    '______________________________________________________________________________
    Private Sub frmProjektAssistent_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' On the first activation only, focus goes to the file button and Weiter stays hidden
        ' until a Pruefbuch choice passes validation.
        If bolFirstTime Then
            bolFirstTime = False
            butONLVDatenSuchen.Focus()
            butWeiter.Visible = False
        End If
    End Sub


    '_______________________________________________________________________________________
    '********** Event: **********
    '
    '     Name:            Load
    '     Object:          
    '     Caller:          me
    '
    '     Parameters
    '     Sender (form)
    '     e (eventargs)
    '
    '     Description:
    '
    '     Created:         vom 07.02.2011 um 06:20:30 by Administrator
    '
    '     Modification History:
    '
    '     Date      By      Reason
    '______________________________________________________________________________
    Private Sub frmProjektAssistent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    '_______________________________________________________________________________________
    '********** Event: **********
    '
    '     Name:            FormClosing
    '     Object:          
    '     Caller:          me
    '
    '     Parameters
    '     Sender (form)
    '     e (FormClosingEventArgs)
    '
    '     Description:
    '
    '     Created:         vom 11.03.2011 um 07:19:14 by Administrator
    '
    '     Modification History:
    '
    '     Date      By      Reason
    '______________________________________________________________________________
    Private Sub frmProjektAssistent_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub
    '
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.Icon = My.Resources.FSVPBIcon
    End Sub
    '_______________________________________________________________________________________
    '********** Event: **********
    '
    '     Name:            Click
    '     Object:          butONLVDatenSuchen
    '     Caller:          Me.butONLVDatenSuchen
    '
    '     Parameters
    '     Sender (button)
    '     e (eventargs)
    '
    '     Description:
    '
    '     Created:         vom 07.02.2011 um 06:02:12 by Administrator
    '
    '     Modification History:
    '
    '     Date      By      Reason
    '______________________________________________________________________________
    Private Sub butONLVDatenSuchen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butONLVDatenSuchen.Click
        Dim openFileDialog As OpenFileDialog
        Dim strFileName As String = ""
        '
        ClearVariable()
        '
        txtONLVDatenPfad.Value = System.DBNull.Value
        ' Clears the previous message so output from an earlier file doesn't mix with the new one.
        txtTab1Meldung.Text = ""

        openFileDialog = New OpenFileDialog

        openFileDialog.Multiselect = False
        openFileDialog.RestoreDirectory = True
        openFileDialog.Filter = "ONLV Daten Datei (*.onlv)|*.onlv"
        openFileDialog.FilterIndex = 1
        ' Cancelling the dialog leaves the path and message empty and the search button still
        ' visible.
        If openFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'there is only one file selected - let's fetch it
            Me.Cursor = Cursors.WaitCursor
            txtONLVDatenPfad.Text = openFileDialog.FileName
            ' DoEvents lets the path text paint before the file load, which blocks the UI thread.
            Application.DoEvents()

            txtONLVDatenPfad.Refresh()
            ' Hiding the search button limits the wizard to one file per opening of the form.
            butONLVDatenSuchen.Visible = False
            Application.DoEvents()
            Me.Refresh()
            '
            strXMLONLVDatenBase64 = modXMLBase64LoadSave.LoadFileToBase64(openFileDialog.FileName)
            ' Spare copy of the loaded text, kept for rebuilding after ClearVariable has emptied
            ' the working copy.
            strXMLONLVDatenBase64Datei = strXMLONLVDatenBase64

            ' All later steps are driven by the combo's ValueChanged event once FindPruefbuch has
            ' filled the list.
            FindPruefbuch()

            ' prüfen ob das Prüfbuch verfügbar ist
            ' lass den User ein Prüfbuch auswählen
            ' Schema vom Prüfbuch in Data schreiben
            ' Infofelder auf dem Screen sichtbar machen
            ' Speicherbutton sichtbar machen
            ' ausgewählte Daten und Prüfbuch speichern
            '
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Parses the loaded text and uses its namespace URI as the key into modGlobals.dtPruefbuch.
    ''' Each of the three failure paths empties the working variables, drops the validator, writes a
    ''' message and stops. On success, the validator and working text stay set so the first
    ''' MakeDatenComplete can reuse them.
    ''' </summary>
    Private Sub FindPruefbuch()
        '
        Dim strMeldung As String = ""
        Dim strMeldungTMP As String = ""
        Dim drPruefbuch As DataRow
        Dim drPruefbuchFound() As DataRow
        '
        Dim BolContinue As Boolean = True
        '
        c_XMLXSDValidieren.SetNothing()

        ' XMLDocumentPruefen
        If c_XMLXSDValidieren.MakeXMLDocumentTextFromBase64(strXMLONLVDatenBase64) Then
            ' das XMLDocument wurde korrekt erstellt also wurde ein gültiges Schema gefunden
            ' holen es und den Namespace aus dem new XMLDocument
            strONLVNamespaceUri = c_XMLXSDValidieren.XMLNamespaceUri
            ' A document that parses but declares no namespace can't be matched to any Pruefbuch,
            ' so it is rejected here.
            If strONLVNamespaceUri = "" Then
                ClearVariable()
                strMeldungTMP = "Es wurde kein Verweis zu einem Prüfbuch gefunden!" & vbNewLine
                strMeldung = strMeldung & strMeldungTMP
                c_XMLXSDValidieren = Nothing
                txtTab1Meldung.Text = strMeldung
                Me.Cursor = Cursors.Default
                Exit Sub

            End If
        Else
            ClearVariable()

            strMeldungTMP = "Die gewählte Datei konnte NICHT korrekt geprüft werden!" & vbNewLine
            strMeldung = strMeldung & strMeldungTMP
            ' The validator's own message is added below the general one so the user sees the
            ' parse detail.
            strMeldungTMP = c_XMLXSDValidieren.Meldung & vbNewLine
            strMeldung = strMeldung & strMeldungTMP
            c_XMLXSDValidieren = Nothing
            txtTab1Meldung.Text = strMeldung
            Me.Cursor = Cursors.Default
            Exit Sub

        End If
        'through something about on configuration file from the namespace and NOT from the Schema
        drPruefbuchFound = modGlobals.dtPruefbuch.Select("ONLVSchemaNamespaceUri='" & strONLVNamespaceUri.Replace("'", "''") & "'", "")
        ' The filter doubles single quotes in the URI so the value can't end the quoted literal
        ' early. Only whether rows exist matters here, because DropDownFillPruefbuch lists the
        ' rows itself.
        If drPruefbuchFound.Length > 0 Then
            drPruefbuch = drPruefbuchFound(0)
            Dim strPruefbuchBezeichnung As String = ""
            If Not IsDBNull(drPruefbuch.Item("Bezeichnung")) Then strPruefbuchBezeichnung = drPruefbuch.Item("Bezeichnung")


            strMeldungTMP = "Es wurde ein gültiges Prüfbuch in den Daten gefunden." & vbNewLine
            strMeldung = strMeldung & strMeldungTMP

            strMeldungTMP = "Bitte wählen Sie die gewünschte Version aus." & vbNewLine
            strMeldung = strMeldung & strMeldungTMP

            DropDownFillPruefbuch(strONLVNamespaceUri)
            lblIDPruefbuch.Visible = True
            cmbIDPruefbuch.Visible = True
            ' Resetting the value to DBNull leaves no choice made; cmb_ValueChanged ignores empty
            ' text, so nothing is validated until the user picks a named entry.
            cmbIDPruefbuch.Value = System.DBNull.Value
            Me.Refresh()

        Else
            ' kein gültiges Prüfbuch gefunden Block beenden

            ClearVariable()
            '
            strMeldungTMP = "Es wurde KEIN gültiges Prüfbuch in den Daten gefunden werden!" & vbNewLine
            strMeldung = strMeldung & strMeldungTMP
            c_XMLXSDValidieren = Nothing

            txtTab1Meldung.Text = strMeldung
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        '
        txtTab1Meldung.Text = strMeldung
    End Sub
    ''' <summary>
    ''' Builds the combo's list from a copy of dtPruefbuch, so the shared table is not edited. Rows
    ''' with another namespace or none are deleted, and one blank row is added as an empty choice.
    ''' </summary>
    Private Sub DropDownFillPruefbuch(ByVal strONLVNamespaceUri As String)
        cmbIDPruefbuch.DisplayMember = Nothing
        cmbIDPruefbuch.ValueMember = Nothing
        ' Clearing the bindings first detaches the combo from any earlier list before the new view
        ' is bound.
        cmbIDPruefbuch.DataSource = Nothing
        Dim drRow As DataRow
        '
        Dim dtPruefbuchTmp As DataTable
        Try
            dtPruefbuchTmp = dtPruefbuch.Copy

            For Each drRow In dtPruefbuchTmp.Rows()
                If Not IsDBNull(drRow.Item("ONLVSchemaNamespaceUri")) Then
                    If drRow.Item("ONLVSchemaNamespaceUri") <> strONLVNamespaceUri Then
                        ' Rows marked by Delete are removed from the copy by the AcceptChanges
                        ' after the loop.
                        drRow.Delete()
                    End If
                Else
                    drRow.Delete()
                End If
            Next
            dtPruefbuchTmp.AcceptChanges()

            drRow = dtPruefbuchTmp.NewRow
            dtPruefbuchTmp.Rows.Add(drRow)
            With drRow
                .BeginEdit()
                ' The blank row's IDPruefbuch and Bezeichnung are empty strings, so selecting it
                ' gives empty combo text and cmb_ValueChanged does nothing.
                .Item("IDPruefbuch") = "" ' not determined
                .Item("Bezeichnung") = ""
                .EndEdit()
            End With
            drRow = Nothing
            dtPruefbuchTmp.AcceptChanges()

            ' Sorting by name and then by GueltigAb descending lists versions of the same
            ' Pruefbuch newest first.
            dtPruefbuchTmp.DefaultView.Sort = "Bezeichnung ASC, GueltigAb DESC"
            dtPruefbuchTmp.AcceptChanges()


            cmbIDPruefbuch.DisplayMember = "Bezeichnung"
            cmbIDPruefbuch.ValueMember = "IDPruefbuch"
            ' The combo is bound to the DefaultView rather than the table, so it shows the sorted
            ' order.
            cmbIDPruefbuch.DataSource = dtPruefbuchTmp.DefaultView

        Catch ex As Exception
            ' Errors here only show a message; the combo then stays unbound.
            MsgBox(ex.Message)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Runs each time a named Pruefbuch is chosen. It reads that Pruefbuch, validates the file
    ''' against its schema, extracts project data from the parsed XML into aktProjektDetail and
    ''' shows Weiter. Any failure clears the working variables, drops the validator and replaces the
    ''' message text; success appends to the text FindPruefbuch wrote.
    ''' </summary>
    Private Sub MakeDatenComplete(ByVal strIDPruefbuch As String)
        Dim v_PruefbuchDetail As modPruefbuchDaten.PruefbuchDetail = modPruefbuchDaten.GetPruefbuch(strIDPruefbuch)
        '
        Dim strMeldung As String = ""
        Dim strMeldungTMP As String = ""

        ' GetPruefbuch reports problems through strMeldung, so any non-empty text counts as a
        ' failed read.
        If v_PruefbuchDetail.strMeldung <> "" Then
            ClearVariable()

            strMeldungTMP = "Die Prüfbuch-Daten konnten nicht gelesen werden." & vbNewLine
            strMeldung = strMeldung & strMeldungTMP
            c_XMLXSDValidieren = Nothing

            txtTab1Meldung.Text = strMeldung
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' After an earlier choice the validator and file text were released, so both are rebuilt
        ' from the loaded file.
        If IsNothing(c_XMLXSDValidieren) Then
            c_XMLXSDValidieren = New clsXMLXSDValidieren
            strXMLONLVDatenBase64 = strXMLONLVDatenBase64Datei
            c_XMLXSDValidieren.MakeXMLDocumentTextFromBase64(strXMLONLVDatenBase64)
            strONLVNamespaceUri = c_XMLXSDValidieren.XMLNamespaceUri
        End If
        'Konfdatei validieren
        If c_XMLXSDValidieren.validateXML(strXMLONLVDatenBase64, v_PruefbuchDetail.ONLVSchemaBase64) Then
            ' das XML ist in Ordnung
            strMeldungTMP = "Die Validierung gegen das Prüfbuch-Schema war erfolgreich." & vbNewLine
            strMeldung = strMeldung & strMeldungTMP
            '
        Else
            ' A schema mismatch ends this choice; picking another entry in the combo starts a new
            ' attempt from the stored file copy.
            ClearVariable()

            strMeldungTMP = "Die Validierung gegen das Prüfbuch-Schema war NICHT erfolgreich." & vbNewLine
            strMeldung = strMeldung & strMeldungTMP
            strMeldungTMP = c_XMLXSDValidieren.Meldung & vbNewLine
            strMeldung = strMeldung & strMeldungTMP
            c_XMLXSDValidieren = Nothing

            txtTab1Meldung.Text = strMeldung
            Me.Cursor = Cursors.Default
            Exit Sub
        End If


        Dim strPruefbuchBezeichnung As String = ""


        ' hole aus den Daten die Bezeichnung vom Prüfbuch ...
        Dim strProjektdaten As String = ""


        ' ' hole aus den Daten zur Ausschreibung
        Dim strAUSdaten As String = ""
        Dim strMeldungErrFlag As String = ""


        Dim myProjektExportTable As DataTable

        ' gelesene Daten zum Projekt in der Form anzeigen wie sie bearbeitbar sind


        ' ' hole aus den Daten die Liste der gefundenen Verweise zu Objekten in den LG / ULG / POS
        '
        strPruefbuchBezeichnung = ""
        strMeldungErrFlag = ""


        '

        ' ' hole aus den Daten die Projektdokumentdaten
        '
        '
        myProjektExportTable = New DataTable

        '
        '
        strProjektdaten = ""
        strMeldungErrFlag = ""

        ' Fills myProjektExportTable with the positions of the parsed file; these rows are later
        ' matched by LG, ULG, Pos and FPos against the Pruefbuch data.
        modProjektDaten.GetProjektLGULGPOS(c_XMLXSDValidieren.newXMLDocument, myProjektExportTable)

        '
        '
        strPruefbuchBezeichnung = ""
        strMeldungErrFlag = ""

        strProjektdaten = ""


        modProjektDaten.GetProjektDokumentdaten(c_XMLXSDValidieren.newXMLDocument, strProjektdaten)


        '
        strAUSdaten = ""
        modProjektDaten.GetProjektAusschreibungsdaten(c_XMLXSDValidieren.newXMLDocument, strAUSdaten)
        ' Document and tender data are joined with a blank line between them. For example, "A" and
        ' "B" give "A", two line breaks, then "B"; if only one exists, it is used alone.
        If strAUSdaten <> "" Then
            If strProjektdaten <> "" Then
                strProjektdaten = strProjektdaten & vbNewLine & vbNewLine & strAUSdaten
            Else
                strProjektdaten = strAUSdaten
            End If
        End If
        '

        '

        ' ' hole aus den Daten die Projektinformationen
        '
        '
        strPruefbuchBezeichnung = ""
        strMeldungErrFlag = ""

        strProjektkennung = ""

        modProjektDaten.GetProjektTitel(c_XMLXSDValidieren.newXMLDocument, strProjektkennung)

        '
        aktProjektDetail.IDProjekt = Guid.NewGuid.ToString()
        ' The GUID just above is new on every choice, so only the ID of the last validated choice
        ' reaches the save.
        aktProjektDetail.IDPruefbuch = strIDPruefbuch
        aktProjektDetail.Projektkennung = strProjektkennung
        aktProjektDetail.Projektdaten = strProjektdaten
        aktProjektDetail.Beschreibung = ""
        aktProjektDetail.ONLVDatenBase64 = strXMLONLVDatenBase64
        aktProjektDetail.ONLVNamespaceUri = strONLVNamespaceUri
        aktProjektDetail.ONLVSchemaBase64 = v_PruefbuchDetail.ONLVSchemaBase64
        aktProjektDetail.Erstelldatum = Now()
        aktProjektDetail.Aenderung = Now()
        aktProjektDetail.AenderungVon = modGlobals.strSYSArbeitsplatz
        aktProjektDetail.dtDatenExport = myProjektExportTable
        ' Leaving dtDatenPruefbuch as Nothing makes Datenschreiben skip the detail rows and save
        ' the project row alone.
        If Not IsNothing(v_PruefbuchDetail.dtDaten) Then
            aktProjektDetail.dtDatenPruefbuch = v_PruefbuchDetail.dtDaten
        Else
            aktProjektDetail.dtDatenPruefbuch = Nothing
        End If
        aktProjektDetail.strMeldung = ""

        '
        ClearVariable()
        ' This text is appended to the existing message, so FindPruefbuch's lines stay above it
        ' and repeated choices keep adding to it.
        strMeldung = vbNewLine & strMeldung & vbNewLine & "Die ausgewählte Datei kann als neues Projekt abgespeichert werden." & vbNewLine & vbNewLine & _
                                              "Drücken Sie den Button [Weiter] um das Projekt zu speichern."

        ' Save Button aktivieren
        butWeiter.Visible = True
        ' Dropping the validator forces MakeDatenComplete to rebuild it from the stored copy on
        ' the next choice.
        c_XMLXSDValidieren = Nothing
        '
        txtTab1Meldung.Text = txtTab1Meldung.Text & strMeldung
        '
    End Sub
    ''' <summary>
    ''' Empties only the working text and namespace; strXMLONLVDatenBase64Datei and aktProjektDetail
    ''' keep their values.
    ''' </summary>
    Private Sub ClearVariable()
        strXMLONLVDatenBase64 = ""
        strONLVNamespaceUri = ""
    End Sub
    '_______________________________________________________________________________________
    '********** Event: **********
    '
    '     Name:            ItemNotInList
    '     Object:          cmbIDPruefbuch
    '     Caller:          Me.cmbIDPruefbuch
    '
    '     Parameters
    '     Sender (infragistics.win.ultrawineditors.ultracomboeditor)
    '     e (infragistics.win.ultrawineditors.validationerroreventargs)
    '
    '     Description:
    '
    '     Created:         vom 07.02.2011 um 11:39:30 by Administrator
    '
    '     Modification History:
    '
    '     Date      By      Reason
    '______________________________________________________________________________
    Private Sub cmb_ItemNotInList(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.ValidationErrorEventArgs) Handles cmbIDPruefbuch.ItemNotInList
        ' Empty text may leave the combo, so the user can clear the choice without being held in
        ' the field.
        If e.InvalidText = vbNullString Or e.InvalidText.Length = 0 Then
            e.RetainFocus = False
        End If
    End Sub

    '_______________________________________________________________________________________
    '********** Event: **********
    '
    '     Name:            ValueChanged
    '     Object:          cmbIDPruefbuch
    '     Caller:          Me.cmbIDPruefbuch
    '
    '     Parameters
    '     Sender (object)
    '     e (eventargs)
    '
    '     Description:
    '
    '     Created:         vom 03.02.2010 um 07:44:26 by Administrator
    '
    '     Modification History:
    '
    '     Date      By      Reason
    '______________________________________________________________________________
    Private Sub cmb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIDPruefbuch.ValueChanged
        ' Empty text covers both no value and the blank row, so only a named Pruefbuch triggers
        ' validation. The Value passed on is that row's IDPruefbuch.
        If cmbIDPruefbuch.Text <> "" Then
            MakeDatenComplete(cmbIDPruefbuch.Value.ToString)
            '
        End If
    End Sub

    Private Sub butTab1Proxy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub butTab1Abbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTab1Abbruch.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the wait cursor on the main form and on this form, then calls Datenschreiben. On
    ''' success it records the new project ID and the changed flag and closes the form. On failure
    ''' the form stays open.
    ''' </summary>
    Private Sub butWeiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butWeiter.Click
        ' Daten in die Datenbank schreiben
        ' und Form schliessen
        aktfrmHaupt.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If Datenschreiben() = True Then
            Me.strIDProjekt = aktProjektDetail.IDProjekt
            bolAktGeaendert = True
            Application.DoEvents()
            aktfrmHaupt.Cursor = Cursors.Default
            Application.DoEvents()
            Me.Close()
        End If
        Me.Cursor = Cursors.Default
        Application.DoEvents()
        aktfrmHaupt.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    
    ''' <summary>
    ''' Opens its own write connection and inserts the project row into staProjekte. When positions
    ''' and Pruefbuch data both exist, it then passes the same open connection to
    ''' DatenschreibenProjektDaten. Returns True only if every write step ran without an exception.
    ''' </summary>
    Private Function Datenschreiben() As Boolean
        '
        Dim myDataAdapter As System.Data.OleDb.OleDbDataAdapter
        Dim bolRueckgabe As Boolean = False
        Dim builder As System.Data.OleDb.OleDbCommandBuilder
        Dim command As OleDb.OleDbCommand
        Dim drNewRow As DataRow
        Dim dtCheck As DataTable
        Dim myConnUserData As OleDb.OleDbConnection
        Dim strSQL As String
        '
        Try
            myConnUserData = New OleDb.OleDbConnection(strConnectionUserWrite)
            myConnUserData.Open()

        Catch ex As Exception
            MsgBox(ex.Message)
            ' A failed connection closes the wizard, and Exit Function returns False, the Boolean
            ' default.
            Me.Close()
            Exit Function
        End Try
        dtCheck = New DataTable
        bolRueckgabe = False
        Try


            strSQL = "SELECT IDProjekt, IDPruefbuch, Projektkennung, Projektdaten, Beschreibung, ONLVDaten, ONLVNamespaceUri, ONLVSchema, Erstelldatum, Aenderung, AenderungVon"
            strSQL = strSQL & " FROM staProjekte"
            ' The empty-ID filter loads the staProjekte column layout into dtCheck, so NewRow has
            ' every column the insert needs.
            strSQL = strSQL & " WHERE IDProjekt=''"

            command = New OleDb.OleDbCommand(strSQL, myConnUserData)
            Try
                myDataAdapter = New System.Data.OleDb.OleDbDataAdapter(command)
                myDataAdapter.Fill(dtCheck)

            Catch ex As Exception
                MsgBox(ex.Message)

            Finally
                myDataAdapter.Dispose()
                command.Dispose()
            End Try

            drNewRow = dtCheck.NewRow
            drNewRow("IDProjekt") = aktProjektDetail.IDProjekt
            drNewRow("IDPruefbuch") = aktProjektDetail.IDPruefbuch
            ' Long identifiers are cut to 255 characters; for example, a 300-character title
            ' stores only its first 255.
            If aktProjektDetail.Projektkennung.Length > 255 Then
                drNewRow("Projektkennung") = aktProjektDetail.Projektkennung.Substring(0, 255)
            Else
                drNewRow("Projektkennung") = aktProjektDetail.Projektkennung
            End If
            drNewRow("Projektdaten") = aktProjektDetail.Projektdaten
            drNewRow("Beschreibung") = aktProjektDetail.Beschreibung
            drNewRow("ONLVDaten") = aktProjektDetail.ONLVDatenBase64

            drNewRow("ONLVNamespaceUri") = aktProjektDetail.ONLVNamespaceUri
            drNewRow("ONLVSchema") = aktProjektDetail.ONLVSchemaBase64

            drNewRow("Erstelldatum") = aktProjektDetail.Erstelldatum
            drNewRow("Aenderung") = aktProjektDetail.Aenderung
            drNewRow("AenderungVon") = aktProjektDetail.AenderungVon

            dtCheck.Rows.Add(drNewRow)

            strSQL = "SELECT IDProjekt, IDPruefbuch, Projektkennung, Projektdaten, Beschreibung, ONLVDaten, ONLVNamespaceUri, ONLVSchema, Erstelldatum, Aenderung, AenderungVon"
            strSQL = strSQL & " FROM staProjekte"

            '
            myDataAdapter = New System.Data.OleDb.OleDbDataAdapter(strSQL, myConnUserData)
            ' OleDbCommandBuilder derives the INSERT from this full-table SELECT, and the row
            ' added above is in the Added state, so Update sends it as an INSERT.
            builder = New System.Data.OleDb.OleDbCommandBuilder(myDataAdapter)
            myDataAdapter.InsertCommand = builder.GetInsertCommand()
            myDataAdapter.UpdateCommand = builder.GetUpdateCommand()
            myDataAdapter.Update(dtCheck)

            builder.Dispose()
            myDataAdapter.Dispose()
            dtCheck.Dispose()

            bolRueckgabe = True
            ' Without both tables, only the project row is written and True is returned; with
            ' both, the detail write decides the result. No transaction spans the two writes, so a
            ' False from the detail step leaves the staProjekte row stored.
            If Not IsNothing(aktProjektDetail.dtDatenExport) AndAlso Not IsNothing(aktProjektDetail.dtDatenPruefbuch) Then
                bolRueckgabe = DatenschreibenProjektDaten(myConnUserData)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

        ' The connection is closed here after both success and caught errors.
        myConnUserData.Close()
        myConnUserData.Dispose()


        Return bolRueckgabe
        '
    End Function

    ''' <summary>
    ''' First narrows the Pruefbuch rows to positions that exist in the export table, using
    ''' MakePruefbuchDaten. Then, for each remaining Pruefbuch row, it finds all export rows with
    ''' the same LG/ULG/Pos/FPos key. Each match becomes a staProjekteDaten row, with position
    ''' fields from the export row and checking fields from the Pruefbuch row. All rows are sent to
    ''' the database in one adapter Update.
    ''' </summary>
    Private Function DatenschreibenProjektDaten(ByRef myConnUserData As System.Data.OleDb.OleDbConnection) As Boolean
        '
        Dim myDataAdapter As System.Data.OleDb.OleDbDataAdapter
        Dim bolRueckgabe As Boolean = False
        '
        '
        MakePruefbuchDaten()
        '
        If IsNothing(aktProjektDetail.dtDatenProjekt) Then Return False
        '
        Dim builder As System.Data.OleDb.OleDbCommandBuilder
        Dim command As OleDb.OleDbCommand
        Dim drNewRow As DataRow
        Dim drWrite() As DataRow
        Dim drActual As DataRow
        Dim drExport As DataRow
        Dim dtCheck As New DataTable
        bolRueckgabe = False
        Try

            ' das erzeugt die Struktur der Datentabelle
            '
            Dim strSQL As String = "SELECT IDProjektDaten, IDProjekt, HG, HGBezeichnung, OG, OGBezeichnung, LG, ULG, Pos, FPos, LGULFPos, Bezeichnung, Herkunftskennzeichen, Einheit, Normalposition, Leistungsteil, LVMenge, Zeile, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
            strSQL = strSQL & " FROM staProjekteDaten"
            ' Same empty-ID filter as in Datenschreiben, used only to get the staProjekteDaten
            ' column layout.
            strSQL = strSQL & " WHERE IDProjektDaten=''"

            command = New OleDb.OleDbCommand(strSQL, myConnUserData)
            Try
                myDataAdapter = New System.Data.OleDb.OleDbDataAdapter(command)
                myDataAdapter.Fill(dtCheck)

            Catch ex As Exception
                MsgBox(ex.Message)

            Finally
                myDataAdapter.Dispose()
                command.Dispose()
            End Try
            '
            Dim strLG As String
            Dim strULG As String
            Dim strPos As String
            Dim strFPos As String
            Dim strWhere As String
            '
            drWrite = aktProjektDetail.dtDatenProjekt.Select("", "LG, ULG, Pos, FPos")
            For Each drActual In drWrite
                strLG = ""
                strULG = ""
                strPos = ""
                strFPos = ""
                strWhere = ""
                If Not IsDBNull(drActual.Item("LG")) Then strLG = drActual.Item("LG").ToString
                If Not IsDBNull(drActual.Item("ULG")) Then strULG = drActual.Item("ULG").ToString
                If Not IsDBNull(drActual.Item("Pos")) Then strPos = drActual.Item("Pos").ToString
                If Not IsDBNull(drActual.Item("FPos")) Then strFPos = drActual.Item("FPos").ToString
                '
                If strLG.Length > 0 Then
                    ' wandle die Zahl in einen 2-stelligen String
                    strLG = "00" & strLG
                    ' Pads to two digits from the right: "3" becomes "003" and then "03", "12"
                    ' stays "12", and "123" would become "23".
                    strLG = strLG.Substring(strLG.Length - 2, 2)

                    strWhere = strWhere & "LG='" & strLG & "' AND "
                Else
                    ' An empty key part matches only empty or NULL export values, not every value.
                    ' For example, LG 3 and ULG 12 with no Pos or FPos give "LG='03' AND ULG='12'
                    ' AND (Pos='' OR Pos is NULL) AND (FPos='' OR FPos is NULL)".
                    strWhere = strWhere & "(LG='' OR LG is NULL) AND "
                End If
                If strULG.Length > 0 Then
                    ' wandle die Zahl in einen 2-stelligen String
                    strULG = "00" & strULG
                    strULG = strULG.Substring(strULG.Length - 2, 2)

                    strWhere = strWhere & "ULG='" & strULG & "' AND "
                Else
                    strWhere = strWhere & "(ULG='' OR ULG is NULL) AND "
                End If
                If strPos.Length > 0 Then
                    ' wandle die Zahl in einen 2-stelligen String
                    strPos = "00" & strPos
                    strPos = Microsoft.VisualBasic.Strings.Right(strPos, 2)

                    strWhere = strWhere & "Pos='" & strPos & "' AND "
                Else
                    strWhere = strWhere & "(Pos='' OR Pos is NULL) AND "
                End If
                If strFPos.Length > 0 Then
                    ' FPos is compared as stored, without padding.
                    strWhere = strWhere & "FPos='" & strFPos & "' AND "
                Else
                    strWhere = strWhere & "(FPos='' OR FPos is NULL) AND "
                End If
                '
                If strWhere.Length > 5 Then
                    ' Cuts the trailing " AND " (five characters); all four parts are always
                    ' added, so the length test always passes.
                    strWhere = strWhere.Substring(0, strWhere.Length - 5)
                    '
                    'anpassen auf die 1. Filter für die Detaildaten
                    drWrite = aktProjektDetail.dtDatenExport.Select(strWhere, "")
                    ' Reassigning drWrite just above doesn't disturb the outer loop, because For
                    ' Each evaluates its collection once when it starts.
                    For Each drExport In drWrite
                        ' nach einer vorhandenen ProjektDatenID suchen
                        Dim drFound() As DataRow
                        Dim drTMP As DataRow
                        ' A row whose ID is already in dtCheck is reused; otherwise a new row gets
                        ' a fresh GUID, the project ID and the position fields from the export
                        ' row.
                        drFound = dtCheck.Select("IDProjektDaten='" & drExport("IDProjekteDaten") & "'", "")

                        If drFound.Length > 0 Then
                            drTMP = drFound(0)
                        Else
                            drTMP = dtCheck.NewRow
                            dtCheck.Rows.Add(drTMP)
                            drTMP.Item("IDProjektDaten") = Guid.NewGuid.ToString
                            drTMP.Item("IDProjekt") = aktProjektDetail.IDProjekt

                            drTMP.Item("HG") = drExport("HG")
                            drTMP.Item("HGBezeichnung") = drExport("HGUeberschrift")
                            drTMP.Item("OG") = drExport("OG")
                            drTMP.Item("OGBezeichnung") = drExport("OGUeberschrift")
                            drTMP.Item("LG") = drExport("LG")
                            drTMP.Item("ULG") = drExport("ULG")
                            drTMP.Item("Pos") = drExport("Pos")
                            drTMP.Item("FPos") = drExport("FPos")
                            drTMP.Item("LGULFPos") = drExport("LGULFPos")
                            drTMP.Item("Bezeichnung") = drExport("Bezeichnung")
                            drTMP.Item("Einheit") = drExport("Einheit")

                            drTMP.Item("Leistungsteil") = drExport("Leistungsteil")
                            drTMP.Item("LVMenge") = drExport("LVMenge")
                        End If
                        ' These checking fields are written on both paths, so a reused row ends
                        ' with the values of the last Pruefbuch row that matched it.
                        drTMP.Item("Zeile") = drActual("Zeile")
                        drTMP.Item("Pruefgut") = drActual("Pruefgut")
                        drTMP.Item("Pruefart") = drActual("Pruefart")
                        drTMP.Item("Kurzbeschreibung") = drActual("Kurzbeschreibung")

                        drTMP.Item("Beschreibung") = drActual("Beschreibung")

                        drTMP.Item("Haeufigkeit") = drActual("Haeufigkeit")

                        drTMP.Item("Veranlassung") = drActual("Veranlassung")
                        drTMP.Item("Durchführung") = drActual("Durchführung")
                        drTMP.Item("Kostentragung") = drActual("Kostentragung")

                        drTMP.Item("Grundlagen") = drActual("Grundlagen")

                        drTMP.Item("Hilfsmittel") = drActual("Hilfsmittel")

                        drTMP.Item("Dokumentation") = drActual("Dokumentation")

                        drTMP.Item("Bemerkung") = drActual("Bemerkung")

                        With drTMP
                            .Item("Aenderung") = Now()
                            .Item("AenderungVon") = strSYSArbeitsplatz
                        End With
                        '
                    Next

                End If
                '
            Next
            strSQL = "SELECT IDProjektDaten, IDProjekt, HG, HGBezeichnung, OG, OGBezeichnung, LG, ULG, Pos, FPos, LGULFPos, Bezeichnung, Herkunftskennzeichen, Einheit, Normalposition, Leistungsteil, LVMenge, Zeile, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
            strSQL = strSQL & " FROM staProjekteDaten"
            '
            myDataAdapter = New System.Data.OleDb.OleDbDataAdapter(strSQL, myConnUserData)
            builder = New System.Data.OleDb.OleDbCommandBuilder(myDataAdapter)
            myDataAdapter.InsertCommand = builder.GetInsertCommand()
            myDataAdapter.UpdateCommand = builder.GetUpdateCommand()
            myDataAdapter.Update(dtCheck)

            builder.Dispose()
            myDataAdapter.Dispose()
            dtCheck.Dispose()
            bolRueckgabe = True

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

        Return bolRueckgabe

    End Function

    ''' <summary>
    ''' Copies the project's Pruefbuch table and keeps only rows whose LG/ULG/Pos/FPos key matches
    ''' at least one export row, using the same padding and filter as DatenschreibenProjektDaten. A
    ''' temporary "gefunden" column marks the hits and is removed afterwards. The result becomes
    ''' dtDatenProjekt. It needs dtDatenPruefbuch and dtDatenExport set, which Datenschreiben checks
    ''' before the detail write.
    ''' </summary>
    Private Function MakePruefbuchDaten() As Boolean
        '
        Dim drRow As DataRow
        Dim drFound() As DataRow
        Dim dtTMP As DataTable
        Dim bolRueckgabe As Boolean = False
        '
        dtTMP = aktProjektDetail.dtDatenPruefbuch.Copy
        dtTMP.Columns.Add("gefunden", System.Type.GetType("System.Boolean"))
        '
        Dim strLG As String
        Dim strULG As String
        Dim strPos As String
        Dim strFPos As String
        Dim strWhere As String
        '
        For Each drRow In dtTMP.Rows
            drRow.Item("gefunden") = False
        Next
        dtTMP.AcceptChanges()
        '
        For Each drRow In dtTMP.Rows
            strLG = ""
            strULG = ""
            strPos = ""
            strFPos = ""
            strWhere = ""
            If Not IsDBNull(drRow.Item("LG")) Then strLG = drRow.Item("LG").ToString
            If Not IsDBNull(drRow.Item("ULG")) Then strULG = drRow.Item("ULG").ToString
            If Not IsDBNull(drRow.Item("Pos")) Then strPos = drRow.Item("Pos").ToString
            If Not IsDBNull(drRow.Item("FPos")) Then strFPos = drRow.Item("FPos").ToString
            '
            If strLG.Length > 0 Then
                ' wandle die Zahl in einen 2-stelligen String
                strLG = "00" & strLG
                strLG = strLG.Substring(strLG.Length - 2, 2)

                strWhere = strWhere & "LG='" & strLG & "' AND "
            Else
                strWhere = strWhere & "(LG='' OR LG is NULL) AND "
            End If
            If strULG.Length > 0 Then
                ' wandle die Zahl in einen 2-stelligen String
                strULG = "00" & strULG
                strULG = strULG.Substring(strULG.Length - 2, 2)

                strWhere = strWhere & "ULG='" & strULG & "' AND "
            Else
                strWhere = strWhere & "(ULG='' OR ULG is NULL) AND "
            End If
            If strPos.Length > 0 Then
                ' wandle die Zahl in einen 2-stelligen String
                strPos = "00" & strPos
                strPos = strPos.Substring(strPos.Length - 2, 2)

                strWhere = strWhere & "Pos='" & strPos & "' AND "
            Else
                strWhere = strWhere & "(Pos='' OR Pos is NULL) AND "
            End If
            If strFPos.Length > 0 Then
                strWhere = strWhere & "FPos='" & strFPos & "' AND "
            Else
                strWhere = strWhere & "(FPos='' OR FPos is NULL) AND "
            End If
            '
            If strWhere.Length > 5 Then
                strWhere = strWhere.Substring(0, strWhere.Length - 5)
                ' One matching export row is enough to keep the Pruefbuch row; the number of
                ' matches doesn't matter here.
                drFound = aktProjektDetail.dtDatenExport.Select(strWhere, "")
                If drFound.Length > 0 Then
                    drRow.Item("gefunden") = True
                End If
            End If
        Next
        ' AcceptChanges turns every row Unchanged, so the Delete calls below only mark rows while
        ' the loop still walks the collection.
        dtTMP.AcceptChanges()
        '
        ' nicht gefundene Positionen entfernen
        For Each drRow In dtTMP.Rows
            If drRow.Item("gefunden") = False Then
                drRow.Delete()
            End If
        Next
        ' This AcceptChanges drops the rows marked by Delete; the helper column is removed only
        ' after that.
        dtTMP.AcceptChanges()
        dtTMP.Columns.Remove("gefunden")
        dtTMP.AcceptChanges()
        '
        aktProjektDetail.dtDatenProjekt = dtTMP
        bolRueckgabe = True
        Return bolRueckgabe
    End Function
   
End Class
