Imports System.Net
Imports System.IO
Imports System.ComponentModel
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32
Imports System.Security.Principal
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel.Component


Public Class frmPruefbuchUpdate
    ''' <summary>
    ''' License object shared with the caller; every way this form closes first sets its Status to
    ''' "Close" or "Update" (the latter only after a finished download), so the caller can read the
    ''' outcome from it.
    ''' </summary>
    Public aktLizenzPur As clsLizenzPur
    Private bolAufbau As Boolean
    ''' <summary>
    ''' Guards timStart_Tick so that one timer start runs the version check only once;
    ''' butProxy_Click sets it back to True to run the check again.
    ''' </summary>
    Private bolFirstTime As Boolean = True
    Private strSYSLocalVersion As String
    Private strSYSLocalPfad As String
    ''' <summary>
    ''' Server-reported size of the update file in bytes; the size line is shown only when this is
    ''' above zero.
    ''' </summary>
    Private dblSYSFileSize As Long
    ''' <summary>
    ''' True only while a newer server version has been found and no download has started;
    ''' butWeiter_Click uses it to choose between starting the download and simply closing.
    ''' </summary>
    Private bolUpdateAble As Boolean = False
    ''' <summary>
    ''' True from the start of the download until DownloadComplete runs; FormClosing and
    ''' butAbbruch_Click use it to cancel the worker instead of closing.
    ''' </summary>
    Private bolUpdateInProgess As Boolean = False
    Private strTempPath As String

    Public Sub New()

        InitializeComponent()
        Me.Icon = My.Resources.FSVPBIcon
        ' All buttons and the progress bar start hidden; each later step shows only the controls
        ' that fit its result.
        butProxy.Visible = False
        butAbbruch.Visible = False
        pgbDetail.Visible = False
        butWeiter.Visible = False
        lblNachrichten.Text = "Es werden Updates gesucht." + vbNewLine + vbNewLine + "Bitte warten...."

    End Sub

    Private Sub frmPruefbuchUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub

    Private Sub timStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timStart.Tick
        If bolFirstTime = True Then
            bolFirstTime = False
            ' The timer is stopped before the check, so a slow server call cannot lead to further
            ' ticks.
            Me.timStart.Stop()
            Me.timStart.Enabled = False

            ' Pumps pending messages and repaints, so the "please wait" text is visible while the
            ' synchronous server call below blocks the UI thread.
            System.Windows.Forms.Application.DoEvents()
            Me.Refresh()
            System.Windows.Forms.Application.DoEvents()

            PruefVersionDatenlesen()
        End If

    End Sub

    Private Sub frmPruefbuchUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The version check runs on the first timer tick, not here, so the form is already shown
        ' before the blocking server call.
        Me.timStart.Enabled = True
        Me.timStart.Start()

    End Sub

    Private Sub frmPruefbuchUpdate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' While the worker runs, closing asks it to cancel; during a download the close is
        ' refused, and the worker's cancel path closes the form itself once DownloadComplete has
        ' reset bolUpdateInProgess, so that second close goes through.
        If Me.BackgroundWorker1.IsBusy Then
            Me.BackgroundWorker1.CancelAsync()
            If bolUpdateInProgess Then e.Cancel = True
        End If

    End Sub

    Private Sub butProxy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butProxy.Click

        Dim frmOPTKonfiguration As New frmOPTKonfiguration

        frmOPTKonfiguration.FormBorderStyle = FormBorderStyle.None
        frmOPTKonfiguration.MaximizeBox = False
        frmOPTKonfiguration.MinimizeBox = False
        frmOPTKonfiguration.ShowInTaskbar = False
        frmOPTKonfiguration.ControlBox = False
        frmOPTKonfiguration.StartPosition = FormStartPosition.CenterParent

        frmOPTKonfiguration.ShowDialog(Me)

        ' After the proxy dialog, the form resets to its waiting state and restarts the timer, so
        ' the whole version check runs again with the new settings.
        Call ProxyDatenlesen()

        butProxy.Visible = False
        butAbbruch.Visible = False
        pgbDetail.Visible = False
        butWeiter.Visible = False
        lblNachrichten.Text = "Es werden Updates gesucht." + vbNewLine + vbNewLine + "Bitte warten...."

        bolFirstTime = True
        Me.timStart.Enabled = True
        Me.timStart.Start()

    End Sub

    Private Sub butAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAbbruch.Click

        ' During a download this only requests cancellation; the worker sees CancellationPending,
        ' deletes the partial file and closes the form.
        If bolUpdateInProgess = True Then
            Me.BackgroundWorker1.CancelAsync()
        Else
            aktLizenzPur.Status = "Close"
            Me.Close()
        End If

    End Sub

    Private Sub PruefVersionDatenlesen()

        Me.Cursor = Cursors.WaitCursor
        Dim objServerObjekt As QuadeRex
        Dim objPruefVersion As PruefVersion

        Try
            ' The server reply carries the encrypted version string and download path, which are
            ' decrypted here; the file size comes across as a plain number.
            objServerObjekt = New QuadeRex
            objPruefVersion = objServerObjekt.CheckPruefVersion(3)

            strSYSLocalVersion = modCryptString.strClientInfoDecrypt(objPruefVersion.strVersion)
            strSYSLocalPfad = modCryptString.strClientInfoDecrypt(objPruefVersion.strPfad)
            dblSYSFileSize = objPruefVersion.dblFileSize

        Catch ex As Exception
            lblNachrichten.Text = "Die Verbindung mit dem RENBEDOR-Service konnte nicht hergestellt werden." + vbNewLine + _
                                  vbNewLine + "Falls Sie einen Proxy-Server verwenden, überprüfen Sie bitte die Daten unter Proxy Einstellungen." + vbNewLine + _
                                  vbNewLine + "Falls Sie ein Firewall verwenden, überprüfen Sie bitte die Einstellungen."
            butProxy.Visible = True
            butAbbruch.Visible = True
            pgbDetail.Visible = False
            butWeiter.Visible = False
            If objServerObjekt IsNot Nothing Then objServerObjekt.Dispose()
            Me.Cursor = Cursors.Default
            Exit Sub

        End Try

        Try
            If strSYSLocalVersion = "" Then
                lblNachrichten.Text = "Es konnte die aktuelle RENBEDOR Prüfbuch Version nicht ausgelesen." + vbNewLine + _
                                      vbNewLine + "Versuche Sie es bitte in Kürze nochmals."
            Else
                Dim strAktMyVersion As String
                Dim lngMySoftwareVersion As Long
                Dim lngServerSoftwareVersion As Long

                strAktMyVersion = modGlobals.strSYSQuadeRexVersion

                ' Both version strings become comparable numbers, e.g. a local "2.3.15" gives
                ' 20315 and a server "2.4.0" gives 20400, so the server version counts as newer.
                lngMySoftwareVersion = MakeMySoftwareVersion(strAktMyVersion)
                lngServerSoftwareVersion = MakeServerSoftwareVersion(strSYSLocalVersion)

                If lngServerSoftwareVersion > lngMySoftwareVersion Then

                    lblNachrichten.Text = "Es ist eine neuere Version des RENBEDOR Prüfbuches vorhanden (" & strSYSLocalVersion & ")." & vbNewLine
                    If dblSYSFileSize > 0 Then
                        lblNachrichten.Text = lblNachrichten.Text + "Die Größe der Datei beträgt " & modFilesize.GetFileSizeKB(dblSYSFileSize) & "." & vbNewLine
                    End If
                    lblNachrichten.Text = lblNachrichten.Text + "Mit dem Button [Weiter] wird der Download und die Installation gestartet."

                    butAbbruch.Visible = True
                    butWeiter.Visible = True
                    butProxy.Visible = False
                    pgbDetail.Visible = False
                    bolUpdateAble = True
                    bolUpdateInProgess = False
                Else
                    lblNachrichten.Text = "Die verwendete Version des RENBEDOR Prüfbuches ist aktuell."
                    bolUpdateAble = False
                    bolUpdateInProgess = False
                    butAbbruch.Visible = False
                    butWeiter.Visible = True
                    butProxy.Visible = False
                    pgbDetail.Visible = False
                    Refresh()
                End If

            End If

        Catch ex As Exception
            bolUpdateAble = False
            bolUpdateInProgess = False
            lblNachrichten.Text = "Es ist ein Fehler aufgetreten:" & vbNewLine & vbNewLine _
                      & ex.Message
            butAbbruch.Visible = True
            butWeiter.Visible = False
            butProxy.Visible = False
            pgbDetail.Visible = False
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub butWeiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butWeiter.Click
        If bolUpdateAble = True Then
            ' Above license type 2 an update needs administrator rights; without them the form
            ' closes with Status "Close" and no download starts.
            If intSYSAppLizenzart > 2 And bolSYSRunAsAdmin = False Then
                MessageBox.Show("Diese Anwendung wird aktuell nicht als Administrator ausgeführt." & vbNewLine & vbNewLine & _
                                "Ein Update dieser Software kann nur mit Administrator-Rechten ausgeführt werden!" & vbNewLine & vbNewLine & _
                                "Bitte benachrichtigen sie Ihren zuständigen Administrator!", "Update", MessageBoxButtons.OK, MessageBoxIcon.Error)
                butAbbruch.Visible = False
                butWeiter.Visible = False
                butProxy.Visible = False
                pgbDetail.Visible = False
                aktLizenzPur.Status = "Close"
                Me.Close()
                Exit Sub
            End If

            ' Cleared before the temp-file step, so that if deleting fails, the Weiter button
            ' shown there closes the form on the next click instead of retrying.
            bolUpdateAble = False
            strTempPath = System.IO.Path.GetTempPath
            ' An update file left in the temp folder is removed first, because the download later
            ' opens the file with FileMode.Create at this same path.
            If File.Exists(Path.Combine(strTempPath, modGlobals.strSYSUpdateDatei)) = True Then
                Try
                    File.Delete(Path.Combine(strTempPath, modGlobals.strSYSUpdateDatei))
                Catch ex As Exception
                    lblNachrichten.Text = "Die Update-Datei konnte nicht kopiert werden!" & vbNewLine & vbNewLine & _
                                          "Das Update kann nicht durchgeführt werden!"
                    butAbbruch.Visible = False
                    butWeiter.Visible = True
                    butProxy.Visible = False
                    pgbDetail.Visible = False
                    Exit Sub
                End Try

            End If
            ' Must be set before RunWorkerAsync, so that FormClosing and butAbbruch already treat
            ' the form as busy downloading.
            bolUpdateInProgess = True
            butAbbruch.Visible = True
            butWeiter.Visible = False
            butProxy.Visible = False
            pgbDetail.Visible = True

            Me.BackgroundWorker1.RunWorkerAsync()

        Else
            butAbbruch.Visible = False
            butWeiter.Visible = False
            butProxy.Visible = False
            pgbDetail.Visible = False
            aktLizenzPur.Status = "Close"
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Splits on "." and weighs the first three parts by 10000, 100 and 1, e.g. "3.12.7" gives
    ''' 30000 + 1200 + 7 = 31207; further parts are ignored and missing parts count as 0. The
    ''' ordering stays correct only while the second and third parts are below 100.
    ''' </summary>
    Private Function MakeMySoftwareVersion(ByVal strAktMyVersion As String) As Long

        Dim varAktVersion() As String
        varAktVersion = Split(strAktMyVersion, ".")

        Dim lngResult As Long
        Dim i As Long
        Dim strItems As String
        Dim lngAktVMain, lngAktVSub, lngAktVHotfix As Long
        strItems = ""
        lngAktVMain = 0
        lngAktVSub = 0
        lngAktVHotfix = 0
        lngResult = 0
        i = 1
        For Each strItems In varAktVersion
            Select Case i
                Case 1
                    lngAktVMain = CLng(strItems) * 10000
                Case 2
                    lngAktVSub = CLng(strItems) * 100
                Case 3
                    lngAktVHotfix = CLng(strItems)
            End Select
            i = i + 1
        Next

        lngResult = lngAktVMain + lngAktVSub + lngAktVHotfix

        Return lngResult

    End Function

    ''' <summary>
    ''' Same weighting as MakeMySoftwareVersion, applied to the version reported by the server, so
    ''' that the two results can be compared directly.
    ''' </summary>
    Private Function MakeServerSoftwareVersion(ByVal strAktServerVersion As String) As Long

        Dim varAktVersion() As String
        varAktVersion = Split(strAktServerVersion, ".")

        Dim lngResult As Long
        Dim i As Long
        Dim strItems As String
        Dim lngAktVMain, lngAktVSub, lngAktVHotfix As Long
        strItems = ""
        lngAktVMain = 0
        lngAktVSub = 0
        lngAktVHotfix = 0
        lngResult = 0
        i = 1
        For Each strItems In varAktVersion
            Select Case i
                Case 1
                    lngAktVMain = CLng(strItems) * 10000
                Case 2
                    lngAktVSub = CLng(strItems) * 100
                Case 3
                    lngAktVHotfix = CLng(strItems)
            End Select
            i = i + 1
        Next

        lngResult = lngAktVMain + lngAktVSub + lngAktVHotfix

        Return lngResult

    End Function

    ' Delegate needed for "safe" invoke to download completed
    Public Delegate Sub DownloadCompleteSafe(ByVal cancelled As Boolean)

    ' "Safe" invoke because we're not accessing the GUI directly from a different thread
    Public Sub DownloadComplete(ByVal cancelled As Boolean)

        ' Runs on the UI thread through Invoke from the worker and ends the download state, so a
        ' later close or cancel click no longer waits for the worker.
        pgbDetail.Value = 0
        bolUpdateInProgess = False

        If cancelled Then
            lblNachrichten.Text = "Donwload abgebrochen"
            butProxy.Visible = False
            ' After a cancel, only Abbruch stays visible; because bolUpdateInProgess is now False,
            ' clicking it closes the form.
            butAbbruch.Visible = True
            pgbDetail.Visible = True
            butWeiter.Visible = False

        Else
            lblNachrichten.Text = "Download erfolgreich" + vbNewLine + vbNewLine + "Installation starten in wenigen Augenblicken."
            butProxy.Visible = False
            butAbbruch.Visible = False
            pgbDetail.Visible = False
            butWeiter.Visible = False

            ' "Update" is set only here, after a finished download with no cancellation pending.
            aktLizenzPur.Status = "Update"
            Me.Close()

        End If

    End Sub

    ' Delegate needed for "safe" invoke to update progress
    Public Delegate Sub ChangeTextsSafe(ByVal length As Long, ByVal position As Long, ByVal percent As Long, ByVal speed As Double)

    ' "Safe" invoke because we're not accessing the GUI directly from a different thread
    Public Sub ChangeTexts(ByVal length As Long, ByVal position As Long, ByVal percent As Long, ByVal speed As Double)

        lblNachrichten.Text = "Update-Download wird durchgeführt" + vbNewLine

        lblNachrichten.Text = lblNachrichten.Text + _
             "Dateigröße: " & Math.Round(length / 1024, 2) & " KB" & vbNewLine

        ' A speed of -1 means not yet measured; the worker passes -1 until it has timed its first
        ' five reads.
        If speed = -1 Then
            lblNachrichten.Text = lblNachrichten.Text + _
               "Download-Geschwindigkeit: Berechnung erfolgt..."
        Else
            lblNachrichten.Text = lblNachrichten.Text + _
               "Download-Geschwindigkeit: " & Math.Round(speed / 1024, 2) & " KB/s"
        End If
        lblNachrichten.Refresh()

        ' percent comes from the worker already rounded, e.g. 250,000 of 1,000,000 bytes gives 25.
        pgbDetail.Value = CInt(percent)
        pgbDetail.Text = "Download " & FormatNumber(position / 1024, 0, TriState.True, TriState.True, TriState.True) & _
           " kB von " & FormatNumber(length / 1024, 0, TriState.True, TriState.True, TriState.True) & "kB (" & percent & "%)"

        pgbDetail.Refresh()

    End Sub

    ''' <summary>
    ''' Called after DownloadComplete(True) on a failed request and overwrites its message and
    ''' buttons; Weiter stays visible with bolUpdateAble False, so it only closes the form.
    ''' </summary>
    Private Sub ServerproblemAnzeigen()
        lblNachrichten.Text = "Es ist ein Serverproblem aufgetreten!" & vbNewLine & vbNewLine & "Das Update kann nicht durchgeführt werden!"
        bolUpdateAble = False
        bolUpdateInProgess = False
        butAbbruch.Visible = False
        butWeiter.Visible = True
        butProxy.Visible = False
        pgbDetail.Visible = False
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Dim request As System.Net.HttpWebRequest
        Dim response As System.Net.HttpWebResponse = Nothing

        Try

            ' Downloads from the path decrypted in PruefVersionDatenlesen.
            request = DirectCast(System.Net.WebRequest.Create(strSYSLocalPfad), System.Net.HttpWebRequest)

            Dim strAuthType As String

            If Not strSYSProxyServer = "" Then

                If InStr(LCase(strSYSProxyServer), "https://") = 0 Then
                    strSYSProxyServer = Replace(strSYSProxyServer, "http://", "")
                    strSYSProxyServer = "http://" & strSYSProxyServer
                End If

                strAuthType = ""
                ' Maps the stored numeric auth type to the scheme name given to CredentialCache; a
                ' value outside 0 to 9 leaves the name empty.
                Select Case strSYSProxyAuthType
                    Case 0
                        strAuthType = "Anonymous"
                    Case 1
                        strAuthType = "Basic"
                    Case 2
                        strAuthType = "Negotiate"
                    Case 3
                        strAuthType = "Ntlm"
                    Case 4
                        strAuthType = "Digest"
                    Case 5
                        strAuthType = "Sicily"
                    Case 6
                        strAuthType = "Dpa"
                    Case 7
                        strAuthType = "Msn"
                    Case 8
                        strAuthType = "External"
                    Case 9
                        strAuthType = "Kerberos"
                End Select

                request.Proxy = New WebProxy(strSYSProxyServer, True)
                If Not Trim(strSYSProxyDomain) = "" Then
                    Dim objCredCache As New CredentialCache
                    objCredCache.Add(New Uri(strSYSProxyServer), strAuthType, New NetworkCredential(Trim(strSYSProxyDomain) & "\" & strSYSProxyUser, strSYSProxyPassword))

                    request.Proxy.Credentials = objCredCache
                Else
                    Dim objCredCache As New CredentialCache
                    objCredCache.Add(New Uri(strSYSProxyServer), strAuthType, New NetworkCredential(strSYSProxyUser, strSYSProxyPassword))

                    request.Proxy.Credentials = objCredCache
                End If
                ' Through a configured proxy the request uses HTTP/1.0 without keep-alive.
                request.KeepAlive = False
                request.ProtocolVersion = HttpVersion.Version10
            Else
                ' Without a configured proxy, the request keeps its default proxy and
                ' authenticates with the current user's credentials.
                request.Proxy.Credentials = System.Net.CredentialCache.DefaultCredentials
            End If

            response = DirectCast(request.GetResponse, System.Net.HttpWebResponse)
        Catch ex As Exception
            Dim mySafeCall As New DownloadCompleteSafe(AddressOf DownloadComplete)
            Me.Invoke(mySafeCall, True) ' true for cancelled = true
            Me.Invoke(New MethodInvoker(AddressOf ServerproblemAnzeigen))
            Exit Sub
        End Try

        ' ContentLength is -1 when the server sends no length; the percent calculation below then
        ' stays at 0.
        Dim len As Long = response.ContentLength

        Dim mySafeCallText As New ChangeTextsSafe(AddressOf ChangeTexts)

        ' First progress update, showing the file size with nothing downloaded yet.
        Me.Invoke(mySafeCallText, New Object() {len, 0, 0, 0})

        Dim newFile As New FileStream(Path.Combine(strTempPath, modGlobals.strSYSUpdateDatei), FileMode.Create)
        Dim DownloadedBytes As Long = 0

        Dim Percent As Long

        Dim t As New Stopwatch
        Dim speed As Double = -1D

        Dim iTimesSpeedUpdate As Long = 0

        Try
        Do While True

            'Check if the BackgroundWorker has received a CancelAsync request
            '      in which case, do not continue downloading...
            If BackgroundWorker1.CancellationPending Then Exit Do

            ' The stopwatch runs only from the start of a read until its bytes are written, so the
            ' time spent in UI updates between reads counts as well but the time between loop
            ' passes is excluded.
            t.Start()

            'Download the file in 4KB chunks
            Dim data(4095) As Byte
            Dim bytesRead As Long = response.GetResponseStream.Read(data,
               0, data.Length)
            DownloadedBytes = DownloadedBytes + bytesRead

            ' Percent is rounded to whole numbers, e.g. 512,000 of 2,048,000 bytes gives 25.
            If len > 0 Then Percent = CLng(Math.Round((DownloadedBytes * 100) / len)) Else Percent = 0

            ' Progress is reported before the end-of-stream check, so the last update shows the
            ' full count and 100 percent when the length is known.
            Me.Invoke(mySafeCallText, New Object() {len, DownloadedBytes, Percent, speed})
            If bytesRead = 0 Then
                Exit Do
            End If

            'Write the downloaded bytes to the file stream
            newFile.Write(data, 0, bytesRead)

            ' The timing is kept only for reads that returned data, because a read of 0 bytes
            ' leaves the loop first.
            t.Stop()

            iTimesSpeedUpdate = iTimesSpeedUpdate + 1
            ' Every five reads the speed is taken as 20 KB (five 4096-byte buffers) divided by the
            ' measured seconds, e.g. 400 ms gives 51,200 bytes/s, shown as 50 KB/s; then the
            ' timing starts again.
            If (iTimesSpeedUpdate >= 5) Then
                speed = 20 * 1024 / (t.ElapsedMilliseconds / 1000)
                t.Reset()
                iTimesSpeedUpdate = 0
            End If

        Loop
        Catch
            ' Lesefehler (Netzwerk, Zeitüberschreitung): Download als nicht abgeschlossen melden
            Me.Invoke(New DownloadCompleteSafe(AddressOf DownloadComplete), True)
            Exit Sub
        Finally
            ' Runs on every exit path, including the Exit Sub in the Catch, so the response and
            ' the file are always closed.
            response.Close()
            newFile.Close()
        End Try

        ' A cancelled download is deleted because its file is incomplete; Status "Close" is set
        ' before the form closes, so the caller does not start an installation.
        If BackgroundWorker1.CancellationPending = True Then
            File.Delete(Path.Combine(strTempPath, modGlobals.strSYSUpdateDatei))

            Dim mySafeCall As New DownloadCompleteSafe(AddressOf DownloadComplete)
            Me.Invoke(mySafeCall, True) ' true for cancelled = true
            aktLizenzPur.Status = "Close"
            Me.Invoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If

        'Let the worker know we're complete, must be invoked since we're accessing a GUI control
        Dim mySafeCall2 As New DownloadCompleteSafe(AddressOf DownloadComplete)
        ' Reports success, which makes DownloadComplete set Status "Update" and close the form.
        Me.Invoke(mySafeCall2, False)

    End Sub

End Class
