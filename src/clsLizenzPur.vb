Option Strict Off
Option Explicit On

''' <summary>
''' Übergabe zwischen einem Dialog (Lizenzassistent, Updates) und seinem Aufrufer: der Aufrufer legt
''' das Objekt an, der Dialog trägt die Lizenzdaten und den Status ein ("Erfolg", "Close",
''' "Deaktiviert", "KeinQuadeRex", "Update"), der Aufrufer liest den Status nach dem Schließen.
''' </summary>
Public Class clsLizenzPur
    Public Name As String
    Public Ort As String
    Public Lizenzkey As String
    Public Lizenzart As String
    Public Status As String

    Public Sub New(ByVal strName As String, ByVal strOrt As String, ByVal strLizenzkey As String, ByVal strLizenzart As String, ByVal strStatus As String)
        Name = strName
        Ort = strOrt
        Lizenzkey = strLizenzkey
        Lizenzart = strLizenzart
        Status = strStatus
    End Sub
End Class
