Option Strict Off
Option Explicit On

''' <summary>
''' Lizenzschlüssel (29 Zeichen, 5 Blöcke zu 5), Aktivierungsschlüssel (Registrierkey, 35 Zeichen,
''' 6 Blöcke zu 5, aus Kundenname, Ort, Lizenzkey und Rechner-ID) und Freischaltschlüssel (35
''' Zeichen, vom Hersteller zum Aktivierungsschlüssel vergeben), dazu das Speichern der Lizenz
''' im Abschnitt PruefLic der Settings.xml.
''' Die Entschlüsselung der Lizenzschlüssel und die Prüfung der Freischaltung liegen beim Hersteller
''' und stehen hier nicht zur Verfügung: geprüft wird die Form, und eine Lizenz, deren Freischaltung
''' nicht geprüft werden kann, ist nicht gültig.
''' </summary>
Module modLizenz

    Public Structure AppLizenzkeyDetail
        Public strLizenzkey As String
        Public bolGueltig As Boolean
    End Structure

    Public Structure AppRegistrierkeyDetail
        Public intHDNrGesamt As Long
        Public bolGueltig As Boolean
    End Structure

    Public Structure MakeKeyDetail
        Public strKey As String
        Public strMeldung As String
    End Structure

    Public Structure AppLizenzDetail
        Public AppLizenzkey As String
        Public AppRegistrierkey As String
        Public AppFreischaltkey As String
        Public intLizenzart As Long
        Public intApplicationnummer As Long
        Public intHDNrGesamt As Long
        Public bolGueltig As Boolean
        Public strMeldung As String
    End Structure

    ''' <summary>
    ''' Allowed key characters. The hex digits of the checksum built in MakeAppRegistrierkey all
    ''' fall within this set.
    ''' </summary>
    Private Const KEY_ZEICHEN As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"

#Region "Schlüsselform"
    ''' <summary>
    ''' Blöcke zu 5 Zeichen, getrennt durch "-", ohne Trennzeichen zurück. Ein falsches Zeichen oder
    ''' Trennzeichen wird als Leerzeichen zurückgegeben, eine falsche Länge als "".
    ''' </summary>
    Private Function GetKeyBloecke(ByVal strKey As String, ByVal intBloecke As Integer) As String
        If strKey Is Nothing Then Return ""
        strKey = UCase(Trim(strKey))
        ' Each block is 5 characters with one dash between blocks: 5 blocks give 29 characters and
        ' 6 blocks give 35.
        If strKey.Length <> intBloecke * 6 - 1 Then Return ""
        Dim sb As New System.Text.StringBuilder
        For i As Integer = 0 To strKey.Length - 1
            Dim chr As Char = strKey(i)
            ' The 0-based positions 5, 11, 17, … are dash positions, and a correct dash is
            ' dropped. For example, "ABCDE-FGHIJ-KLMNO-PQRST-UVWXY" returns
            ' "ABCDEFGHIJKLMNOPQRSTUVWXY".
            If (i + 1) Mod 6 = 0 Then
                If chr <> "-"c Then sb.Append(" "c)
            ElseIf KEY_ZEICHEN.IndexOf(chr) >= 0 Then
                sb.Append(chr)
            Else
                ' The placeholder space keeps the error visible to CheckAppKey and to the space
                ' checks in the callers.
                sb.Append(" "c)
            End If
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' The length of strInhalt must be a multiple of 5, because Substring throws on a short last
    ''' block. Here it always receives 30 characters.
    ''' </summary>
    Private Function MakeKeyBloecke(ByVal strInhalt As String) As String
        Dim lstBlock As New List(Of String)
        For i As Integer = 0 To strInhalt.Length - 1 Step 5
            lstBlock.Add(strInhalt.Substring(i, 5))
        Next
        Return String.Join("-", lstBlock)
    End Function

    ''' <summary>Lizenzkey (29 Zeichen) in die Prüfform (25 Zeichen)</summary>
    Public Function GetKeyDecrypted(ByVal strKey As String) As String
        Return GetKeyBloecke(strKey, 5)
    End Function

    ''' <summary>Aktivierungs- bzw. Freischaltschlüssel (35 Zeichen) in die Prüfform (30 Zeichen)</summary>
    Public Function GetKeyDecrypted2(ByVal strKey As String) As String
        Return GetKeyBloecke(strKey, 6)
    End Function

    ''' <summary>
    ''' Accepts only the 25-character form from GetKeyDecrypted. Any space left in place of a bad
    ''' character or dash fails the check.
    ''' </summary>
    Public Function CheckAppKey(ByVal strDecryptKey As String) As Boolean
        If strDecryptKey Is Nothing OrElse strDecryptKey.Length <> 25 Then Return False
        For Each chr As Char In strDecryptKey
            If KEY_ZEICHEN.IndexOf(chr) < 0 Then Return False
        Next
        Return True
    End Function

    Public Function GetAppLizenzkeyDetail(ByVal strDecryptKey As String) As AppLizenzkeyDetail
        Dim objDetail As New AppLizenzkeyDetail
        objDetail.strLizenzkey = strDecryptKey
        objDetail.bolGueltig = CheckAppKey(strDecryptKey)
        Return objDetail
    End Function
#End Region

#Region "Aktivierungsschlüssel"
    ''' <summary>
    ''' Aktivierungsschlüssel: Rechner-ID (10 Ziffern) und Prüfsumme über Kundenname, Ort, Lizenzkey
    ''' und Rechner-ID (20 Zeichen), in 6 Blöcken zu 5.
    ''' </summary>
    Public Function MakeAppRegistrierkey(ByVal strName As String, ByVal strOrt As String, ByVal strLizenzkey As String) As MakeKeyDetail
        Dim objDetail As New MakeKeyDetail
        objDetail.strKey = ""
        objDetail.strMeldung = ""
        ' Name and place are mandatory because both go into the checksum.
        If Trim(strName) = "" Or Trim(strOrt) = "" Then
            objDetail.strMeldung = "Bitte tragen Sie Kundenname und Ort ein!"
            Return objDetail
        End If
        Dim strDecryptLizenzkey As String = GetKeyDecrypted(strLizenzkey)
        If Not CheckAppKey(strDecryptLizenzkey) Then
            objDetail.strMeldung = "Der eingetragene Lizenzkey ist ungültig!"
            Return objDetail
        End If

        ' GetMachineID yields an unsigned 32-bit number with at most 10 digits. Padding fixes the
        ' width (for example, "12345" becomes "0000012345"), so GetAppRegistrierkeyDetail can cut
        ' the ID off again at position 10.
        Dim strMachineID As String = GetMachineID().PadLeft(10, "0"c)
        Dim bytHash As Byte()
        Using md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
            ' Name and place are trimmed and uppercased, and the parts are joined with "|", so
            ' letter case and surrounding blanks do not change the key.
            bytHash = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(UCase(Trim(strName)) & "|" & UCase(Trim(strOrt)) & "|" & strDecryptLizenzkey & "|" & strMachineID))
        End Using
        ' The first 10 hash bytes as uppercase hex give 20 characters. With the 10-digit ID that
        ' makes 30 characters, which is 6 blocks and a 35-character key.
        Dim strPruefsumme As String = BitConverter.ToString(bytHash, 0, 10).Replace("-", "")
        objDetail.strKey = MakeKeyBloecke(strMachineID & strPruefsumme)
        Return objDetail
    End Function

    Public Function GetAppRegistrierkeyDetail(ByVal strDecryptKey As String) As AppRegistrierkeyDetail
        Dim objDetail As New AppRegistrierkeyDetail
        ' Reads the machine ID back from the first 10 characters. The 20 checksum characters are
        ' checked in GetAppLizenzGesamtDetail by rebuilding the whole key.
        If strDecryptKey IsNot Nothing AndAlso strDecryptKey.Length = 30 AndAlso strDecryptKey.IndexOf(" "c) < 0 Then
            Dim strMachineID As String = strDecryptKey.Substring(0, 10)
            If strMachineID.All(Function(c) Char.IsDigit(c)) Then
                objDetail.intHDNrGesamt = CLng(strMachineID)
                objDetail.bolGueltig = True
            End If
        End If
        Return objDetail
    End Function
#End Region

#Region "Gesamtprüfung"
    ''' <summary>
    ''' Prüft Kundenname, Ort und die drei Schlüssel zusammen. strMeldung nennt den ersten Fehler;
    ''' gültig ist die Lizenz erst mit geprüfter Freischaltung.
    ''' </summary>
    Public Function GetAppLizenzGesamtDetail(ByVal strName As String, ByVal strOrt As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String) As AppLizenzDetail
        Dim objDetail As New AppLizenzDetail
        ' The & "" turns Nothing into "" before Trim and UCase are applied.
        objDetail.AppLizenzkey = UCase(Trim(strLizenzkey & ""))
        objDetail.AppRegistrierkey = UCase(Trim(strRegistrierkey & ""))
        objDetail.AppFreischaltkey = UCase(Trim(strFreischaltkey & ""))
        objDetail.bolGueltig = False
        objDetail.strMeldung = ""

        If objDetail.AppLizenzkey = "" Then
            objDetail.strMeldung = "Es ist keine Lizenz vorhanden!"
            Return objDetail
        End If
        If Not CheckAppKey(GetKeyDecrypted(objDetail.AppLizenzkey)) Then
            objDetail.strMeldung = "Der Lizenzkey ist ungültig!"
            Return objDetail
        End If

        Dim objRegistrierkey As AppRegistrierkeyDetail = GetAppRegistrierkeyDetail(GetKeyDecrypted2(objDetail.AppRegistrierkey))
        If Not objRegistrierkey.bolGueltig Then
            objDetail.strMeldung = "Der Aktivierungsschlüssel ist ungültig!"
            Return objDetail
        End If
        objDetail.intHDNrGesamt = objRegistrierkey.intHDNrGesamt
        ' The key is rebuilt from the given name, place and licence key plus this computer's ID. A
        ' key made on another computer, or for other customer data, therefore does not match.
        Dim objKey As MakeKeyDetail = MakeAppRegistrierkey(strName, strOrt, objDetail.AppLizenzkey)
        If objKey.strMeldung <> "" Then
            objDetail.strMeldung = objKey.strMeldung
            Return objDetail
        End If
        ' Both sides are uppercase: the stored key was uppercased above, and BitConverter produces
        ' uppercase hex.
        If objKey.strKey <> objDetail.AppRegistrierkey Then
            objDetail.strMeldung = "Der Aktivierungsschlüssel passt nicht zu Kundenname, Ort, Lizenzkey und diesem Rechner!"
            Return objDetail
        End If

        Dim strFreischaltung As String = GetKeyDecrypted2(objDetail.AppFreischaltkey)
        ' Only the form of the unlock key is checked here: 30 characters once the dashes are
        ' removed, and no placeholder space.
        If strFreischaltung.Length <> 30 Or InStr(strFreischaltung, " ") > 0 Then
            objDetail.strMeldung = "Der Freischaltschlüssel ist ungültig!"
            Return objDetail
        End If

        'Die Freischaltung prüft nur der Hersteller; ungeprüft ist die Lizenz nicht gültig.
        objDetail.strMeldung = "Die Freischaltung kann nicht geprüft werden, die Lizenz ist nicht gültig!"
        ' bolGueltig is set to False at the start and no path sets it to True, so every call
        ' returns an invalid licence.
        Return objDetail
    End Function
#End Region

#Region "Lizenz speichern, lesen, löschen"
    ''' <summary>Speichert eine gültige Lizenz in Settings.xml (Abschnitt PruefLic)</summary>
    Public Function LizenzDatenschreiben(ByVal strName As String, ByVal strOrt As String, ByVal objDetail As AppLizenzDetail) As Boolean
        LizenzDatenschreiben = False
        ' Returns False without writing anything when the licence is not marked valid.
        If Not objDetail.bolGueltig Then Exit Function

        Dim objSettings As Settings = SettingsLaden()
        ' A new PruefLic replaces the whole section, while the other sections from the loaded
        ' settings are saved back unchanged.
        objSettings.PruefLic = New PruefLic
        objSettings.PruefLic.Kunde = strName
        objSettings.PruefLic.Ort = strOrt
        objSettings.PruefLic.Lizenzkey = objDetail.AppLizenzkey
        objSettings.PruefLic.Registrierkey = objDetail.AppRegistrierkey
        objSettings.PruefLic.Freischaltkey = objDetail.AppFreischaltkey
        If SettingsSpeichern(objSettings) Then
            LizenzDatenschreiben = True
        Else
            MsgBox("Die Lizenz konnte nicht gespeichert werden!", MsgBoxStyle.Critical, "RENBEDOR Prüfbuch")
        End If
    End Function

    ''' <summary>
    ''' Liest die gespeicherte Lizenz in die strSYSApp-Variablen und dtAppLizenzen und prüft sie;
    ''' bolSYSAppLizenzGueltig wird nur für eine geprüfte Lizenz dieses Rechners True.
    ''' </summary>
    Public Sub LizenzDatenlesen()
        ' A missing section is treated like an empty licence.
        Dim objLic As PruefLic = SettingsLaden().PruefLic
        If objLic Is Nothing Then objLic = New PruefLic

        strSYSAppKunde = objLic.Kunde & ""
        strSYSAppOrt = objLic.Ort & ""
        strSYSAppLizenzkey = objLic.Lizenzkey & ""
        strSYSAppRegistrierkey = objLic.Registrierkey & ""
        strSYSAppFreischaltkey = objLic.Freischaltkey & ""
        ' The derived values are reset first, so a failed check leaves no values behind from an
        ' earlier call.
        intSYSAppLizenzart = 0
        intSYSAppIDINTApplication = 0
        intSYSAppLizenznummer = 0
        strSYSAppIDAppLizenzen = ""
        bolSYSAppLizenzGueltig = False

        ' The table is rebuilt on every call. It holds one row when a licence key is stored and no
        ' rows otherwise.
        dtAppLizenzen = New DataTable("AppLizenzen")
        dtAppLizenzen.Columns.Add("Kunde", GetType(String))
        dtAppLizenzen.Columns.Add("Ort", GetType(String))
        dtAppLizenzen.Columns.Add("Lizenzkey", GetType(String))
        dtAppLizenzen.Columns.Add("Registrierkey", GetType(String))
        dtAppLizenzen.Columns.Add("Freischaltkey", GetType(String))
        If strSYSAppLizenzkey = "" Then Exit Sub
        dtAppLizenzen.Rows.Add(strSYSAppKunde, strSYSAppOrt, strSYSAppLizenzkey, strSYSAppRegistrierkey, strSYSAppFreischaltkey)

        Dim objDetail As AppLizenzDetail = GetAppLizenzGesamtDetail(strSYSAppKunde, strSYSAppOrt, strSYSAppLizenzkey, strSYSAppRegistrierkey, strSYSAppFreischaltkey)
        ' Passing the overall check is not enough: the machine ID read from the activation key
        ' must also equal this computer's ID.
        If objDetail.strMeldung = "" And objDetail.bolGueltig Then
            ' GetMachineID returns digits only, so CLng can convert it. Both sides hold the same
            ' unsigned 32-bit value.
            If objDetail.intHDNrGesamt = CLng(GetMachineID()) Then
                intSYSAppLizenzart = objDetail.intLizenzart
                intSYSAppIDINTApplication = objDetail.intApplicationnummer
                bolSYSAppLizenzGueltig = True
            End If
        End If
    End Sub

    ''' <summary>Entfernt die gespeicherte Lizenz (nach der Deaktivierung beim Hersteller)</summary>
    Public Function LizenzLoeschen() As Boolean
        Dim objSettings As Settings = SettingsLaden()
        ' An empty PruefLic with its "" defaults replaces the stored licence and keeps the other
        ' sections.
        objSettings.PruefLic = New PruefLic
        LizenzLoeschen = SettingsSpeichern(objSettings)
        If Not LizenzLoeschen Then MsgBox("Die Lizenz konnte nicht gelöscht werden!", MsgBoxStyle.Critical, "RENBEDOR Prüfbuch")
    End Function
#End Region

End Module
