' Shows a small topmost splash form with an opening message on its own thread and pumps messages
' until the shared flag bolSYSKnotenGetOpen becomes False. If the flag is already False when the
' thread runs, the form closes at once.
Imports System.Threading

Module modShowSplashScreen

    Private myThread As System.Threading.Thread

    Public Sub OpenSplashScreenBGW()

        myThread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf MakeSplashScreenThread))
        myThread.Start()

    End Sub

    Private Sub MakeSplashScreenThread()

        Dim aktSSK As frmSplashkl
        aktSSK = New frmSplashkl
        aktSSK.TopMost = True
        aktSSK.Show()
        aktSSK.lblNachrichten.Text = "Dokument wird geöffnet"
        aktSSK.lblNachrichten.Refresh()
        Application.DoEvents()
        aktSSK.Refresh()

        Do Until bolSYSKnotenGetOpen = False
            System.Windows.Forms.Application.DoEvents()
        Loop

        aktSSK.Close()
        myThread.Abort()
        myThread = Nothing

    End Sub

End Module
