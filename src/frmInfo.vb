Option Explicit On
Option Strict Off

''' <summary>
''' Info (Menü Hilfe/Info): Programmversion, Lizenznehmer und Ort, die Schlüssel der gespeicherten
''' Lizenz maskiert, und die Rechner ID, an die die Lizenz gebunden ist.
''' </summary>
Public Class frmInfo

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        Me.Icon = My.Resources.FSVPBIcon
    End Sub

#Region "frmInfo geladen"
    Private Sub frmInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = strSYSQuadeRexVersion
        lblKunde.Text = strSYSAppKunde
        lblOrt.Text = strSYSAppOrt
        ' Nur Anfang und Ende eines Schlüssels werden gezeigt; ohne Lizenz bleiben die Felder leer.
        lblLizenzkey.Text = MakeLizenzAnzeigeMask(If(strSYSAppLizenzkey, ""))
        lblRegistrierkey.Text = MakeLizenzAnzeigeMask(If(strSYSAppRegistrierkey, ""))
        lblFreischaltkey.Text = MakeLizenzAnzeigeMask(If(strSYSAppFreischaltkey, ""))
        If String.IsNullOrEmpty(strSYSMachineID) Then
            lblMachineID.Text = GetMachineID()
        Else
            lblMachineID.Text = strSYSMachineID
        End If
    End Sub
#End Region

    Private Sub butBeenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBeenden.Click
        Me.Close()
    End Sub

End Class
