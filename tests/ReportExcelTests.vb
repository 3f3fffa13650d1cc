Imports System.Reflection
Imports QuadeRex

''' <summary>
''' Excel export and report of a project through the project's own code: frmProjekteEingabe's
''' SaveExcelInfragistic writes a workbook (read back with NPOI), modPrint hands frmPrint a report
''' built from the layout embedded in the program.
''' </summary>
Public Class ReportExcelTests

    ''' <summary>
    ''' Every string column of the test table, in the order ProjektDaten adds them. IDProjektDaten
    ''' is among them, so the export test can check that the ID column is left out of the sheet.
    ''' </summary>
    Private Shared ReadOnly strSpalten() As String = {"IDProjektDaten", "IDProjekt", "ZWert", "HG", "HGBezeichnung", "OG", "OGBezeichnung", "LG", "ULG", "Pos", "FPos", "LGULFPos", "Bezeichnung", "Herkunftskennzeichen", "Einheit", "Normalposition", "Leistungsteil", "LVMenge", "Zeile", "Pruefgut", "Pruefart", "Kurzbeschreibung", "Beschreibung", "Haeufigkeit", "Veranlassung", "Durchführung", "Kostentragung", "Grundlagen", "Hilfsmittel", "Dokumentation", "Bemerkung", "Aenderung", "AenderungVon"}

    ''' <summary>staProjekteDaten as frmProjekteEingabe reads it, with one row LG 5, ULG 12, Pos 3, FPos a.</summary>
    Private Shared Function ProjektDaten() As DataTable
        ' The table gets the name the form reads. It goes into a DataSet of its own below.
        Dim dt As New DataTable("staProjekteDaten")
        For Each strSpalte In strSpalten : dt.Columns.Add(strSpalte) : Next
        ' bolZWert is the only column that is not a string, and it is typed Boolean.
        dt.Columns.Add("bolZWert", GetType(Boolean))
        Dim dr As DataRow = dt.NewRow()
        ' Every string field is blanked first, so a field the test does not set holds an empty
        ' string and not DBNull.
        For Each strSpalte In strSpalten : dr(strSpalte) = "" : Next
        dr("IDProjektDaten") = "D1" : dr("IDProjekt") = "P1"
        ' The report test expects "05 12 03 a" from these values: LG 5, ULG 12 and Pos 3 come out
        ' as two digits each, joined by spaces, with FPos a at the end.
        dr("LG") = "5" : dr("ULG") = "12" : dr("Pos") = "3" : dr("FPos") = "a"
        dr("Bezeichnung") = "Fensterflügel" : dr("Pruefgut") = "Beschläge" : dr("Haeufigkeit") = "jährlich"
        dr("bolZWert") = False
        dt.Rows.Add(dr)
        ' This marks the row Unchanged, as rows loaded from a database are, so the table carries
        ' no pending insert.
        dt.AcceptChanges()
        Return dt
    End Function

    ''' <summary>
    ''' Answers the dialogs a job opens while it runs: a file dialog gets strDatei and its Save
    ''' button, a message box its No. Mono's dialogs are forms; the timer ticks in their loops.
    ''' </summary>
    Private Shared Function DialogBeantworter(ByVal strDatei As String) As Timer
        ' The lookup reaches the private owner field of the private nested DialogForm, which links
        ' a shown dialog form to its FileDialog. If either member is absent, the chained call
        ' fails here, before any timer starts.
        Dim fldOwner As FieldInfo = GetType(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic).GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' A Windows Forms timer ticks on the UI thread, so it fires inside the modal loop of
        ' whatever dialog the job is blocked in.
        Dim tim As New Timer With {.Interval = 200}
        AddHandler tim.Tick, Sub()
                                 ' The list is a snapshot, because clicking Save or closing a box
                                 ' changes Application.OpenForms during the loop.
                                 For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                     ' The type check comes first, because GetValue on a form of
                                     ' another type would throw.
                                     If fldOwner.DeclaringType.IsInstanceOfType(frm) AndAlso TypeOf fldOwner.GetValue(frm) Is FileDialog Then
                                         Dim dlg As FileDialog = DirectCast(fldOwner.GetValue(frm), FileDialog)
                                         ' The path goes into the dialog's private name box, and
                                         ' its private Save button is clicked, as a user would do
                                         ' it.
                                         DirectCast(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg), Control).Text = strDatei
                                         DirectCast(GetType(FileDialog).GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg), Button).PerformClick()
                                     ElseIf frm.GetType().Name = "MessageBoxForm" Then
                                         ' Setting DialogResult on a modal form closes it, so
                                         ' every message box the job shows is answered No.
                                         frm.DialogResult = DialogResult.No
                                     End If
                                 Next
                             End Sub
        ' The timer is returned already running. The caller's Using disposes it, which also stops
        ' it.
        tim.Start()
        Return tim
    End Function

    <Fact>
    Public Sub ExcelExportSchreibtArbeitsmappeMitDenWertenDesGrids()
        ' A GUID in "N" form (32 hex digits, no dashes) keeps parallel runs apart. The .xls
        ' extension fits HSSFWorkbook, which reads the binary Excel format.
        Dim strDatei As String = Path.Combine(Path.GetTempPath(), "QuadeRexExport" & Guid.NewGuid().ToString("N") & ".xls")
        Using frm As New frmProjekteEingabe
            Dim ds As New DataSet
            ds.Tables.Add(ProjektDaten())
            ' The private field is set by reflection, so the grid is filled from the test table
            ' instead of a database.
            GetType(frmProjekteEingabe).GetField("dsProjektDaten", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frm, ds)
            Dim dsZ As New DataSet
            ' An empty table under that name lets the form find it without any rows in it.
            dsZ.Tables.Add("staPruefbuchZDaten")
            GetType(frmProjekteEingabe).GetField("dsProjektZDaten", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frm, dsZ)
            frm.ListfillProjektDaten()
            frm.txtProjektkennung.Text = "Schule Nord"
            Using tim As Timer = DialogBeantworter(strDatei)
                ' The save call blocks in the save dialog. The timer from DialogBeantworter
                ' answers it from inside that modal loop.
                frm.SaveExcelInfragistic(frm.dgProjektDaten)
            End Using
        End Using
        ' Finally deletes the temporary workbook even when an assertion fails.
        Try
            Dim wb As NPOI.SS.UserModel.IWorkbook
            Using fs As New FileStream(strDatei, FileMode.Open, FileAccess.Read)
                wb = New NPOI.HSSF.UserModel.HSSFWorkbook(fs)
            End Using
            ' NPOI indexes rows and cells from zero, so this is the third row, second cell of the
            ' "Projekt" sheet.
            Assert.Equal("Schule Nord", wb.GetSheet("Projekt").GetRow(2).GetCell(1).StringCellValue)
            Dim sh As NPOI.SS.UserModel.ISheet = wb.GetSheet("Projekt Daten")
            ' Row 0 holds the captions. The index of a caption picks the matching cell from the
            ' value row.
            Dim kopf As List(Of String) = sh.GetRow(0).Cells.Select(Function(c) c.StringCellValue).ToList()
            Dim werte As List(Of String) = sh.GetRow(1).Cells.Select(Function(c) c.StringCellValue).ToList()
            ' The header reads "Prüfgut", the displayed caption, for the column Pruefgut.
            Assert.Equal("Beschläge", werte(kopf.IndexOf("Prüfgut")))
            Assert.Equal("Fensterflügel", werte(kopf.IndexOf("Bezeichnung")))
            Assert.DoesNotContain("IDProjektDaten", kopf)
            ' LastRowNum is zero-based, so 1 means the header plus exactly one data row.
            Assert.Equal(1, sh.LastRowNum)
        Finally
            File.Delete(strDatei)
        End Try
    End Sub

    <Fact>
    Public Sub ProjektberichtZeigtGesamtnummerInDenZeilen()
        ' A plain form is passed as the active form the report is made for.
        Using frmP As New frmPrint, frmAkt As New Form
            ' The report is built into frmP.aktC1Report and is read back from there.
            MakeProjektPruefbuchReport("Schule Nord", "Fenster", ProjektDaten(), frmAkt, frmP)
            Dim rep As C1.C1Report.C1Report = frmP.aktC1Report
            ' Single fails unless the one-row table gives exactly one record.
            Dim rec As Object = rep.GetRecords().Single()
            Assert.Equal("05 12 03 a", rep.GetFieldText(rep.Fields("fldGesamtnummer"), rec))
            Assert.Equal("Schule Nord", rep.Fields("lblProjektkennung").Text)
            ' Without the optional argument the report takes the A4 layout.
            Assert.Equal(Drawing.Printing.PaperKind.A4, rep.Layout.PaperSize)
            Assert.Equal(1, rep.PageCount)
        End Using
    End Sub

    <Fact>
    Public Sub ProjektberichtA3NimmtDieBreiteVorlage()
        Using frmP As New frmPrint, frmAkt As New Form
            ' True as the sixth argument selects the A3 layout.
            MakeProjektPruefbuchReport("Schule Nord", "Fenster", ProjektDaten(), frmAkt, frmP, True)
            Dim rep As C1.C1Report.C1Report = frmP.aktC1Report
            Assert.Equal(Drawing.Printing.PaperKind.A3, rep.Layout.PaperSize)
            ' Only the A3 layout has room for the long description.
            Assert.Equal("Beschreibung", rep.Fields("fldBeschreibung").Column)
        End Using
    End Sub

End Class
