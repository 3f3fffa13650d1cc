Imports System.ComponentModel
Imports System.Reflection
Imports QuadeRex

''' <summary>
''' Online data update and software update against the running service stand-in
''' (bash stubs/Service/start.sh). Licensed steps begin behind the licence check.
''' </summary>
Public Class ServiceTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this holds the version from before that test.
    ''' Dispose puts it back.
    ''' </summary>
    Private ReadOnly dblSoftwareVersionAlt As Double = dblSoftwareVersion

    Public Sub New()
        ' An unset variable returns Nothing, and Nothing = "" is True in VB, so the default URL
        ' applies only when no URL is given.
        If Environment.GetEnvironmentVariable("RENBEDOR_SERVICE_URL") = "" Then
            Environment.SetEnvironmentVariable("RENBEDOR_SERVICE_URL", "http://127.0.0.1:8765/RENBEDORPruef.asmx")
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dblSoftwareVersion = dblSoftwareVersionAlt
    End Sub

    ' the service part of UpdateWebStart, as it runs once the local licence check has passed
    Private Function GetWebdaten(ByVal frm As frmLokalWebUpdate) As Boolean
        ' WorkerReportsProgress is set so that ReportProgress calls made with this worker do not
        ' throw.
        Dim bgw As New BackgroundWorker With {.WorkerReportsProgress = True}
        ' The private Shared method is called directly with the form, the worker, this machine's
        ' ID, a company name, a city and three empty strings.
        Dim objErgebnis As Object = GetType(frmLokalWebUpdate).Assembly.GetType("QuadeRex.modUpdateWebStart") _
            .GetMethod("GetWebdatenPruefbuch", BindingFlags.NonPublic Or BindingFlags.Static) _
            .Invoke(Nothing, New Object() {frm, bgw, GetMachineID(), "Muster Bau GmbH", "Wien", "", "", ""})
        ' The result's type is not referenced here, so its public bolNeueDaten field is read by
        ' reflection.
        Return CBool(objErgebnis.GetType().GetField("bolNeueDaten").GetValue(objErgebnis))
    End Function

    <Fact>
    Public Sub DatenupdateEndetMitDerAblehnungDesServersOhneDaten()
        Using frm As New frmLokalWebUpdate
            Assert.False(GetWebdaten(frm))
            Assert.Contains("Serverabfrage wurde mit der Meldung", frm.strCopyTxtLogText)
            Assert.Contains("nicht bestätigt", frm.strCopyTxtLogText)
            Assert.DoesNotContain("Updates werden abgeholt", frm.strCopyTxtLogText)
            ' The overall progress value stays at the step where the refusal ended the run.
            Assert.Equal(5, frm.intCopyPgbGesamtValue)
        End Using
    End Sub

    <Fact>
    Public Sub NeuereServerversionBeendetDasDatenupdate()
        ' A local version below the server's makes the server's version newer. Dispose restores
        ' the version afterwards.
        dblSoftwareVersion = 0.5
        Using frm As New frmLokalWebUpdate
            Assert.False(GetWebdaten(frm))
            Assert.Equal("Es wird eine neue Softwareversion benötigt!", frm.strCopyPgbGesamtText)
            ' The run stops before any server answer is logged.
            Assert.DoesNotContain("Serverabfrage wurde mit der Meldung", frm.strCopyTxtLogText)
        End Using
    End Sub

    <Fact>
    Public Sub SoftwareupdateFindetDieServerversionUndLaedtDieDatei()
        ' strSYSUpdateDatei in the temp folder is where the downloaded file is expected.
        Dim strZiel As String = Path.Combine(Path.GetTempPath(), strSYSUpdateDatei)
        Using frm As New frmPruefbuchUpdate
            frm.aktLizenzPur = New clsLizenzPur("", "", "", "", "")
            ' Reading Handle creates the window handle without showing the form, so Invoke from
            ' the worker thread can work.
            Dim h As IntPtr = frm.Handle ' for the worker's Invoke
            Dim tForm As Type = GetType(frmPruefbuchUpdate)
            ' This asks the server for its version. The message names 1.0.03 as the newer one.
            tForm.GetMethod("PruefVersionDatenlesen", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing)
            Assert.Contains("Es ist eine neuere Version des RENBEDOR Prüfbuches vorhanden (1.0.03)", frm.lblNachrichten.Text)

            ' The button handler starts the download on the form's background worker.
            tForm.GetMethod("butWeiter_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {frm, EventArgs.Empty})
            Dim datEnde As Date = Now.AddSeconds(30)
            ' The loop pumps messages so the worker's invoked updates run, and it gives up after
            ' 30 seconds.
            Do While frm.aktLizenzPur.Status <> "Update" AndAlso Now < datEnde
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            Assert.Equal("Update", frm.aktLizenzPur.Status)
            ' The file on disk must be exactly as long as the size the form read from the server.
            Assert.Equal(CLng(tForm.GetField("dblSYSFileSize", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)), New FileInfo(strZiel).Length)
            ' the file the main window then starts is a program: a managed executable with an entry point
            Assert.NotNull(Assembly.ReflectionOnlyLoadFrom(strZiel).EntryPoint)
        End Using
        ' The connection breaks off during the download: not finished, not started as an update.
        Using frm As New frmPruefbuchUpdate
            frm.aktLizenzPur = New clsLizenzPur("", "", "", "", "")
            ' Here the form is shown, which also creates its handle.
            frm.Show()
            Dim tForm As Type = GetType(frmPruefbuchUpdate)
            tForm.GetMethod("PruefVersionDatenlesen", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing)
            Dim thServer As Threading.Thread = Nothing
            ' The download address is pointed at EinmalServer, which sends 4 KB and then resets
            ' the connection.
            tForm.GetField("strSYSLocalPfad", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frm, EinmalServer(AddressOf Abreissen, thServer))
            tForm.GetMethod("butWeiter_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {frm, EventArgs.Empty})
            WorkerAbwarten(frm.BackgroundWorker1, thServer)
            ' The text is compared exactly as the program writes it, spelling included.
            Assert.Equal("Donwload abgebrochen", frm.lblNachrichten.Text)
            Assert.True(frm.butAbbruch.Visible)
            Assert.NotEqual("Update", frm.aktLizenzPur.Status)
        End Using
        ' The first download's file is removed once both cases are done.
        File.Delete(strZiel)
    End Sub

    <Fact>
    Public Sub ProtokolldownloadZeigtDieAblehnungDesServers()
        ' strSYSUpdateGetFile gets the local address only when RENBEDOR_GETFILE_URL is unset or
        ' empty.
        If Environment.GetEnvironmentVariable("RENBEDOR_GETFILE_URL") = "" Then strSYSUpdateGetFile = "http://127.0.0.1:8765/getit.aspx"
        Using frm As New frmProtokollUpdate
            frm.aktLizenzPur = New clsLizenzPur("", "", "", "", "")
            Dim h As IntPtr = frm.Handle ' for the worker's Invoke
            Dim tForm As Type = GetType(frmProtokollUpdate)
            tForm.GetMethod("DownloadVorbereiten", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing)
            tForm.GetMethod("butWeiter_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {frm, EventArgs.Empty})
            Dim datEnde As Date = Now.AddSeconds(30)
            Do While frm.aktLizenzPur.Status <> "Fehler" AndAlso Now < datEnde
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            ' One more round of messages lets the label update that follows the status change run
            ' before the assertions.
            Application.DoEvents()
            Assert.Equal("Fehler", frm.aktLizenzPur.Status)
            Assert.Contains("Lizenz", frm.lblNachrichten.Text)
            ' Abbrechen now closes the dialog.
            tForm.GetMethod("butAbbruch_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {frm, EventArgs.Empty})
            ' After Abbrechen the status becomes Close.
            Assert.Equal("Close", frm.aktLizenzPur.Status)
        End Using
    End Sub

    ''' <summary>
    ''' A one-request server on this machine: it reads the request, answers 200 with the headers of
    ''' a granted download (as the client reads them) and Content-Length 100000, then sends as
    ''' Senden does. Returns its address.
    ''' </summary>
    Private Shared Function EinmalServer(ByVal Senden As Action(Of Net.Sockets.Socket), ByRef thServer As Threading.Thread) As String
        ' Port 0 lets the system pick a free port. The address returned below reads that port
        ' back.
        Dim lst As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        lst.Start()
        ' The thread serves exactly one connection and then stops the listener.
        thServer = New Threading.Thread(Sub()
                                            Using sock As Net.Sockets.Socket = lst.AcceptSocket()
                                                ' the whole request: headers, then a body of Content-Length bytes if any
                                                Dim strAnfrage As String = "", buf(4095) As Byte
                                                ' The loop reads until the blank line after the
                                                ' headers is seen and the body has arrived. For
                                                ' example, with headers ending at index 100 and
                                                ' Content-Length: 20, it needs 124 characters.
                                                ' Without that header Val gives 0. AndAlso keeps
                                                ' IndexOf from running before the blank line exists.
                                                Do Until strAnfrage.Contains(vbCrLf & vbCrLf) AndAlso strAnfrage.Length >= strAnfrage.IndexOf(vbCrLf & vbCrLf) + 4 + Val(Text.RegularExpressions.Regex.Match(strAnfrage, "Content-Length: (\d+)").Groups(1).Value)
                                                    strAnfrage &= Text.Encoding.ASCII.GetString(buf, 0, sock.Receive(buf))
                                                Loop
                                                ' The header values go through strClientInfoEncrypt,
                                                ' as the client expects them. The Content-Length of
                                                ' 100000 is declared whatever Senden sends, so a
                                                ' shorter body leaves the download incomplete.
                                                sock.Send(Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "IDDocu: " & strClientInfoEncrypt("7") & vbCrLf & "DocuName: " & strClientInfoEncrypt("PortokolleONLV4.zip") & vbCrLf & "Content-Length: 100000" & vbCrLf & vbCrLf))
                                                ' After Senden returns, End Using closes the socket.
                                                Senden(sock)
                                            End Using
                                            lst.Stop()
                                        End Sub)
        thServer.Start()
        ' The URL carries the chosen port and the path /getit.aspx.
        Return "http://localhost:" & CType(lst.LocalEndpoint, Net.IPEndPoint).Port & "/getit.aspx"
    End Function

    ''' <summary>Waits until the form's worker has ended and the server has answered.</summary>
    Private Shared Sub WorkerAbwarten(ByVal bgw As BackgroundWorker, ByVal thServer As Threading.Thread, Optional ByVal Waehrenddessen As Action = Nothing)
        Dim datEnde As Date = Now.AddSeconds(30)
        Do While bgw.IsBusy AndAlso Now < datEnde
            ' Waehrenddessen runs on every round, so a caller can act while bytes are still
            ' arriving.
            If Waehrenddessen IsNot Nothing Then Waehrenddessen()
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        ' A last DoEvents handles the completion the worker posted.
        Application.DoEvents()
        ' The server thread must finish within 10 seconds.
        Assert.True(thServer.Join(10000))
    End Sub

    ''' <summary>The protocol download from EinmalServer into a test folder, after Abbrechen once bytes came if asked.</summary>
    Private Shared Function ProtokolldownloadGegen(ByVal Senden As Action(Of Net.Sockets.Socket), Optional ByVal bolAbbrechen As Boolean = False) As frmProtokollUpdate
        ' Both globals are saved here and restored in Finally.
        Dim strAlt() As String = {strSYSUpdateGetFile, strSYSDirectoryProtokolle}
        Dim thServer As Threading.Thread = Nothing
        strSYSUpdateGetFile = EinmalServer(Senden, thServer)
        ' Each run gets a fresh folder for the downloaded protocols.
        strSYSDirectoryProtokolle = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "QuadeRexProtokolle" & Guid.NewGuid.ToString("N"))).FullName
        Dim frm As New frmProtokollUpdate
        Try
            frm.aktLizenzPur = New clsLizenzPur("", "", "", "", "")
            frm.Show()
            Dim tForm As Type = GetType(frmProtokollUpdate)
            tForm.GetMethod("butWeiter_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {frm, EventArgs.Empty})
            ' With bolAbbrechen set, Abbrechen is clicked once the detail progress bar shows that
            ' bytes have arrived. The flag is then cleared, so the click happens only once.
            WorkerAbwarten(frm.BackgroundWorker1, thServer, Sub()
                                                                If bolAbbrechen AndAlso frm.pgbDetail.Value > 0 Then
                                                                    bolAbbrechen = False
                                                                    tForm.GetMethod("butAbbruch_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {frm, EventArgs.Empty})
                                                                End If
                                                            End Sub)
        Finally
            ' The folder is deleted and the globals restored even if the run throws. The form is
            ' returned for the caller to check and dispose.
            Directory.Delete(strSYSDirectoryProtokolle, True)
            strSYSUpdateGetFile = strAlt(0) : strSYSDirectoryProtokolle = strAlt(1)
        End Try
        Return frm
    End Function

    ''' <summary>The server sends 4 KB, then resets the connection.</summary>
    Private Shared Sub Abreissen(ByVal sock As Net.Sockets.Socket)
        ' The server sends 4096 zero bytes, fewer than the 100000 it declared.
        sock.Send(New Byte(4095) {})
        ' Lingering on with a zero timeout makes the close in EinmalServer send a TCP reset
        ' instead of an orderly shutdown.
        sock.LingerState = New Net.Sockets.LingerOption(True, 0)
    End Sub

    <Fact>
    Public Sub ProtokolldownloadMeldetAbbruchAbrissUndDefektesArchiv()
        ' Abbrechen while the server still sends: the dialog closes (its worker may not close it across threads).
        Dim bolPruefenAlt As Boolean = Control.CheckForIllegalCrossThreadCalls
        ' With cross-thread checks on, any access to the form from the worker thread throws, so
        ' the close has to happen on the UI thread.
        Control.CheckForIllegalCrossThreadCalls = True
        Try
            Using frm As frmProtokollUpdate = ProtokolldownloadGegen(Sub(sock)
                                                                          Try
                                                                              ' The server sends 190 × 500 = 95000 bytes over
                                                                              ' about 9.5 seconds, below the declared 100000,
                                                                              ' which leaves time to click Abbrechen. The
                                                                              ' SocketException raised once the client closes is
                                                                              ' swallowed.
                                                                              For i As Integer = 1 To 190
                                                                                  sock.Send(New Byte(499) {})
                                                                                  Threading.Thread.Sleep(50)
                                                                              Next
                                                                          Catch ex As Net.Sockets.SocketException
                                                                          End Try
                                                                      End Sub, True)
                Assert.Equal("Close", frm.aktLizenzPur.Status)
                Assert.True(frm.IsDisposed)
            End Using
        Finally
            ' The earlier cross-thread setting is restored even if an assertion fails.
            Control.CheckForIllegalCrossThreadCalls = bolPruefenAlt
        End Try
        ' The connection breaks off during the download: not finished, Abbrechen closes.
        Using frm As frmProtokollUpdate = ProtokolldownloadGegen(AddressOf Abreissen)
            Assert.Equal("Fehler", frm.aktLizenzPur.Status)
            Assert.Equal("Donwload wurde nicht abgeschlossen", frm.lblNachrichten.Text)
            Assert.True(frm.butAbbruch.Visible)
        End Using
        ' All bytes came, but they are no archive: not reported as done.
        Using frm As frmProtokollUpdate = ProtokolldownloadGegen(Sub(sock) sock.Send(New Byte(99999) {}))
            Assert.Equal("Fehler", frm.aktLizenzPur.Status)
            ' The dialog stays open after the error.
            Assert.False(frm.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub LizenzAssistentZeigtDieAblehnungDesServersFuerEinenSchluesselDerRichtigenForm()
        Dim lstMeldungen As New List(Of String)
        ' The private msgbox_text field holds the text of each message box form.
        Dim fldText As FieldInfo = GetType(Form).Assembly.GetType("System.Windows.Forms.MessageBox+MessageBoxForm").GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Using timMeldungen As New Timer With {.Interval = 50}
            AddHandler timMeldungen.Tick, Sub()
                                              For Each frmMsg As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                                  If fldText.DeclaringType.IsInstanceOfType(frmMsg) AndAlso frmMsg.Visible Then
                                                      lstMeldungen.Add(CStr(fldText.GetValue(frmMsg)))
                                                      ' Setting DialogResult closes the box with OK.
                                                      frmMsg.DialogResult = DialogResult.OK
                                                  End If
                                              Next
                                          End Sub
            timMeldungen.Start()
            Using frm As New frmLizenzAssistent
                frm.aktLizenzPur = New clsLizenzPur("", "", "", "", "")
                ' a value of the key form only (never a licence)
                frm.txtTab1Lizenzkey.Text = String.Join("-", Enumerable.Repeat("ABCDE", 5))
                ' The handler sends the key to the server. Any message box it opens is read and
                ' closed by the timer.
                GetType(frmLizenzAssistent).GetMethod("butTab1Weiter_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {frm, EventArgs.Empty})
                ' Exactly one message is shown, and it is the server's refusal.
                Assert.Equal({"Die Lizenz wurde vom RENBEDOR-Server nicht bestätigt. Dieser Server gibt keine Lizenzen frei."}, lstMeldungen)
                ' No key is carried over to the second tab.
                Assert.Equal("", frm.txtTab2Lizenzkey.Text)
            End Using
        End Using
        ' The global licence flag stays False.
        Assert.False(bolSYSAppLizenzGueltig)
    End Sub

End Class
