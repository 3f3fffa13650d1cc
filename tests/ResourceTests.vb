Imports QuadeRex

''' <summary>The resources the forms and the glossary load at run time.</summary>
Public Class ResourceTests

    <Fact>
    Public Sub GlossarZeigtDenSpaltenaufbau()
        ' Values are captured by the timer handler and asserted only after the forms are disposed.
        Dim strText As String = Nothing, icoGlossar As Icon = Nothing
        Using frmH As New frmHaupt, tim As New Timer With {.Interval = 50}
            frmH.Show()
            ' Stopping timStart keeps the start-up licence check from opening its own dialog.
            frmH.timStart.Stop()
            ' reads and closes the glossary that Info -> Glossar opens as a dialog
            AddHandler tim.Tick, Sub()
                                     Dim frm As frmGlossar = Application.OpenForms.OfType(Of frmGlossar)().FirstOrDefault()
                                     ' The handler runs before the glossary exists and while it is
                                     ' still hidden, and returns until it is visible.
                                     If frm Is Nothing OrElse Not frm.Visible Then Exit Sub
                                     ' The timer stops first, so the glossary is read and closed
                                     ' exactly once.
                                     tim.Stop()
                                     strText = frm.rtfLizenz.Text
                                     icoGlossar = frm.Icon
                                     frm.Close()
                                 End Sub
            tim.Start()
            ' The Info tab is selected so its buttons are present in the dock area.
            frmH.MainUltraToolbarsManager.Ribbon.SelectedTab = frmH.MainUltraToolbarsManager.Ribbon.Tabs("Info")
            Dim Unterelemente As Func(Of Control, IEnumerable(Of Control)) = Nothing
            ' The lambda is declared as Nothing first so it can call itself. It yields every
            ' nested control below c.
            Unterelemente = Function(c) c.Controls.Cast(Of Control).SelectMany(Function(k) Unterelemente(k).Concat({k}))
            ' PerformClick blocks while the glossary dialog is open. The timer reads the dialog
            ' and closes it.
            Unterelemente(frmH._frmHaupt_Toolbars_Dock_Area_Top).OfType(Of Button).Single(Function(b) b.Text = "Glossar").PerformClick()
        End Using
        Assert.Contains("Kurzbeschreibung des Spaltenaufbaus", strText)
        Assert.Contains("Prüfgut", strText)
        Assert.NotNull(icoGlossar)
    End Sub

    <Fact>
    Public Sub FormenLadenIhreBilderUndDatenbankvorlagen()
        Using frm As New frmHaupt
            frm.timStart.Stop()
            Assert.Equal(6, frm.ImageListTreeView1.Images.Count)
            Assert.NotNull(frm.Icon)
        End Using
        Using frm As New frmLokalWebUpdate
            Assert.NotNull(frm.picAnimation.Image)
        End Using
        Using frm As New frmLizenzAssistent
            Assert.Equal(New Size(600, 460), frm.BackgroundImage.Size)
        End Using
        Assert.Equal(New Size(32, 32), Global.QuadeRex.My.Resources.picSave32.Size)
        ' The first 15 bytes are the SQLite file header, so the embedded resource is a SQLite
        ' database file.
        Assert.Equal("SQLite format 3", System.Text.Encoding.ASCII.GetString(Global.QuadeRex.My.Resources.RENBEDORPruefUser, 0, 15))
    End Sub

End Class
