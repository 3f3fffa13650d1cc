Option Explicit On
Option Strict Off

''' <summary>
''' Manuelle Aktivierung (Lizenz-Assistent): zeigt die Registrierungsdaten, die der Kunde an
''' RENBEDOR schickt, und legt sie auf Wunsch in die Zwischenablage.
''' </summary>
Public Class frmInfoManuell

    Private strDaten As String = ""

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        Me.Icon = My.Resources.FSVPBIcon
    End Sub

    ''' <summary>Der Text der Registrierungsdaten; vor dem Anzeigen zu setzen.</summary>
    Public Property strAktivierungsdaten As String
        Get
            Return strDaten
        End Get
        Set(ByVal value As String)
            strDaten = If(value, "")
        End Set
    End Property

    Private Sub frmInfoManuell_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtAktivierungsdaten.Text = strDaten
    End Sub

    Private Sub butZwischenablage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butZwischenablage.Click
        'szenario Clipboard
        Clipboard.SetDataObject(strDaten, True)
    End Sub

    Private Sub butBeenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBeenden.Click
        Me.Close()
    End Sub

End Class
