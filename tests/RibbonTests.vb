Imports System.Reflection
Imports QuadeRex

''' <summary>
''' The main window's ribbon: the tabs MakeMenu leaves for an unlicensed start, and an MDI child's tab merged into it,
''' whose tools run the child's own ToolClick handler. Buttons are found in the ribbon drawn in frmHaupt's top dock area.
''' </summary>
Public Class RibbonTests

    Private Shared Function RibbonKnoepfe(ByVal ctl As Control) As List(Of Button)
        Dim lst As New List(Of Button)
        For Each ctlKind As Control In ctl.Controls
            If TypeOf ctlKind Is Button Then lst.Add(DirectCast(ctlKind, Button))
            lst.AddRange(RibbonKnoepfe(ctlKind))
        Next
        Return lst
    End Function

    <Fact>
    Public Sub MakeMenuOhneLizenzZeigtNurLizenzRenbedorUndInfo()
        Using frm As New frmHaupt
            GetType(frmHaupt).GetMethod("MakeMenu", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, New Object() {False})
            Dim ribbon = frm.MainUltraToolbarsManager.Ribbon
            Assert.Equal({"Lizenz", "RENBEDOR", "Info"}, ribbon.Tabs.Where(Function(t) t.Visible).Select(Function(t) t.Key))
            Assert.Equal("Lizenz", ribbon.SelectedTab.Key)
            Assert.False(ribbon.Tabs("Start").Groups("StartStart").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub KlickAufZusammengefuehrtesWerkzeugFuehrtHandlerDesKindfensters()
        Using frm As New frmHaupt
            frm.Show()
            ' The start timer (licence check) is not part of this job.
            frm.timStart.Stop()
            Dim frmKind As New frmProtokolleListe
            frmKind.MdiParent = frm
            frmKind.Show()
            frmKind.timStart.Stop()
            frmKind.PushRibbonGroup()

            Dim ribbon = frm.MainUltraToolbarsManager.Ribbon
            Assert.Equal("ProtokolleListe", ribbon.SelectedTab.Key)
            Assert.Same(ribbon.SelectedTab, frmKind.MainUltraToolbarsManager.Ribbon.Tabs("ProtokolleListe").AttachedParentTab)

            ' "Schließen" in the main window's ribbon runs frmProtokolleListe's handler, which closes it.
            RibbonKnoepfe(frm._frmHaupt_Toolbars_Dock_Area_Top).Single(Function(b) b.Text = "Schließen").PerformClick()
            Assert.True(frmKind.IsDisposed)
            Assert.False(ribbon.Tabs.Exists("ProtokolleListe"))
        End Using
    End Sub

End Class
