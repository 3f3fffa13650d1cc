' Runs an update of local data against a remote service. On creation the form collapses its
' details panel and checks write rights on the data folder and on one data file. MakeWebUpdate
' checks that the data path is writable and compares the version from QuadeRex.CheckSoftware with
' dblSoftwareVersion. It then hands the work to a BackgroundWorker, whose DoWork calls
' UpdateWebStart with this form, the worker and bolNeueDaten. The worker and the UI thread share
' the public strCopy/intCopy fields, which ProgressChanged copies into the log box and progress
' bars. RunWorkerCompleted disposes the QuadeRex and restores the buttons, and closing the form
' with new data restarts the main window through MakeStart.
Imports System.ComponentModel

Public Class frmLokalWebUpdate
    ''' <summary>
    ''' Read only once, on the first Activated event; when True the update starts without a click.
    ''' </summary>
    Public bolAutoupdate As Boolean = False
    ''' <summary>
    ''' True only while the constructor sets up the controls.
    ''' </summary>
    Dim bolAufbau As Boolean
    ''' <summary>
    ''' Activated fires every time the form regains focus, so this flag limits the startup logic to
    ''' the first activation.
    ''' </summary>
    Dim bolFirstTime As Boolean = True
    ''' <summary>
    ''' Passed to UpdateWebStart; when it is True at close, butBeenden_Click closes every MDI child
    ''' of aktfrmHaupt and calls MakeStart.
    ''' </summary>
    Dim bolNeueDaten As Boolean
    Dim aktQuadeRex As QuadeRex
    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach DoWork, ProgressChanged, RunWorkerCompleted
    ''' and Disposed.
    ''' </summary>
    Private WithEvents bgwCopyThread As New BackgroundWorker

    ''' <summary>
    ''' Hand-over fields between worker and UI: DoWork resets them at the start of each run, and
    ''' ProgressChanged reads the log text, overall bar and detail bar values from them on the UI
    ''' thread.
    ''' </summary>
    Public strCopyTxtLogText As String
    Public strCopyPgbGesamtText As String
    ''' <summary>
    ''' Held as Long but converted with CInt in ProgressChanged; a value outside Integer range or
    ''' outside the bar's range throws there and is skipped.
    ''' </summary>
    Public intCopyPgbGesamtValue As Long
    Public strCopyPgbDetailText As String
    Public intCopyPgbDetailValue As Long
    Public intCopyPgbDetailMaximum As Long
    Public strCopyPgbDetailFileText As String
    Public intCopyPgbDetailFileValue As Long
    Public intCopyPgbDetailFileMaximum As Long
    Public strCopyDGIDProduktgruppe As String
    Public strCopyDGStatus As String
    Public strCopyDGMeldung As String

    ''' <summary>
    ''' Set by DoWork's catch block; read by timBeenden_Tick and RunWorkerCompleted, and reset only
    ''' by butRENBEDORUpdate_Click.
    ''' </summary>
    Public bolCopyFehler As Boolean = False

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Icon = My.Resources.FSVPBIcon

        ' Layout is suspended so that collapsing the form and hiding controls are drawn as one
        ' change.
        SuspendLayout()

        Try
            bolAufbau = True
            bolNeueDaten = False

            ' The checkbox shows the saved UpdateRemember value; when the setting is False the box
            ' simply stays unchecked.
            chkErinnerung.Checked = False
            If My.Settings.UpdateRemember = True Then
                chkErinnerung.Checked = My.Settings.UpdateRemember
            End If

            bolAufbau = False

            butBeenden.Focus()
            pgbGesamt.Text = ""
            pgbDetail.Text = ""

            ' The form starts collapsed; FormVerkleinern hides the log and shifts controls up by
            ' 340, and butDetails toggles back.
            FormVerkleinern()

            ' With an empty data path no rights are checked and every button keeps its designer
            ' visibility.
            If strSYSDBPfad <> "" Then

                ' Durchführung Access Rights Check für alle User
                Dim ctlEntry As AccessRightsDetail
                Dim bolAccess As Boolean = True

                ' The folder and RENBEDORPruef.fgd must each grant write or full control; failing
                ' either one clears bolAccess.
                ctlEntry = CheckAccountRights(strSYSDBPfad)

                If Not (ctlEntry.bolFullControl Or ctlEntry.bolWrite) Then
                    bolAccess = False
                End If

                ctlEntry = CheckAccountRights(strSYSDBPfad + "\RENBEDORPruef.fgd")

                If Not (ctlEntry.bolFullControl Or ctlEntry.bolWrite) Then
                    bolAccess = False
                End If

                ' Without rights only the close button remains, so the update cannot be started by
                ' click; an auto update still reaches MakeWebUpdate, which repeats its own
                ' CheckWriteAble test.
                If bolAccess = False Then
                    MessageBox.Show("Das Update kann nicht durchgeführt werden, das Sie keine Schreiberechte für den Datenordener und/oder den Datenfile besitzen!", "Schreiberechte nicht vorhanden", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    butDetails.Visible = False
                    butRENBEDORUpdate.Visible = False
                    butAbbrechen.Visible = False
                    butBeenden.Visible = True
                End If

            End If

        Catch ex As Exception
        End Try

        ResumeLayout()

    End Sub

    Private Sub frmLokalWebUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmLokalWebUpdate_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If bolFirstTime = True Then
            bolFirstTime = False
            ' DoEvents and Refresh paint the form first, because MakeWebUpdate's service call
            ' blocks the UI thread until it returns.
            Application.DoEvents()
            Refresh()

            If bolAutoupdate Then MakeWebUpdate()
        End If
    End Sub

    Private Sub frmLokalWebUpdate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' CancelAsync only sets CancellationPending; closing does not wait for the worker to
        ' finish.
        If bgwCopyThread.IsBusy Then
            bgwCopyThread.CancelAsync()
        End If
    End Sub

    Private Sub butBeenden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butBeenden.Click
        ' New data was loaded, so open MDI children are closed before MakeStart rebuilds the start
        ' state.
        If bolNeueDaten Then
            For Each frmAktiv As Form In aktfrmHaupt.MdiChildren
                frmAktiv.Close()
            Next
            MakeStart()
        End If
        ' The reminder choice is saved on every close through this button, whether or not an
        ' update ran.
        My.Settings.UpdateRemember = chkErinnerung.Checked
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub butAbbrechen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butAbbrechen.Click
        ' Disabling the button prevents repeated cancel requests while the worker finishes its
        ' current step.
        bgwCopyThread.CancelAsync()
        butAbbrechen.Enabled = False
    End Sub

    Private Sub butRENBEDORUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butRENBEDORUpdate.Click
        ' Clearing the flag stops the timer from calling MakeWorkerError for the new run.
        bolCopyFehler = False
        MakeWebUpdate()
    End Sub

    Private Sub MakeWebUpdate()
        ' Returns before any button or cursor change, so the form stays as it was.
        If CheckWriteAble(strSYSDBPfad, "") = False Then
            MsgBox("Der Datenpfad ist schreibgeschützt, daher kann kein Update erfolgen!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        lblBitteWarten.Visible = True
        butRENBEDORUpdate.Visible = False
        butBeenden.Visible = False
        ' A previous successful run may have left the close button showing "Weiter", so text and
        ' image are reset here.
        butBeenden.Text = "Beenden"
        butBeenden.Appearance.Image = My.Resources.picCloseWindow32
        butAbbrechen.Visible = True
        ' The abort button takes the close button's place while the update runs.
        butAbbrechen.Top = butBeenden.Top
        picAnimation.Visible = True
        Cursor = Cursors.WaitCursor
        ' The log is prepended, so the newest entry is always on top.
        txtLog.Text = Now() & " Updateservice wird initialisiert" & vbNewLine & txtLog.Text
        pgbGesamt.Text = "Updateservice wird initialisiert"

        Application.DoEvents()
        Refresh()

        Dim dblVersion As Double
        Try
            aktQuadeRex = New QuadeRex
            ' Any exception from creating QuadeRex or from CheckSoftware is reported as a
            ' connection failure, with a hint about proxy settings.
            dblVersion = aktQuadeRex.CheckSoftware(3)

        Catch ex As Exception
            MsgBox("Die Verbindung mit dem RENBEDOR-Service konnte nicht hergestellt werden." + vbNewLine + vbNewLine + "Falls Sie einen Proxy-Server verwenden, überprüfen Sie bitte die Daten unter Menü/Daten/Proxy Einstellungen.", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            If aktQuadeRex IsNot Nothing Then aktQuadeRex.Dispose()
            txtLog.Text = Now() & " Die Verbindung mit dem RENBEDOR-Service konnte nicht hergestellt werden." & vbNewLine & txtLog.Text
            pgbGesamt.Text = ""

            Application.DoEvents()
            Refresh()

            Cursor = Cursors.Default
            lblBitteWarten.Visible = False
            butRENBEDORUpdate.Visible = False
            butBeenden.Visible = True
            butAbbrechen.Visible = False
            picAnimation.Visible = False
            Exit Sub
        End Try


        Try
            ' Example: the service returns 2.5 and dblSoftwareVersion is 2.4, so the update is
            ' blocked; a result of 0 or less never blocks it.
            If dblVersion > 0 AndAlso dblVersion > dblSoftwareVersion Then
                txtLog.Text = Now() & " Es wird eine neue Softwareversion benötigt!" & vbNewLine & txtLog.Text
                MsgBox("Es ist eine neuere Softwareversion vorhanden!" + vbNewLine + vbNewLine + "Bitte installieren Sie diese Version, da vorher kein Update möglich ist!", MsgBoxStyle.Critical)
                pgbGesamt.Text = "Es wird eine neue Softwareversion benötigt!"
                Application.DoEvents()
                Refresh()
                Cursor = Cursors.Default
                lblBitteWarten.Visible = False
                butRENBEDORUpdate.Visible = False
                butBeenden.Visible = True
                butAbbrechen.Visible = False
                picAnimation.Visible = False
                aktQuadeRex.Dispose()
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Cursor = Cursors.Default
            aktQuadeRex.Dispose()
            pgbGesamt.Text = ""
            lblBitteWarten.Visible = False
            butRENBEDORUpdate.Visible = False
            butBeenden.Visible = True
            butAbbrechen.Visible = False
            picAnimation.Visible = False
            Exit Sub
        End Try

        ' Both flags must be set before RunWorkerAsync, otherwise ReportProgress and CancelAsync
        ' throw InvalidOperationException.
        bgwCopyThread.WorkerReportsProgress = True
        bgwCopyThread.WorkerSupportsCancellation = True

        ' The timer polls bolCopyFehler so the UI is reset as soon as DoWork's catch sets it,
        ' before RunWorkerCompleted.
        timBeenden.Enabled = True
        timBeenden.Start()
        ' Returns at once; QuadeRex disposal and button restore happen in RunWorkerCompleted.
        bgwCopyThread.RunWorkerAsync()

    End Sub

    Private Sub bgwCopyThread_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles bgwCopyThread.Disposed

    End Sub

    Private Sub bgwCopyThread_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwCopyThread.DoWork
        Try
            Try
                ' Resetting keeps text and values from a previous run from being shown by the next
                ' progress report.
                strCopyTxtLogText = ""
                strCopyPgbGesamtText = ""
                intCopyPgbGesamtValue = 0
                strCopyPgbDetailText = ""
                intCopyPgbDetailValue = 0
                intCopyPgbDetailMaximum = 0
                strCopyPgbDetailFileText = ""
                intCopyPgbDetailFileValue = 0
                intCopyPgbDetailFileMaximum = 0

                ' The long-running update runs here on a pool thread; it receives this form so it
                ' can write the shared fields.
                Call UpdateWebStart(Me, bgwCopyThread, bolNeueDaten)
                ' Setting e.Cancel makes RunWorkerCompleted see Cancelled instead of success.
                If bgwCopyThread.CancellationPending Then e.Cancel = True
            Catch ex As Exception
                ' Exceptions are caught here, so e.Error stays Nothing and bolCopyFehler is what
                ' marks the failure.
                MessageBox.Show(ex.Message)
                bolCopyFehler = True
            End Try
        Finally
        End Try
    End Sub

    Private Sub bgwCopyThread_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bgwCopyThread.ProgressChanged
        ' The log box is replaced, not appended, so the first report overwrites the entries
        ' MakeWebUpdate wrote before the worker started.
        txtLog.Text = strCopyTxtLogText
        pgbGesamt.Text = strCopyPgbGesamtText
        Try
            pgbGesamt.Value = CInt(intCopyPgbGesamtValue)
        Catch ex As Exception
        End Try

        pgbDetail.Text = strCopyPgbDetailText
        Try
            ' Maximum is set before Value so that the new value is checked against the new range.
            pgbDetail.Maximum = CInt(intCopyPgbDetailMaximum)
            pgbDetail.Value = CInt(intCopyPgbDetailValue)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub bgwCopyThread_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bgwCopyThread.RunWorkerCompleted
        Dim strLog As String = String.Empty

        ' Cancellation is checked before errors and the flag; only a clean run turns the close
        ' button into "Weiter".
        If e.Cancelled Then
            strLog = "Operation Cancelled"
            butBeenden.Text = "Beenden"
            butBeenden.Appearance.Image = My.Resources.picCloseWindow32
        ElseIf e.Error IsNot Nothing Then
            strLog = "Operation Error " & e.Error.Message
            butBeenden.Text = "Beenden"
            butBeenden.Appearance.Image = My.Resources.picCloseWindow32
        ElseIf bolCopyFehler Then
            strLog = "Operation Error"
            butBeenden.Text = "Beenden"
            butBeenden.Appearance.Image = My.Resources.picCloseWindow32
        Else
            strLog = "Operation Sucessfull"
            butBeenden.Text = "Weiter"
            butBeenden.Appearance.Image = My.Resources.picOk32
        End If

        Cursor = Cursors.Default
        ' A new QuadeRex is created for every update in MakeWebUpdate.
        aktQuadeRex.Dispose()
        lblBitteWarten.Visible = False
        butRENBEDORUpdate.Visible = False
        butBeenden.Visible = True
        butAbbrechen.Visible = False
        picAnimation.Visible = False

        butBeenden.Refresh()

        ' Clearing the detail bar leaves it empty for the next run; Value goes to 0 before Maximum
        ' drops to 0.
        pgbDetail.Text = ""
        pgbDetail.Value = 0
        pgbDetail.Maximum = 0
    End Sub

    Private Sub butMeldungenLogfile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butMeldungenLogfile.Click
        Dim SaveLogFile As New SaveFileDialog()

        SaveLogFile.Filter = "LOG Dateien (*.log)|*.log"
        SaveLogFile.FileName = ""
        SaveLogFile.FilterIndex = 1
        SaveLogFile.InitialDirectory = "C:\"
        SaveLogFile.RestoreDirectory = True
        If SaveLogFile.ShowDialog() = DialogResult.OK Then
            Try
                Cursor = Cursors.WaitCursor
                Refresh()

                ' The current log text is written out as shown, replacing any file already at the
                ' chosen path.
                If IO.File.Exists(SaveLogFile.FileName) Then
                    IO.File.Delete(SaveLogFile.FileName)
                End If

                Dim LogWriter As IO.StreamWriter = IO.File.CreateText(SaveLogFile.FileName)

                LogWriter.Write(txtLog.Text)

                LogWriter.Close()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            Finally
                Cursor = Cursors.Default
            End Try
        End If

    End Sub

    Private Sub butDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDetails.Click
        ' The log box's visibility serves as the collapsed or expanded state.
        If txtLog.Visible Then
            FormVerkleinern()
        Else
            FormVergroessern()
        End If
    End Sub

    Private Sub FormVerkleinern()
        SuspendLayout()

        lblMeldungen.Visible = False
        txtLog.Visible = False
        butMeldungenLogfile.Visible = False

        butDetails.Text = "Details anzeigen"
        ' The same 340 offset is used in FormVergroessern, so toggling returns every control to
        ' its earlier position; the abort button follows the close button.
        Height = Height - 340
        lblBitteWarten.Top = lblBitteWarten.Top - 340
        butRENBEDORUpdate.Top = butRENBEDORUpdate.Top - 340
        butBeenden.Top = butBeenden.Top - 340
        butAbbrechen.Top = butBeenden.Top
        chkErinnerung.Top = chkErinnerung.Top - 340


        ResumeLayout()
        Refresh()
    End Sub

    Private Sub FormVergroessern()
        SuspendLayout()

        lblMeldungen.Visible = True
        txtLog.Visible = True
        butMeldungenLogfile.Visible = True

        butDetails.Text = "Details verbergen"
        Height = Height + 340
        lblBitteWarten.Top = lblBitteWarten.Top + 340
        butRENBEDORUpdate.Top = butRENBEDORUpdate.Top + 340
        butBeenden.Top = butBeenden.Top + 340
        butAbbrechen.Top = butBeenden.Top
        chkErinnerung.Top = chkErinnerung.Top + 340

        ResumeLayout()
        Refresh()
    End Sub

    Private Sub timBeenden_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timBeenden.Tick
        ' Runs on every tick while the flag is set.
        If bolCopyFehler Then MakeWorkerError()

    End Sub

    ''' <summary>
    ''' Called on every tick while bolCopyFehler is set. The flag is only cleared by
    ''' butRENBEDORUpdate_Click.
    ''' </summary>
    Public Sub MakeWorkerError()
        Cursor = Cursors.Default
        lblBitteWarten.Visible = False
        butRENBEDORUpdate.Visible = False
        butBeenden.Visible = True
        butAbbrechen.Visible = False
        picAnimation.Visible = False
    End Sub

End Class
