Imports System.Reflection
Imports QuadeRex

''' <summary>
''' The control behaviours the forms' jobs rest on, tried through the forms' own code: tabs hidden
''' by key, combo value lists and LimitToList, editors marking changes and padding codes on leaving.
''' </summary>
Public Class InfragisticsControlsTests

    Private Shared Function Feld(Of T As Control)(ByVal frm As Form, ByVal strName As String) As T
        Return DirectCast(frm.Controls.Find(strName, True).Single(), T)
    End Function

    Private Shared Sub Warten()
        For i As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    <Fact>
    Public Sub LizenzAssistentZeigtNachManuellerAktivierungNurDenLizenzTab()
        Using frm As New frmLizenzAssistent
            frm.aktLizenzPur = New clsLizenzPur("", "", "", "", "")
            frm.Show()
            ' first activation (raised here: a display without window manager activates no window)
            GetType(frmLizenzAssistent).GetMethod("frmLizenzAssistent_Activated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, New Object() {frm, EventArgs.Empty})
            Warten()
            ' without a licence to edit: only the key entry tab
            Assert.Equal(New TabPage() {frm.tabSeite01}, frm.tabGesamt.TabPages.Cast(Of TabPage)().ToArray())
            ' the wizard shows manual activation after a failed connection to the service
            frm.butTab1ManuelleAktivierung.Visible = True
            frm.butTab1ManuelleAktivierung.PerformClick()
            Warten()
            Assert.Equal(New TabPage() {frm.tabSeite02}, frm.tabGesamt.TabPages.Cast(Of TabPage)().ToArray())
            Assert.Same(frm.tabSeite02, frm.tabGesamt.SelectedTab)
        End Using
    End Sub

    <Fact>
    Public Sub ZusatzzeileZeigtAuswahltextMarkiertAenderungenUndSchreibtSie()
        Dim ds As New DataSet
        Dim tbl As DataTable = ds.Tables.Add("staPruefbuchZDaten")
        For Each strSpalte In {"IDPruefbuchZDaten", "IDPruefbuchZ", "Status", "Aenderung", "AenderungVon", "Veranlassung", "Kostentragung",
                               "Durchführung", "Pruefart", "FPos", "Pos", "ULG", "LG", "Bemerkung", "Dokumentation", "Hilfsmittel",
                               "Grundlagen", "Haeufigkeit", "Beschreibung", "Kurzbeschreibung", "Pruefgut", "LGULFPos"}
            tbl.Columns.Add(strSpalte)
        Next
        Dim dr As DataRow = tbl.NewRow
        dr("IDPruefbuchZDaten") = "Z1" : dr("Pruefart") = "KP" : dr("Veranlassung") = "ÖBA" : dr("LG") = "01" : dr("Pruefgut") = "Leiter"
        tbl.Rows.Add(dr)

        Using frm As New frmPruefbuchZDatenEingabe With {.aktDSPruefbuchZDaten = ds, .aktSTRIDPruefbuchZDaten = "Z1", .aktINTArt = 0}
            frm.Show()
            Warten()
            Dim cmbPruefart = Feld(Of Infragistics.Win.UltraWinEditors.UltraComboEditor)(frm, "cmbPruefart")
            Dim butSchreiben = Feld(Of Button)(frm, "butSchreiben")
            ' the stored value shows as its list text; loading marks nothing
            Assert.Equal("KKP", cmbPruefart.Text)
            Assert.Equal("ÖBA", Feld(Of ComboBox)(frm, "cmbVeranlassung").Text)
            Assert.False(butSchreiben.Enabled)

            cmbPruefart.SelectedIndex = cmbPruefart.FindStringExact("EP")
            Assert.True(butSchreiben.Enabled)
            Assert.Equal(Color.Red, cmbPruefart.ForeColor)

            ' a code is padded to two places when the field is left
            Dim txtLG = Feld(Of TextBox)(frm, "txtLG")
            txtLG.Focus()
            Warten()
            txtLG.Text = "7"
            Feld(Of TextBox)(frm, "txtPruefgut").Focus()
            Warten()
            Assert.Equal("07", txtLG.Text)
            Assert.Equal("07", Feld(Of TextBox)(frm, "txtLGULFPos").Text)

            butSchreiben.PerformClick()
            Assert.True(frm.aktBOLGeaendert)
            Assert.Equal("EP", dr("Pruefart"))
            Assert.Equal("07", dr("LG"))
        End Using
    End Sub

    <Fact>
    Public Sub PruefbuchAuswahlImProjektAssistentenHaeltFokusBeiTextAusserhalbDerListe()
        Dim dtAlt As DataTable = dtPruefbuch
        Try
            dtPruefbuch = New DataTable
            For Each strSpalte In {"IDPruefbuch", "Bezeichnung", "ONLVSchemaNamespaceUri", "GueltigAb"}
                dtPruefbuch.Columns.Add(strSpalte)
            Next
            dtPruefbuch.Rows.Add("PB1", "Prüfbuch 2020", "urn:onlv", "2020-01-01")
            dtPruefbuch.Rows.Add("PB2", "Prüfbuch anderes Schema", "urn:anders", "2020-01-01")
            dtPruefbuch.AcceptChanges()
            Using frm As New frmProjektAssistent
                frm.Show()
                GetType(frmProjektAssistent).GetMethod("DropDownFillPruefbuch", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, New Object() {"urn:onlv"})
                Dim cmb = Feld(Of Infragistics.Win.UltraWinEditors.UltraComboEditor)(frm, "cmbIDPruefbuch")
                cmb.Visible = True
                cmb.Value = DBNull.Value
                Warten()
                ' only the versions of the file's schema, and the blank entry
                Assert.Equal(2, cmb.Items.Count)

                cmb.Focus()
                Warten()
                cmb.Text = "Prüfbuch 1999"
                frm.txtONLVDatenPfad.Focus()
                Warten()
                Assert.True(cmb.ContainsFocus)
                Assert.True(cmb.Value Is Nothing OrElse cmb.Value.ToString() = "")
            End Using
        Finally
            dtPruefbuch = dtAlt
        End Try
    End Sub

    <Fact>
    Public Sub HauptfensterFolgtMitDemRibbonDemGewaehltenUndDemNachSchliessenAktivenMdiTab()
        Using frm As New frmHaupt
            frm.Show()
            ' the start timer (licence check) is not part of this job
            frm.timStart.Stop()
            Dim frmProjekte As New frmProjekteListe With {.MdiParent = frm}
            frmProjekte.Show()
            frmProjekte.timStart.Stop()
            Dim frmPruefbuecher As New frmPruefbuchListe With {.MdiParent = frm}
            frmPruefbuecher.Show()
            frmPruefbuecher.timStart.Stop()
            Warten()
            Dim ribbon = frm.MainUltraToolbarsManager.Ribbon
            Assert.Same(frmPruefbuecher, frm.UltraTabbedMdiManager1.ActiveTab.Form)

            ' choosing the first MDI tab brings its form and its ribbon tab to the front
            DirectCast(frm.Controls.Find("TabbedMdiStrip", False).Single(), TabControl).SelectedIndex = 0
            Warten()
            Assert.Same(frmProjekte, frm.ActiveMdiChild)
            Assert.Equal("Projekte", ribbon.SelectedTab.Key)

            frmProjekte.Close()
            Warten()
            Assert.Same(frmPruefbuecher, frm.UltraTabbedMdiManager1.ActiveTab.Form)
            Assert.Equal("Pruefbuch", ribbon.SelectedTab.Key)
        End Using
    End Sub

    <Fact>
    Public Sub ZusatzbuchFilterknopfLiegtImMdiFensterAufSeinerSeite()
        Using frm As New frmHaupt
            frm.Show()
            frm.timStart.Stop()
            ' opened as the list opens it: a maximised MDI child, scaled for AutoScaleBaseSize on load
            Dim frmZ As New frmPruefbuchZEingabe With {.MdiParent = frm, .aktINTArt = 1}
            frmZ.Show()
            frmZ.timStart.Stop()
            Warten()
            Assert.InRange(frmZ.butFilter.Right, 1, frmZ.tabDetaildaten.ClientSize.Width)
        End Using
    End Sub

End Class
