Imports System.ComponentModel
Imports System.Reflection
Imports QuadeRex

''' <summary>
''' Online data update and software update against the running service stand-in
''' (bash stubs/Service/start.sh). Licensed steps begin behind the licence check.
''' </summary>
Public Class ServiceTests
    Implements IDisposable

    Private ReadOnly dblSoftwareVersionAlt As Double = dblSoftwareVersion

    Public Sub New()
        If Environment.GetEnvironmentVariable("RENBEDOR_SERVICE_URL") = "" Then
            Environment.SetEnvironmentVariable("RENBEDOR_SERVICE_URL", "http://127.0.0.1:8765/RENBEDORPruef.asmx")
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dblSoftwareVersion = dblSoftwareVersionAlt
    End Sub

    ' the service part of UpdateWebStart, as it runs once the local licence check has passed
    Private Function GetWebdaten(ByVal frm As frmLokalWebUpdate) As Boolean
        Dim bgw As New BackgroundWorker With {.WorkerReportsProgress = True}
        Dim objErgebnis As Object = GetType(frmLokalWebUpdate).Assembly.GetType("QuadeRex.modUpdateWebStart") _
            .GetMethod("GetWebdatenPruefbuch", BindingFlags.NonPublic Or BindingFlags.Static) _
            .Invoke(Nothing, New Object() {frm, bgw, GetMachineID(), "Muster Bau GmbH", "Wien", "", "", ""})
        Return CBool(objErgebnis.GetType().GetField("bolNeueDaten").GetValue(objErgebnis))
    End Function

    <Fact>
    Public Sub DatenupdateEndetMitDerAblehnungDesServersOhneDaten()
        Using frm As New frmLokalWebUpdate
            Assert.False(GetWebdaten(frm))
            Assert.Contains("Serverabfrage wurde mit der Meldung", frm.strCopyTxtLogText)
            Assert.Contains("nicht bestätigt", frm.strCopyTxtLogText)
            Assert.DoesNotContain("Updates werden abgeholt", frm.strCopyTxtLogText)
            Assert.Equal(5, frm.intCopyPgbGesamtValue)
        End Using
    End Sub

    <Fact>
    Public Sub NeuereServerversionBeendetDasDatenupdate()
        dblSoftwareVersion = 0.5
        Using frm As New frmLokalWebUpdate
            Assert.False(GetWebdaten(frm))
            Assert.Equal("Es wird eine neue Softwareversion benötigt!", frm.strCopyPgbGesamtText)
            Assert.DoesNotContain("Serverabfrage wurde mit der Meldung", frm.strCopyTxtLogText)
        End Using
    End Sub

    <Fact>
    Public Sub SoftwareupdateFindetDieServerversionUndLaedtDieDatei()
        Dim strZiel As String = Path.Combine(Path.GetTempPath(), strSYSUpdateDatei)
        Using frm As New frmPruefbuchUpdate
            frm.aktLizenzPur = New clsLizenzPur("", "", "", "", "")
            Dim h As IntPtr = frm.Handle ' for the worker's Invoke
            Dim tForm As Type = GetType(frmPruefbuchUpdate)
            tForm.GetMethod("PruefVersionDatenlesen", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing)
            Assert.Contains("Es ist eine neuere Version des RENBEDOR Prüfbuches vorhanden (1.0.03)", frm.lblNachrichten.Text)

            tForm.GetMethod("butWeiter_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {frm, EventArgs.Empty})
            Dim datEnde As Date = Now.AddSeconds(30)
            Do While frm.aktLizenzPur.Status <> "Update" AndAlso Now < datEnde
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            Assert.Equal("Update", frm.aktLizenzPur.Status)
            Assert.Equal(CLng(tForm.GetField("dblSYSFileSize", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)), New FileInfo(strZiel).Length)
            ' the file the main window then starts is a program: a managed executable with an entry point
            Assert.NotNull(Assembly.ReflectionOnlyLoadFrom(strZiel).EntryPoint)
        End Using
        File.Delete(strZiel)
    End Sub

    <Fact>
    Public Sub ProtokolldownloadZeigtDieAblehnungDesServers()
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
            Application.DoEvents()
            Assert.Equal("Fehler", frm.aktLizenzPur.Status)
            Assert.Contains("Lizenz", frm.lblNachrichten.Text)
            ' Abbrechen now closes the dialog.
            tForm.GetMethod("butAbbruch_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {frm, EventArgs.Empty})
            Assert.Equal("Close", frm.aktLizenzPur.Status)
        End Using
    End Sub

    <Fact>
    Public Sub LizenzAssistentZeigtDieAblehnungDesServersFuerEinenSchluesselDerRichtigenForm()
        Dim lstMeldungen As New List(Of String)
        Dim fldText As FieldInfo = GetType(Form).Assembly.GetType("System.Windows.Forms.MessageBox+MessageBoxForm").GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Using timMeldungen As New Timer With {.Interval = 50}
            AddHandler timMeldungen.Tick, Sub()
                                              For Each frmMsg As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                                  If fldText.DeclaringType.IsInstanceOfType(frmMsg) AndAlso frmMsg.Visible Then
                                                      lstMeldungen.Add(CStr(fldText.GetValue(frmMsg)))
                                                      frmMsg.DialogResult = DialogResult.OK
                                                  End If
                                              Next
                                          End Sub
            timMeldungen.Start()
            Using frm As New frmLizenzAssistent
                frm.aktLizenzPur = New clsLizenzPur("", "", "", "", "")
                ' a value of the key form only (never a licence)
                frm.txtTab1Lizenzkey.Text = String.Join("-", Enumerable.Repeat("ABCDE", 5))
                GetType(frmLizenzAssistent).GetMethod("butTab1Weiter_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {frm, EventArgs.Empty})
                Assert.Equal({"Die Lizenz wurde vom RENBEDOR-Server nicht bestätigt. Dieser Server gibt keine Lizenzen frei."}, lstMeldungen)
                Assert.Equal("", frm.txtTab2Lizenzkey.Text)
            End Using
        End Using
        Assert.False(bolSYSAppLizenzGueltig)
    End Sub

End Class
