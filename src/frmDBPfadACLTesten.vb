Option Explicit On
Option Strict Off

''' <summary>
''' Berechtigungen testen (Menü Hilfe): zeigt für den Datenordner und den Datenfile, ob gelesen,
''' geschrieben und voll zugegriffen werden darf (CheckAccountRights), und ob die Software damit
''' arbeiten kann. Wie beim Start genügt Schreibrecht oder Vollzugriff, für Ordner und Datei.
''' </summary>
Public Class frmDBPfadACLTesten

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        Me.Icon = My.Resources.FSVPBIcon
    End Sub

#Region "frmDBPfadACLTesten geladen"
    Private Sub frmDBPfadACLTesten_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RechteAnzeigen()
    End Sub
#End Region

    Private Sub RechteAnzeigen()
        Dim strDatei As String = strSYSDBPfad & "\RENBEDORPruef.fgd"
        Dim arOrdner As AccessRightsDetail = CheckAccountRights(strSYSDBPfad)
        Dim arDatei As AccessRightsDetail = CheckAccountRights(strDatei)

        lblOrdner.Text = strSYSDBPfad
        lblDatei.Text = strDatei

        RechtAnzeigen(lblOrdnerLesen, arOrdner.bolRead)
        RechtAnzeigen(lblOrdnerSchreiben, arOrdner.bolWrite)
        RechtAnzeigen(lblOrdnerVollzugriff, arOrdner.bolFullControl)
        RechtAnzeigen(lblDateiLesen, arDatei.bolRead)
        RechtAnzeigen(lblDateiSchreiben, arDatei.bolWrite)
        RechtAnzeigen(lblDateiVollzugriff, arDatei.bolFullControl)

        If (arOrdner.bolFullControl Or arOrdner.bolWrite) And (arDatei.bolFullControl Or arDatei.bolWrite) Then
            lblErgebnis.Appearance.ForeColor = Color.Green
            lblErgebnis.Text = "Die Schreibrechte für den Datenordner und den Datenfile sind vorhanden."
        Else
            lblErgebnis.Appearance.ForeColor = Color.Red
            lblErgebnis.Text = "Die Software kann nicht verwendet werden, da Sie keine Schreibrechte für den Datenordner und/oder den Datenfile besitzen!"
        End If
    End Sub

    Private Sub RechtAnzeigen(ByVal lblRecht As Infragistics.Win.Misc.UltraLabel, ByVal bolRecht As Boolean)
        If bolRecht Then
            lblRecht.Text = "Ja"
            lblRecht.Appearance.ForeColor = Color.Green
        Else
            lblRecht.Text = "Nein"
            lblRecht.Appearance.ForeColor = Color.Red
        End If
    End Sub

    Private Sub butBeenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBeenden.Click
        Me.Close()
    End Sub

End Class
