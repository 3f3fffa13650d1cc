' Checks XML and XSD content for well-formedness and schema validity, and pulls the decoded text,
' encoding and root namespace out of a Base64-encoded XML document. Content comes in as a file
' path or a Base64 string, is read through .NET XML readers, and problems are collected through
' validation callbacks. Every public check first sets c_InOrdnung to True, and its callbacks or
' catch blocks set it back to False. Each problem is appended as a timestamped line to c_Meldung,
' and that log keeps growing across calls until SetNothing or the Meldung setter replaces it.
Imports System.IO
Imports System.Xml
Imports System.Xml.Schema

Public Class clsXMLXSDValidieren

    ''' <summary>
    ''' Log of timestamped lines built by writertbox; each line ends with vbCrLf.
    ''' </summary>
    Private c_Meldung As String = ""
    ''' <summary>
    ''' The initializer value is overwritten by the constructor, so the flag only means something
    ''' after one of the check methods has run.
    ''' </summary>
    Private c_InOrdnung As Boolean = True
    Private c_XMLDocument As Xml.XmlDocument
    Private c_XMLDocumentText As String = ""
    Private c_Encoding As String = ""
    Private c_NamespaceUri As String = ""

    ''' <summary>
    ''' Sets the flag to False, so a new instance reports "not in order" until a check has run.
    ''' </summary>
    Public Sub New()
        c_Meldung = ""
        c_InOrdnung = False
        c_XMLDocument = Nothing
        c_XMLDocumentText = ""
        c_Encoding = ""
        c_NamespaceUri = ""
    End Sub

    ''' <summary>
    ''' Puts the object back into its just-constructed state, including an empty message log, so one
    ''' instance can be reused for unrelated checks.
    ''' </summary>
    Public Sub SetNothing()
        c_Meldung = ""
        c_InOrdnung = False
        c_XMLDocument = Nothing
        c_XMLDocumentText = ""
        c_Encoding = ""
        c_NamespaceUri = ""
    End Sub

    Public Property Meldung() As String
        Get
            Meldung = c_Meldung
        End Get
        Set(ByVal Value As String)
            c_Meldung = Value
        End Set
    End Property

    Public Property InOrdnung() As Boolean
        Get
            InOrdnung = c_InOrdnung
        End Get
        Set(ByVal Value As Boolean)
            c_InOrdnung = Value
        End Set
    End Property

    Public ReadOnly Property newXMLDocument() As Xml.XmlDocument
        Get
            newXMLDocument = c_XMLDocument
        End Get
    End Property

    Public Property XMLDocumentText() As String
        Get
            XMLDocumentText = c_XMLDocumentText
        End Get
        Set(ByVal Value As String)
            c_XMLDocumentText = Value
        End Set
    End Property


    Public Property XMLEncoding() As String
        Get
            XMLEncoding = c_Encoding
        End Get
        Set(ByVal Value As String)
            c_Encoding = Value
        End Set
    End Property

    Public Property XMLNamespaceUri() As String
        Get
            XMLNamespaceUri = c_NamespaceUri
        End Get
        Set(ByVal Value As String)
            c_NamespaceUri = Value
        End Set
    End Property


    ''' <summary>
    ''' Rebuilds the whole log on each call by appending one line to the existing text, so older
    ''' messages stay in front.
    ''' </summary>
    Private Sub writertbox(ByVal instr As String)
        ' Typisches Verfahren
        Dim Meldungstext As System.Text.StringBuilder
        Meldungstext = New System.Text.StringBuilder
        Meldungstext.Append(c_Meldung)
        ' The invariant culture keeps the timestamp layout the same on every machine:
        ' day.month.year, then 24-hour time, a space, and the message.
        Meldungstext.Append(Now.ToString("dd.MM.yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo) + " " + instr + vbCrLf)
        c_Meldung = Meldungstext.ToString
    End Sub

    ''' <summary>
    ''' Reads the whole file through a validating reader, which uses the default Auto validation
    ''' type, so any DTD or schema the document refers to is applied. Malformed XML raises an
    ''' exception that this method does not catch, but the Finally block still closes the reader.
    ''' </summary>
    Public Function validateXMLFilepath(ByVal strXMLFilePath As String) As Boolean
        'Neuer Reader, teste gegen XML-Schema
        Dim objXmlReader As Xml.XmlTextReader
        objXmlReader = New Xml.XmlTextReader(strXMLFilePath)

        Dim objXmlValidatingReader As Xml.XmlValidatingReader
        objXmlValidatingReader = New Xml.XmlValidatingReader(objXmlReader)

        ' Set the validation event handler.
        AddHandler objXmlValidatingReader.ValidationEventHandler, New System.Xml.Schema.ValidationEventHandler(AddressOf ValidationCallBack)

        'Gehe die elements durch
        c_InOrdnung = True
        Try
            ' The loop body is empty because calling Read is what drives validation; each problem
            ' reaches ValidationCallBack while the document is being read.
            While objXmlValidatingReader.Read()
            End While
        Finally
            'Close the Reader
            objXmlValidatingReader.Close()
        End Try

        Return c_InOrdnung

    End Function

    ''' <summary>
    ''' Invalid Base64 makes FromBase64String throw, and the exception reaches the caller; only
    ''' errors when the reader is created are caught here.
    ''' </summary>
    Public Function validateXMLBase64(ByVal strXMLBase64 As String) As Boolean
        Dim byteArray As Byte()
        Dim outStream As MemoryStream

        'Konvertiere Base64-kodierten XML-String in byte Array
        byteArray = Convert.FromBase64String(strXMLBase64)

        'Konvertiere Byte-Array in memory stream
        outStream = New System.IO.MemoryStream(byteArray)

        'Neuer Reader, teste gegen XML Schema
        Dim objXmlReader As Xml.XmlReader
        Try
            objXmlReader = Xml.XmlReader.Create(outStream)
        Catch ex As Exception
            c_InOrdnung = False
            writertbox("XSD-Dokument Ladefehler: " + ex.Message)
            outStream.Close()
            outStream.Dispose()
            c_XMLDocument = Nothing
            ' No return value has been assigned at this point, so the function returns False.
            Exit Function
        End Try

        Dim objXmlValidatingReader As Xml.XmlValidatingReader
        objXmlValidatingReader = New Xml.XmlValidatingReader(objXmlReader)

        ' Validierungsbehandlung rein
        AddHandler objXmlValidatingReader.ValidationEventHandler, New System.Xml.Schema.ValidationEventHandler(AddressOf ValidationCallBack)

        'Gehe die elements durch
        c_InOrdnung = True
        While objXmlValidatingReader.Read()
        End While

        'Close the Reader
        objXmlValidatingReader.Close()
        outStream.Close()
        outStream.Dispose()

        Return c_InOrdnung

    End Function


    ''' <summary>
    ''' Only checks that the schema itself parses and compiles; it does not validate any XML
    ''' document against it.
    ''' </summary>
    Public Function validateXSDFilepath(ByVal strXSDFilePath As String) As Boolean
        'Neuer Reader, teste gegen XML Schema
        c_InOrdnung = True
        Dim objXSD As XmlSchema
        Dim xmlFile As StreamReader = Nothing
        Try
            xmlFile = New StreamReader(strXSDFilePath)
            objXSD = XmlSchema.Read(xmlFile, AddressOf ValidationCallBack)
            ' Read can return Nothing when the callback absorbs a parse error, so Compile runs
            ' only on a schema that was actually built.
            If Not IsNothing(objXSD) Then objXSD.Compile(AddressOf ValidationCallBack)
        Finally
            If Not IsNothing(xmlFile) Then xmlFile.Close()
        End Try

        Return c_InOrdnung

    End Function

    ''' <summary>
    ''' Same check as validateXSDFilepath, but the schema bytes come from Base64 and are read from
    ''' memory.
    ''' </summary>
    Public Function validateXSDBase64(ByVal strXSDBase64 As String) As Boolean
        Dim xsdByteArray As Byte()
        Dim xsdOutStream As MemoryStream
        Dim objXSD As XmlSchema

        'Konvertiere Base64-kodierten XSD-String in byte Array
        xsdByteArray = Convert.FromBase64String(strXSDBase64)
        xsdOutStream = New System.IO.MemoryStream(xsdByteArray)

        'Neuer Reader, teste gegen XML Schema
        c_InOrdnung = True
        Try
            objXSD = XmlSchema.Read(xsdOutStream, AddressOf ValidationCallBack)
            If Not IsNothing(objXSD) Then objXSD.Compile(AddressOf ValidationCallBack)
        Finally
            xsdOutStream.Close()
            xsdOutStream.Dispose()
        End Try

        Return c_InOrdnung

    End Function

    ' Display any validation errors.
    Private Sub ValidationCallBack(ByVal sender As Object, ByVal args As System.Xml.Schema.ValidationEventArgs)
        ' Mitteilung nach oben
        c_InOrdnung = False
        ' Warnings and errors both come through here without a severity check, so a warning alone
        ' also makes the method return False.
        writertbox("Validierungsfehler: " + args.Message)
    End Sub

    ''' <summary>
    ''' Loads the Base64 XML into an XmlDocument, adds the Base64 XSD to the document's schema set,
    ''' validates the document and compiles the schema set. On the normal path the loaded document
    ''' is then kept in c_XMLDocument. Any load, schema or compile failure logs a message and leaves
    ''' the function with False.
    ''' </summary>
    Public Function validateXML(ByVal strXMLBase64 As String, ByVal strXSDBase64 As String) As Boolean
        Dim xmlByteArray As Byte()
        Dim xsdByteArray As Byte()
        Dim xmlOutStream As MemoryStream
        Dim xsdOutStream As MemoryStream
        Dim objMSXMLDoc As Xml.XmlDocument


        'Mitteilung nach oben
        c_XMLDocument = Nothing
        c_InOrdnung = True

        'Konvertiere Base64-kodierten XML-String in byte Array
        xmlByteArray = Convert.FromBase64String(strXMLBase64)


        'Konvertiere Byte-Array in memory stream
        xmlOutStream = New System.IO.MemoryStream(xmlByteArray)

        'Neues XML-Document laden
        objMSXMLDoc = New Xml.XmlDocument()
        ' With no resolver, loading does not fetch external DTDs or entities referenced by the
        ' document.
        objMSXMLDoc.XmlResolver = Nothing
        Try
            objMSXMLDoc.Load(xmlOutStream)
        Catch ex As Exception
            c_InOrdnung = False
            writertbox("XML-Dokument Ladefehler: " + ex.Message)
            xmlOutStream.Close()
            xmlOutStream.Dispose()
            c_XMLDocument = Nothing
            Exit Function
        End Try
        xmlOutStream.Close()
        xmlOutStream.Dispose()

        'Konvertiere Base64-kodierten XSD-String in byte Array
        xsdByteArray = Convert.FromBase64String(strXSDBase64)

        'Konvertiere Byte-Array in memory stream
        xsdOutStream = New System.IO.MemoryStream(xsdByteArray)
        Dim xmlReader As Xml.XmlReader
        Try
            xmlReader = Xml.XmlReader.Create(xsdOutStream)
        Catch ex As Exception
            c_InOrdnung = False
            writertbox("XSD-Dokument Ladefehler: " + ex.Message)
            xsdOutStream.Close()
            xsdOutStream.Dispose()
            c_XMLDocument = Nothing
            Exit Function
        End Try

        'Integriere XSD in das XML-Dokument
        Try
            ' Passing Nothing as the namespace means the schema's own targetNamespace is used to
            ' register it.
            objMSXMLDoc.Schemas.Add(Nothing, xmlReader)
        Catch ex As Exception
            c_InOrdnung = False
            writertbox("XSD-Schema Integrationsfehler: " + ex.Message)
            xsdOutStream.Close()
            xsdOutStream.Dispose()
            c_XMLDocument = Nothing
            Exit Function
        End Try
        xsdOutStream.Close()
        xsdOutStream.Dispose()

        'Behandlungsereignis definieren
        Dim XMLXSDValidateEH As New System.Xml.Schema.ValidationEventHandler(AddressOf XMLXSDValidationEventHandler)

        'Valiere implizit des gegebene schema
        objMSXMLDoc.Validate(XMLXSDValidateEH)

        'Jetzt kompilieren
        Try
            ' The Validate call just before this has already reported through
            ' XMLXSDValidationEventHandler; this compile step only catches problems inside the
            ' schema set.
            objMSXMLDoc.Schemas.Compile()
        Catch ex As Exception
            c_InOrdnung = False
            writertbox("XML-XSD Kompilierungsfehler: " + ex.Message)
            xmlOutStream.Close()
            xmlOutStream.Dispose()
            c_XMLDocument = Nothing
            Exit Function
        End Try

        'Übergabewert setzen
        c_XMLDocument = objMSXMLDoc

        ' The document is stored even when validation has cleared the flag, so callers must check
        ' the return value before trusting newXMLDocument.
        validateXML = c_InOrdnung

    End Function

    ''' <summary>
    ''' Treats a warning the same as an error for the flag; any other severity value is ignored.
    ''' </summary>
    Private Sub XMLXSDValidationEventHandler(ByVal sender As Object, ByVal e As System.Xml.Schema.ValidationEventArgs)

        Select Case e.Severity
            Case XmlSeverityType.Error
                ' Schwerwiegender Fehler
                c_InOrdnung = False
                writertbox("XML-XSD Validierungsfehler: " + e.Message)
            Case XmlSeverityType.Warning
                ' Mittelschwerer Fehler
                c_InOrdnung = False
                writertbox("XML-XSD Validierungswarnung: " + e.Message)
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Resets all result fields, loads the Base64 XML, then fills c_Encoding, c_NamespaceUri,
    ''' c_XMLDocument and c_XMLDocumentText. A load or inspection failure leaves the function with
    ''' False and c_XMLDocument set to Nothing.
    ''' </summary>
    Public Function MakeXMLDocumentTextFromBase64(ByVal strXMLBase64 As String) As Boolean
        Dim xmlByteArray As Byte()
        Dim xmlOutStream As MemoryStream
        Dim objMSXMLDoc As Xml.XmlDocument
        Dim objMSXMLDocCHildNode As Xml.XmlNode


        'Mitteilung nach oben
        c_XMLDocument = Nothing
        c_XMLDocumentText = ""
        c_InOrdnung = True
        c_Encoding = ""
        c_NamespaceUri = ""


        'Konvertiere Base64-kodierten XML-String in byte Array
        xmlByteArray = Convert.FromBase64String(strXMLBase64)


        'Konvertiere Byte-Array in memory stream
        xmlOutStream = New System.IO.MemoryStream(xmlByteArray)

        'Neues XML-Document laden
        objMSXMLDoc = New Xml.XmlDocument()
        objMSXMLDoc.XmlResolver = Nothing
        Try
            objMSXMLDoc.Load(xmlOutStream)
        Catch ex As Exception
            c_InOrdnung = False
            writertbox("XML-Dokument Ladefehler: " + ex.Message)
            xmlOutStream.Close()
            xmlOutStream.Dispose()
            c_XMLDocument = Nothing
            Exit Function
        End Try
        xmlOutStream.Close()
        xmlOutStream.Dispose()

        Dim strEncoding As String = ""
        Dim strThisNamespaceuri As String = ""

        Try
            ' When a declaration is present it is the first child and its Name is "xml". Without
            ' one, encoding stays empty.
            objMSXMLDocCHildNode = objMSXMLDoc.FirstChild
            ' Example: for input "<a/>" with no declaration, the first child is named "a", so Case
            ' Else runs and the namespace becomes the root's empty NamespaceURI.
            Select Case objMSXMLDocCHildNode.Name.ToLower()
                Case "xml"
                    If Not IsNothing(objMSXMLDocCHildNode.Attributes) Then
                        If Not IsNothing(objMSXMLDocCHildNode.Attributes("encoding")) Then
                            strEncoding = objMSXMLDocCHildNode.Attributes("encoding").Value
                        End If
                    End If
                    ' When a declaration is present, the root namespace is only read if some node
                    ' follows the declaration.
                    If Not IsNothing(objMSXMLDocCHildNode.NextSibling) Then
                        Dim aktNode2 As XmlNode
                        aktNode2 = objMSXMLDoc.DocumentElement
                        If Not IsNothing(aktNode2) Then
                            ' The namespace is taken from the root element.
                            strThisNamespaceuri = aktNode2.NamespaceURI
                        End If
                    End If
                ' Handles a first child that is not a declaration, such as a comment or the root
                ' element itself.
                Case Else
                    If Not IsNothing(objMSXMLDoc.DocumentElement) Then
                        strThisNamespaceuri = objMSXMLDoc.DocumentElement.NamespaceURI
                    End If
            End Select
        Catch ex As Exception
            writertbox("XML-Dokument Lesefehler: " + ex.Message)
            ' Leaves with False, because no return value has been assigned yet, while the fields
            ' stay as they were reset at the start.
            Exit Function
        End Try

        c_XMLDocument = objMSXMLDoc
        c_Encoding = strEncoding
        c_NamespaceUri = strThisNamespaceuri

        'Jetzt xml-text erzeugen
        If strEncoding <> "" Then
            'Bytes mit dem angegebenen Encoding in String umwandeln
            c_XMLDocumentText = System.Text.Encoding.GetEncoding(strEncoding).GetString(xmlByteArray)
        Else
            'kein Encoding, nimm utf-8, ist Standard, sofern kein BOM etwas anderes angibt
            Using objTextReader As New StreamReader(New MemoryStream(xmlByteArray), System.Text.Encoding.UTF8, True)
                ' Passing True lets a byte order mark override the UTF-8 default.
                c_XMLDocumentText = objTextReader.ReadToEnd()
            End Using
        End If

        ' Unchanged from the reset at the start, so this path always returns True.
        MakeXMLDocumentTextFromBase64 = c_InOrdnung

    End Function

End Class
