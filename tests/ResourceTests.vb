Imports QuadeRex

''' <summary>The resources the forms and the glossary load at run time.</summary>
Public Class ResourceTests

    <Fact>
    Public Sub GlossarZeigtDenSpaltenaufbau()
        Using frm As New frmGlossar
            frm.Show()
            Application.DoEvents()
            Assert.Contains("Kurzbeschreibung des Spaltenaufbaus", frm.rtfLizenz.Text)
            Assert.Contains("Prüfgut", frm.rtfLizenz.Text)
            Assert.NotNull(frm.Icon)
        End Using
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
        Assert.Equal("SQLite format 3", System.Text.Encoding.ASCII.GetString(Global.QuadeRex.My.Resources.RENBEDORPruefUser, 0, 15))
    End Sub

End Class
