Option Strict Off
Option Explicit On
Imports Microsoft.Win32

Module modOpenFile

    Public Sub MakeFileOpen(ByVal strFile As String)

        ' Paths that are empty or contain a quote are rejected, because the path is later wrapped
        ' in quotes on the command line.
        If strFile = "" Then Exit Sub
        If InStr(strFile, """") > 0 Then Exit Sub

        ' Without a dot, lngPosition is 0, and Mid with start 0 throws. The Try below turns that
        ' into an exit. Otherwise the extension includes its dot, for example ".pdf".
        Dim lngPosition As Integer = InStrRev(strFile, ".")

        Dim strExtension As String
        Dim rkeyClasses As RegistryKey
        Dim rkeyFiletype As RegistryKey
        Dim rkeyCommand As RegistryKey

        Dim strFiletype As String
        Dim strCommand As String

        Try
            strExtension = Mid(strFile, lngPosition)
        Catch
            Exit Sub
        End Try

        rkeyClasses = Registry.ClassesRoot
        Try
            ' OpenSubKey returns Nothing for an unregistered extension, so GetValue throws, and
            ' the Catch leaves without opening anything.
            rkeyFiletype = rkeyClasses.OpenSubKey(strExtension)
            strFiletype = rkeyFiletype.GetValue(Nothing)
            rkeyFiletype.Close()
        Catch
            Exit Sub
        End Try

        Try
            rkeyCommand = rkeyClasses.OpenSubKey(strFiletype & "\shell\open\command")
            strCommand = rkeyCommand.GetValue(Nothing)
            rkeyCommand.Close()
        Catch
            Exit Sub
        End Try

        ' The text before "%1" is kept as the command. Given "\"C:\App\app.exe\" \"%1\"", trimming
        ' leaves a trailing quote and an odd count of three quotes, so that quote is dropped and
        ' the command becomes "\"C:\App\app.exe\"".
        lngPosition = InStr(1, strCommand, "%1")

        If lngPosition > 0 Then
            strCommand = Trim(strCommand.Substring(0, lngPosition - 1))
            If strCommand.EndsWith("""") AndAlso (Len(strCommand) - Len(Replace(strCommand, """", ""))) Mod 2 = 1 Then
                strCommand = Trim(strCommand.Substring(0, strCommand.Length - 1))
            End If
            ' An unquoted program path is quoted up to ".exe": C:\Prog\a.exe /x becomes
            ' "C:\Prog\a.exe" /x. InStr is 1-based, so Substring(0, lngPosition + 3) ends after
            ' "exe". With no ".exe", the whole command is quoted.
            If Not strCommand.StartsWith("""") Then
                lngPosition = InStr(1, strCommand, ".exe", CompareMethod.Text)
                If lngPosition = 0 Then lngPosition = strCommand.Length - 3
                strCommand = """" & strCommand.Substring(0, lngPosition + 3) & """" & strCommand.Substring(lngPosition + 3)
            End If
            strCommand = strCommand & " "
        End If

        ' Without "%1", the quoted file is appended after the full registered command.
        strCommand = strCommand & " """ & strFile & """"

        ' Wait is False, so Shell returns without waiting for the program to exit.
        Shell(strCommand, AppWinStyle.NormalFocus, False)

    End Sub

    'Link, Mail oder Datei öffnen; scheitert der Start, bleibt das Programm mit einer Meldung offen
    Public Sub MakeProcessStart(ByVal strZiel As String)
        Try
            Process.Start(strZiel)
        Catch ex As Exception
            MessageBox.Show("""" & strZiel & """ konnte nicht geöffnet werden!", "Öffnen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

End Module
