' Builds C1 reports for inspection-book listings from a DataTable. Each row gets a composed
' Gesamtnummer, the table's default view is sorted, a layout is loaded from an embedded XML
' resource, header labels are filled, and the view becomes the report's record source. The report
' is not returned: it is handed to the given frmPrint through aktC1Report, and the caller's form
' cursor is reset to the default. Both public subs share the module-level c1r, and each call
' replaces it with a new report.
Imports System.Data.SqlClient
Imports C1.C1Report
Imports C1.C1Excel
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win

Module modPrint

    ''' <summary>
    ''' Holds the most recently built report. It is declared WithEvents so that c1r_StartSection
    ''' receives its section events.
    ''' </summary>
    Private WithEvents c1r As C1Report

    ''' <summary>
    ''' This variant adds the project id, HG/OG headings, FPos and an additional-check marker. bolA3
    ''' chooses both the layout resource and the paper size. dtAkt is changed in place, so it must
    ''' not already contain a Gesamtnummer column, because Columns.Add would then throw.
    ''' </summary>
    Public Sub MakeProjektPruefbuchReport(ByVal strProjektkennung As String, ByVal strPruefbuch As String, ByVal dtAkt As DataTable, ByRef aktForm As Form, ByRef frmAktPrint As frmPrint, Optional ByVal bolA3 As Boolean = False)

        Dim strLG As String
        Dim strULG As String
        Dim strPosNr As String
        Dim strFPos As String
        Dim strGesNr As String
        Dim drAkt As DataRow
        Dim dvAkt As DataView
        Dim MyAssembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()
        Dim MyXmlDoc As Xml.XmlDocument
        Dim MyStream As IO.Stream

        If bolA3 Then
            MyStream = MyAssembly.GetManifestResourceStream("QuadeRex.renbedor3.xml")
        Else
            MyStream = MyAssembly.GetManifestResourceStream("QuadeRex.renbedor1.xml")
        End If

        Try
            dtAkt.Columns.Add("Gesamtnummer", Type.GetType("System.String"))
            dtAkt.AcceptChanges()

            For Each drAkt In dtAkt.Rows
                strLG = ""
                strULG = ""
                strPosNr = ""
                strFPos = ""
                strGesNr = ""

                If Not IsDBNull(drAkt("LG")) Then
                    strLG = drAkt("LG").ToString
                End If

                If Not IsDBNull(drAkt("ULG")) Then
                    strULG = drAkt("ULG").ToString
                End If

                If Not IsDBNull(drAkt("Pos")) Then
                    strPosNr = drAkt("Pos").ToString
                End If

                If Not IsDBNull(drAkt("FPos")) Then
                    strFPos = drAkt("FPos").ToString
                End If

                ' Non-empty headings get their level and number in front, so HG 3 with the text
                ' Rohbau becomes "HG 3 Rohbau". Empty headings stay empty, so no bare prefix is
                ' printed.
                If Not drAkt("HGBezeichnung").ToString = "" Then drAkt("HGBezeichnung") = "HG " & drAkt("HG") & " " & drAkt("HGBezeichnung")
                If Not drAkt("OGBezeichnung").ToString = "" Then drAkt("OGBezeichnung") = "OG " & drAkt("OG") & " " & drAkt("OGBezeichnung")

                ' LG, ULG and Pos are each cut to exactly two characters by putting "00" in front
                ' and keeping the last two, so "5" becomes "05", "12" stays "12" and "123" becomes
                ' "23". Non-empty parts are joined with spaces, and FPos is added unpadded: LG 5,
                ' ULG 12, Pos 3 and FPos a give "05 12 03 a".
                If strLG.Length > 0 Then
                    strLG = "00" & strLG
                    strLG = strLG.Substring(strLG.Length - 2, 2)
                    strGesNr = strGesNr & strLG & " "
                End If

                If strULG.Length > 0 Then
                    strULG = "00" & strULG
                    strULG = strULG.Substring(strULG.Length - 2, 2)
                    strGesNr = strGesNr & strULG & " "
                End If

                If strPosNr.Length > 0 Then
                    strPosNr = "00" & strPosNr
                    strPosNr = strPosNr.Substring(strPosNr.Length - 2, 2)
                    strGesNr = strGesNr & strPosNr & " "
                End If

                If strFPos.Length > 0 Then
                    strGesNr = strGesNr & strFPos & " "
                End If

                ' Removes the trailing separator. A row where every part is empty keeps an empty
                ' string.
                If strGesNr.Length > 1 Then strGesNr = strGesNr.Substring(0, strGesNr.Length - 1)

                drAkt("Gesamtnummer") = strGesNr

                ' Any non-empty ZWert is replaced by a fixed label, so the report shows only that
                ' an additional check exists, not its value.
                If Not drAkt("ZWert").ToString = "" Then
                    drAkt("ZWert") = "Zusatzprüfung"
                End If
            Next

            dtAkt.AcceptChanges()
            ' The sort names LGULFPos and bolZWert, so dtAkt must contain those columns as well as
            ' HG and OG. dvAkt is the same DefaultView, so both Sort assignments act on one view.
            dtAkt.DefaultView.Sort = "HG, OG, LG, ULG, Pos, FPos, LGULFPos, bolZWert"
            dtAkt.AcceptChanges()
            dvAkt = dtAkt.DefaultView
            dvAkt.Sort = "HG, OG, LG, ULG, Pos, FPos, LGULFPos, bolZWert"

            ' Dokument laden 
            MyXmlDoc = New Xml.XmlDocument
            MyXmlDoc.Load(MyStream)
        Finally
            ' The stream is released here; once loaded, the document already holds its content.
            If MyStream IsNot Nothing Then MyStream.Dispose()
        End Try
        MyAssembly = Nothing

        ' Create a C1Report
        c1r = New C1Report
        ' Loads the report definition named staProjekteDaten. The fields filled below must exist
        ' in that definition.
        c1r.Load(MyXmlDoc, "staProjekteDaten")

        If bolA3 = True Then
            c1r.Layout.PaperSize = System.Drawing.Printing.PaperKind.A3
        Else
            c1r.Layout.PaperSize = System.Drawing.Printing.PaperKind.A4
        End If

        ' füllen der Felder
        c1r.Fields("lblProjektkennung").Text = strProjektkennung
        c1r.Fields("lblPrüfbuch").Text = "Prüfbuch " & strPruefbuch
        c1r.Fields("lblPersonalisierung").Text = "Personalisiert für: " & strSYSAppKunde & ", " & strSYSAppOrt & " am " & Now.ToShortDateString()

        ' With the connection and record source cleared, the report reads its rows from the sorted
        ' DataView instead of querying a database.
        c1r.DataSource.ConnectionString = ""
        c1r.DataSource.RecordSource = ""
        c1r.DataSource.Recordset = dvAkt
        ' The print form keeps this report even after a later call replaces c1r.
        frmAktPrint.aktC1Report = c1r
        aktForm.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' This variant uses the renbedor4 layout, has no FPos, heading or ZWert handling, and leaves
    ''' the project label blank. DBNull LG, ULG and Pos values are overwritten with empty strings in
    ''' the table itself, so those columns must accept strings.
    ''' </summary>
    Public Sub MakePruefbuchReport(ByVal strPruefbuch As String, ByVal dtAkt As DataTable, ByRef aktForm As Form, ByRef frmAktPrint As frmPrint, Optional ByVal bolA3 As Boolean = False)

        Dim strLG As String
        Dim strULG As String
        Dim strPosNr As String
        Dim strGesNr As String
        Dim drAkt As DataRow
        Dim dvAkt As DataView
        Dim MyAssembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()
        Dim MyXmlDoc As Xml.XmlDocument
        Dim MyStream As IO.Stream

        MyStream = MyAssembly.GetManifestResourceStream("QuadeRex.renbedor4.xml")

        dtAkt.Columns.Add("Gesamtnummer", Type.GetType("System.String"))
        dtAkt.AcceptChanges()

        For Each drAkt In dtAkt.Rows
            strLG = ""
            strULG = ""
            strPosNr = ""
            strGesNr = ""

            If Not IsDBNull(drAkt("LG")) Then
                strLG = drAkt("LG").ToString
            Else
                drAkt("LG") = ""
            End If

            If Not IsDBNull(drAkt("ULG")) Then
                strULG = drAkt("ULG").ToString
            Else
                drAkt("ULG") = ""
            End If

            If Not IsDBNull(drAkt("Pos")) Then
                strPosNr = drAkt("Pos").ToString
            Else
                drAkt("Pos") = ""
            End If

            ' Uses the same two-character padding and space joining as above, so LG 7, ULG 1 and
            ' Pos 10 give "07 01 10".
            If strLG.Length > 0 Then
                strLG = "00" & strLG
                strLG = strLG.Substring(strLG.Length - 2, 2)
                strGesNr = strGesNr & strLG & " "
            End If

            If strULG.Length > 0 Then
                strULG = "00" & strULG
                strULG = strULG.Substring(strULG.Length - 2, 2)
                strGesNr = strGesNr & strULG & " "
            End If

            If strPosNr.Length > 0 Then
                strPosNr = "00" & strPosNr
                strPosNr = strPosNr.Substring(strPosNr.Length - 2, 2)
                strGesNr = strGesNr & strPosNr & " "
            End If

            If strGesNr.Length > 1 Then strGesNr = strGesNr.Substring(0, strGesNr.Length - 1)

            drAkt("Gesamtnummer") = strGesNr
        Next

        dtAkt.AcceptChanges()
        dtAkt.DefaultView.Sort = "LG, ULG, Pos, LGULFPos"
        dtAkt.AcceptChanges()
        dvAkt = dtAkt.DefaultView
        dvAkt.Sort = "LG, ULG, Pos, LGULFPos"

        ' Dokument laden 
        MyXmlDoc = New Xml.XmlDocument
        MyXmlDoc.Load(MyStream)
        MyStream.Dispose()
        MyAssembly = Nothing

        ' Create a C1Report
        c1r = New C1Report
        c1r.Load(MyXmlDoc, "staProjekteDaten")

        If bolA3 = True Then
            c1r.Layout.PaperSize = System.Drawing.Printing.PaperKind.A3
        Else
            c1r.Layout.PaperSize = System.Drawing.Printing.PaperKind.A4
        End If

        ' füllen der Felder
        c1r.Fields("lblProjektkennung").Text = ""
        c1r.Fields("lblPrüfbuch").Text = "Prüfbuch " & strPruefbuch
        c1r.Fields("lblPersonalisierung").Text = "Personalisiert für: " & strSYSAppKunde & ", " & strSYSAppOrt & " am " & Now.ToShortDateString()

        c1r.DataSource.ConnectionString = ""
        c1r.DataSource.RecordSource = ""
        c1r.DataSource.Recordset = dvAkt
        frmAktPrint.aktC1Report = c1r
        aktForm.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Receives the StartSection event of whichever report c1r currently holds. The body is empty,
    ''' so sections render unchanged.
    ''' </summary>
    Private Sub c1r_StartSection(ByVal sender As Object, ByVal e As C1.C1Report.ReportEventArgs) Handles c1r.StartSection
    End Sub

End Module
