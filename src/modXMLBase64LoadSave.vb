' Converts between files, byte arrays, Base64 strings, text and XmlDocument objects. No function
' lets an exception escape: missing files, empty input or failed conversions give Nothing for
' arrays and documents and "" for strings. Text is encoded and decoded as UTF-8 in both
' directions, so LoadTextToBase64 and LoadBase64ToText round-trip.
Imports System.IO
Imports System.Xml

Module modXMLBase64LoadSave

    Public Function LoadFileToByteArray(ByVal strFilePath As String) As Byte()
        Dim bytes As Byte() = Nothing
        If Not File.Exists(strFilePath) Then
            Return bytes
        End If
        Try
            Using fstream As FileStream = File.OpenRead(strFilePath)
                ' The upper bound is Length - 1, so a 10-byte file gives 10 elements and an empty
                ' file gives an empty array; a length beyond Integer range makes CInt throw, which
                ' yields Nothing.
                bytes = New Byte(CInt(fstream.Length - 1)) {}
                fstream.Read(bytes, 0, bytes.Length)
            End Using
        Catch ex As Exception
            bytes = Nothing
        End Try
        Return bytes
    End Function

    Public Function LoadFileToBase64(ByVal strFilePath As String) As String
        Dim strBase64 As String = ""
        If Not File.Exists(strFilePath) Then
            Return strBase64
        End If
        Try
            Using fstream As FileStream = File.OpenRead(strFilePath)
                Dim bytes As Byte() = New Byte(CInt(fstream.Length - 1)) {}
                fstream.Read(bytes, 0, bytes.Length)
                ' Every 3 bytes become 4 characters, so a 10-byte file gives 16 characters
                ' including padding.
                strBase64 = Convert.ToBase64String(bytes)
            End Using
        Catch ex As Exception
        End Try
        LoadFileToBase64 = strBase64
    End Function

    Public Function LoadBase64ToByteArray(ByVal strBase64 As String) As Byte()
        Dim bytes As Byte() = Nothing
        ' In VB a Nothing string compares equal to "", so Nothing input also returns Nothing here.
        If strBase64 = "" Then
            Return bytes
        End If
        Try
            ' Invalid Base64 is swallowed, leaving bytes as Nothing.
            bytes = Convert.FromBase64String(strBase64)
        Catch ex As Exception
        End Try
        LoadBase64ToByteArray = bytes
    End Function

    Public Function LoadBase64ToXMLDocument(ByVal strBase64 As String) As XmlDocument
        Dim xmlDoc As XmlDocument = Nothing
        If strBase64 = "" Then
            Return xmlDoc
        End If
        Try
            Dim bytes As Byte() = Convert.FromBase64String(strBase64)
            Dim mstream As New MemoryStream(bytes)
            Dim xmlTemp As New XmlDocument()
            ' With no resolver, Load does not fetch external DTDs or entities referenced by the
            ' document.
            xmlTemp.XmlResolver = Nothing
            xmlTemp.Load(mstream)
            xmlDoc = xmlTemp
        Catch ex As Exception
        End Try
        LoadBase64ToXMLDocument = xmlDoc
    End Function

    Public Function LoadTextToBase64(ByVal strText As String) As String
        Dim strBase64 As String = ""
        If strText = "" Then
            Return strBase64
        End If
        Try
            ' Non-ASCII characters take several bytes, for example "ä" becomes 2.
            Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(strText)
            strBase64 = Convert.ToBase64String(bytes)
        Catch ex As Exception
        End Try
        LoadTextToBase64 = strBase64
    End Function

    Public Function LoadBase64ToText(ByVal strBase64 As String) As String
        Dim strText As String = ""
        If strBase64 = "" Then
            Return strText
        End If
        Try
            Dim bytes As Byte() = Convert.FromBase64String(strBase64)
            strText = System.Text.Encoding.UTF8.GetString(bytes)
        Catch ex As Exception
        End Try
        LoadBase64ToText = strText
    End Function

End Module
