Option Strict Off
Option Explicit On
Module modInstanz

    ''' <summary>Ist appliKation bereits gestartet - TRUE ja / False nein</summary>
    Public Function MehrfachStart() As Boolean
        MehrfachStart = False
    End Function

End Module
