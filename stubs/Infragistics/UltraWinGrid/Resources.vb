' Stand-in for the Infragistics WinForms grid (Infragistics.Win.UltraWinGrid), which can't be had
' here: the grid's texts, which the program replaces with German ones at start
' (Resources.Customizer.SetCustomizedString); the filter row reads them from here.

Namespace Infragistics.Win.UltraWinGrid

    Public NotInheritable Class Resources
        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Customizer As New ResourceCustomizer
    End Class

    Public Class ResourceCustomizer
        Private ReadOnly dicTexte As New Dictionary(Of String, String)(StringComparer.Ordinal)

        Public Sub SetCustomizedString(ByVal name As String, ByVal value As String)
            SyncLock dicTexte
                dicTexte(name) = value
            End SyncLock
        End Sub

        Public Sub ResetCustomizedString(ByVal name As String)
            SyncLock dicTexte
                dicTexte.Remove(name)
            End SyncLock
        End Sub

        ''' <summary>The customized text, or the given standard text when none was set.</summary>
        Public Function GetCustomizedString(ByVal name As String, Optional ByVal standard As String = "") As String
            Dim strWert As String = Nothing
            SyncLock dicTexte
                If dicTexte.TryGetValue(name, strWert) Then Return strWert
            End SyncLock
            Return standard
        End Function
    End Class

End Namespace
