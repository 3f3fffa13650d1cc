' Loads an RTF text embedded as a resource in the assembly into a rich text box when the form
' opens; the close button closes the form.
Option Explicit On
Option Strict Off

Public Class frmGlossar

    Dim aktAkzeptiert As Boolean = False

    Private Sub butBeenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBeenden.Click
        Me.Close()
    End Sub

    Private Sub frmGlossar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sLizenz As String = ""

        Try
            'Resource auslesen
            Dim a As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            ' If the resource is missing, this returns Nothing, the StreamReader constructor
            ' throws, and the catch leaves sLizenz empty.
            Dim s As System.IO.Stream = a.GetManifestResourceStream("QuadeRex.Kurzbeschreibung_Spaltenaufbau.rtf")
            Using sr As New System.IO.StreamReader(s, System.Text.Encoding.UTF8)
                sLizenz = sr.ReadToEnd()
            End Using
        Catch ex As Exception
            ' kein Resource!!
        End Try

        ' This sits outside the Try, so the box is always assigned, even when reading failed.
        rtfLizenz.Rtf = sLizenz
    End Sub
End Class
