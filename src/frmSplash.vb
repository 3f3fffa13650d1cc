Option Explicit On
Option Strict Off

''' <summary>
''' Startbild der Anwendung. My.MyApplication zeigt es auf eigenem Thread, bis frmHaupt geladen ist.
''' </summary>
Public NotInheritable Class frmSplash

#Region "frmSplash geladen"
    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblVersion.Text = "Version " & strSYSQuadeRexVersion
    End Sub
#End Region

End Class
