Option Strict Off
Option Explicit On
Imports System.IO

''' <summary>
''' Abschnitte der Datei Settings.xml im gemeinsamen Datenordner (Pfad wie in frmHaupt gebildet),
''' gelesen und geschrieben über Settings / SettingsManager.
''' </summary>
Public Class PruefLic
    ''' <summary>
    ''' The "" defaults let readers use the properties without checking for Nothing when a section
    ''' is created fresh.
    ''' </summary>
    Public Property Kunde As String = ""
    Public Property Ort As String = ""
    Public Property Lizenzkey As String = ""
    Public Property Registrierkey As String = ""
    Public Property Freischaltkey As String = ""
End Class

Public Class PROXYParameter
    Public Property ProxyServer As String = ""
    Public Property ProxyUser As String = ""
    Public Property ProxyPassword As String = ""
    Public Property ProxyDomain As String = ""
    Public Property ProxyAuthType As Int16 = 0
End Class

Public Class ALLGEMEIN
    Public Property FormLeft As Integer = 0
    Public Property FormTop As Integer = 0
    Public Property FormWidth As Integer = 0
    Public Property FormHeight As Integer = 0
    ''' <summary>
    ''' Stores a FormWindowState value as an Integer, where 0 is FormWindowState.Normal.
    ''' </summary>
    Public Property FormWindowState As Integer = 0
End Class

Module modSettingsSections

    Public Function GetSettingsFile() As String
        ' The common application data folder is shared by all users of the computer, so every
        ' account reads the same settings and licence.
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\RENBEDORPruef\Settings.xml"
    End Function

    ''' <summary>Settings.xml laden; fehlt die Datei oder ist sie nicht lesbar, gelten die Vorgaben</summary>
    Public Function SettingsLaden() As Settings
        Dim strDatei As String = GetSettingsFile()
        ' A missing or unreadable file yields default settings instead of an exception. A later
        ' SettingsSpeichern then overwrites that file with the defaults plus the changed section.
        If File.Exists(strDatei) Then
            Try
                Return New SettingsManager().Load(strDatei)
            Catch ex As Exception
            End Try
        End If
        Return New Settings
    End Function

    Public Function SettingsSpeichern(ByVal objSettings As Settings) As Boolean
        SettingsSpeichern = False
        Try
            Dim strDatei As String = GetSettingsFile()
            ' The folder is created on the first save.
            If Not Directory.Exists(Path.GetDirectoryName(strDatei)) Then Directory.CreateDirectory(Path.GetDirectoryName(strDatei))
            Call New SettingsManager().Save(objSettings, strDatei)
            ' Any failure returns False, and callers show their own message.
            SettingsSpeichern = True
        Catch ex As Exception
            'Aufrufer meldet
        End Try
    End Function

    ''' <summary>Proxy-Einstellungen in die strSYSProxy-Variablen und dtProxy lesen</summary>
    Public Sub ProxyDatenlesen()
        Dim objProxy As PROXYParameter = SettingsLaden().PROXYParameter
        If objProxy Is Nothing Then objProxy = New PROXYParameter

        ' If guards against Nothing read from the file, so the global strings are never Nothing.
        strSYSProxyServer = If(objProxy.ProxyServer, "")
        strSYSProxyUser = If(objProxy.ProxyUser, "")
        strSYSProxyPassword = If(objProxy.ProxyPassword, "")
        strSYSProxyDomain = If(objProxy.ProxyDomain, "")
        strSYSProxyAuthType = objProxy.ProxyAuthType

        ' dtProxy is rebuilt with exactly one row on every call, even when no proxy is set.
        dtProxy = New DataTable("Proxy")
        dtProxy.Columns.Add("ProxyServer", GetType(String))
        dtProxy.Columns.Add("ProxyUser", GetType(String))
        dtProxy.Columns.Add("ProxyPassword", GetType(String))
        dtProxy.Columns.Add("ProxyDomain", GetType(String))
        dtProxy.Columns.Add("ProxyAuthType", GetType(Int16))
        dtProxy.Rows.Add(strSYSProxyServer, strSYSProxyUser, strSYSProxyPassword, strSYSProxyDomain, strSYSProxyAuthType)
    End Sub

End Module
