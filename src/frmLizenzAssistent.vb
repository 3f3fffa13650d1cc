' Guides the user through entering, activating and deactivating a single-seat license, and reports
' the outcome through the Status, Name, Ort, Lizenzkey and Lizenzart of the shared aktLizenzPur
' object. On first activation the form shows one of two tabs. If bolLizenzEdit is set and the
' stored license is valid, it shows the activation tab, preloaded and in deactivation mode;
' otherwise it shows the key-entry tab. The key-entry tab checks a 29-character key locally, looks
' it up through the web service and moves to the activation tab, where activation builds a
' registration key, gets the unlock key from the service, validates the combined result and stores
' it. When the service cannot be reached, a manual path lets the user generate a registration key,
' pass it on by dialog or clipboard and type in the returned unlock key. The key text boxes keep
' the raw key in Tag while Text shows the display form, and the activation and deactivation calls
' read Tag.
Option Explicit On

Imports QuadeRex.modGlobals

Public Class frmLizenzAssistent
    Public bolStart As Boolean
    ''' <summary>
    ''' Result object read by the caller; FormClosing reads its Status, so it must be assigned
    ''' before the form can close. Status ends as 'Close', 'Erfolg', 'Deaktiviert' or 'KeinQuadeRex'
    ''' depending on the path taken.
    ''' </summary>
    Public aktLizenzPur As clsLizenzPur
    ''' <summary>
    ''' When True, the first activation reads the stored license and, if it is valid, opens straight
    ''' on the activation tab in deactivation mode; when False, the key-entry tab is shown.
    ''' </summary>
    Public bolLizenzEdit As Boolean = False
    Private bolAufbau As Boolean
    ''' <summary>
    ''' Makes the Activated setup run only once, because Activated fires again each time the form
    ''' regains focus (for example after the proxy or manual-info dialogs close), and rerunning it
    ''' would reset the tabs and button visibility.
    ''' </summary>
    Private bolFirstTime As Boolean = True
    Private bolManuelleAktivierung As Boolean = False
    ''' <summary>
    ''' Selects what butTab2Aktivieren does; it is set to True only when the form opened on a valid
    ''' stored license.
    ''' </summary>
    Private bolDeAktivierung As Boolean = False

    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        Me.Icon = My.Resources.FSVPBIcon
    End Sub

    ''' <summary>
    ''' Sets up the tabs on the first activation rather than in Load, so the Focus calls act on a
    ''' form that is already visible.
    ''' </summary>
    Private Sub frmLizenzAssistent_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If bolFirstTime Then
            bolFirstTime = False
            If Not bolLizenzEdit Then
                tabGesamt.Tabs("Lizenzkey").Visible = True
                tabGesamt.Tabs("Lizenzkey").Enabled = True
                tabGesamt.Tabs("Aktivierung").Visible = False
                tabGesamt.Tabs("Aktivierung").Enabled = False
                butTab2Abbruch.Visible = False

                txtTab1Lizenzkey.Focus()

            Else
                ' The branch below relies on bolSYSAppLizenzGueltig and the strSYSApp values being
                ' current after this call.
                LizenzDatenlesen()
                If bolSYSAppLizenzGueltig Then
                    tabGesamt.Tabs("Lizenzkey").Visible = False
                    tabGesamt.Tabs("Lizenzkey").Enabled = False
                    tabGesamt.Tabs("Aktivierung").Visible = True
                    tabGesamt.Tabs("Aktivierung").Enabled = True
                    butTab2Abbruch.Visible = True


                    txtTab2Name.Focus()
                    Datenlesen()
                    txtTab2Name.Text = strSYSAppKunde
                    txtTab2Ort.Text = strSYSAppOrt
                    ' Tag holds the raw key that deactivation sends, while Text holds only the
                    ' display form from MakeLizenzAnzeigeMask.
                    txtTab2Lizenzkey.Tag = strSYSAppLizenzkey
                    txtTab2Lizenzkey.Text = MakeLizenzAnzeigeMask(strSYSAppLizenzkey)
                    txtTab2Registrierung.Tag = strSYSAppRegistrierkey
                    txtTab2Registrierung.Text = MakeLizenzAnzeigeMask(strSYSAppRegistrierkey)
                    txtTab2Freischaltung.Tag = strSYSAppFreischaltkey
                    txtTab2Freischaltung.Text = MakeLizenzAnzeigeMask(strSYSAppFreischaltkey)
                    ' From here on the Aktivieren button deactivates instead, and its caption and
                    ' image are switched to match.
                    bolDeAktivierung = True
                    butTab2Aktivieren.Text = "Deaktivieren"
                    butTab2Aktivieren.Appearance.Image = My.Resources.picProtectErrInternet32
                Else
                    tabGesamt.Tabs("Lizenzkey").Visible = True
                    tabGesamt.Tabs("Lizenzkey").Enabled = True
                    tabGesamt.Tabs("Aktivierung").Visible = False
                    tabGesamt.Tabs("Aktivierung").Enabled = False
                    butTab2Abbruch.Visible = False

                    txtTab1Lizenzkey.Focus()

                    ' Clears the shared license globals so no partial data from the invalid stored
                    ' license remains in them.
                    strSYSAppKunde = ""
                    strSYSAppOrt = ""
                    strSYSAppLizenzkey = ""
                    strSYSAppRegistrierkey = ""
                    strSYSAppFreischaltkey = ""
                    intSYSAppLizenznummer = 0
                    intSYSAppLizenzart = 0
                    intSYSAppIDINTApplication = 0
                    strSYSAppIDAppLizenzen = ""
                End If
            End If
            ' The manual-activation controls start hidden on both branches. They are revealed only
            ' when a service call fails or the user chooses manual activation.
            butTab1ManuelleAktivierung.Visible = False
            butTab2AktivierungErstellen.Visible = False
            butTab2ManuelleAktivierung.Visible = False
            butAppClipboardLizenz.Visible = False
        End If
    End Sub

    Private Sub frmLizenzAssistent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows this machine's ID from the start; the manual path may later replace it with the ID
        ' decoded from the registration key.
        txtTab2IDMachine.Text = GetMachineID()
    End Sub

    Private Sub frmLizenzAssistent_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'wurde das Fenster geschlossen, den Status auf Close stellen
        If aktLizenzPur.Status = "" Then
            aktLizenzPur.Status = "Close"
        End If

    End Sub

    Private Sub Datenlesen()

    End Sub

    Private Sub butTab1Proxy_Click(sender As Object, e As System.EventArgs) Handles butTab1Proxy.Click
        ' Opens the proxy settings as a borderless modal dialog, then calls ProxyDatenlesen to
        ' reload the proxy data after it closes.
        Dim frmOPTKonfiguration As New frmOPTKonfiguration
        frmOPTKonfiguration.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        frmOPTKonfiguration.MaximizeBox = False
        frmOPTKonfiguration.MinimizeBox = False
        frmOPTKonfiguration.ShowInTaskbar = False
        frmOPTKonfiguration.ControlBox = False
        frmOPTKonfiguration.StartPosition = FormStartPosition.CenterParent
        frmOPTKonfiguration.ShowDialog(Me)
        ProxyDatenlesen()
    End Sub

    Private Sub butTab1Abbruch_Click(sender As Object, e As System.EventArgs) Handles butTab1Abbruch.Click
        ' Cancelling on the key tab sets 'Close' explicitly, which overwrites a 'KeinQuadeRex'
        ' left by a failed lookup.
        aktLizenzPur.Status = "Close"
        Me.Close()
    End Sub

    Private Sub butTab1Weiter_Click(sender As Object, e As System.EventArgs) Handles butTab1Weiter.Click
        ' Does nothing while the key box has no value.
        If IsNothing(txtTab1Lizenzkey.Value) Then
            Exit Sub
        End If
        '****************************************
        'Lizenzkey prüfen -> bei Update
        Dim intLength As Integer
        Dim strLizenzkey As String = ""
        strLizenzkey = txtTab1Lizenzkey.Text()
        intLength = strLizenzkey.Length
        ' Only a 29-character entry is checked; any other length, for example 28, goes to the
        ' invalid-key message in the Else branch without being decrypted.
        If intLength = 29 Then
            Dim strAppLizenzkeyDecrypt As String = "", strDecryptLizenzkey As String = ""
            ' The key must pass CheckAppKey after decryption, and its decrypted form must contain
            ' no space; either failure gives the same invalid-key message.
            strDecryptLizenzkey = GetKeyDecrypted(strLizenzkey)
            Dim bolEingabefehler = False
            If Not CheckAppKey(strDecryptLizenzkey) Then bolEingabefehler = True
            If InStr(strDecryptLizenzkey, " ") > 0 Then bolEingabefehler = True
            If bolEingabefehler Then
                MsgBox("Der eingetragene Lizenzkey ist ungültig!", MsgBoxStyle.Information)
            Else
                'Lizenzdetails laden -> für Anzeige Online???
                Dim AppLizenzkeyDetail As AppLizenzkeyDetail = GetAppLizenzkeyDetail(strDecryptLizenzkey)
                'daten aus der Lizenzdatei über Web-Funktion überprüfen
                Dim QuadeRex As QuadeRex
                Dim LizenzWebDetail As LizenzWebDetail

                Me.Cursor = Cursors.WaitCursor
                Try
                    QuadeRex = New QuadeRex
                    ' The service receives the entered key passed through strEncrypt, not the
                    ' decrypted form.
                    LizenzWebDetail = QuadeRex.ShowLicense(strEncrypt(strLizenzkey))
                    QuadeRex.Dispose()
                    Me.Cursor = Cursors.Default
                Catch ex As Exception
                    MsgBox("Die Verbindung mit dem RENBEDOR-Service konnte nicht hergestellt werden." & vbCrLf & vbCrLf &
                           "Falls Sie einen Proxy-Server verwenden, überprüfen Sie bitte die Daten unter Proxy Einstellungen oder führen sie die Aktivierung manuell durch.", MsgBoxStyle.Critical)
                    ' A failed connection marks the result as 'KeinQuadeRex' and reveals the
                    ' manual activation button, so the user can continue offline from the same key
                    ' tab.
                    aktLizenzPur.Status = "KeinQuadeRex"
                    butTab1ManuelleAktivierung.Visible = True
                    Me.Cursor = Cursors.Default
                    QuadeRex.Dispose()
                    Exit Sub
                Finally
                End Try
                Try
                    ' A non-empty strMeldung from the service is shown as it is and leaves the
                    ' user on the key tab without filling any fields.
                    If LizenzWebDetail.strMeldung <> "" Then
                        'Fehlermeldung aus dem Web verwenden
                        MsgBox(LizenzWebDetail.strMeldung, MsgBoxStyle.OkOnly, Me.Text)
                        Exit Sub
                    End If
                    '-> alle Lizenzspezifischen Daten holen
                    'pro Computer wird noch eine Freischaltung erstellt
                    txtTab2Name.Text = LizenzWebDetail.strKunde
                    txtTab2Ort.Text = LizenzWebDetail.strOrt
                    txtTab2Lizenzkey.Tag = LizenzWebDetail.strLizenzkey
                    txtTab2Lizenzkey.Text = MakeLizenzAnzeigeMask(LizenzWebDetail.strLizenzkey)
                    ' aktLizenzPur receives the looked-up data already at this step; Lizenzart is
                    ' set to 'Einzel' on every path in this form.
                    aktLizenzPur.Name = LizenzWebDetail.strKunde
                    aktLizenzPur.Ort = LizenzWebDetail.strOrt
                    aktLizenzPur.Lizenzkey = LizenzWebDetail.strLizenzkey
                    aktLizenzPur.Lizenzart = "Einzel"

                    ' Reset after a successful lookup, so closing before activation ends as
                    ' "Close" and not with an earlier "KeinQuadeRex".
                    aktLizenzPur.Status = ""

                    ' Layout is suspended while the tabs swap, so the form does not lay out the
                    ' intermediate state with both tabs hidden.
                    Me.SuspendLayout()
                    tabGesamt.Tabs("Lizenzkey").Visible = False
                    tabGesamt.Tabs("Lizenzkey").Enabled = False
                    tabGesamt.Tabs("Aktivierung").Visible = True
                    tabGesamt.Tabs("Aktivierung").Enabled = True
                    Me.Refresh()
                    Me.ResumeLayout()

                    Me.Cursor = Cursors.Default
                Catch ex As Exception
                    MsgBox(ex.ToString, MsgBoxStyle.OkOnly, Me.Text)
                End Try
            End If
        Else
            MsgBox("Der eingetragene Lizenzkey ist ungültig!", MsgBoxStyle.Information)
            Exit Sub
        End If
    End Sub

    Private Sub butTab1ManuelleAktivierung_Click(sender As Object, e As System.EventArgs) Handles butTab1ManuelleAktivierung.Click
        ' Switches to the activation tab with the name, place, key and unlock fields editable. It
        ' hides the online Aktivieren button, so the only way to finish is the manual one.
        bolManuelleAktivierung = True
        Me.SuspendLayout()
        tabGesamt.Tabs("Lizenzkey").Visible = False
        tabGesamt.Tabs("Lizenzkey").Enabled = False
        tabGesamt.Tabs("Aktivierung").Visible = True
        tabGesamt.Tabs("Aktivierung").Enabled = True
        txtTab2Name.ReadOnly = False
        txtTab2Ort.ReadOnly = False
        txtTab2Lizenzkey.ReadOnly = False
        txtTab2Freischaltung.ReadOnly = False
        butTab2AktivierungErstellen.Visible = True
        butTab2ManuelleAktivierung.Visible = True
        butAppClipboardLizenz.Visible = True
        butTab2Aktivieren.Visible = False 'für manuelle Aktivierung

        '****************************************
        'Lizenzkey prüfen -> bei Update
        If txtTab1Lizenzkey.Text <> "" Then
            ' wenn Eingabe eingetragen -> in den Lizenzkey eintragen
            Dim intLength As Integer
            Dim strLizenzkey As String = ""
            strLizenzkey = txtTab1Lizenzkey.Text()
            intLength = strLizenzkey.Length
            ' An entered key is carried over only if it passes the same length, CheckAppKey and
            ' no-space checks as the Weiter step; otherwise it is not copied.
            If intLength = 29 Then
                Dim strAppLizenzkeyDecrypt As String = "", strDecryptLizenzkey As String = ""
                strDecryptLizenzkey = GetKeyDecrypted(strLizenzkey)
                Dim bolEingabefehler = False
                If Not CheckAppKey(strDecryptLizenzkey) Then bolEingabefehler = True
                If InStr(strDecryptLizenzkey, " ") > 0 Then bolEingabefehler = True
                If Not bolEingabefehler Then
                    ' Text and Tag both get the raw entry here rather than the display form,
                    ' because the field is now editable and its TextChanged handler treats Text as
                    ' the raw key.
                    txtTab2Lizenzkey.Text = txtTab1Lizenzkey.Text()
                    txtTab2Lizenzkey.Tag = txtTab1Lizenzkey.Text()
                End If
            End If
        End If

        Me.Refresh()
        Me.ResumeLayout()

        txtTab2Name.Focus()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub butTab2Abbruch_Click(sender As Object, e As System.EventArgs) Handles butTab2Abbruch.Click
        aktLizenzPur.Status = ""
        Me.Close()
    End Sub

    Private Sub butTab2Aktivieren_Click(sender As Object, e As System.EventArgs) Handles butTab2Aktivieren.Click
        If bolDeAktivierung Then
            MakeDeAktivieren()
        Else
            MakeAktivieren()
        End If
    End Sub

    ''' <summary>
    ''' Online activation builds a registration key from the name, the place and the raw license
    ''' key, then sends it with those values to the service, which returns a registration key and an
    ''' unlock key. GetAppLizenzGesamtDetail combines all five values. The license is stored with
    ''' LizenzDatenschreiben, and the dialog closes with status 'Erfolg', only when no message is
    ''' reported and bolGueltig is set.
    ''' </summary>
    Private Sub MakeAktivieren()
        Dim KeyDetail As MakeKeyDetail
        KeyDetail = MakeAppRegistrierkey(txtTab2Name.Text, txtTab2Ort.Text, txtTab2Lizenzkey.Tag)
        Me.Cursor = Cursors.WaitCursor
        Dim QuadeRex As QuadeRex
        Dim AppLizenzWebDetail As AppLizenzWebDetail
        Dim AppLizenzDetail As AppLizenzDetail
        QuadeRex = New QuadeRex
        Try
            AppLizenzWebDetail = QuadeRex.AktivateAppLicense(txtTab2Name.Text, txtTab2Ort.Text, txtTab2Lizenzkey.Tag, KeyDetail.strKey)
            Me.Cursor = Cursors.Default
            QuadeRex.Dispose()
        Catch ex As Exception
            MsgBox("Die Verbindung mit dem RENBEDOR-Service konnte nicht hergestellt werden." & vbCrLf & vbCrLf &
                   "Falls Sie einen Proxy-Server verwenden, überprüfen Sie bitte die Daten unter Proxy Einstellungen.", MsgBoxStyle.Critical)
            ' On a connection failure the manual activation controls are revealed, so the user can
            ' switch to the offline path without leaving the tab.
            butTab2AktivierungErstellen.Visible = True
            butTab2ManuelleAktivierung.Visible = True
            butAppClipboardLizenz.Visible = True
            Me.Cursor = Cursors.Default
            QuadeRex.Dispose()
            Exit Sub
        Finally
        End Try
        If AppLizenzWebDetail.strMeldung <> "" Then
            MsgBox(AppLizenzWebDetail.strMeldung, MsgBoxStyle.OkOnly, Me.Text)
            Exit Sub
        End If
        'erweiterten Key erstellen 
        AppLizenzDetail = GetAppLizenzGesamtDetail(txtTab2Name.Text, txtTab2Ort.Text, txtTab2Lizenzkey.Tag(), AppLizenzWebDetail.strAppRegistrierkey, AppLizenzWebDetail.strAppFreischaltkey)

        ' If LizenzDatenschreiben returns False, nothing is shown here and the form stays open
        ' with the status unchanged.
        If AppLizenzDetail.strMeldung <> "" Then
            MsgBox(AppLizenzDetail.strMeldung, MsgBoxStyle.Critical)
        Else
            If AppLizenzDetail.bolGueltig Then
                'Datenbank schreiben
                If LizenzDatenschreiben(txtTab2Name.Text, txtTab2Ort.Text, AppLizenzDetail) Then
                    MsgBox("Die Lizenz wurde erfolgreich aktiviert!", MsgBoxStyle.Information, "RENBEDOR Prüfbuch")
                    'datei speichern
                    aktLizenzPur.Name = txtTab2Name.Text
                    aktLizenzPur.Ort = txtTab2Ort.Text
                    aktLizenzPur.Lizenzkey = AppLizenzDetail.AppLizenzkey
                    aktLizenzPur.Lizenzart = "Einzel"
                    aktLizenzPur.Status = "Erfolg"
                    ' Rereads the stored license after saving and before the dialog closes.
                    LizenzDatenlesen()
                    'pruefmeldung
                    Me.Close()
                End If
            Else
                MsgBox(AppLizenzDetail.strMeldung, MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends the raw license, registration and unlock keys held in the Tag properties to the
    ''' service. Only a True reply clears the fields, deletes the stored license with LizenzLoeschen
    ''' and reports 'Deaktiviert' to the caller.
    ''' </summary>
    Private Sub MakeDeAktivieren()
        Me.Cursor = Cursors.WaitCursor
        Dim QuadeRex As QuadeRex
        Dim bolLizenzGueltig As Boolean = False
        QuadeRex = New QuadeRex
        Try
            bolLizenzGueltig = QuadeRex.DeAktivateAppLicense(txtTab2Name.Text, txtTab2Ort.Text, txtTab2Lizenzkey.Tag, txtTab2Registrierung.Tag, txtTab2Freischaltung.Tag)
            Me.Cursor = Cursors.Default
            QuadeRex.Dispose()
        Catch ex As Exception
            MsgBox("Die Verbindung mit dem RENBEDOR-Service konnte nicht hergestellt werden." & vbCrLf & vbCrLf &
                   "Falls Sie einen Proxy-Server verwenden, überprüfen Sie bitte die Daten unter Proxy Einstellungen.", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            QuadeRex.Dispose()
            Exit Sub
        Finally

        End Try
        If bolLizenzGueltig Then
            '24.05.2016
            Dim strMessage As String = ""
            ' The fields are cleared as soon as the service confirms, before the stored license is
            ' deleted.
            txtTab2Name.Text = ""
            txtTab2Ort.Text = ""
            txtTab2Lizenzkey.Text = ""
            txtTab2Lizenzkey.Tag = ""
            txtTab2Registrierung.Text = ""
            txtTab2Registrierung.Tag = ""
            txtTab2Freischaltung.Text = ""
            txtTab2Freischaltung.Tag = ""

            If LizenzLoeschen() Then
                MsgBox("Die Lizenz wurde deaktiviert!", MsgBoxStyle.Information, "RENBEDOR Prüfbuch")
                aktLizenzPur.Name = ""
                aktLizenzPur.Ort = ""
                aktLizenzPur.Lizenzkey = ""
                aktLizenzPur.Lizenzart = "Einzel"
                aktLizenzPur.Status = "Deaktiviert"
                LizenzDatenlesen()
                Me.Cursor = Cursors.Default
                Me.Close()
            End If
        Else
            MsgBox("Die Lizenz konnte nicht deaktiviert werden!", MsgBoxStyle.Critical, "RENBEDOR Prüfbuch")
        End If
        ' Runs after both outcomes, so the wait cursor is reset after a refused deactivation or a
        ' failed deletion.
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' First step of the manual path, which works only while no registration key exists yet, so
    ''' repeated clicks keep the first key. It builds the registration key offline, stores it raw in
    ''' Tag and masked in Text, and decodes it with GetKeyDecrypted2 to put intHDNrGesamt into the
    ''' machine ID box. It then shows the collected data in frmInfoManuell for passing on.
    ''' </summary>
    Private Sub butTab2AktivierungErstellen_Click(sender As Object, e As System.EventArgs) Handles butTab2AktivierungErstellen.Click
        If txtTab2Registrierung.Text <> "" Then Exit Sub

        Dim KeyDetail As MakeKeyDetail
        KeyDetail = MakeAppRegistrierkey(txtTab2Name.Text, txtTab2Ort.Text, txtTab2Lizenzkey.Tag)
        ' On a build error the registration, unlock and machine ID fields are all emptied, so this
        ' step can be run again.
        If KeyDetail.strMeldung <> "" Then
            MsgBox(KeyDetail.strMeldung, MsgBoxStyle.OkOnly)
            txtTab2Registrierung.Text = ""
            txtTab2Registrierung.Tag = ""
            txtTab2Freischaltung.Text = ""
            txtTab2Freischaltung.Tag = ""
            txtTab2IDMachine.Text = ""
        Else
            txtTab2Registrierung.Tag = (KeyDetail.strKey)
            txtTab2Registrierung.Text = (MakeLizenzAnzeigeMask(KeyDetail.strKey))
            Dim strKey As String = GetKeyDecrypted2(txtTab2Registrierung.Tag)
            Dim AppRegistrierkey As AppRegistrierkeyDetail = GetAppRegistrierkeyDetail(strKey)
            ' The machine ID shown is the one decoded from the new key, so the listed Rechner ID
            ' matches the key that is passed on.
            txtTab2IDMachine.Text = AppRegistrierkey.intHDNrGesamt

            '21.05.2016
            Dim strAktivierungsdaten As String = "Registrierungsdaten Einzelbezug" & vbCrLf
            strAktivierungsdaten &= "Kundenname: " & txtTab2Name.Text & vbCrLf
            strAktivierungsdaten &= "Ort: " & txtTab2Ort.Text & vbCrLf
            strAktivierungsdaten &= "Lizenzschlüssel: " & txtTab2Lizenzkey.Tag & vbCrLf
            strAktivierungsdaten &= "Aktivierungsschlüssel: " & txtTab2Registrierung.Tag & vbCrLf
            strAktivierungsdaten &= "Rechner ID: " & txtTab2IDMachine.Text & vbCrLf

            Dim frmInfoManuell As New frmInfoManuell
            frmInfoManuell.strAktivierungsdaten = strAktivierungsdaten
            frmInfoManuell.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
            frmInfoManuell.MaximizeBox = False
            frmInfoManuell.MinimizeBox = False
            frmInfoManuell.ShowInTaskbar = False
            frmInfoManuell.ControlBox = False
            frmInfoManuell.StartPosition = FormStartPosition.CenterParent
            frmInfoManuell.ShowDialog(Me)

        End If
    End Sub

    ''' <summary>
    ''' Copies the same data block as the info dialog, headed just 'Registrierungsdaten', to the
    ''' clipboard; it needs the registration key from the first manual step.
    ''' </summary>
    Private Sub butAppClipboardLizenz_Click(sender As Object, e As System.EventArgs) Handles butAppClipboardLizenz.Click
        If txtTab2Registrierung.Text = "" Then
            MsgBox("Bitte erstellen Sie zuerst die Aktivierung!", MsgBoxStyle.Information)
            Exit Sub
        Else
            'basis für alle Übergabearten
            Dim strAktivierungsdaten As String = "Registrierungsdaten" & vbCrLf
            strAktivierungsdaten &= "Kundenname: " & txtTab2Name.Text & vbCrLf
            strAktivierungsdaten &= "Ort: " & txtTab2Ort.Text & vbCrLf
            strAktivierungsdaten &= "Lizenzschlüssel: " & txtTab2Lizenzkey.Tag & vbCrLf
            strAktivierungsdaten &= "Aktivierungsschlüssel: " & txtTab2Registrierung.Tag & vbCrLf
            strAktivierungsdaten &= "Rechner ID: " & txtTab2IDMachine.Text & vbCrLf

            'szenario Clipboard
            Clipboard.SetDataObject(strAktivierungsdaten)
        End If
    End Sub

    ''' <summary>
    ''' Final step of the manual path. All five fields must be non-empty, and every empty one is
    ''' listed in a single message. The raw license key from Tag then goes through the same decrypt,
    ''' CheckAppKey and no-space checks as on the key tab. After that, GetAppLizenzGesamtDetail
    ''' checks it together with the registration and unlock keys from their Tags.
    ''' </summary>
    Private Sub butTab2ManuelleAktivierung_Click(sender As Object, e As System.EventArgs) Handles butTab2ManuelleAktivierung.Click
        Dim bolError As Boolean = False
        Dim strError As String = ""

        If txtTab2Name.Text = "" Then
            strError &= "Kundenname" & vbCrLf
            bolError = True
        End If
        If txtTab2Ort.Text = "" Then
            strError &= "Ort" & vbCrLf
            bolError = True
        End If
        If txtTab2Lizenzkey.Text = "" Then
            strError &= "Lizenzkey" & vbCrLf
            bolError = True
        End If
        If txtTab2Registrierung.Text = "" Then
            strError &= "Aktivierung" & vbCrLf
            bolError = True
        End If
        If txtTab2Freischaltung.Text = "" Then
            strError &= "Freischaltung" & vbCrLf
            bolError = True
        End If

        If bolError Then
            MsgBox("Folgende Felder müssen ausgefüllt werden:" & vbCrLf & vbCrLf & strError, MsgBoxStyle.Critical)
        Else
            Dim strDecryptLizenzkey As String = ""
            'wie manuelle Aktivierung vom Lizenzkey
            strDecryptLizenzkey = GetKeyDecrypted(txtTab2Lizenzkey.Tag)
            Dim bolEingabefehler = False
            If Not CheckAppKey(strDecryptLizenzkey) Then bolEingabefehler = True
            If InStr(strDecryptLizenzkey, " ") > 0 Then bolEingabefehler = True
            If bolEingabefehler Then
                MsgBox("Ungültiger Lizenzschlüssel!" & vbCrLf & vbCrLf &
                       "Die eingegebenen Daten müssen mit den Registrierungsdaten übereinstimmen!", MsgBoxStyle.Critical)
                Exit Sub
            Else
                Dim AppLizenzkeyDetail As AppLizenzkeyDetail = GetAppLizenzkeyDetail(strDecryptLizenzkey)
                Dim AppLizenzDetail As AppLizenzDetail
                'erweiterten Key erstellen 
                AppLizenzDetail = GetAppLizenzGesamtDetail(txtTab2Name.Text, txtTab2Ort.Text, txtTab2Lizenzkey.Tag, txtTab2Registrierung.Tag, txtTab2Freischaltung.Tag)
                If AppLizenzDetail.strMeldung <> "" Then
                    MsgBox(AppLizenzDetail.strMeldung & vbCrLf & vbCrLf &
                       "Die eingegebenen Daten müssen mit den Registrierungsdaten übereinstimmen!", MsgBoxStyle.Critical)
                    Exit Sub
                Else
                    ' On success the license is stored and the result is set to 'Erfolg' as in
                    ' online activation; if LizenzDatenschreiben returns False, the form simply
                    ' stays open.
                    If AppLizenzDetail.bolGueltig Then
                        'Datenbank schreiben
                        If LizenzDatenschreiben(txtTab2Name.Text, txtTab2Ort.Text, AppLizenzDetail) Then
                            MsgBox("Die Lizenz wurde erfolgreich aktiviert!", MsgBoxStyle.Information, "RENBEDOR Prüfbuch")
                            'datei speichern
                            aktLizenzPur.Name = txtTab2Name.Text
                            aktLizenzPur.Ort = txtTab2Ort.Text
                            aktLizenzPur.Lizenzkey = AppLizenzDetail.AppLizenzkey
                            aktLizenzPur.Lizenzart = "Einzel"
                            aktLizenzPur.Status = "Erfolg"
                            'pruefmeldung
                            Me.Close()
                        End If
                    Else
                        MsgBox(AppLizenzDetail.strMeldung, MsgBoxStyle.Critical)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub txtTab2Lizenzkey_TextChanged(sender As Object, e As System.EventArgs) Handles txtTab2Lizenzkey.TextChanged
        ' While the field is editable, typed text becomes the raw key in Tag. Text containing '*'
        ' is left out of Tag, so Tag keeps its earlier value.
        If Not txtTab2Lizenzkey.ReadOnly Then
            If InStr(txtTab2Lizenzkey.Text, "*") = 0 Then
                txtTab2Lizenzkey.Tag = txtTab2Lizenzkey.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rule to the unlock key typed in by hand, so the manual check reads the
    ''' typed key from Tag.
    ''' </summary>
    Private Sub txtTab2Freischaltung_TextChanged(sender As Object, e As System.EventArgs) Handles txtTab2Freischaltung.TextChanged
        If Not txtTab2Freischaltung.ReadOnly Then
            If InStr(txtTab2Freischaltung.Text, "*") = 0 Then
                txtTab2Freischaltung.Tag = txtTab2Freischaltung.Text
            End If
        End If
    End Sub

End Class
