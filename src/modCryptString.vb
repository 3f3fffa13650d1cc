Option Strict Off
Option Explicit On
'
' Kodierung der Zeichenketten zwischen Client und RENBEDOR-Service
' (Lizenzkey für ShowLicense, Post-Daten an getit.aspx, Status und Meldung an UpdateEnde,
' Version und Pfad aus CheckPruefVersion, Header der Protokoll-Downloads).
' Text -> UTF-8 -> Base64: umkehrbar und in SOAP-Nachrichten wie in HTTP-Headern verwendbar.
' Der Service-Ersatz unter stubs/Service bindet diese Datei ein und kodiert genauso.
'
Module modCryptString

    ' Übergaben an den Service (Lizenzkey, Post-Daten); der Service liest sie mit strClientInfoDecrypt
    Public Function strEncrypt(ByVal strText As String) As String
        Return strClientInfoEncrypt(strText)
    End Function

    Public Function strClientInfoEncrypt(ByVal strText As String) As String
        If strText = "" Then Return ""
        Return Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(strText))
    End Function

    Public Function strClientInfoDecrypt(ByVal strText As String) As String
        If strText = "" Then Return ""
        Return System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(strText))
    End Function

End Module
