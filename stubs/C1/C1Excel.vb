' Stand-in for ComponentOne C1.C1Excel (C1XLBook, XLSheet, XLCell, XLStyle, ...), which cannot be had.
' Only the members QuadeRex calls (frmProjekteEingabe.SaveExcelInfragistic and its AutoSize helpers).
' The book is kept in memory as the callers fill it; Save hands it on to NPOI, which writes the
' Excel file (.xls as BIFF8, .xlsx as Office Open XML). Sizes are in twips as the callers use them.

Imports System.IO
Imports NPOI.SS.UserModel

Namespace C1.C1Excel

    Public Enum XLAlignHorzEnum
        General
        Left
        Center
        Right
    End Enum

    Public Enum XLAlignVertEnum
        Top
        Center
        Bottom
    End Enum

    Public Class C1XLBook
        Private aktSheets As XLSheetCollection
        Private aktDefaultFont As Font

        ''' <summary>
        ''' A new book here starts with no sheets, so Sheets(0) fails until Sheets.Add has been
        ''' called, whereas a new ComponentOne C1XLBook already holds one empty sheet.
        ''' </summary>
        Public Sub New()
            aktSheets = New XLSheetCollection(Me)
            aktDefaultFont = New Font("Arial", 10)
        End Sub

        Public ReadOnly Property Sheets As XLSheetCollection
            Get
                Return aktSheets
            End Get
        End Property

        Public Property DefaultFont As Font
            Get
                Return aktDefaultFont
            End Get
            Set(value As Font)
                aktDefaultFont = value
            End Set
        End Property

        ''' <summary>Empties the book: no sheets, default font back.</summary>
        Public Sub Clear()
            aktSheets.Clear()
            aktDefaultFont = New Font("Arial", 10)
        End Sub

        ''' <summary>Screen pixels (96 dpi) to twips: 1 px = 15 twips.</summary>
        Public Shared Function PixelsToTwips(ByVal pixels As Double) As Integer
            Return CInt(Math.Round(pixels * 15))
        End Function

        ''' <summary>Writes the book; the file name's extension picks .xlsx, any other .xls.</summary>
        Public Sub Save(ByVal fileName As String)
            Dim wb As IWorkbook
            If Path.GetExtension(fileName).ToLowerInvariant() = ".xlsx" Then
                wb = New NPOI.XSSF.UserModel.XSSFWorkbook()
            Else
                wb = New NPOI.HSSF.UserModel.HSSFWorkbook()
            End If
            ' Equal styles share one cell style in the file (a .xls holds only about 4000).
            Dim dicStyles As New Dictionary(Of String, ICellStyle)
            Dim dicFonts As New Dictionary(Of String, IFont)
            For Each sheet As XLSheet In aktSheets
                sheet.WriteTo(wb, dicStyles, dicFonts)
            Next
            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                wb.Write(fs)
            End Using
        End Sub

        Friend Function GetCellStyle(ByVal wb As IWorkbook, ByVal style As XLStyle, ByVal dicStyles As Dictionary(Of String, ICellStyle), ByVal dicFonts As Dictionary(Of String, IFont)) As ICellStyle
            Dim fnt As Font = If(style.Font, aktDefaultFont)
            Dim strFontKey As String = fnt.Name & "|" & fnt.SizeInPoints & "|" & fnt.Bold & "|" & fnt.Italic & "|" & fnt.Underline
            Dim strKey As String = strFontKey & "|" & style.AlignHorz & "|" & style.AlignVert & "|" & style.WordWrap & "|" & style.Format
            Dim cs As ICellStyle = Nothing
            If dicStyles.TryGetValue(strKey, cs) Then Return cs

            Dim f As IFont = Nothing
            If Not dicFonts.TryGetValue(strFontKey, f) Then
                f = wb.CreateFont()
                f.FontName = fnt.Name
                f.FontHeightInPoints = CShort(Math.Round(fnt.SizeInPoints))
                f.IsBold = fnt.Bold
                f.IsItalic = fnt.Italic
                If fnt.Underline Then f.Underline = FontUnderlineType.Single
                dicFonts.Add(strFontKey, f)
            End If

            cs = wb.CreateCellStyle()
            cs.SetFont(f)
            Select Case style.AlignHorz
                Case XLAlignHorzEnum.Left : cs.Alignment = HorizontalAlignment.Left
                Case XLAlignHorzEnum.Center : cs.Alignment = HorizontalAlignment.Center
                Case XLAlignHorzEnum.Right : cs.Alignment = HorizontalAlignment.Right
                Case Else : cs.Alignment = HorizontalAlignment.General
            End Select
            Select Case style.AlignVert
                Case XLAlignVertEnum.Top : cs.VerticalAlignment = VerticalAlignment.Top
                Case XLAlignVertEnum.Center : cs.VerticalAlignment = VerticalAlignment.Center
                Case Else : cs.VerticalAlignment = VerticalAlignment.Bottom
            End Select
            cs.WrapText = style.WordWrap
            If style.Format <> "" Then cs.DataFormat = wb.CreateDataFormat().GetFormat(style.Format)
            dicStyles.Add(strKey, cs)
            Return cs
        End Function
    End Class

    Public Class XLSheetCollection
        Implements IEnumerable(Of XLSheet)

        Private aktBook As C1XLBook
        Private lstSheets As New List(Of XLSheet)

        Friend Sub New(ByVal book As C1XLBook)
            aktBook = book
        End Sub

        Public Function Add(ByVal name As String) As XLSheet
            Dim sheet As New XLSheet(aktBook, name)
            lstSheets.Add(sheet)
            Return sheet
        End Function

        Public Sub Clear()
            lstSheets.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return lstSheets.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As XLSheet
            Get
                Return lstSheets(index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of XLSheet) Implements IEnumerable(Of XLSheet).GetEnumerator
            Return lstSheets.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return lstSheets.GetEnumerator()
        End Function
    End Class

    Public Class XLSheet
        Private aktBook As C1XLBook
        Private strName As String
        Private aktRows As XLRowCollection
        Private aktColumns As XLColumnCollection
        Private dicCells As New Dictionary(Of Long, XLCell)
        Private aktPrintSettings As New XLPrintSettings
        Private intRepeatFrom As Integer = -1
        Private intRepeatTo As Integer = -1

        Friend Sub New(ByVal book As C1XLBook, ByVal name As String)
            aktBook = book
            strName = name
            aktRows = New XLRowCollection()
            aktColumns = New XLColumnCollection()
            DefaultRowHeight = -1
            DefaultColumnWidth = -1
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return strName
            End Get
        End Property

        Public ReadOnly Property Book As C1XLBook
            Get
                Return aktBook
            End Get
        End Property

        ''' <summary>Twips; -1 leaves the file's default.</summary>
        Public Property DefaultRowHeight As Integer
        ''' <summary>Twips; -1 leaves the file's default.</summary>
        Public Property DefaultColumnWidth As Integer

        Public ReadOnly Property PrintSettings As XLPrintSettings
            Get
                Return aktPrintSettings
            End Get
        End Property

        Public ReadOnly Property Rows As XLRowCollection
            Get
                Return aktRows
            End Get
        End Property

        Public ReadOnly Property Columns As XLColumnCollection
            Get
                Return aktColumns
            End Get
        End Property

        ''' <summary>The cell at row, col; the sheet grows to hold it.</summary>
        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal col As Integer) As XLCell
            Get
                aktRows.EnsureCount(row + 1)
                aktColumns.EnsureCount(col + 1)
                Dim lngKey As Long = CLng(row) * 65536 + col
                Dim cell As XLCell = Nothing
                If Not dicCells.TryGetValue(lngKey, cell) Then
                    cell = New XLCell()
                    dicCells.Add(lngKey, cell)
                End If
                Return cell
            End Get
        End Property

        ''' <summary>Rows rowFrom to rowTo are printed at the top of every page.</summary>
        Public Sub SetRangeToRepeat(ByVal rowFrom As Integer, ByVal colFrom As Integer, ByVal rowTo As Integer, ByVal colTo As Integer)
            intRepeatFrom = rowFrom
            intRepeatTo = rowTo
        End Sub

        Friend Sub WriteTo(ByVal wb As IWorkbook, ByVal dicStyles As Dictionary(Of String, ICellStyle), ByVal dicFonts As Dictionary(Of String, IFont))
            Dim sh As ISheet = wb.CreateSheet(strName)
            If DefaultRowHeight > 0 Then sh.DefaultRowHeight = CShort(DefaultRowHeight)
            If DefaultColumnWidth > 0 Then sh.DefaultColumnWidth = Math.Max(1, CInt(DefaultColumnWidth / 15 / 7))

            For Each kv As KeyValuePair(Of Long, XLCell) In dicCells
                Dim intRow As Integer = CInt(kv.Key \ 65536)
                Dim intCol As Integer = CInt(kv.Key Mod 65536)
                Dim r As IRow = If(sh.GetRow(intRow), sh.CreateRow(intRow))
                Dim c As ICell = r.CreateCell(intCol)
                Dim v As Object = kv.Value.Value
                If v Is Nothing OrElse IsDBNull(v) Then
                ElseIf TypeOf v Is Boolean Then
                    c.SetCellValue(CBool(v))
                ElseIf TypeOf v Is Date Then
                    c.SetCellValue(CDate(v))
                ElseIf IsNumeric(v) AndAlso Not TypeOf v Is String Then
                    c.SetCellValue(CDbl(v))
                Else
                    c.SetCellValue(v.ToString())
                End If
                If kv.Value.Style IsNot Nothing Then c.CellStyle = aktBook.GetCellStyle(wb, kv.Value.Style, dicStyles, dicFonts)
            Next

            For i As Integer = 0 To aktRows.Count - 1
                If aktRows(i).Height > 0 Then
                    Dim r As IRow = If(sh.GetRow(i), sh.CreateRow(i))
                    r.Height = CShort(Math.Min(aktRows(i).Height, 8190))
                End If
            Next
            For i As Integer = 0 To aktColumns.Count - 1
                If aktColumns(i).Width > 0 Then
                    ' Twips to pixels, then to 1/256 of the width of a character (7 px).
                    sh.SetColumnWidth(i, Math.Min(255 * 256, CInt(aktColumns(i).Width / 15 * 256 / 7)))
                End If
            Next

            SetHeaderFooter(sh.Header, aktPrintSettings.Header)
            SetHeaderFooter(sh.Footer, aktPrintSettings.Footer)
            If intRepeatFrom >= 0 Then
                sh.RepeatingRows = New NPOI.SS.Util.CellRangeAddress(intRepeatFrom, intRepeatTo, -1, -1)
            End If
        End Sub

        ''' <summary>Header/footer text in the "&amp;L", "&amp;C", "&amp;R" section notation.</summary>
        Private Shared Sub SetHeaderFooter(ByVal hf As IHeaderFooter, ByVal strText As String)
            If strText Is Nothing OrElse strText = "" Then Return
            Dim chrSection As Char = "C"c
            Dim sb As New Text.StringBuilder
            Dim i As Integer = 0
            While i <= strText.Length
                If i = strText.Length OrElse (strText(i) = "&"c AndAlso i + 1 < strText.Length AndAlso "LCR".IndexOf(Char.ToUpperInvariant(strText(i + 1))) >= 0) Then
                    If sb.Length > 0 Then
                        Select Case chrSection
                            Case "L"c : hf.Left = sb.ToString()
                            Case "R"c : hf.Right = sb.ToString()
                            Case Else : hf.Center = sb.ToString()
                        End Select
                    End If
                    If i = strText.Length Then Exit While
                    sb.Clear()
                    chrSection = Char.ToUpperInvariant(strText(i + 1))
                    i += 2
                Else
                    sb.Append(strText(i))
                    i += 1
                End If
            End While
        End Sub
    End Class

    Public Class XLPrintSettings
        Public Property Header As String = ""
        Public Property Footer As String = ""
    End Class

    Public Class XLCell
        Public Property Value As Object
        Public Property Style As XLStyle
    End Class

    Public Class XLRow
        ''' <summary>Twips; -1 is the sheet's default.</summary>
        Public Property Height As Integer = -1
        Public Property IsCustomHeight As Boolean
    End Class

    Public Class XLColumn
        ''' <summary>Twips; -1 is the sheet's default.</summary>
        Public Property Width As Integer = -1
    End Class

    Public Class XLRowCollection
        Private lstRows As New List(Of XLRow)

        Friend Sub EnsureCount(ByVal intCount As Integer)
            While lstRows.Count < intCount
                lstRows.Add(New XLRow)
            End While
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return lstRows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As XLRow
            Get
                EnsureCount(index + 1)
                Return lstRows(index)
            End Get
        End Property
    End Class

    Public Class XLColumnCollection
        Private lstColumns As New List(Of XLColumn)

        Friend Sub EnsureCount(ByVal intCount As Integer)
            While lstColumns.Count < intCount
                lstColumns.Add(New XLColumn)
            End While
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return lstColumns.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As XLColumn
            Get
                EnsureCount(index + 1)
                Return lstColumns(index)
            End Get
        End Property
    End Class

    Public Class XLStyle
        Private aktBook As C1XLBook

        Public Sub New(ByVal book As C1XLBook)
            aktBook = book
        End Sub

        Public Property Font As Font
        Public Property AlignHorz As XLAlignHorzEnum = XLAlignHorzEnum.General
        Public Property AlignVert As XLAlignVertEnum = XLAlignVertEnum.Bottom
        Public Property WordWrap As Boolean
        ''' <summary>Excel number format; "" is General.</summary>
        Public Property Format As String = ""

        ''' <summary>
        ''' Excel number format to a .NET format string. Number formats read the same; in date
        ''' formats Excel's "m" (month) is .NET's "M" unless it follows an hour ("h:mm").
        ''' </summary>
        Public Shared Function FormatXLToDotNet(ByVal xlFormat As String) As String
            If xlFormat Is Nothing OrElse xlFormat = "" OrElse xlFormat.ToLowerInvariant() = "general" OrElse xlFormat = "@" Then Return ""
            Dim strLower As String = xlFormat.ToLowerInvariant()
            If strLower.IndexOfAny("dyh".ToCharArray()) < 0 Then Return xlFormat
            Dim sb As New Text.StringBuilder
            Dim bolNachStunde As Boolean = False
            For Each ch As Char In xlFormat
                Select Case Char.ToLowerInvariant(ch)
                    Case "m"c
                        sb.Append(If(bolNachStunde, "m"c, "M"c))
                    Case "h"c
                        bolNachStunde = True
                        sb.Append("H"c)
                    Case "d"c, "y"c
                        bolNachStunde = False
                        sb.Append(Char.ToLowerInvariant(ch))
                    Case Else
                        sb.Append(ch)
                End Select
            Next
            Return sb.ToString()
        End Function
    End Class

End Namespace
