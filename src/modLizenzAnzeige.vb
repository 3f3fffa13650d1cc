Option Explicit On
Module modLizenzAnzeige
    'Anzeige-Mask für Lizenz Key erzeugen
    Public Function MakeLizenzAnzeigeMask(ByVal strKey As String) As String

        Dim strAnzeigeMask As String = ""
        ' Handles only key lengths 29 and 35, which are five or six groups of five characters
        ' joined by dashes. The first and last groups stay visible:
        ' "ABCDE-FGHIJ-KLMNO-PQRST-UVWXY" becomes "ABCDE-*****-*****-*****-UVWXY". Any other
        ' length matches no case and returns the initial value. A Nothing key throws.
        Select Case strKey.ToString.Length
            Case 29
                Dim strValue1, strValueMiddle, strValue2 As String

                strValue1 = strKey.Substring(0, 5)
                strValueMiddle = "-*****-*****-*****-"
                ' Offset 24 with length 5 takes the final group of a 29-character key. The
                ' 35-character case uses offset 30.
                strValue2 = strKey.Substring(24, 5)

                strAnzeigeMask = strValue1 & strValueMiddle & strValue2
            Case 35
                Dim strValue1, strValueMiddle, strValue2 As String

                strValue1 = strKey.Substring(0, 5)
                strValueMiddle = "-*****-*****-*****-*****-"
                strValue2 = strKey.Substring(30, 5)

                strAnzeigeMask = strValue1 & strValueMiddle & strValue2
        End Select

        Return strAnzeigeMask

    End Function
End Module
