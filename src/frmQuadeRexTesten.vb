Option Explicit On
Option Strict Off

''' <summary>
''' Verbindung testen (Menü Hilfe): ruft den RENBEDOR-Service mit den geltenden Proxy Einstellungen
''' auf (QuadeRex.GetWebRequest) und zeigt, ob er geantwortet hat.
''' </summary>
Public Class frmQuadeRexTesten

    ''' <summary>
    ''' Guards the single automatic test run. Application.DoEvents inside VerbindungTesten can let
    ''' another Tick through, and this flag makes such a tick do nothing.
    ''' </summary>
    Private bolFirstStart As Boolean = True

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        Me.Icon = My.Resources.FSVPBIcon
    End Sub

#Region "frmQuadeRexTesten geladen"
    ''' <summary>
    ''' The waiting text is set before the first paint. The timer puts off the blocking service call
    ''' until the load event has returned and the window can be drawn.
    ''' </summary>
    Private Sub frmQuadeRexTesten_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblNachrichten.Text = "Die Verbindung mit dem RENBEDOR-Service wird getestet." & vbNewLine & vbNewLine & "Bitte warten...."
        ' Der Test läuft erst, wenn das Fenster zu sehen ist.
        timStart.Enabled = True
        timStart.Start()
    End Sub

    Private Sub timStart_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timStart.Tick
        If bolFirstStart Then
            bolFirstStart = False
            ' The timer is stopped before the test starts, so it cannot fire again while the test
            ' is running.
            timStart.Stop()
            timStart.Enabled = False
            VerbindungTesten()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Fragt die Softwareversion am Service ab. Jede Ausnahme (Name nicht auflösbar, Proxy
    ''' verweigert, keine SOAP-Antwort) gilt als nicht hergestellte Verbindung.
    ''' </summary>
    Private Function VerbindungTesten() As Boolean
        Dim objServer As QuadeRex = Nothing
        Dim strProxy As String

        Me.Cursor = Cursors.WaitCursor
        picStatus.Image = Nothing
        lblNachrichten.Text = "Die Verbindung mit dem RENBEDOR-Service wird getestet." & vbNewLine & vbNewLine & "Bitte warten...."
        ' DoEvents and Refresh paint the cleared status image and the waiting text now. The
        ' service call below blocks the UI thread until it returns or fails.
        Application.DoEvents()
        Me.Refresh()

        ' strProxy is only used for display: an empty proxy setting is shown as "kein
        ' Proxy-Server".
        If String.IsNullOrEmpty(strSYSProxyServer) Then
            strProxy = "kein Proxy-Server"
        Else
            strProxy = strSYSProxyServer
        End If

        ' The result stays False unless CheckSoftware returns without an exception. Both button
        ' handlers ignore the return value.
        VerbindungTesten = False
        Try
            objServer = New QuadeRex
            objServer.CheckSoftware(3)
            picStatus.Image = My.Resources.picProtectOkInternet32
            ' objServer.Url is read here, before the Finally block disposes the object.
            lblNachrichten.Text = "Die Verbindung mit dem RENBEDOR-Service wurde erfolgreich hergestellt." & vbNewLine & vbNewLine & _
                                  "Service: " & objServer.Url & vbNewLine & "Proxy: " & strProxy
            VerbindungTesten = True
        Catch ex As Exception
            picStatus.Image = My.Resources.picProtectErrInternet32
            lblNachrichten.Text = "Die Verbindung mit dem RENBEDOR-Service konnte nicht hergestellt werden." & vbNewLine & vbNewLine & _
                                  ex.Message & vbNewLine & vbNewLine & _
                                  "Proxy: " & strProxy & vbNewLine & _
                                  "Falls Sie einen Proxy-Server verwenden, überprüfen Sie bitte die Daten unter Proxy Einstellungen."
        Finally
            ' objServer is still Nothing when the constructor itself threw, so Dispose only runs
            ' on an instance that was created.
            If objServer IsNot Nothing Then objServer.Dispose()
        End Try
        ' This line is reached on every path because the Catch takes any exception, so the wait
        ' cursor does not stay.
        Me.Cursor = Cursors.Default
    End Function

    Private Sub butTesten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTesten.Click
        VerbindungTesten()
    End Sub

    Private Sub butProxy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butProxy.Click
        ' The settings form is shown as a borderless modal dialog centred over this window and is
        ' disposed as soon as it closes.
        Dim frmOPTKonfiguration As New frmOPTKonfiguration
        frmOPTKonfiguration.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        frmOPTKonfiguration.MaximizeBox = False
        frmOPTKonfiguration.MinimizeBox = False
        frmOPTKonfiguration.ShowInTaskbar = False
        frmOPTKonfiguration.ControlBox = False
        frmOPTKonfiguration.StartPosition = FormStartPosition.CenterParent
        frmOPTKonfiguration.ShowDialog(Me)
        frmOPTKonfiguration.Dispose()

        ' This rereads the saved proxy settings into the strSYSProxy variables, so the repeated
        ' test and its "Proxy:" line reflect what was just entered.
        ProxyDatenlesen()
        VerbindungTesten()
    End Sub

    Private Sub butBeenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBeenden.Click
        Me.Close()
    End Sub

End Class
