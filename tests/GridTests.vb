Imports System.Reflection
Imports QuadeRex

''' <summary>
''' The list and editor forms' grids, driven through the forms' own code: the project list binds
''' dtProjekte, a double-click opens the row's project, the additional book's filter row filters.
''' What the grid shows is read from the DataGridView it is drawn in.
''' </summary>
Public Class GridTests
    Implements IDisposable

    ''' <summary>
    ''' SetzeProjekte replaces the global dtProjekte, so the table in force before the test is kept
    ''' here for Dispose.
    ''' </summary>
    Private ReadOnly dtAlt As DataTable = dtProjekte
    ''' <summary>
    ''' The double-click test sets aktfrmHaupt to Nothing; Dispose puts the captured window back.
    ''' </summary>
    Private ReadOnly frmHauptAlt As frmHaupt = aktfrmHaupt

    Public Sub Dispose() Implements IDisposable.Dispose
        dtProjekte = dtAlt
        aktfrmHaupt = frmHauptAlt
    End Sub

    Private Shared Function Anzeige(ByVal grid As Control) As DataGridView
        ' Takes the grid's first child control to be the DataGridView it is drawn in; DirectCast
        ' throws InvalidCastException if it is anything else.
        Return DirectCast(grid.Controls(0), DataGridView)
    End Function

    ''' <summary>
    ''' Three projects are inserted as P1, P2, P3 with falling dates; the first two share PB1.
    ''' </summary>
    Private Shared Sub SetzeProjekte()
        dtProjekte = New DataTable("staProjekte")
        ' Columns added by name only are String columns; Erstelldatum is typed as DateTime.
        For Each strSpalte In {"IDProjekt", "IDPruefbuch", "Projektkennung"} : dtProjekte.Columns.Add(strSpalte) : Next
        dtProjekte.Columns.Add("Erstelldatum", GetType(DateTime))
        dtProjekte.Rows.Add("P1", "PB1", "Schule", New DateTime(2024, 3, 1))
        dtProjekte.Rows.Add("P2", "PB1", "Bürohaus", New DateTime(2024, 2, 1))
        dtProjekte.Rows.Add("P3", "PB2", "Anbau", New DateTime(2024, 1, 1))
    End Sub

    <Fact>
    Public Sub ProjektlisteZeigtZeilenMitVerborgenenSchluesselnUndUeberschriften()
        SetzeProjekte()
        Using frm As New frmProjekteListe
            frm.ListFill()
            Dim dgv As DataGridView = Anzeige(frm.dgProjekt)
            Assert.Equal(3, dgv.RowCount)
            Assert.False(dgv.Columns("IDProjekt").Visible)
            Assert.False(dgv.Columns("IDPruefbuch").Visible)
            Assert.Equal("Projekt", dgv.Columns("Projektkennung").HeaderText)
            Assert.Equal("erstellt am", dgv.Columns("Erstelldatum").HeaderText)
            Dim intSpalte As Integer = dgv.Columns("Projektkennung").Index
            ' The expected order, Anbau, Bürohaus, Schule, is the reverse of the insert order, so
            ' the list must sort the rows itself.
            Assert.Equal({"Anbau", "Bürohaus", "Schule"}, Enumerable.Range(0, 3).Select(Function(i) CStr(dgv(intSpalte, i).Value)))
        End Using
    End Sub

    <Fact>
    Public Sub DoppelklickAufProjektzeileOeffnetDiesesProjekt()
        SetzeProjekte()
        ' Without a main window the project opens as a window of its own.
        aktfrmHaupt = Nothing
        Using frm As New frmProjekteListe
            frm.ListFill()
            Dim dgv As DataGridView = Anzeige(frm.dgProjekt)
            ' The path of a double-click in the DataGridView: second shown row, "Bürohaus".
            GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic) _
                .Invoke(dgv, New Object() {New DataGridViewCellEventArgs(dgv.Columns("Projektkennung").Index, 1)})
            ' Single requires exactly one project editor to be open.
            Dim frmOffen As frmProjekteEingabe = Application.OpenForms.OfType(Of frmProjekteEingabe)().Single()
            Try
                Assert.Equal("P2", frmOffen.aktSTRIDProjekt)
                Assert.Equal("Bürohaus", frmOffen.Text)
            Finally
                ' Disposing in Finally keeps a failed assert from leaving the editor in OpenForms,
                ' where it would break later Single calls.
                frmOffen.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub FilterzeileBlendetNichtPassendeZeilenAusUndZaehltDieUebrigen()
        Dim ds As New DataSet
        Dim tbl As DataTable = ds.Tables.Add("staPruefbuchZDaten")
        For Each strSpalte In {"IDPruefbuchZDaten", "IDPruefbuchZ", "Status", "FPos", "LGULFPos", "Pruefgut", "Pruefart", "Kurzbeschreibung",
                               "Beschreibung", "Haeufigkeit", "Veranlassung", "Durchführung", "Kostentragung", "Grundlagen", "Hilfsmittel",
                               "Dokumentation", "Bemerkung", "Aenderung", "AenderungVon"}
            tbl.Columns.Add(strSpalte)
        Next
        For Each strSpalte In {"LG", "ULG", "Pos"} : tbl.Columns.Add(strSpalte, GetType(Integer)) : Next
        For Each zeile As String() In {New String() {"Z1", "Beton C25"}, New String() {"Z2", "Holzbalken"}, New String() {"Z3", "Stahlbeton"}}
            Dim dr As DataRow = tbl.NewRow
            ' Rows.Count is read before Add, so LG runs 1, 2, 3 for Z1, Z2, Z3.
            dr("IDPruefbuchZDaten") = zeile(0) : dr("Pruefgut") = zeile(1) : dr("LG") = tbl.Rows.Count + 1
            tbl.Rows.Add(dr)
        Next

        Using frm As New frmPruefbuchZEingabe
            ' The hand-built data set goes into the private field before ListfillPruefbuchZDaten
            ' reads it.
            GetType(frmPruefbuchZEingabe).GetField("dsPruefbuchZ", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(frm, ds)
            frm.ListfillPruefbuchZDaten()
            frm.butFilter.Checked = True
            Dim dgv As DataGridView = Anzeige(frm.dgPruefbuchZDaten)
            ' Typed into the filter row's Prüfgut cell (row 0).
            dgv(dgv.Columns("Pruefgut").Index, 0).Value = "BETON"

            ' "BETON" keeps "Beton C25" and "Stahlbeton" but drops "Holzbalken", so the filter
            ' matches parts of words regardless of case.
            Assert.Equal({"Z1", "Z3"}, frm.dgPruefbuchZDaten.Rows.GetFilteredInNonGroupByRows().Select(Function(r) r.Cells("IDPruefbuchZDaten").Text))
            ' The DataGridView holds 3 rows both with the filter on and off, so the count label
            ' and the grid's filtered rows are what show how many rows pass.
            Assert.Equal(3, dgv.RowCount)
            Assert.Equal("Datensätze: 2", frm.lblDatensaetze.Text)

            frm.butFilter.Checked = False
            ' Switching the filter row off brings all three rows back in.
            Assert.Equal(3, frm.dgPruefbuchZDaten.Rows.FilteredInRowCount)
            Assert.Equal(3, dgv.RowCount)
        End Using
    End Sub

End Class
