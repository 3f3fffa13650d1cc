'
' Stand-in for the vendor's RENBEDOR web service: its data folder (App_Data).
' Versionen.xml holds the versions and update files per Programmart, Updates/ the files served
' by getit.aspx; Sitzungen/ and Meldungen/ receive what UpdateStart, UpdateEnde and
' AppProblemMeldung get.
'
Module modServiceDaten

    ' Dieser Server gibt keine Lizenz frei: jede Lizenzabfrage endet mit dieser Meldung
    Public Const strLizenzAbgelehnt As String = "Die Lizenz wurde vom RENBEDOR-Server nicht bestätigt. Dieser Server gibt keine Lizenzen frei."

    Public Function strDatenPfad(ByVal strUnterordner As String) As String
        Return Path.Combine(System.Web.Hosting.HostingEnvironment.MapPath("~/App_Data"), strUnterordner)
    End Function

    ' Zeile der Versionen.xml zur Programmart, Nothing wenn keine hinterlegt ist
    Public Function GetVersion(ByVal intProgrammart As Short) As DataRow
        Dim dsVersionen As New DataSet
        dsVersionen.ReadXml(strDatenPfad("Versionen.xml"))
        For Each drVersion As DataRow In dsVersionen.Tables("Version").Rows
            If CShort(drVersion("intProgrammart")) = intProgrammart Then Return drVersion
        Next
        Return Nothing
    End Function

    Public Function strSitzungDatei(ByVal strIntern As String) As String
        Dim guiSitzung As Guid
        If Not Guid.TryParseExact(strIntern, "N", guiSitzung) Then Return ""
        Return Path.Combine(strDatenPfad("Sitzungen"), strIntern & ".xml")
    End Function

    ' Aufzeichnung eines Aufrufs: Kopfzeile mit den übergebenen Werten und die Tabellen des Clients
    Public Function MakeAufruf(ByVal strMethode As String, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet) As DataSet
        Dim dsAufruf As New DataSet("Aufruf")
        Dim dtKopf As DataTable = dsAufruf.Tables.Add("Kopf")
        For Each strSpalte As String In {"Methode", "Zeit", "Name", "Ort", "MachineID", "Lizenzkey", "Registrierkey", "Freischaltkey"}
            dtKopf.Columns.Add(strSpalte, GetType(String))
        Next
        dtKopf.Rows.Add(strMethode, Now.ToString("s"), strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey)
        If dsClientDaten IsNot Nothing Then dsAufruf.Merge(dsClientDaten)
        Return dsAufruf
    End Function

    Public Sub SchreibeDaten(ByVal dsDaten As DataSet, ByVal strDatei As String)
        Directory.CreateDirectory(Path.GetDirectoryName(strDatei))
        dsDaten.WriteXml(strDatei, XmlWriteMode.WriteSchema)
    End Sub

End Module
