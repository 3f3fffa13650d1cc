'
' Stand-in for the vendor's installer of a new program version: the update file that
' Software-Update downloads from getit.aspx into the temp folder and starts. It only shows which
' version it stands for and ends. stubs/Service/start.sh builds it with the version of
' App_Data/Versionen.xml and puts it into App_Data/Updates under the name given there.
'
Module modUpdate

    Sub Main()
        MessageBox.Show("RENBEDOR Prüfbuch " & Application.ProductVersion & vbCrLf & vbCrLf &
                        "Update-Datei des Service-Ersatzes, kein Installationsprogramm.",
                        "RENBEDOR Prüfbuch Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Module
