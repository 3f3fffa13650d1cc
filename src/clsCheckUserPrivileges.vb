Option Strict Off
Option Explicit On
Imports System.Security.Principal

''' <summary>
''' Rechte des angemeldeten Benutzers (frmHaupt beim Start): Mitglied der Administratoren, mit
''' Administratorrechten ausgeführt (UAC), Integritätsstufe. Unter Mono meldet WindowsIdentity den
''' Unix-Benutzer; root (uid 0) gilt dort als Administrator.
''' </summary>
Public Class clsCheckUserPrivileges
    Public InAdminGroup As Boolean = False
    Public RunAsAdmin As Boolean = False
    Public IsElevated As Boolean = False
    Public IntegrityLevel As String = ""

    Private Const SID_ADMINISTRATOREN As String = "S-1-5-32-544"
    Private Const SID_SYSTEM As String = "S-1-5-18"

    Public Sub CheckUserPrivileges()
        InAdminGroup = False
        RunAsAdmin = False
        IsElevated = False
        IntegrityLevel = ""
        Try
            Dim objIdentity As WindowsIdentity = WindowsIdentity.GetCurrent()
            Dim objPrincipal As New WindowsPrincipal(objIdentity)
            'Rolle Administrator im aktuellen Token (bei UAC nur nach "Als Administrator ausführen")
            Dim bolAdminToken As Boolean = objPrincipal.IsInRole(WindowsBuiltInRole.Administrator)

            If Environment.OSVersion.Platform = PlatformID.Unix Or Environment.OSVersion.Platform = PlatformID.MacOSX Then
                'Mono: Token ist die uid
                If objIdentity.Token.ToInt64 = 0 Then bolAdminToken = True
                InAdminGroup = bolAdminToken
                RunAsAdmin = bolAdminToken
                IsElevated = bolAdminToken
                IntegrityLevel = If(bolAdminToken, "High", "Medium")
            Else
                'Mitgliedschaft laut Token-Gruppen
                InAdminGroup = bolAdminToken
                If Not InAdminGroup AndAlso objIdentity.Groups IsNot Nothing Then
                    For Each objGroup As IdentityReference In objIdentity.Groups
                        If objGroup.Value = SID_ADMINISTRATOREN Then InAdminGroup = True
                    Next
                End If
                RunAsAdmin = InAdminGroup And bolAdminToken
                IsElevated = bolAdminToken
                If objIdentity.User IsNot Nothing AndAlso objIdentity.User.Value = SID_SYSTEM Then
                    IntegrityLevel = "System"
                ElseIf objIdentity.IsAnonymous Or objIdentity.IsGuest Then
                    IntegrityLevel = "Low"
                ElseIf bolAdminToken Then
                    IntegrityLevel = "High"
                Else
                    IntegrityLevel = "Medium"
                End If
            End If
        Catch ex As Exception
            IntegrityLevel = ""
        End Try
    End Sub

End Class
