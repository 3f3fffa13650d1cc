Option Strict Off
Option Explicit On
Module modFilesize

    ''' <summary>Dateigröße in Bytes als Anzeige in KB, angefangene KB aufgerundet (z.B. "1.234 KB")</summary>
    Public Function GetFileSizeKB(ByVal dblBytes As Double) As String
        Return Format(Math.Ceiling(dblBytes / 1024), "#,##0") & " KB"
    End Function

End Module
