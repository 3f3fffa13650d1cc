Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = false
            Me.EnableVisualStyles = true
            Me.SaveMySettingsOnExit = true
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        
            'embedded resources
            EmbeddedAssembly.Load("QuadeRex.C1.C1Excel.4.dll", "C1.C1Excel.4.dll")
            EmbeddedAssembly.Load("QuadeRex.C1.C1Pdf.4.dll", "C1.C1Pdf.4.dll")
            EmbeddedAssembly.Load("QuadeRex.C1.C1Report.4.dll", "C1.C1Report.4.dll")
            EmbeddedAssembly.Load("QuadeRex.C1.C1Word.4.dll", "C1.C1Word.4.dll")
            EmbeddedAssembly.Load("QuadeRex.C1.C1Zip.4.dll", "C1.C1Zip.4.dll")
            EmbeddedAssembly.Load("QuadeRex.C1.Win.4.dll", "C1.Win.4.dll")
            EmbeddedAssembly.Load("QuadeRex.C1.Win.BarCode.4.dll", "C1.Win.BarCode.4.dll")
            EmbeddedAssembly.Load("QuadeRex.C1.Win.Bitmap.4.dll", "C1.Win.Bitmap.4.dll")
            EmbeddedAssembly.Load("QuadeRex.C1.Win.C1BarCode.4.dll", "C1.Win.C1BarCode.4.dll")
            EmbeddedAssembly.Load("QuadeRex.C1.Win.C1Document.4.dll", "C1.Win.C1Document.4.dll")
            EmbeddedAssembly.Load("QuadeRex.C1.Win.C1DX.4.dll", "C1.Win.C1DX.4.dll")
            EmbeddedAssembly.Load("QuadeRex.C1.Win.C1Report.4.dll", "C1.Win.C1Report.4.dll")
            EmbeddedAssembly.Load("QuadeRex.C1.Win.ImportServices.4.dll", "C1.Win.ImportServices.4.dll")
            EmbeddedAssembly.Load("QuadeRex.Infragistics4.Shared.v17.1.dll", "Infragistics4.Shared.v17.1.dll")
            EmbeddedAssembly.Load("QuadeRex.Infragistics4.Win.Misc.v17.1.dll", "Infragistics4.Win.Misc.v17.1.dll")
            EmbeddedAssembly.Load("QuadeRex.Infragistics4.Win.UltraWinEditors.v17.1.dll", "Infragistics4.Win.UltraWinEditors.v17.1.dll")
            EmbeddedAssembly.Load("QuadeRex.Infragistics4.Win.UltraWinExplorerBar.v17.1.dll", "Infragistics4.Win.UltraWinExplorerBar.v17.1.dll")
            EmbeddedAssembly.Load("QuadeRex.Infragistics4.Win.UltraWinGrid.v17.1.dll", "Infragistics4.Win.UltraWinGrid.v17.1.dll")
            EmbeddedAssembly.Load("QuadeRex.Infragistics4.Win.UltraWinMaskedEdit.v17.1.dll", "Infragistics4.Win.UltraWinMaskedEdit.v17.1.dll")
            EmbeddedAssembly.Load("QuadeRex.Infragistics4.Win.UltraWinStatusBar.v17.1.dll", "Infragistics4.Win.UltraWinStatusBar.v17.1.dll")
            EmbeddedAssembly.Load("QuadeRex.Infragistics4.Win.UltraWinTabbedMdi.v17.1.dll", "Infragistics4.Win.UltraWinTabbedMdi.v17.1.dll")
            EmbeddedAssembly.Load("QuadeRex.Infragistics4.Win.UltraWinTabControl.v17.1.dll", "Infragistics4.Win.UltraWinTabControl.v17.1.dll")
            EmbeddedAssembly.Load("QuadeRex.Infragistics4.Win.UltraWinToolbars.v17.1.dll", "Infragistics4.Win.UltraWinToolbars.v17.1.dll")
            EmbeddedAssembly.Load("QuadeRex.Infragistics4.Win.v17.1.dll", "Infragistics4.Win.v17.1.dll")
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.QuadeRex.frmHaupt
        End Sub
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateSplashScreen()
            Me.SplashScreen = Global.QuadeRex.frmSplash
        End Sub
    End Class
End Namespace
