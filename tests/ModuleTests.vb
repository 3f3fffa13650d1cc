Imports System.Xml
Imports QuadeRex

''' <summary>Rules of the modules the import, licence display and data transfer rest on.</summary>
Public Class ModuleTests

    ''' <summary>
    ''' The mask keeps the first and the last dash-separated group and replaces every group between
    ''' them with five stars. This holds for a key of five groups and for one of six. A key of only
    ''' two groups gives an empty string, not a partly masked one.
    ''' </summary>
    <Fact>
    Public Sub LizenzMaskeZeigtNurAnfangUndEndeDesSchluessels()
        Assert.Equal("ABCDE-*****-*****-*****-VWXYZ", MakeLizenzAnzeigeMask("ABCDE-11111-22222-33333-VWXYZ"))
        Assert.Equal("ABCDE-*****-*****-*****-*****-VWXYZ", MakeLizenzAnzeigeMask("ABCDE-11111-22222-33333-44444-VWXYZ"))
        Assert.Equal("", MakeLizenzAnzeigeMask("ABCDE-11111"))
    End Sub

    ''' <summary>
    ''' The path is matched by joining element names with no separator, so "KopfDatum" reaches Datum
    ''' under a Kopf element. The first Kopf in document order wins, which gives "1" and not "2". A
    ''' slash-separated path finds nothing.
    ''' </summary>
    <Fact>
    Public Sub KnotenpfadVerbindetNamenOhneTrennzeichen()
        Dim doc As New XmlDocument
        doc.LoadXml("<root><Kopf><Titel>a</Titel><Datum>1</Datum></Kopf><Kopf><Datum>2</Datum></Kopf></root>")
        Dim node As XmlNode = GetNodeByPathName(doc.DocumentElement, "KopfDatum")
        Assert.Equal("1", node.InnerText)
        Assert.Null(GetNodeByPathName(doc.DocumentElement, "Kopf/Datum"))
    End Sub

    ''' <summary>
    ''' Text survives the Base64 round trip unchanged, umlaut included. The failure cases return
    ''' Nothing and do not throw: Base64 of text that is not XML returns Nothing from the XML
    ''' loader, and input that is not Base64 returns Nothing from the byte loader.
    ''' </summary>
    <Fact>
    Public Sub Base64TextUndXmlHinUndZurueck()
        Dim strBase64 As String = LoadTextToBase64("<a>Prüfbuch</a>")
        Assert.Equal("<a>Prüfbuch</a>", LoadBase64ToText(strBase64))
        Assert.Equal("Prüfbuch", LoadBase64ToXMLDocument(strBase64).DocumentElement.InnerText)
        Assert.Null(LoadBase64ToXMLDocument(LoadTextToBase64("kein xml")))
        Assert.Null(LoadBase64ToByteArray("%%%"))
    End Sub

    ''' <summary>
    ''' This is the smallest ONLV with one chain: LG 05, ULG 12, Grundtext 03 and follow-up position
    ''' A. It has no levels above LG, so the import must supply them. It starts with an XML
    ''' declaration, which the last test cuts off.
    ''' </summary>
    Private Const strONLV As String =
        "<?xml version=""1.0"" encoding=""utf-8""?>" &
        "<onlv><lg-liste><lg nr=""05""><lg-eigenschaften><ueberschrift>Erdarbeiten</ueberschrift></lg-eigenschaften>" &
        "<ulg-liste><ulg nr=""12""><ulg-eigenschaften><ueberschrift>Aushub</ueberschrift></ulg-eigenschaften>" &
        "<positionen><grundtextnr nr=""03""><grundtext><stichwort>Baugrubenaushub</stichwort></grundtext>" &
        "<folgeposition ftnr=""A""><pos-eigenschaften><stichwort>bis 2 m</stichwort><einheit>m3</einheit><lvmenge>120</lvmenge></pos-eigenschaften></folgeposition>" &
        "</grundtextnr></positionen></ulg></ulg-liste></lg></lg-liste></onlv>"

    ''' <summary>
    ''' Without HG and OG elements, the import still creates an HG row numbered "nv" for the
    ''' project, and an OG row that the LG hangs under. Every level below carries its parent's ID. A
    ''' Grundtext that has a Folgeposition is flagged MitFolgeposition.
    ''' </summary>
    <Fact>
    Public Sub ONLVImportOhneHGundOGHaengtLGunterPlatzhalter()
        Dim doc As New XmlDocument
        doc.LoadXml(strONLV)
        Dim ds As New DataSet
        ONLV4Import(ds, doc, "P1")

        Assert.Equal("nv", ds.Tables("staProjekteHG").Rows(0)("HGNr"))
        Assert.Equal("P1", ds.Tables("staProjekteHG").Rows(0)("IDProjekte"))
        Dim og As DataRow = ds.Tables("staProjekteOG").Rows(0)
        Dim lg As DataRow = ds.Tables("staProjekteLG").Rows(0)
        Assert.Equal("05", lg("LGNr"))
        Assert.Equal("Erdarbeiten", lg("LGUeberschrift"))
        Assert.Equal(og("IDProjekteOG"), lg("IDProjekteOG"))
        Dim ulg As DataRow = ds.Tables("staProjekteULG").Rows(0)
        Assert.Equal("12", ulg("ULGNr"))
        Dim pos As DataRow = ds.Tables("staProjekteULGPos").Rows(0)
        Assert.Equal("03", pos("GrundtextNr"))
        Assert.Equal("Baugrubenaushub", pos("Stichwort"))
        Assert.True(CBool(pos("MitFolgeposition")))
        Dim fpos As DataRow = ds.Tables("staProjekteULGPosFolgePos").Rows(0)
        Assert.Equal("A", fpos("FolgepositionNr"))
        Assert.Equal("m3", fpos("Einheit"))
        Assert.Equal("120", fpos("LVMenge"))
        Assert.Equal(pos("IDProjekteULGPos"), fpos("IDProjekteULGPos"))
    End Sub

    <Fact>
    Public Sub ONLVImportNimmtUnterlagengruppenOhnePositionenOhneFremdePositionen()
        Dim strUeberschrift As String = "<ulg nr=""{0}""><ulg-eigenschaften><ueberschrift>Nur Überschrift</ueberschrift></ulg-eigenschaften></ulg>"
        Dim doc As New XmlDocument
        ' The first Replace puts the heading-only ULG 11 in front of ULG 12. The second puts ULG
        ' 13 after the closing tag of ULG 12, so the order in the document is 11, 12, 13.
        doc.LoadXml(strONLV.Replace("<ulg nr=""12"">", String.Format(strUeberschrift, "11") & "<ulg nr=""12"">").Replace("</ulg></ulg-liste>", "</ulg>" & String.Format(strUeberschrift, "13") & "</ulg-liste>"))
        Dim ds As New DataSet
        ONLV4Import(ds, doc, "P1")
        ' ULGs are imported in document order, including those without positions. The single
        ' position belongs to the middle ULG, not to one of its heading-only neighbours.
        Assert.Equal({"11", "12", "13"}, ds.Tables("staProjekteULG").Rows.Cast(Of DataRow).Select(Function(r) r("ULGNr")))
        Dim pos As DataRow = ds.Tables("staProjekteULGPos").Rows.Cast(Of DataRow).Single()
        Assert.Equal(ds.Tables("staProjekteULG").Rows(1)("IDProjekteULG"), pos("IDProjekteULG"))
    End Sub

    <Fact>
    Public Sub ONLVImportOhneXmlDeklarationBleibtLeer()
        Dim doc As New XmlDocument
        ' Cutting the string at "<onlv>" drops the XML declaration and leaves well-formed XML.
        ' With that input the import adds no LG rows.
        doc.LoadXml(strONLV.Substring(strONLV.IndexOf("<onlv>")))
        Dim ds As New DataSet
        ONLV4Import(ds, doc, "P1")
        Assert.Equal(0, ds.Tables("staProjekteLG").Rows.Count)
    End Sub

End Class
