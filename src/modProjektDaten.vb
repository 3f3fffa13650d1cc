''' <summary>
''' Loads a project record and its attribute rows from an OleDb database, and reads display texts
''' out of an ONLV XML document. GetProjekt runs two parameterized queries over one read connection,
''' decodes the stored Base64 data and schema through modXMLBase64LoadSave.LoadBase64ToText, and
''' returns connection or query errors as text in strMeldung. The XML readers share one pattern: the
''' node after the XML declaration supplies a namespace prefix and URI, the first metadaten or
''' kenndaten element is found with them, and chosen child values are HtmlDecoded and joined line by
''' line into a ByRef string. GetProjektLGULGPOS hands the document to ONLV4Import and then
''' ONLV4MakeListe, which share a temporary DataSet and a fresh GUID.
''' </summary>
Module modProjektDaten

    ''' <summary>
    ''' Result of GetProjekt. It holds the staProjekte columns, both the Base64 form and the decoded
    ''' text of the ONLV data and schema, the attribute rows in dtDatenProjekt, and an error message
    ''' in strMeldung.
    ''' </summary>
    Structure ProjektDetail
        Dim IDProjekt As String
        Dim IDPruefbuch As String
        Dim Projektkennung As String
        Dim Projektdaten As String
        Dim Beschreibung As String
        ''' <summary>
        ''' Raw Base64 as stored in the ONLVDaten column. ONLVDatenText holds the same content after
        ''' decoding.
        ''' </summary>
        Dim ONLVDatenBase64 As String
        Dim ONLVDatenText As String
        Dim ONLVNamespaceUri As String
        Dim ONLVSchemaBase64 As String
        Dim ONLVSchemaText As String
        ''' <summary>
        ''' Erstelldatum and Aenderung are set to Nothing at start, which for DateTime is its
        ''' default value, DateTime.MinValue. They keep that value when the column is null or no row
        ''' matched.
        ''' </summary>
        Dim Erstelldatum As DateTime
        Dim Aenderung As DateTime
        Dim AenderungVon As String
        Dim dtDatenExport As DataTable
        Dim dtDatenPruefbuch As DataTable
        Dim dtDatenProjekt As DataTable
        ''' <summary>
        ''' Empty when the connection and queries succeeded. Otherwise it holds the exception
        ''' message from the step that failed.
        ''' </summary>
        Dim strMeldung As String
    End Structure

    ''' <summary>
    ''' Opens one connection, reads the single project row into the structure, then reads all
    ''' attribute rows of the same IDProjekt into dtDatenProjekt. If zero rows match, or more than
    ''' one, the header fields stay empty, but the attribute query still runs. A failure at any
    ''' database step returns at once, with the message in strMeldung and with whatever fields were
    ''' filled up to that point.
    ''' </summary>
    Public Function GetProjekt(ByVal strIDProjekt As String) As ProjektDetail
        ' Every string starts as "" so that null columns or an unmatched id give callers empty
        ' text instead of Nothing.
        Dim structProjektDetail As New ProjektDetail With {.IDProjekt = "", .IDPruefbuch = "", .Projektkennung = "", .Projektdaten = "", .Beschreibung = "", .ONLVDatenBase64 = "", .ONLVDatenText = "", .ONLVNamespaceUri = "", .ONLVSchemaBase64 = "", .ONLVSchemaText = "", .Erstelldatum = Nothing, .Aenderung = Nothing, .AenderungVon = "", .dtDatenExport = Nothing, .dtDatenPruefbuch = Nothing, .dtDatenProjekt = Nothing, .strMeldung = ""}
        Dim strSQL As String
        Dim cnDatenbank As OleDb.OleDbConnection
        Dim recDaten As OleDb.OleDbDataAdapter = Nothing
        Dim cmDatenbank As OleDb.OleDbCommand
        Dim dtDaten As DataTable
        Dim rowDaten As DataRow
        Dim strSchemaBase64 As String
        Dim strDatenBase64 As String

        Try
            ' Uses the read connection string. If opening fails, the structure comes back with all
            ' fields empty and only strMeldung set.
            cnDatenbank = New OleDb.OleDbConnection(strConnectionUserRead)
            cnDatenbank.Open()
        Catch ex As Exception
            structProjektDetail.strMeldung = ex.Message
            Return structProjektDetail
        End Try

        strSQL = ""
        dtDaten = New DataTable

        ' OleDb binds parameters by position to the ? marker. The name given below is only a
        ' label.
        strSQL = "SELECT IDProjekt, IDPruefbuch, Projektkennung, Projektdaten, Beschreibung, ONLVDaten, ONLVNamespaceUri, ONLVSchema, Erstelldatum, Aenderung, AenderungVon"
        strSQL = strSQL & " FROM staProjekte"
        strSQL = strSQL & " WHERE IDProjekt=?"

        cmDatenbank = New OleDb.OleDbCommand(strSQL, cnDatenbank)
        ' A Nothing id is turned into "", so the query then matches only rows whose IDProjekt is
        ' empty.
        cmDatenbank.Parameters.AddWithValue("@IDProjekt", If(strIDProjekt, ""))
        Try

            recDaten = New OleDb.OleDbDataAdapter(cmDatenbank)
            recDaten.Fill(dtDaten)
        Catch ex As Exception
            ' The connection is closed here because the Finally block below disposes only the
            ' adapter and the command.
            structProjektDetail.strMeldung = ex.Message
            cnDatenbank.Close()
            cnDatenbank.Dispose()
            Return structProjektDetail
        Finally
            ' Finally also runs on the Return in the Catch, so the adapter and command are
            ' disposed on both paths. The connection stays open for the second query.
            recDaten.Dispose()
            cmDatenbank.Dispose()
        End Try
        ' A match needs exactly one row. With no row or with duplicates, the header fields keep
        ' their "" and MinValue starting values.
        If dtDaten.Rows.Count = 1 Then
            rowDaten = dtDaten.Rows(0)
            ' This column is read without a DBNull check. The row matched IDProjekt=?, and a null
            ' value cannot satisfy that comparison.
            structProjektDetail.IDProjekt = CType(rowDaten("IDProjekt"), String)
            ' Each optional column is copied only when it is not DBNull, so a null column leaves
            ' the "" set at the start.
            If IsDBNull(rowDaten("IDPruefbuch")) = False Then structProjektDetail.IDPruefbuch = CType(rowDaten("IDPruefbuch"), String)
            If IsDBNull(rowDaten("Projektkennung")) = False Then structProjektDetail.Projektkennung = CType(rowDaten("Projektkennung"), String)
            If IsDBNull(rowDaten("Projektdaten")) = False Then structProjektDetail.Projektdaten = CType(rowDaten("Projektdaten"), String)
            If IsDBNull(rowDaten("Beschreibung")) = False Then structProjektDetail.Beschreibung = CType(rowDaten("Beschreibung"), String)

            ' The raw Base64 and its decoded text are both kept, so callers can write the original
            ' value back or show the text.
            If IsDBNull(rowDaten("ONLVDaten")) = False Then
                strDatenBase64 = CType(rowDaten("ONLVDaten"), String)
                structProjektDetail.ONLVDatenBase64 = strDatenBase64
                structProjektDetail.ONLVDatenText = modXMLBase64LoadSave.LoadBase64ToText(strDatenBase64)
            End If

            If IsDBNull(rowDaten("ONLVNamespaceUri")) = False Then structProjektDetail.ONLVNamespaceUri = CType(rowDaten("ONLVNamespaceUri"), String)

            ' The schema column is handled like ONLVDaten: raw Base64 plus decoded text.
            If IsDBNull(rowDaten("ONLVSchema")) = False Then
                strSchemaBase64 = CType(rowDaten("ONLVSchema"), String)
                structProjektDetail.ONLVSchemaBase64 = strSchemaBase64
                structProjektDetail.ONLVSchemaText = modXMLBase64LoadSave.LoadBase64ToText(strSchemaBase64)
            End If

            ' A null date leaves the field at DateTime.MinValue, not at some date taken from the
            ' database.
            If IsDBNull(rowDaten("Erstelldatum")) = False Then structProjektDetail.Erstelldatum = CType(rowDaten("Erstelldatum"), DateTime)
            If IsDBNull(rowDaten("Aenderung")) = False Then structProjektDetail.Aenderung = CType(rowDaten("Aenderung"), DateTime)
            If IsDBNull(rowDaten("AenderungVon")) = False Then structProjektDetail.AenderungVon = CType(rowDaten("AenderungVon"), String)
            ' Marks the header read as successful. strMeldung was already "" unless set by an
            ' earlier step.
            structProjektDetail.strMeldung = ""
        End If

        'Projektattribute 
        dtDaten = New DataTable

        ' Runs on the same open connection as the first query. The ORDER BY sorts rows by LG, then
        ' ULG, then Pos, then Zeile, then LGULFPos.
        strSQL = "SELECT IDProjektDaten, IDProjekt, HG, HGBezeichnung, OG, OGBezeichnung, LG, ULG, Pos, FPos, LGULFPos, Bezeichnung, Herkunftskennzeichen, Einheit, Normalposition, Leistungsteil, LVMenge, Zeile, Pruefgut, Pruefart, Kurzbeschreibung, Beschreibung, Haeufigkeit, Veranlassung, Durchführung, Kostentragung, Grundlagen, Hilfsmittel, Dokumentation, Bemerkung, Aenderung, AenderungVon"
        strSQL = strSQL & " FROM staProjekteDaten"
        strSQL = strSQL & " WHERE IDProjekt=?"
        strSQL = strSQL & " ORDER BY LG, ULG, Pos, Zeile, LGULFPos"

        ' A new command is required because the earlier one was disposed in its Finally block.
        cmDatenbank = New OleDb.OleDbCommand(strSQL, cnDatenbank)
        cmDatenbank.Parameters.AddWithValue("@IDProjekt", If(strIDProjekt, ""))
        Try
            recDaten = New OleDb.OleDbDataAdapter(cmDatenbank)
            recDaten.Fill(dtDaten)
        Catch ex As Exception
            ' A failure here still returns the header fields that were already filled, but with
            ' strMeldung set and dtDatenProjekt left as Nothing.
            structProjektDetail.strMeldung = ex.Message
            cnDatenbank.Close()
            cnDatenbank.Dispose()
            Return structProjektDetail
        Finally
            recDaten.Dispose()
            cmDatenbank.Dispose()
        End Try
        ' Assigned even when no rows matched, so after a successful run callers get an empty
        ' table, not Nothing.
        structProjektDetail.dtDatenProjekt = dtDaten

        ' The connection is closed only after both queries, since both use it.
        cnDatenbank.Close()
        cnDatenbank.Dispose()

        Return structProjektDetail
    End Function

    ''' <summary>
    ''' Converts an ONLV document into a position list in dtErgebnis. ONLV4Import fills the
    ''' temporary DataSet first, and ONLV4MakeListe reads those import tables, so the two calls must
    ''' run in this order with the same DataSet and id.
    ''' </summary>
    Public Function GetProjektLGULGPOS(ByRef myDocument As Xml.XmlDocument, ByRef dtErgebnis As DataTable) As Boolean
        Dim dsTemp As DataSet
        Dim strTempID As String
        ' A fresh GUID per call is passed to both steps, which links the import to the list built
        ' from it.
        strTempID = System.Guid.NewGuid.ToString

        ' A new DataSet for each call, so no import tables carry over from earlier calls.
        dsTemp = New DataSet
        'Import ONLV4
        ONLV4Import(dsTemp, myDocument, strTempID)

        'Datenliste aus Importtabellen erzeugen
        ONLV4MakeListe(dsTemp, dtErgebnis, strTempID)


    End Function

    ''' <summary>
    ''' Builds up to four lines, in the order Programmsystem, Programmversion, Erstellt am,
    ''' Dateiname, from the children of the first metadaten element. Values that are missing or
    ''' empty are left out, and the order of the elements in the XML does not matter. Example: if
    ''' only programmversion "2" and dateiname "a.xml" exist, the text is "Programmversion: 2", a
    ''' line break, then "Dateiname: a.xml".
    ''' </summary>
    Public Function GetProjektDokumentdaten(ByRef myDocument As Xml.XmlDocument, ByRef strProjektDokumentdaten As String) As Boolean

        Dim xmlNode As Xml.XmlNode
        Dim strVersion As String
        Dim strKennung As String
        Dim strNamespaceURI As String = ""
        strKennung = ""

        'Projektdaten
        strProjektDokumentdaten = ""
        ' The first child must be the XML declaration, whose Name is "xml". If it is not, the
        ' output stays "". The document must have at least one child for FirstChild.Name to be
        ' read.
        xmlNode = myDocument.FirstChild
        strVersion = xmlNode.Name

        ' Whatever node follows the declaration is taken as the root. A comment there has no
        ' prefix and no namespace, so the lookups below then run without them.
        If strVersion.ToLower = "xml" And Not IsNothing(xmlNode.NextSibling) Then
            xmlNode = xmlNode.NextSibling
            If Not IsNothing(xmlNode) Then
                Dim strArray() As String

                If Not xmlNode.Name = "" Then
                    ' A root named "p:onlv" splits into "p" and "onlv", which gives the prefix
                    ' "p:". An unprefixed name gives one part, so strKennung stays "".
                    strArray = xmlNode.Name.Split(":"c)
                    If strArray.Length > 1 Then
                        If Not strArray(0).ToString = "" Then
                            strKennung = strArray(0) & ":"
                        End If
                    End If
                End If
                ' The root's namespace URI is used to find metadaten anywhere in the document by
                ' local name within that namespace.
                strNamespaceURI = xmlNode.NamespaceURI
            End If

            Dim myNode As Xml.XmlNode
            Dim xmlNodeList As Xml.XmlNodeList

            If Not strNamespaceURI = "" Then
                xmlNodeList = myDocument.GetElementsByTagName("metadaten", strNamespaceURI)
            Else
                ' Without a namespace, the lookup matches elements whose full name is exactly
                ' "metadaten".
                xmlNodeList = myDocument.GetElementsByTagName("metadaten")
            End If
            If xmlNodeList.Count > 0 Then

                Dim strErstelltAm As String = ""
                Dim strDateiname As String = ""
                Dim strProgrammsystem As String = ""
                Dim strProgrammversion As String = ""
                ' Only the direct children of the first matching element are read. A value that
                ' appears twice overwrites the earlier one.
                For Each myNode In xmlNodeList.Item(0).ChildNodes
                    ' The child's full name is lowercased and compared with the root prefix plus a
                    ' lowercase local name. For a root "p:x", a child "p:ErstelltAm" matches
                    ' "p:erstelltam", and a child without that prefix does not match.
                    Select Case myNode.Name.ToLower
                        Case strKennung & "erstelltam"
                            ' InnerXml keeps entity escapes, and HtmlDecode turns them back. For
                            ' example, "A &amp; B" becomes "A & B".
                            strErstelltAm = System.Web.HttpUtility.HtmlDecode(myNode.InnerXml.ToString)
                        Case strKennung & "dateiname"
                            strDateiname = System.Web.HttpUtility.HtmlDecode(myNode.InnerXml.ToString)
                        Case strKennung & "programmsystem"
                            strProgrammsystem = System.Web.HttpUtility.HtmlDecode(myNode.InnerXml.ToString)
                        Case strKennung & "programmversion"
                            strProgrammversion = System.Web.HttpUtility.HtmlDecode(myNode.InnerXml.ToString)
                    End Select
                Next
                ' The line break goes in only when text is already there, so the result never
                ' begins with an empty line.
                If strProgrammsystem.Length > 0 Then
                    If Not strProjektDokumentdaten = "" Then
                        strProjektDokumentdaten = strProjektDokumentdaten & vbNewLine & "Programmsystem: " & strProgrammsystem
                    Else
                        strProjektDokumentdaten = strProjektDokumentdaten & "Programmsystem: " & strProgrammsystem
                    End If
                End If

                If strProgrammversion.Length > 0 Then
                    If Not strProjektDokumentdaten = "" Then
                        strProjektDokumentdaten = strProjektDokumentdaten & vbNewLine & "Programmversion: " & strProgrammversion
                    Else
                        strProjektDokumentdaten = strProjektDokumentdaten & "Programmversion: " & strProgrammversion
                    End If
                End If

                If strErstelltAm.Length > 0 Then
                    If Not strProjektDokumentdaten = "" Then
                        strProjektDokumentdaten = strProjektDokumentdaten & vbNewLine & "Erstellt am: " & strErstelltAm
                    Else
                        strProjektDokumentdaten = strProjektDokumentdaten & "Erstellt am: " & strErstelltAm
                    End If
                End If

                If strDateiname.Length > 0 Then
                    If Not strProjektDokumentdaten = "" Then
                        strProjektDokumentdaten = strProjektDokumentdaten & vbNewLine & "Dateiname: " & strDateiname
                    Else
                        strProjektDokumentdaten = strProjektDokumentdaten & "Dateiname: " & strDateiname
                    End If
                End If
            End If

        End If
    End Function

    ''' <summary>
    ''' Builds a multi-line summary from the first kenndaten element: LV Code, Vorhaben and LV
    ''' Bezeichnung first, then the client address taken from auftraggeber/firma, then Tel and Fax.
    ''' The prefix and namespace are found the same way as in GetProjektDokumentdaten. Missing
    ''' values produce no line.
    ''' </summary>
    Public Function GetProjektAusschreibungsdaten(ByRef myDocument As Xml.XmlDocument, ByRef strProjektAusschreibungsdaten As String) As Boolean

        Dim xmlNode As Xml.XmlNode
        Dim strVersion As String
        Dim strKennung As String
        Dim strNamespaceURI As String = ""
        strKennung = ""

        strProjektAusschreibungsdaten = ""
        xmlNode = myDocument.FirstChild
        strVersion = xmlNode.Name

        If strVersion.ToLower = "xml" And Not IsNothing(xmlNode.NextSibling) Then
            xmlNode = xmlNode.NextSibling
            If Not IsNothing(xmlNode) Then
                Dim strArray() As String

                If Not xmlNode.Name = "" Then
                    strArray = xmlNode.Name.Split(":"c)
                    If strArray.Length > 1 Then
                        If Not strArray(0).ToString = "" Then
                            strKennung = strArray(0) & ":"
                        End If
                    End If
                End If
                strNamespaceURI = xmlNode.NamespaceURI
            End If

            Dim myNode As Xml.XmlNode
            Dim xmlNodeList As Xml.XmlNodeList
            If Not strNamespaceURI = "" Then
                xmlNodeList = myDocument.GetElementsByTagName("kenndaten", strNamespaceURI)
            Else
                xmlNodeList = myDocument.GetElementsByTagName("kenndaten")
            End If
            If xmlNodeList.Count > 0 Then
                Dim strPLZ As String = ""
                Dim strOrt As String = ""
                Dim strLVCode As String = ""
                Dim strLVBezeichnung As String = ""
                Dim strVorhaben As String = ""
                Dim strStrasse As String = ""
                Dim strLand As String = ""
                Dim strName As String = ""
                Dim strTel As String = ""
                Dim strFax As String = ""
                ' For each value, the last matching element wins, since later assignments
                ' overwrite earlier ones.
                For Each myNode In xmlNodeList.Item(0).ChildNodes
                    Select Case myNode.Name.ToLower
                        Case strKennung & "lvcode"
                            strLVCode = System.Web.HttpUtility.HtmlDecode(myNode.InnerXml.ToString)
                        Case strKennung & "vorhaben"
                            strVorhaben = System.Web.HttpUtility.HtmlDecode(myNode.InnerXml.ToString)
                        Case strKennung & "lvbezeichnung"
                            strLVBezeichnung = System.Web.HttpUtility.HtmlDecode(myNode.InnerXml.ToString)
                        ' The walk goes auftraggeber, then firma, then name or kommunikation, and
                        ' adresse (with strasse, ort, plz, land) sits under kommunikation. Telefon
                        ' and fax are read directly under kommunikation, beside adresse. Every
                        ' level must carry the root prefix.
                        Case strKennung & "auftraggeber"
                            Dim xmlNodeAuftraggeber As Xml.XmlNode
                            For Each xmlNodeAuftraggeber In myNode.ChildNodes
                                Select Case xmlNodeAuftraggeber.Name.ToLower
                                    Case strKennung & "firma"
                                        Dim xmlNodeFirma As Xml.XmlNode
                                        For Each xmlNodeFirma In xmlNodeAuftraggeber.ChildNodes
                                            Select Case xmlNodeFirma.Name.ToLower
                                                Case strKennung & "name"
                                                    strName = System.Web.HttpUtility.HtmlDecode(xmlNodeFirma.InnerXml.ToString)
                                                Case strKennung & "kommunikation"
                                                    Dim xmlNodeKommunikation As Xml.XmlNode
                                                    For Each xmlNodeKommunikation In xmlNodeFirma.ChildNodes
                                                        Select Case xmlNodeKommunikation.Name.ToLower
                                                            Case strKennung & "adresse"
                                                                Dim xmlNodeAdresse As Xml.XmlNode
                                                                For Each xmlNodeAdresse In xmlNodeKommunikation.ChildNodes
                                                                    Select Case xmlNodeAdresse.Name.ToLower
                                                                        Case strKennung & "strasse"
                                                                            strStrasse = System.Web.HttpUtility.HtmlDecode(xmlNodeAdresse.InnerXml.ToString)
                                                                        Case strKennung & "ort"
                                                                            strOrt = System.Web.HttpUtility.HtmlDecode(xmlNodeAdresse.InnerXml.ToString)
                                                                        Case strKennung & "plz"
                                                                            strPLZ = System.Web.HttpUtility.HtmlDecode(xmlNodeAdresse.InnerXml.ToString)
                                                                        Case strKennung & "land"
                                                                            strLand = System.Web.HttpUtility.HtmlDecode(xmlNodeAdresse.InnerXml.ToString)
                                                                    End Select
                                                                Next
                                                            Case strKennung & "telefon"
                                                                strTel = System.Web.HttpUtility.HtmlDecode(xmlNodeKommunikation.InnerXml.ToString)
                                                            Case strKennung & "fax"
                                                                strFax = System.Web.HttpUtility.HtmlDecode(xmlNodeKommunikation.InnerXml.ToString)

                                                        End Select
                                                    Next
                                            End Select
                                        Next
                                End Select
                            Next

                    End Select
                Next
                If strLVCode.Length > 0 Then
                    If Not strProjektAusschreibungsdaten = "" Then
                        strProjektAusschreibungsdaten = strProjektAusschreibungsdaten & vbNewLine & "LV Code: " & strLVCode
                    Else
                        strProjektAusschreibungsdaten = strProjektAusschreibungsdaten & "LV Code: " & strLVCode
                    End If
                End If

                If strVorhaben.Length > 0 Then
                    If Not strProjektAusschreibungsdaten = "" Then
                        strProjektAusschreibungsdaten = strProjektAusschreibungsdaten & vbNewLine & "Vorhaben: " & strVorhaben
                    Else
                        strProjektAusschreibungsdaten = strProjektAusschreibungsdaten & "Vorhaben: " & strVorhaben
                    End If
                End If

                If strLVBezeichnung.Length > 0 Then
                    If Not strProjektAusschreibungsdaten = "" Then
                        strProjektAusschreibungsdaten = strProjektAusschreibungsdaten & vbNewLine & "LV Bezeichnung: " & strLVBezeichnung
                    Else
                        strProjektAusschreibungsdaten = strProjektAusschreibungsdaten & "LV Bezeichnung: " & strLVBezeichnung
                    End If
                End If

                ' Ends the header lines with a line break. Together with the line break added
                ' before the address, this leaves an empty line between the two blocks.
                If Not strProjektAusschreibungsdaten = "" Then strProjektAusschreibungsdaten = strProjektAusschreibungsdaten & vbNewLine

                ' The address is built on its own, with its lines joined by line breaks: name,
                ' street, postcode plus town, country.
                Dim strAdresse As String = ""
                If strName.Length > 0 Then
                    strAdresse = strName
                End If

                If strStrasse.Length > 0 Then
                    If Not strAdresse = "" Then
                        strAdresse = strAdresse & vbNewLine & strStrasse
                    Else
                        strAdresse = strStrasse
                    End If
                End If

                ' Postcode and town share one line with a space between them, e.g. "1234" and
                ' "Town" give "1234 Town". A town without a postcode gets a line of its own.
                If strPLZ.Length > 0 Then
                    If Not strAdresse = "" Then
                        strAdresse = strAdresse & vbNewLine & strPLZ
                    Else
                        strAdresse = strPLZ
                    End If
                    If strOrt.Length > 0 Then
                        strAdresse = strAdresse & " " & strOrt
                    End If
                ElseIf strOrt.Length > 0 Then
                    If Not strAdresse = "" Then
                        strAdresse = strAdresse & vbNewLine & strOrt
                    Else
                        strAdresse = strOrt
                    End If
                End If

                If strLand.Length > 0 Then
                    If Not strAdresse = "" Then
                        strAdresse = strAdresse & vbNewLine & strLand
                    Else
                        strAdresse = strLand
                    End If
                End If

                ' The address block gets line breaks before and after it. Example: header "LV
                ' Code: A" plus name "N" gives "LV Code: A", an empty line, "N", and a trailing
                ' line break. With no header lines, the result starts with a line break.
                If Not strAdresse = "" Then strProjektAusschreibungsdaten = strProjektAusschreibungsdaten & vbNewLine & strAdresse & vbNewLine

                ' Because the address ended with a line break, the break added here leaves an
                ' empty line before "Tel:".
                If strTel.Length > 0 Then
                    If Not strProjektAusschreibungsdaten = "" Then
                        strProjektAusschreibungsdaten = strProjektAusschreibungsdaten & vbNewLine & "Tel: " & strTel
                    Else
                        ' Used only when neither header nor address produced text, so Tel then
                        ' starts the result.
                        strProjektAusschreibungsdaten = "Tel: " & strTel
                    End If
                End If

                If strFax.Length > 0 Then
                    If Not strProjektAusschreibungsdaten = "" Then
                        strProjektAusschreibungsdaten = strProjektAusschreibungsdaten & vbNewLine & "Fax: " & strFax
                    Else
                        ' The Fax line is added the same way as Tel: it follows a line break when
                        ' text exists and otherwise starts the result.
                        strProjektAusschreibungsdaten = "Fax: " & strFax
                    End If
                End If

            End If

        End If
    End Function

    ''' <summary>
    ''' Forms a short title from the first kenndaten element: lvcode and vorhaben joined by a space,
    ''' e.g. "A1" and "Hall" give "A1 Hall". Either value alone is used as it is, and the result
    ''' stays "" when neither exists or the document does not start with an XML declaration.
    ''' </summary>
    Public Function GetProjektTitel(ByRef myDocument As Xml.XmlDocument, ByRef strProjektkennung As String) As Boolean

        Dim xmlNode As Xml.XmlNode
        Dim strVersion As String
        Dim strKennung As String
        Dim strNamespaceURI As String = ""
        strKennung = ""

        'Projektkennung
        strProjektkennung = ""
        xmlNode = myDocument.FirstChild
        strVersion = xmlNode.Name

        If strVersion.ToLower = "xml" And Not IsNothing(xmlNode.NextSibling) Then
            xmlNode = xmlNode.NextSibling
            If Not IsNothing(xmlNode) Then
                Dim strArray() As String

                If Not xmlNode.Name = "" Then
                    strArray = xmlNode.Name.Split(":"c)
                    If strArray.Length > 1 Then
                        If Not strArray(0).ToString = "" Then
                            strKennung = strArray(0) & ":"
                        End If
                    End If
                End If
                strNamespaceURI = xmlNode.NamespaceURI
            End If

            Dim myNode As Xml.XmlNode
            Dim xmlNodeList As Xml.XmlNodeList
            ' The same namespace-aware lookup as in GetProjektAusschreibungsdaten, so both methods
            ' read the same kenndaten element.
            If Not strNamespaceURI = "" Then
                xmlNodeList = myDocument.GetElementsByTagName("kenndaten", strNamespaceURI)
            Else
                xmlNodeList = myDocument.GetElementsByTagName("kenndaten")
            End If
            If xmlNodeList.Count > 0 Then
                Dim strLVCode As String = ""
                Dim strVorhaben As String = ""
                For Each myNode In xmlNodeList.Item(0).ChildNodes
                    Select Case myNode.Name.ToLower
                        Case strKennung & "lvcode"
                            strLVCode = System.Web.HttpUtility.HtmlDecode(myNode.InnerXml.ToString)
                        Case strKennung & "vorhaben"
                            strVorhaben = System.Web.HttpUtility.HtmlDecode(myNode.InnerXml.ToString)
                    End Select
                Next
                ' LV code comes first, and Vorhaben is appended after it. The order of the two
                ' elements in the XML does not change the result.
                If strLVCode.Length > 0 Then
                    strProjektkennung = strLVCode
                End If

                If strVorhaben.Length > 0 Then
                    If Not strProjektkennung = "" Then
                        strProjektkennung = strProjektkennung & " " & strVorhaben
                    Else
                        strProjektkennung = strVorhaben
                    End If
                End If

            End If

        End If
    End Function


End Module
