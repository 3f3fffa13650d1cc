' Downloads a zip of protocol files from the update service on a background thread and unpacks it
' into the protocol directory, reporting the outcome to the caller through aktLizenzPur.Status.
' The form's Load prepares the buttons, and the Weiter button then starts BackgroundWorker1.
' DoWork posts the licence data, reads the response headers, streams the body into the temp folder
' and extracts it. Because only the UI thread may touch controls, the worker hands progress to
' ChangeTexts and the result to DownloadComplete through Me.Invoke. Cancelling, either with the
' Abbruch button or by closing the form, only sets the worker's cancellation flag, and the
' download loop checks it once per chunk.
Imports System.Net
Imports System.Web
Imports System.Threading
Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Security
Imports C1.C1Zip


Public Class frmProtokollUpdate

    ''' <summary>
    ''' Must be set by the caller before any button is pressed; the form writes its result into
    ''' Status as "Close" (aborted), "Fehler" (failed) or "Update" (files replaced).
    ''' </summary>
    Public aktLizenzPur As clsLizenzPur

    Private bolAufbau As Boolean
    Private bolFirstTime As Boolean = True
    Private strSYSLocalVersion As String
    Private strSYSLocalPfad As String
    Private dblSYSFileSize As Long

    ''' <summary>
    ''' bolUpdateAble lets the first Weiter click start the download, and bolUpdateInProgess decides
    ''' whether Abbruch cancels the worker or closes the form.
    ''' </summary>
    Private bolUpdateAble As Boolean = False
    Private bolUpdateInProgess As Boolean = False

    ''' <summary>
    ''' All buttons and the progress bar start hidden, and the label gets its heading plus a blank
    ''' line so DownloadVorbereiten can append its instruction beneath it.
    ''' </summary>
    Public Sub New()

        ' Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        Me.Icon = My.Resources.FSVPBIcon
        ' Initialisierungen nach dem InitializeComponent()-Aufruf hinzufügen.
        Me.butProxy.Visible = False
        Me.butAbbruch.Visible = False
        Me.pgbDetail.Visible = False
        Me.butWeiter.Visible = False
        Me.lblNachrichten.Text = "RENBEDOR Prüfbuch Protokolle" & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10)


    End Sub


    Private Sub frmProtokollUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub timStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timStart.Tick
    End Sub

    ''' <summary>
    ''' Nothing is downloaded on load; the form only switches into the "ready" state and waits for
    ''' the Weiter button.
    ''' </summary>
    Private Sub frmProtokollUpdate_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        DownloadVorbereiten()
    End Sub

    ''' <summary>
    ''' Closing the form mid-download only requests cancellation; the worker notices it at the next
    ''' chunk and deletes its partial file itself.
    ''' </summary>
    Private Sub frmProtokollUpdate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If BackgroundWorker1.IsBusy = True Then
            BackgroundWorker1.CancelAsync()
        End If
    End Sub

    ''' <summary>
    ''' Shows the configuration dialog modally, rereads the proxy settings after it closes, then
    ''' resets the UI to the searching state and restarts timStart.
    ''' </summary>
    Private Sub butProxy_Click(sender As System.Object, e As System.EventArgs) Handles butProxy.Click
        Dim aktReport As New frmOPTKonfiguration
        aktReport.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        aktReport.MaximizeBox = False
        aktReport.MinimizeBox = False
        aktReport.ShowInTaskbar = False
        aktReport.ControlBox = False
        aktReport.StartPosition = FormStartPosition.CenterParent
        aktReport.ShowDialog(Me)


        ProxyDatenlesen()
        Me.butProxy.Visible = False
        Me.butAbbruch.Visible = False
        Me.pgbDetail.Visible = False
        Me.butWeiter.Visible = False
        Me.lblNachrichten.Text = "Es werden Updates gesucht." & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & "Bitte warten...."
        ' Reset together with the timer restart so the next tick is treated as the first one
        ' again.
        bolFirstTime = True
        Me.timStart.Enabled = True
        Me.timStart.Start()

    End Sub

    ''' <summary>
    ''' During a download this only sets the cancellation flag and leaves the form open; DoWork then
    ''' closes it. Otherwise it closes at once with status "Close".
    ''' </summary>
    Private Sub butAbbruch_Click(sender As System.Object, e As System.EventArgs) Handles butAbbruch.Click
        If bolUpdateInProgess = True Then
            BackgroundWorker1.CancelAsync()
        Else
            aktLizenzPur.Status = "Close"
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Appends to the heading set in the constructor (it uses &amp;=), so it must run after the
    ''' constructor and only once.
    ''' </summary>
    Private Sub DownloadVorbereiten()
        Me.lblNachrichten.Text &= "Mit dem Button [Weiter] wird der Download und die Übernahme der Protokolle gestartet."

        Me.butAbbruch.Visible = True
        Me.butWeiter.Visible = True
        Me.butProxy.Visible = False

        Me.pgbDetail.Visible = False

        bolUpdateAble = True
        bolUpdateInProgess = False
    End Sub

    ''' <summary>
    ''' The first click clears bolUpdateAble and starts the worker; any later click, which cannot
    ''' happen while Weiter is hidden during the download, closes the form with status "Close".
    ''' </summary>
    Private Sub butWeiter_Click(sender As System.Object, e As System.EventArgs) Handles butWeiter.Click
        If bolUpdateAble = True Then
            bolUpdateAble = False
            bolUpdateInProgess = True

            Me.butAbbruch.Visible = True
            Me.butWeiter.Visible = False
            Me.butProxy.Visible = False

            Me.pgbDetail.Visible = True

            BackgroundWorker1.RunWorkerAsync()
        Else
            Me.butAbbruch.Visible = False
            Me.butWeiter.Visible = False
            Me.butProxy.Visible = False

            Me.pgbDetail.Visible = False

            aktLizenzPur.Status = "Close"
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread via Invoke from DoWork. A nonzero value means aborted or failed: the
    ''' form stays open with only Abbruch visible, and because bolUpdateInProgess is now False, that
    ''' button closes it.
    ''' </summary>
    Public Sub DownloadComplete(ByVal cancelled As Short)
        ' Funktion, die nach dem Download aufgerufen wird
        ' Dieser läuft im MainThread und kann daher Steuerelemente ändern

        Me.pgbDetail.Value = 0
        bolUpdateInProgess = False

        If cancelled Then
            ' Download abgebrochen oder Fehler beim Update

            Me.lblNachrichten.Text = "Donwload wurde nicht abgeschlossen"
            Me.butProxy.Visible = False
            Me.butAbbruch.Visible = True
            Me.pgbDetail.Visible = True
            Me.butWeiter.Visible = False
            ' When the user cancelled, DoWork overwrites this with "Close" right after this call
            ' returns.
            aktLizenzPur.Status = "Fehler"
        Else
            Me.lblNachrichten.Text = "Download erfolgreich" & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & "Dateien wurden erstellt."
            ' Nach Download wieder starten
            Me.butProxy.Visible = False
            Me.butAbbruch.Visible = False
            Me.pgbDetail.Visible = False
            Me.butWeiter.Visible = False
            aktLizenzPur.Status = "Update"
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Signatures that Me.Invoke uses to marshal the worker's calls onto the UI thread.
    ''' </summary>
    Public Delegate Sub ChangeTextsSafe(ByVal length As Long, ByVal position As Long, ByVal percent As Long, ByVal speed As Double)
    Public Delegate Sub DownloadCompleteSafe(ByVal cancelled As Boolean)

    ''' <summary>
    ''' Rebuilds the label on each call. A speed of -1 means no measurement yet. Example: length
    ''' 40960 and speed 81920 show "40 KB" and "80 KB/s".
    ''' </summary>
    Public Sub ChangeTexts(ByVal length As Long, ByVal position As Long, ByVal percent As Long, ByVal speed As Double)
        ' Funktion, die die Nachrichten und den Fortschrittsbalken update
        ' Diese läuft im MainThread und kann daher Steuerelemente ändern

        Me.lblNachrichten.Text = "Datei-Download wird durchgeführt" & ChrW(13) & ChrW(10)
        Me.lblNachrichten.Text &= "Dateigröße: " & Math.Round(length / 1024, 2) & " KB" & ChrW(13) & ChrW(10)
        If speed = -1 Then
            Me.lblNachrichten.Text &= "Download-Geschwindigkeit: Berechnung erfolgt..."
        Else
            Me.lblNachrichten.Text &= "Download-Geschwindigkeit: " & Math.Round(speed / 1024, 2) & " KB/s"
        End If

        Me.lblNachrichten.Refresh()

        ' Percent comes straight from DoWork, which computes it as downloaded bytes times 100
        ' divided by the Content-Length.
        Me.pgbDetail.Value = percent
        Me.pgbDetail.Text = "Download " & FormatNumber(position / 1024, 0, TriState.True, TriState.True, TriState.True) & " kB von " & FormatNumber(length / 1024, 0, TriState.True, TriState.True, TriState.True) & "kB (" & percent & "%)"
        Me.pgbDetail.Refresh()

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Phase one posts the request and reads the headers, and any error
    ''' there ends through DownloadComplete(True). Phase two streams the body to a temp file. Phase
    ''' three clears the protocol directory and unpacks the zip into it.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Download durchführen

        Dim strIDDocu As String
        Dim strIDVersion As String = ""
        strIDDocu = ""
        Dim strMeldung As String = ""
        Dim strLocation As String

        ' The zip is staged in the user's temp folder and deleted again after unpacking,
        ' cancelling or a read error.
        strLocation = System.IO.Path.GetTempPath()

        Dim myHttpWebResponse As HttpWebResponse

        Try

            ' Datei downloaden
            Dim myHttpWebRequest As HttpWebRequest = CType(WebRequest.Create(strSYSUpdateGetFile), HttpWebRequest)


            'Proxy Konfiguration
            If strSYSProxyServer <> "" Then
                If InStr(LCase(strSYSProxyServer), "https://") = 0 Then
                    strSYSProxyServer = Replace(strSYSProxyServer, "http://", "")
                    strSYSProxyServer = "http://" & strSYSProxyServer
                End If

                Dim strAuth As String = ""
                ' Maps the stored number to the authentication scheme name given to the
                ' CredentialCache; any value outside 0 to 9 leaves the scheme as "".
                Select Case strSYSProxyAuthType
                    Case 0
                        strAuth = "Anonymous"
                    Case 1
                        strAuth = "Basic"
                    Case 2
                        strAuth = "Negotiate"
                    Case 3
                        strAuth = "Ntlm"
                    Case 4
                        strAuth = "Digest"
                    Case 5
                        strAuth = "Sicily"
                    Case 6
                        strAuth = "Dpa"
                    Case 7
                        strAuth = "Msn"
                    Case 8
                        strAuth = "External"
                    Case 9
                        strAuth = "Kerberos"
                End Select

                myHttpWebRequest.Proxy = New WebProxy(strSYSProxyServer, True)
                If Trim(strSYSProxyDomain) <> "" Then
                    Dim credCache As New CredentialCache()
                    credCache.Add(New Uri(strSYSProxyServer), strAuth, New NetworkCredential(Trim(strSYSProxyDomain) + "\" + strSYSProxyUser, strSYSProxyPassword))
                    myHttpWebRequest.Proxy.Credentials = credCache
                Else
                    Dim credCache As New CredentialCache()
                    credCache.Add(New Uri(strSYSProxyServer), strAuth, New NetworkCredential(strSYSProxyUser, strSYSProxyPassword))
                    myHttpWebRequest.Proxy.Credentials = credCache
                End If
                ' Requests through a configured proxy use HTTP 1.0 without keep-alive; the direct
                ' route keeps the defaults.
                myHttpWebRequest.KeepAlive = False
                myHttpWebRequest.ProtocolVersion = HttpVersion.Version10
            Else
                myHttpWebRequest.Proxy.Credentials = CredentialCache.DefaultCredentials
            End If


            'Get or Post
            myHttpWebRequest.UserAgent = "SellaRenClient"

            myHttpWebRequest.Method = "POST"
            myHttpWebRequest.ContentType = "application/x-www-form-urlencoded"

            ' The body is one pipe-separated string, "ID|key=value|...", naming the requested
            ' table and zip file plus the customer and licence fields.
            Dim myPostData As String = "ID|"
            myPostData &= "strDatatableName=PortokolleONLV4" & "|"
            myPostData &= "strIDFilename=" & "PortokolleONLV4.zip" & "|"
            myPostData &= "strName=" & strSYSAppKunde & "|"
            myPostData &= "strOrt=" & strSYSAppOrt & "|"
            myPostData &= "strMachineID=" + strSYSMachineID & "|"
            myPostData &= "strLizenzkey=" & strSYSAppLizenzkey & "|"
            myPostData &= "strRegistrierkey=" & strSYSAppRegistrierkey & "|"
            myPostData &= "strFreischaltkey=" + strSYSAppFreischaltkey
            ' The value returned by strEncrypt, not the plain list, is what gets UTF-8 encoded and
            ' posted.
            myPostData = strEncrypt(myPostData)

            Dim byte1 As [Byte]() = System.Text.Encoding.UTF8.GetBytes(myPostData)

            ' Set the content length of the string being posted.
            myHttpWebRequest.ContentLength = byte1.Length

            ' ContentLength must already be set when the request stream is opened, so the byte
            ' conversion has to come first.
            Dim newStream As Stream = myHttpWebRequest.GetRequestStream()
            newStream.Write(byte1, 0, byte1.Length)
            newStream.Close()

            ' Get the response.
            myHttpWebResponse = CType(myHttpWebRequest.GetResponse(), HttpWebResponse)

            Dim myHeader As String

            ' Headerinfo auslesen
            For Each myHeader In myHttpWebResponse.Headers.AllKeys
                Select Case myHeader
                    Case "IDDocu"
                        ' Appending a line break and then trimming turns a missing header value
                        ' into "" and strips surrounding whitespace. Note that the IDDocu header
                        ' feeds strIDVersion, which is later compared with "FEHLER".
                        strIDVersion = Trim(myHttpWebResponse.Headers(myHeader) & Environment.NewLine)
                    Case "DocuName"
                        strIDDocu = Trim(myHttpWebResponse.Headers(myHeader) & Environment.NewLine)
                    Case "Meldung"
                        strMeldung = Trim(myHttpWebResponse.Headers(myHeader) & Environment.NewLine)
                End Select

            Next

            ' Info-Strings entschlüsseln
            If strIDVersion <> "" And strIDVersion.Length > 2 Then
                ' Values of two characters or fewer are kept as received and are not passed to
                ' strClientInfoDecrypt.
                strIDVersion = strClientInfoDecrypt(strIDVersion)
            End If

            If strIDDocu <> "" And strIDDocu.Length > 2 Then
                strIDDocu = strClientInfoDecrypt(strIDDocu)

            End If
            ' Keeps only the file name so the target stays in the temp folder; "a\b\x.zip" becomes
            ' "x.zip".
            strIDDocu = Path.GetFileName(strIDDocu)

            If strMeldung <> "" And strMeldung.Length > 2 Then
                strMeldung = strClientInfoDecrypt(strMeldung)
            End If

            Dim strFileNameTarget As String
            strFileNameTarget = Path.Combine(strLocation, strIDDocu)
            ' A leftover file from an earlier run is removed before the new download opens the
            ' same name.
            If File.Exists(strFileNameTarget) Then
                File.Delete(strFileNameTarget)
            End If

        Catch ex As Exception
            ' Any failure while building the request, sending it or reading headers ends the
            ' worker here, so the code after Try only runs with a valid response.
            Dim d As New DownloadCompleteSafe(AddressOf Me.DownloadComplete)


            ' Aufruf der Funktion (muss per Delegate gemacht werden, da die 
            ' Funktion auf einen anderen Thread (MainThread) ausgeführt wird, 
            ' da nur der eine Steuerelemente ändern kann
            Me.Invoke(d, New Object() {True})
            ' an dieser Stelle den Thread abbrechen
            Exit Sub
        End Try


        ' "FEHLER" from the decrypted version header means nothing is downloaded; the server's
        ' message is shown instead.
        If strIDVersion <> "FEHLER" Then
            ' KEIN Fehler: Download ausführen
            Dim lenComplete As Long = myHttpWebResponse.ContentLength


            ' Neues Delegate für Function ChangeTexts erzeugen
            Dim d2 As New ChangeTextsSafe(AddressOf Me.ChangeTexts)


            ' Shows the file size before the first chunk arrives, with zero progress.
            Me.Invoke(d2, New Object() {lenComplete, 0, 0, 0})


            ' Datei zum Schreiben öffnen
            Dim newFile As New FileStream(Path.Combine(strLocation, strIDDocu), FileMode.Create)

            ' temporäre Variablen für Berechnung der Download-Geschwindigkeit
            Dim watch As New Stopwatch()
            Dim dblSpeed As Double = -1
            Dim countForSpeed As Long = 0

            Dim lenPerStep As Long
            Dim lenDownloaded As Long = 0
            Dim percent As Long
            Dim downBuffer As Byte()

            Try
                ' Reads up to 4096 bytes per pass until a read returns 0 or cancellation is
                ' requested. Example: with Content-Length 40960, the third full chunk gives 12288
                ' * 100 / 40960 = 30 percent.
                Do Until Me.BackgroundWorker1.CancellationPending
                    ' Schleife, bis Download fertig oder Download abgebrochen


                    watch.Start() ' Stopwatch starten

                    ' Neuer Buffer von 4096 Bytes
                    downBuffer = New [Byte](4095) {}


                    ' grösstmöglichen Teil der Datei downloaden in Buffer, dabei die wirklich
                    ' downgeloadete Anzahl Bytes lenPerStep zurückgeben
                    lenPerStep = myHttpWebResponse.GetResponseStream().Read(downBuffer, 0, 4096)

                    ' foldendes wird nur im Debug-Mode angezeigt
                    ' Die Ausgaben können im Ausgabe-Fenster gelesen werden
                    Debug.Print("Buffer is " & lenPerStep & " groß")

                    'gedownloadete Bytes hochzählen
                    lenDownloaded += lenPerStep

                    ' Prozentzahl berechnen
                    percent = CLng((lenDownloaded * 100 / lenComplete))

                    ' Änderungen in GUI einspielen
                    Me.Invoke(d2, New Object() {lenComplete, lenDownloaded, percent, dblSpeed})

                    ' The UI has already been updated with this read's totals, so the final 0-byte
                    ' read still pushes a last progress update before the loop ends.
                    If lenPerStep = 0 Then
                        ' nichts downgeloaded. Ende der Datei
                        Exit Do
                    Else
                        ' bisher downgeloadeten Daten in die Datei schreiben
                        newFile.Write(downBuffer, 0, CType(lenPerStep, Integer))

                        watch.Stop() ' Stopwatch stoppen

                        ' counter hochzählen für ungenauste Werte zu Begin vermeiden
                        countForSpeed += 1

                        ' nur jede 5te Schleife die Geschwindigkeit berechnen
                        If countForSpeed >= 5 Then
                            ' Beispiel:
                            ' in 5 Schleifen werden 4096*5 bytes = 20480 bytes gelesen
                            ' time = in Millisekunden in den 5 Schleifen verbraucht
                            ' Speed = 20468 / (time / 1000)    = pro Sekunde gedownloadete Bytes

                            dblSpeed = (4096 * 5) / (watch.ElapsedMilliseconds / 1000)
                            ' The stopwatch only runs between Start and Stop of each pass, so it
                            ' adds up five passes. Example: 250 ms for 5 passes gives 20480 / 0.25
                            ' = 81920 bytes per second, shown as 80 KB/s. Reset starts the next
                            ' group of five.
                            watch.Reset()
                            ' counter zurücksetzen
                            countForSpeed = 0
                        End If

                    End If
                Loop
            Catch
                ' Lesefehler (Netzwerk, Zeitüberschreitung): Datei verwerfen, Download als
                ' nicht abgeschlossen melden
                myHttpWebResponse.Close()
                ' The partial file is closed before it is deleted, because an open FileStream
                ' would block File.Delete.
                newFile.Close()
                File.Delete(Path.Combine(strLocation, strIDDocu))
                Me.Invoke(New DownloadCompleteSafe(AddressOf Me.DownloadComplete), New Object() {True})
                Exit Sub
            End Try

            ' Datei und Stream schließen
            myHttpWebResponse.GetResponseStream().Close()
            newFile.Close()


            ' Cancellation is checked after the streams are closed so the partial file can be
            ' deleted; nothing in the protocol directory has been touched yet.
            If Me.BackgroundWorker1.CancellationPending Then
                ' Update wurde abgebrochen

                ' heruntergeladene temporäre Datei löschen
                File.Delete(Path.Combine(strLocation, strIDDocu))

                ' Neues Delegate für Function DownloadComplete erzeugen
                Dim d3 As New DownloadCompleteSafe(AddressOf Me.DownloadComplete)
                Me.Invoke(d3, New Object() {True})
                ' Set after DownloadComplete, which writes "Fehler", so the caller sees "Close"
                ' for a user cancel.
                aktLizenzPur.Status = "Close"
                Me.Invoke(New MethodInvoker(AddressOf Me.Close))
                Exit Sub
            End If

            Dim bolFehler As Boolean = False
            ' Unpacking is a single Try block: an error at any point, even after old files were
            ' deleted, only sets bolFehler.
            If File.Exists(Path.Combine(strLocation, strIDDocu)) = True Then
                Try
                    ' Dir with vbDirectory returns "" for a missing folder. In that case, the
                    ' fixed folder under the common application data path and its Protokolle
                    ' subfolder are created, each followed by SetAccountRights.
                    If Dir(strSYSDirectoryProtokolle, vbDirectory) = "" Then
                        ' Common Datenverzeichnis
                        Dim strCommonPfad As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
                        If Dir(strCommonPfad & "\RENBEDORPruef", vbDirectory) = "" Then
                            MkDir((strCommonPfad & "\RENBEDORPruef"))
                            SetAccountRights(strCommonPfad & "\RENBEDORPruef")
                        End If
                        If Dir(strCommonPfad & "\RENBEDORPruef\Protokolle", vbDirectory) = "" Then
                            MkDir((strCommonPfad & "\RENBEDORPruef\Protokolle"))
                            SetAccountRights(strCommonPfad & "\RENBEDORPruef\Protokolle")
                        End If
                    End If

                    'erstmal alte Dateien löschen
                    Dim files As String() = Directory.GetFileSystemEntries(strSYSDirectoryProtokolle)

                    ' Delete all files and sub-directories.
                    For Each entry As String In files
                        ' Only files are deleted; subdirectories of the protocol directory and
                        ' their contents are kept.
                        If Not Directory.Exists(entry) Then
                            File.Delete(Path.Combine(strSYSDirectoryProtokolle, Path.GetFileName(entry)))
                        End If
                    Next


                    ' Each entry's file name, which may include a relative path, is combined with
                    ' the protocol directory before extraction.
                    Dim zip As New C1ZipFile


                    zip.Open(Path.Combine(strLocation, strIDDocu))
                    For Each entry As C1ZipEntry In zip.Entries
                        Dim strZiel As String = Path.Combine(strSYSDirectoryProtokolle, entry.FileName)
                        ' Entries whose resolved path would land outside the protocol directory
                        ' are silently skipped.
                        If IstImVerzeichnis(strSYSDirectoryProtokolle, strZiel) Then
                            entry.Extract(strZiel)
                        End If
                    Next


                    ' Reached only if every extraction succeeded; after an error, the temp zip is
                    ' left in place.
                    File.Delete(Path.Combine(strLocation, strIDDocu))

                Catch
                    ' The swallowed exception becomes True for DownloadComplete, which then keeps
                    ' the form open with status "Fehler".
                    bolFehler = True
                End Try
            End If


            ' Neues Delegate für Function DownloadComplete erzeugen
            Dim d3a As New DownloadCompleteSafe(AddressOf Me.DownloadComplete)
            ' Sets Status "Update" and closes the form, or "Fehler" after a failed unpack.
            Me.Invoke(d3a, New Object() {bolFehler})

        Else
            ' Der Server lehnt den Download ab: abschliessen und seine Meldung anzeigen
            myHttpWebResponse.Close()
            ' The order matters: DownloadComplete first writes its generic failure text, and the
            ' second Invoke then replaces it with the server's decrypted message.
            Me.Invoke(New DownloadCompleteSafe(AddressOf Me.DownloadComplete), New Object() {True})
            Me.Invoke(New MethodInvoker(Sub() Me.lblNachrichten.Text = strMeldung))
        End If


    End Sub

    ''' <summary>
    ''' Normalises both paths and checks the prefix without regard to case. A trailing separator is
    ''' added to the base first so that "C:\P2\x" does not count as inside "C:\P". Example: base
    ''' "C:\P" and target "C:\P\..\x.txt" resolve to "C:\P\" and "C:\x.txt", so the result is False.
    ''' </summary>
    Private Function IstImVerzeichnis(ByVal strBasis As String, ByVal strZiel As String) As Boolean
        Dim strBasisVoll As String = Path.GetFullPath(strBasis)
        If Not strBasisVoll.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            strBasisVoll &= Path.DirectorySeparatorChar
        End If
        Dim strZielVoll As String = Path.GetFullPath(strZiel)
        Return strZielVoll.StartsWith(strBasisVoll, StringComparison.OrdinalIgnoreCase)
    End Function


End Class
