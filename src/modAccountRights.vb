Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Security.AccessControl
Imports System.Security.Principal

''' <summary>
''' Zugriffsrechte auf Datenordner und Datendatei: prüfen (frmHaupt, frmLokalWebUpdate,
''' frmDBPfadACLTesten), für alle Benutzer setzen (neu angelegte Ordner) und Schreibprobe vor dem
''' Update. Wo das System keine ACL liefert (Mono), wird der Zugriff selbst ausprobiert.
''' </summary>
Module modAccountRights

    ''' <summary>
    ''' Result of CheckAccountRights. All three flags stay False unless a check proves the right.
    ''' </summary>
    Public Structure AccessRightsDetail
        Public bolRead As Boolean
        Public bolWrite As Boolean
        Public bolFullControl As Boolean
    End Structure

    ''' <summary>
    ''' Well-known SID of the built-in Users group. Unlike the group's display name, it does not
    ''' depend on the system language.
    ''' </summary>
    Private Const SID_BENUTZER As String = "S-1-5-32-545"

    Public Function CheckAccountRights(ByVal strPfad As String) As AccessRightsDetail
        Dim arDetail As New AccessRightsDetail
        Dim bolOrdner As Boolean = Directory.Exists(strPfad)
        ' A path that is neither a folder nor a file yields all flags False.
        If Not bolOrdner And Not File.Exists(strPfad) Then Return arDetail

        Try
            Dim objSecurity As FileSystemSecurity
            If bolOrdner Then
                objSecurity = Directory.GetAccessControl(strPfad)
            Else
                objSecurity = File.GetAccessControl(strPfad)
            End If
            Dim objIdentity As WindowsIdentity = WindowsIdentity.GetCurrent()
            ' Holds the SIDs of the current user and of every group the user belongs to. A rule
            ' counts when it names any of them.
            Dim lstSID As New List(Of String)
            lstSID.Add(objIdentity.User.Value)
            For Each objGroup As IdentityReference In objIdentity.Groups
                lstSID.Add(objGroup.Value)
            Next

            Dim rgtAllow As FileSystemRights = 0
            Dim rgtDeny As FileSystemRights = 0
            ' Takes explicit and inherited rules, with identities as SIDs, so they compare as
            ' strings against lstSID.
            For Each objRule As FileSystemAccessRule In objSecurity.GetAccessRules(True, True, GetType(SecurityIdentifier))
                If lstSID.Contains(objRule.IdentityReference.Value) Then
                    If objRule.AccessControlType = AccessControlType.Allow Then
                        rgtAllow = rgtAllow Or objRule.FileSystemRights
                    Else
                        rgtDeny = rgtDeny Or objRule.FileSystemRights
                    End If
                End If
            Next
            ' Deny wins over allow. For example, allow FullControl plus deny Write leaves Read set
            ' but clears Write, so FullControl is false too.
            Dim rgtEffektiv As FileSystemRights = rgtAllow And Not rgtDeny
            ' Each flag needs all bits of its composite right, not just one of them.
            arDetail.bolRead = (rgtEffektiv And FileSystemRights.Read) = FileSystemRights.Read
            arDetail.bolWrite = (rgtEffektiv And FileSystemRights.Write) = FileSystemRights.Write
            arDetail.bolFullControl = (rgtEffektiv And FileSystemRights.FullControl) = FileSystemRights.FullControl
        Catch ex As Exception When TypeOf ex Is NotImplementedException Or TypeOf ex Is PlatformNotSupportedException
            'keine ACL (Mono): Zugriff ausprobieren
            Dim strOrdner As String = If(bolOrdner, strPfad, Path.GetDirectoryName(strPfad))
            ' Without ACLs the rights are tried out: listing the folder or opening the file proves
            ' read, and writing proves write.
            If bolOrdner Then
                Try
                    Directory.GetFileSystemEntries(strPfad)
                    arDetail.bolRead = True
                Catch
                End Try
                arDetail.bolWrite = CheckWriteAble(strPfad, "")
            Else
                Try
                    File.Open(strPfad, FileMode.Open, FileAccess.Read, FileShare.ReadWrite).Close()
                    arDetail.bolRead = True
                Catch
                End Try
                Try
                    ' A read-only attribute counts as no write right, without trying to open the
                    ' file.
                    If (File.GetAttributes(strPfad) And FileAttributes.ReadOnly) = 0 Then
                        File.Open(strPfad, FileMode.Open, FileAccess.Write, FileShare.ReadWrite).Close()
                        arDetail.bolWrite = True
                    End If
                Catch
                End Try
            End If
            'Vollzugriff: lesen, schreiben, und im Ordner anlegen/löschen
            arDetail.bolFullControl = arDetail.bolRead And arDetail.bolWrite And CheckWriteAble(strOrdner, "")
        Catch ex As Exception
            'Rechte nicht lesbar -> keine
        End Try

        ' Any other failure while reading the ACL ends here with the flags still False.
        Return arDetail
    End Function

    ''' <summary>Vollzugriff für alle Benutzer, an Unterordner und Dateien vererbt</summary>
    Public Sub SetAccountRights(ByVal strPfad As String)
        Try
            ' The rule is added to the existing ACL instead of replacing it. ContainerInherit and
            ' ObjectInherit pass Full Control down to subfolders and files, and
            ' PropagationFlags.None also applies it to the folder itself.
            Dim objSecurity As DirectorySecurity = Directory.GetAccessControl(strPfad)
            objSecurity.AddAccessRule(New FileSystemAccessRule(New SecurityIdentifier(SID_BENUTZER), FileSystemRights.FullControl, _
                                      InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, PropagationFlags.None, AccessControlType.Allow))
            Directory.SetAccessControl(strPfad, objSecurity)
        Catch ex As Exception
            'ohne ACL (Mono) oder ohne Berechtigung bleiben die Rechte wie angelegt
        End Try
    End Sub

    ''' <summary>Schreibprobe: mit strDatei = "" eine Probedatei im Ordner anlegen und löschen</summary>
    Public Function CheckWriteAble(ByVal strPfad As String, ByVal strDatei As String) As Boolean
        CheckWriteAble = False
        Try
            If strDatei = "" Then
                If Not Directory.Exists(strPfad) Then Exit Function
                ' A GUID name keeps the probe from colliding with an existing file. Writing and
                ' then deleting it proves that the folder allows both creating and deleting.
                Dim strProbe As String = strPfad & "\" & Guid.NewGuid.ToString & ".tmp"
                File.WriteAllText(strProbe, "")
                File.Delete(strProbe)
            Else
                Dim strVoll As String = strPfad & "\" & strDatei
                ' A read-only file counts as not writable without opening it. A missing file
                ' throws in GetAttributes and ends in False through the Catch.
                If (File.GetAttributes(strVoll) And FileAttributes.ReadOnly) <> 0 Then Exit Function
                ' Opening for ReadWrite and closing at once proves write access without changing
                ' the content. FileShare.ReadWrite lets the probe succeed while other processes
                ' have the file open.
                File.Open(strVoll, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite).Close()
            End If
            CheckWriteAble = True
        Catch ex As Exception
        End Try
    End Function

End Module
