Option Explicit On
Option Strict Off

''' <summary>
''' Proxy Einstellungen (Menü Daten/Proxy, Lizenz-Assistent, Updates): Proxy-Server, Benutzer,
''' Kennwort, Domäne und Authentifizierungsart im Abschnitt PROXYParameter der Settings.xml.
''' Nach dem Speichern gelten die Werte sofort für alle Web-Anfragen (ProxyDatenlesen).
''' </summary>
Public Class frmOPTKonfiguration

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        Me.Icon = My.Resources.FSVPBIcon
    End Sub

#Region "frmOPTKonfiguration geladen"
    Private Sub frmOPTKonfiguration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Datenlesen()
    End Sub
#End Region

#Region "Datenlesen / Datenschreiben"
    Private Sub Datenlesen()
        Dim objProxy As PROXYParameter = SettingsLaden().PROXYParameter
        If objProxy Is Nothing Then objProxy = New PROXYParameter

        txtProxyServer.Text = If(objProxy.ProxyServer, "")
        txtProxyUser.Text = If(objProxy.ProxyUser, "")
        txtProxyPassword.Text = If(objProxy.ProxyPassword, "")
        txtProxyDomain.Text = If(objProxy.ProxyDomain, "")
        cmbProxyAuthType.Value = objProxy.ProxyAuthType
    End Sub

    ''' <summary>
    ''' Schreibt die Eingaben in Settings.xml; die übrigen Abschnitte der Datei bleiben erhalten.
    ''' Ohne gewählte Authentifizierung gilt 0 (Anonymous).
    ''' </summary>
    Private Function Datenschreiben() As Boolean
        Dim objSettings As Settings = SettingsLaden()
        If objSettings.PROXYParameter Is Nothing Then objSettings.PROXYParameter = New PROXYParameter

        With objSettings.PROXYParameter
            .ProxyServer = Trim(txtProxyServer.Text)
            .ProxyUser = Trim(txtProxyUser.Text)
            .ProxyPassword = txtProxyPassword.Text
            .ProxyDomain = Trim(txtProxyDomain.Text)
            If cmbProxyAuthType.Value Is Nothing Then
                .ProxyAuthType = 0
            Else
                .ProxyAuthType = CShort(cmbProxyAuthType.Value)
            End If
        End With

        Datenschreiben = SettingsSpeichern(objSettings)
    End Function
#End Region

    Private Sub butSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSpeichern.Click
        If Datenschreiben() = False Then
            MsgBox("Die Proxy Einstellungen konnten nicht gespeichert werden!", MsgBoxStyle.Critical, "RENBEDOR Prüfbuch")
            Exit Sub
        End If
        ProxyDatenlesen()
        Me.Close()
    End Sub

    Private Sub butAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAbbrechen.Click
        Me.Close()
    End Sub

End Class
