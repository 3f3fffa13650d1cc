Option Strict Off
Option Explicit On
Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Angaben zum Rechner: Rechner-ID (an sie wird die Lizenz gebunden, numerisch, siehe
''' modUpdateWebStart), Server-Betriebssystem (Lizenzverstoß bei Einzellizenz) und die
''' Client-Informationen, die mit UpdateStart an den Service gehen.
''' </summary>
Module modMachine

    ''' <summary>Rechner-ID als Zahl (Text), bei jedem Aufruf auf demselben Rechner gleich</summary>
    Public Function GetMachineID() As String
        ' Source text for the ID, tried in this order: the registry MachineGuid, then the two
        ' machine-id files, then the computer name.
        Dim strQuelle As String = ""
        Try
            Using rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Cryptography")
                ' On systems without this key or value, strQuelle stays "" and the file sources
                ' are tried next.
                If rkey IsNot Nothing Then strQuelle = rkey.GetValue("MachineGuid", "")
            End Using
        Catch ex As Exception
        End Try
        'ohne Windows-Registry: Kennung des Systems
        For Each strDatei As String In New String() {"/etc/machine-id", "/var/lib/dbus/machine-id"}
            ' The loop stops at the first source that produced text, including text from the
            ' registry.
            If strQuelle <> "" Then Exit For
            Try
                If File.Exists(strDatei) Then strQuelle = File.ReadAllText(strDatei).Trim
            Catch ex As Exception
            End Try
        Next
        ' This is the last resort. The ID then changes if the computer is renamed.
        If strQuelle = "" Then strQuelle = Environment.MachineName

        Dim bytHash As Byte()
        Using md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
            ' Uppercasing first makes the ID independent of the source's letter case, such as the
            ' case of the GUID's hex letters.
            bytHash = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(UCase(strQuelle)))
        End Using
        ' The first 4 hash bytes read as an unsigned 32-bit number give 0 to 4294967295, at most
        ' 10 digits. That is why MakeAppRegistrierkey pads the ID to 10.
        Return BitConverter.ToUInt32(bytHash, 0).ToString()
    End Function

    ''' <summary>True, wenn ein Windows Server-Betriebssystem läuft</summary>
    Public Function GetOSISServer() As Boolean
        GetOSISServer = False
        Try
            Using rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\ProductOptions")
                If rkey IsNot Nothing Then
                    ' ProductType is WinNT on workstations, while ServerNT and LanmanNT (domain
                    ' controller) count as server. Any read failure returns False.
                    Select Case UCase(rkey.GetValue("ProductType", ""))
                        Case "SERVERNT", "LANMANNT"
                            GetOSISServer = True
                    End Select
                End If
            End Using
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>Füllt die Tabelle ClientInfo (Spalten Name, Inhalt); Inhalt verschlüsselt wie alle Client-Infos</summary>
    Public Sub MakeOperatingSystemInformation(ByRef dtClientInfo As DataTable)
        ' The table must have the columns Name and Inhalt. Rows are only appended, so existing
        ' rows stay.
        Dim os As OperatingSystem = Environment.OSVersion
        AddClientInfo(dtClientInfo, "Betriebssystem", os.VersionString)
        AddClientInfo(dtClientInfo, "Plattform", os.Platform.ToString)
        AddClientInfo(dtClientInfo, "Version", os.Version.ToString)
        AddClientInfo(dtClientInfo, "Servicepack", os.ServicePack)
        AddClientInfo(dtClientInfo, "64Bit-Betriebssystem", Environment.Is64BitOperatingSystem.ToString)
        AddClientInfo(dtClientInfo, "64Bit-Prozess", Environment.Is64BitProcess.ToString)
        AddClientInfo(dtClientInfo, "Server", GetOSISServer.ToString)
        AddClientInfo(dtClientInfo, "Prozessoren", Environment.ProcessorCount.ToString)
        AddClientInfo(dtClientInfo, "Framework", Environment.Version.ToString)
        AddClientInfo(dtClientInfo, "Sprache", System.Globalization.CultureInfo.CurrentCulture.Name)
        AddClientInfo(dtClientInfo, "Arbeitsplatz", Environment.MachineName & "\" & Environment.UserName)
        AddClientInfo(dtClientInfo, "Administrator", bolSYSInAdminGroup.ToString)
        AddClientInfo(dtClientInfo, "Programmversion", strSYSQuadeRexVersion)
    End Sub

    Private Sub AddClientInfo(ByVal dtClientInfo As DataTable, ByVal strName As String, ByVal strInhalt As String)
        Dim rowInfo As DataRow = dtClientInfo.NewRow
        rowInfo("Name") = strName
        ' Each value is Base64-encoded through strClientInfoEncrypt. If turns a Nothing value into
        ' "", which the encoder returns unchanged.
        rowInfo("Inhalt") = modCryptString.strClientInfoEncrypt(If(strInhalt, ""))
        dtClientInfo.Rows.Add(rowInfo)
    End Sub

End Module
