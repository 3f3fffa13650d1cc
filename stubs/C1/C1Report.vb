' Stand-in for ComponentOne C1.C1Report (C1Report, Layout, Fields, DataSource, ReportEventArgs), which
' cannot be had. Only the members QuadeRex calls (modPrint, frmPrint, frmHaupt) and a plain renderer:
' Load reads one report of a layout XML document (sections and their fields, units of 1/100 inch):
'   <Reports><Report Name=".."><Layout Landscape="True" MarginLeft=".." .../>
'     <Section Type="PageHeader|GroupHeader|Detail|PageFooter" Height=".." GroupBy="column">
'       <Field Name=".." Left Top Width Height Text Column FontName FontSize Bold Italic Align
'              Border="Box|Bottom" BackColor CanGrow /></Section></Report></Reports>
' Fields with a Column take the record's value; Text may hold {Page} and {Pages}. Document is a
' PrintDocument that draws the pages (preview, print); RenderPage draws one into an image and
' RenderToFile saves them as a PDF file through PDFsharp.

Imports System.Drawing.Printing
Imports System.Xml

Namespace C1.C1Report

    Public Enum SectionTypeEnum
        PageHeader
        GroupHeader
        Detail
        PageFooter
    End Enum

    Public Class ReportEventArgs
        Inherits EventArgs

        Private aktSection As SectionTypeEnum

        Public Sub New(ByVal section As SectionTypeEnum)
            aktSection = section
        End Sub

        Public ReadOnly Property Section As SectionTypeEnum
            Get
                Return aktSection
            End Get
        End Property
    End Class

    Public Class Layout
        Public Property PaperSize As PaperKind = PaperKind.A4
        Public Property Landscape As Boolean
        ''' <summary>
        ''' Margins and field positions in this stub are in 1/100 inch, so 50 is half an inch.
        ''' ComponentOne's report layout measures in twips, where 50 would be about 0.035 inch.
        ''' </summary>
        Public Property MarginLeft As Integer = 50
        Public Property MarginTop As Integer = 50
        Public Property MarginRight As Integer = 50
        Public Property MarginBottom As Integer = 50

        ''' <summary>Paper width and height in 1/100 inch, upright.</summary>
        Friend Function GetPaperSize() As Size
            Select Case PaperSize
                Case PaperKind.A3 : Return New Size(1169, 1654)
                Case PaperKind.A5 : Return New Size(583, 827)
                Case PaperKind.Letter : Return New Size(850, 1100)
                Case PaperKind.Legal : Return New Size(850, 1400)
                Case Else : Return New Size(827, 1169)
            End Select
        End Function
    End Class

    Public Class DataSource
        ''' <summary>
        ''' ConnectionString and RecordSource are only stored here. GetRecords reads nothing but
        ''' Recordset, so a report without a Recordset has no records and prints one page holding
        ''' only its page sections. ComponentOne's C1Report fetches its data from ConnectionString
        ''' and RecordSource itself.
        ''' </summary>
        Public Property ConnectionString As String = ""
        Public Property RecordSource As String = ""
        ''' <summary>The records: a DataView, a DataTable or any list of DataRowView/DataRow.</summary>
        Public Property Recordset As Object
    End Class

    Public Class Field
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Column As String = ""
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single
        Public Property Height As Single
        Public Property Font As Font
        Public Property Align As StringAlignment = StringAlignment.Near
        Public Property Border As String = ""
        Public Property BackColor As Color = Color.Empty
        Public Property CanGrow As Boolean
        Public Property Section As Section
    End Class

    Public Class Section
        Public Property Type As SectionTypeEnum
        Public Property Height As Single
        Public Property GroupBy As String = ""
        Public ReadOnly Property Fields As New List(Of Field)
    End Class

    Public Class FieldCollection
        Implements IEnumerable(Of Field)

        Private lstFields As New List(Of Field)

        Friend Sub Add(ByVal fld As Field)
            lstFields.Add(fld)
        End Sub

        Friend Sub Clear()
            lstFields.Clear()
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Field
            Get
                For Each fld As Field In lstFields
                    If String.Equals(fld.Name, name, StringComparison.OrdinalIgnoreCase) Then Return fld
                Next
                Throw New ArgumentException("Das Feld " & name & " ist im Bericht nicht vorhanden.")
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return lstFields.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of Field) Implements IEnumerable(Of Field).GetEnumerator
            Return lstFields.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return lstFields.GetEnumerator()
        End Function
    End Class

    Public Class C1Report
        Implements IDisposable

        Public Event StartSection(ByVal sender As Object, ByVal e As ReportEventArgs)

        Private aktLayout As New Layout
        Private aktDataSource As New DataSource
        Private aktFields As New FieldCollection
        Private lstSections As New List(Of Section)
        Private strReportName As String = ""
        Private aktDocument As ReportDocument
        Private lstPages As List(Of List(Of PageItem))

        ''' <summary>One section printed at Top on a page, with the record it shows.</summary>
        Private Class PageItem
            Public Section As Section
            Public Record As Object
            Public Top As Single
            Public Height As Single
        End Class

        Public ReadOnly Property Layout As Layout
            Get
                Return aktLayout
            End Get
        End Property

        Public ReadOnly Property DataSource As DataSource
            Get
                Return aktDataSource
            End Get
        End Property

        Public ReadOnly Property Fields As FieldCollection
            Get
                Return aktFields
            End Get
        End Property

        Public ReadOnly Property ReportName As String
            Get
                Return strReportName
            End Get
        End Property

        ''' <summary>Reads the report named reportName from the layout document.</summary>
        Public Sub Load(ByVal doc As XmlDocument, ByVal reportName As String)
            Dim nodReport As XmlElement = Nothing
            For Each nod As XmlElement In doc.SelectNodes("/Reports/Report")
                If nod.GetAttribute("Name") = reportName Then nodReport = nod
            Next
            ' A report file saved by ComponentOne's designer names each report in a child Name
            ' element, not in an attribute. Such a file matches no report here, and this line
            ' throws, while the real Load reads that format.
            If nodReport Is Nothing Then Throw New ArgumentException("Der Bericht " & reportName & " ist in der Vorlage nicht vorhanden.")

            strReportName = reportName
            lstSections.Clear()
            aktFields.Clear()
            lstPages = Nothing
            aktLayout = New Layout
            Dim nodLayout As XmlElement = TryCast(nodReport.SelectSingleNode("Layout"), XmlElement)
            If nodLayout IsNot Nothing Then
                If nodLayout.HasAttribute("PaperSize") Then aktLayout.PaperSize = CType([Enum].Parse(GetType(PaperKind), nodLayout.GetAttribute("PaperSize")), PaperKind)
                aktLayout.Landscape = (nodLayout.GetAttribute("Landscape").ToLowerInvariant() = "true")
                If nodLayout.HasAttribute("MarginLeft") Then aktLayout.MarginLeft = CInt(nodLayout.GetAttribute("MarginLeft"))
                If nodLayout.HasAttribute("MarginTop") Then aktLayout.MarginTop = CInt(nodLayout.GetAttribute("MarginTop"))
                If nodLayout.HasAttribute("MarginRight") Then aktLayout.MarginRight = CInt(nodLayout.GetAttribute("MarginRight"))
                If nodLayout.HasAttribute("MarginBottom") Then aktLayout.MarginBottom = CInt(nodLayout.GetAttribute("MarginBottom"))
            End If

            For Each nodSection As XmlElement In nodReport.SelectNodes("Section")
                Dim sec As New Section
                sec.Type = CType([Enum].Parse(GetType(SectionTypeEnum), nodSection.GetAttribute("Type")), SectionTypeEnum)
                sec.Height = Zahl(nodSection.GetAttribute("Height"))
                sec.GroupBy = nodSection.GetAttribute("GroupBy")
                For Each nodField As XmlElement In nodSection.SelectNodes("Field")
                    Dim fld As New Field
                    fld.Section = sec
                    fld.Name = nodField.GetAttribute("Name")
                    fld.Text = nodField.GetAttribute("Text")
                    fld.Column = nodField.GetAttribute("Column")
                    fld.Left = Zahl(nodField.GetAttribute("Left"))
                    fld.Top = Zahl(nodField.GetAttribute("Top"))
                    fld.Width = Zahl(nodField.GetAttribute("Width"))
                    fld.Height = Zahl(nodField.GetAttribute("Height"))
                    Dim fs As FontStyle = FontStyle.Regular
                    If nodField.GetAttribute("Bold").ToLowerInvariant() = "true" Then fs = fs Or FontStyle.Bold
                    If nodField.GetAttribute("Italic").ToLowerInvariant() = "true" Then fs = fs Or FontStyle.Italic
                    Dim strFont As String = nodField.GetAttribute("FontName")
                    Dim sngSize As Single = Zahl(nodField.GetAttribute("FontSize"))
                    fld.Font = New Font(If(strFont = "", "Arial", strFont), If(sngSize > 0, sngSize, 8.0F), fs)
                    Select Case nodField.GetAttribute("Align").ToLowerInvariant()
                        Case "center" : fld.Align = StringAlignment.Center
                        Case "right" : fld.Align = StringAlignment.Far
                    End Select
                    fld.Border = nodField.GetAttribute("Border")
                    If nodField.HasAttribute("BackColor") Then fld.BackColor = Color.FromName(nodField.GetAttribute("BackColor"))
                    fld.CanGrow = (nodField.GetAttribute("CanGrow").ToLowerInvariant() = "true")
                    sec.Fields.Add(fld)
                    aktFields.Add(fld)
                Next
                lstSections.Add(sec)
            Next
        End Sub

        Private Shared Function Zahl(ByVal strWert As String) As Single
            If strWert = "" Then Return 0
            Return Single.Parse(strWert, Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Page size in 1/100 inch as printed (turned for landscape).</summary>
        Public ReadOnly Property PageSize As Size
            Get
                Dim sz As Size = aktLayout.GetPaperSize()
                If aktLayout.Landscape Then Return New Size(sz.Height, sz.Width)
                Return sz
            End Get
        End Property

        ''' <summary>The records of the data source in their order.</summary>
        Public Function GetRecords() As List(Of Object)
            Dim lst As New List(Of Object)
            Dim rs As Object = aktDataSource.Recordset
            If TypeOf rs Is DataTable Then rs = CType(rs, DataTable).DefaultView
            If TypeOf rs Is IEnumerable Then
                For Each rec As Object In CType(rs, IEnumerable)
                    lst.Add(rec)
                Next
            End If
            Return lst
        End Function

        Private Shared Function Wert(ByVal rec As Object, ByVal strColumn As String) As String
            Dim v As Object = Nothing
            If TypeOf rec Is DataRowView Then
                v = CType(rec, DataRowView)(strColumn)
            ElseIf TypeOf rec Is DataRow Then
                v = CType(rec, DataRow)(strColumn)
            End If
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return v.ToString()
        End Function

        ''' <summary>The text a field shows for rec on page intPage of intPages.</summary>
        Public Function GetFieldText(ByVal fld As Field, ByVal rec As Object, Optional ByVal intPage As Integer = 0, Optional ByVal intPages As Integer = 0) As String
            Dim strText As String
            If fld.Column <> "" Then
                strText = If(rec Is Nothing, "", Wert(rec, fld.Column))
            Else
                strText = If(fld.Text, "")
            End If
            ' Only the literal tokens {Page} and {Pages} are replaced, and nothing else is
            ' evaluated. ComponentOne fields can instead hold a VBScript expression as their text.
            Return strText.Replace("{Page}", intPage.ToString()).Replace("{Pages}", intPages.ToString())
        End Function

        Private Function Sections(ByVal typ As SectionTypeEnum) As List(Of Section)
            Return lstSections.Where(Function(s) s.Type = typ).ToList()
        End Function

        Private Shared Function NeuesFormat(ByVal fld As Field) As StringFormat
            Dim sf As New StringFormat
            sf.Alignment = fld.Align
            sf.Trimming = StringTrimming.Word
            If Not fld.CanGrow Then sf.FormatFlags = StringFormatFlags.LineLimit
            Return sf
        End Function

        ''' <summary>Height of a section for rec: CanGrow fields make it grow with their text.</summary>
        Private Function SectionHeight(ByVal g As Graphics, ByVal sec As Section, ByVal rec As Object) As Single
            Dim sngGrow As Single = 0
            For Each fld As Field In sec.Fields
                If fld.CanGrow Then
                    Dim strText As String = GetFieldText(fld, rec)
                    If strText <> "" Then
                        Using sf As StringFormat = NeuesFormat(fld)
                            ' Measured a little narrower than drawn, so a drawn line never wraps more often.
                            Dim szText As SizeF = g.MeasureString(strText, fld.Font, New SizeF(fld.Width - 8, 100000), sf)
                            sngGrow = Math.Max(sngGrow, szText.Height + 4 - fld.Height)
                        End Using
                    End If
                End If
            Next
            Return sec.Height + sngGrow
        End Function

        ''' <summary>
        ''' Lays the sections out on pages: page header and footer on every page, a group header
        ''' where its column's value changes (and is not empty), one detail section per record.
        ''' </summary>
        Private Sub Paginate()
            Dim szPage As Size = PageSize
            Dim secPH As Section = Sections(SectionTypeEnum.PageHeader).FirstOrDefault()
            Dim secPF As Section = Sections(SectionTypeEnum.PageFooter).FirstOrDefault()
            Dim lstGroups As List(Of Section) = Sections(SectionTypeEnum.GroupHeader)
            Dim secDetail As Section = Sections(SectionTypeEnum.Detail).FirstOrDefault()
            Dim sngTop As Single = aktLayout.MarginTop + If(secPH Is Nothing, 0, secPH.Height)
            Dim sngBottom As Single = szPage.Height - aktLayout.MarginBottom - If(secPF Is Nothing, 0, secPF.Height)
            Dim strLetzte(lstGroups.Count - 1) As String

            lstPages = New List(Of List(Of PageItem))
            Dim lstPage As New List(Of PageItem)
            lstPages.Add(lstPage)
            Dim sngY As Single = sngTop

            ' At 100 dpi a pixel is 1/100 inch, the unit of the layout.
            Using bmp As New Bitmap(10, 10)
                bmp.SetResolution(100, 100)
                Using g As Graphics = Graphics.FromImage(bmp)
                    For Each rec As Object In GetRecords()
                        Dim lstItems As New List(Of PageItem)
                        Dim bolNeu As Boolean = False
                        For i As Integer = 0 To lstGroups.Count - 1
                            Dim strWert As String = Wert(rec, lstGroups(i).GroupBy)
                            ' A changed outer group starts the inner ones anew.
                            If bolNeu OrElse strWert <> strLetzte(i) Then
                                bolNeu = True
                                strLetzte(i) = strWert
                                If strWert <> "" Then lstItems.Add(New PageItem With {.Section = lstGroups(i), .Record = rec, .Height = SectionHeight(g, lstGroups(i), rec)})
                            End If
                        Next
                        If secDetail IsNot Nothing Then lstItems.Add(New PageItem With {.Section = secDetail, .Record = rec, .Height = SectionHeight(g, secDetail, rec)})

                        ' Group headers stay on the page of their first record.
                        Dim sngNeeded As Single = lstItems.Sum(Function(it) it.Height)
                        If sngY + sngNeeded > sngBottom AndAlso lstPage.Count > 0 Then
                            lstPage = New List(Of PageItem)
                            lstPages.Add(lstPage)
                            sngY = sngTop
                        End If
                        For Each it As PageItem In lstItems
                            it.Top = sngY
                            sngY += it.Height
                            lstPage.Add(it)
                        Next
                    Next
                End Using
            End Using
        End Sub

        ''' <summary>Number of pages of the report with its current data.</summary>
        Public ReadOnly Property PageCount As Integer
            Get
                If lstPages Is Nothing Then Paginate()
                Return lstPages.Count
            End Get
        End Property

        ''' <summary>Lays the pages out anew (after the fields or data have changed).</summary>
        Public Sub Render()
            Paginate()
        End Sub

        ''' <summary>Draws page intIndex (from 0) on g, in units of 1/100 inch.</summary>
        Public Sub DrawPage(ByVal g As Graphics, ByVal intIndex As Integer)
            If lstPages Is Nothing Then Paginate()
            Dim intPages As Integer = lstPages.Count
            Dim szPage As Size = PageSize
            Dim secPH As Section = Sections(SectionTypeEnum.PageHeader).FirstOrDefault()
            Dim secPF As Section = Sections(SectionTypeEnum.PageFooter).FirstOrDefault()
            If secPH IsNot Nothing Then DrawSection(g, secPH, Nothing, aktLayout.MarginTop, secPH.Height, intIndex + 1, intPages)
            For Each it As PageItem In lstPages(intIndex)
                DrawSection(g, it.Section, it.Record, it.Top, it.Height, intIndex + 1, intPages)
            Next
            If secPF IsNot Nothing Then DrawSection(g, secPF, Nothing, szPage.Height - aktLayout.MarginBottom - secPF.Height, secPF.Height, intIndex + 1, intPages)
        End Sub

        Private Sub DrawSection(ByVal g As Graphics, ByVal sec As Section, ByVal rec As Object, ByVal sngTop As Single, ByVal sngHeight As Single, ByVal intPage As Integer, ByVal intPages As Integer)
            RaiseEvent StartSection(Me, New ReportEventArgs(sec.Type))
            Dim sngGrow As Single = sngHeight - sec.Height
            For Each fld As Field In sec.Fields
                Dim rc As New RectangleF(aktLayout.MarginLeft + fld.Left, sngTop + fld.Top, fld.Width, fld.Height + sngGrow)
                If Not fld.BackColor.IsEmpty Then
                    Using br As New SolidBrush(fld.BackColor)
                        g.FillRectangle(br, rc)
                    End Using
                End If
                Select Case fld.Border.ToLowerInvariant()
                    Case "box"
                        g.DrawRectangle(Pens.Black, rc.X, rc.Y, rc.Width, rc.Height)
                    Case "bottom"
                        g.DrawLine(Pens.Black, rc.Left, rc.Bottom, rc.Right, rc.Bottom)
                End Select
                Dim strText As String = GetFieldText(fld, rec, intPage, intPages)
                If strText <> "" Then
                    Using sf As StringFormat = NeuesFormat(fld)
                        g.DrawString(strText, fld.Font, Brushes.Black, New RectangleF(rc.X + 2, rc.Y + 2, rc.Width - 4, rc.Height - 4), sf)
                    End Using
                End If
            Next
        End Sub

        ''' <summary>A print document that draws this report's pages, for preview and printing.</summary>
        Public ReadOnly Property Document As PrintDocument
            Get
                If aktDocument Is Nothing Then aktDocument = New ReportDocument(Me)
                Return aktDocument
            End Get
        End Property

        ''' <summary>Draws page intIndex (from 0) into an image of intDpi dots per inch.</summary>
        Public Function RenderPage(ByVal intIndex As Integer, ByVal intDpi As Integer) As Bitmap
            If lstPages Is Nothing Then Paginate()
            Dim szPage As Size = PageSize
            ' Drawn at 100 dpi (a pixel is 1/100 inch) and scaled up to intDpi.
            Dim bmp As New Bitmap(CInt(szPage.Width * intDpi / 100), CInt(szPage.Height * intDpi / 100))
            bmp.SetResolution(100, 100)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.ScaleTransform(intDpi / 100.0F, intDpi / 100.0F)
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                DrawPage(g, intIndex)
            End Using
            Return bmp
        End Function

        ''' <summary>
        ''' Saves the report as a PDF file, one page per report page, each drawn at 150 dpi; the
        ''' PDF is written by PDFsharp.
        ''' </summary>
        Public Sub RenderToFile(ByVal fileName As String)
            ' Each page goes into the PDF as a 150 dpi PNG image, so its text cannot be selected
            ' or searched, unlike ComponentOne's PDF export. This method also takes no file format
            ' argument and always writes PDF whatever the extension, whereas ComponentOne's
            ' RenderToFile takes the format as a second argument.
            Const intDpi As Integer = 150
            Using pdf As New PdfSharp.Pdf.PdfDocument
                pdf.Info.Title = strReportName
                Render()
                For i As Integer = 0 To lstPages.Count - 1
                    Dim bmp As Bitmap = RenderPage(i, intDpi)
                    Dim pg As PdfSharp.Pdf.PdfPage = pdf.AddPage()
                    pg.Width = PdfSharp.Drawing.XUnit.FromInch(bmp.Width / intDpi)
                    pg.Height = PdfSharp.Drawing.XUnit.FromInch(bmp.Height / intDpi)
                    Using ms As New IO.MemoryStream
                        bmp.Save(ms, Imaging.ImageFormat.Png)
                        ms.Position = 0
                        Using xg As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(pg)
                            Using xi As PdfSharp.Drawing.XImage = PdfSharp.Drawing.XImage.FromStream(ms)
                                xg.DrawImage(xi, 0, 0, pg.Width.Point, pg.Height.Point)
                            End Using
                        End Using
                    End Using
                    bmp.Dispose()
                Next
                pdf.Save(fileName)
            End Using
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If aktDocument IsNot Nothing Then aktDocument.Dispose()
            aktDocument = Nothing
        End Sub

        Private Class ReportDocument
            Inherits PrintDocument

            Private aktReport As C1Report
            Private intPage As Integer

            Public Sub New(ByVal report As C1Report)
                aktReport = report
                DocumentName = report.ReportName
            End Sub

            Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
                aktReport.Render()
                intPage = 0
                MyBase.OnBeginPrint(e)
            End Sub

            Protected Overrides Sub OnQueryPageSettings(ByVal e As QueryPageSettingsEventArgs)
                Dim sz As Size = aktReport.Layout.GetPaperSize()
                Dim ps As New PaperSize(aktReport.Layout.PaperSize.ToString(), sz.Width, sz.Height)
                ps.RawKind = CInt(aktReport.Layout.PaperSize)
                e.PageSettings.PaperSize = ps
                e.PageSettings.Landscape = aktReport.Layout.Landscape
                MyBase.OnQueryPageSettings(e)
            End Sub

            Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
                MyBase.OnPrintPage(e)
                ' The page is drawn from the paper's edge; a printer's own hard margin is taken off.
                If Me.PrintController IsNot Nothing AndAlso Not Me.PrintController.IsPreview Then
                    e.Graphics.TranslateTransform(-e.PageSettings.HardMarginX, -e.PageSettings.HardMarginY)
                End If
                aktReport.DrawPage(e.Graphics, intPage)
                intPage += 1
                e.HasMorePages = intPage < aktReport.PageCount
            End Sub
        End Class
    End Class

End Namespace
