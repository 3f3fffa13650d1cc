' Stand-in for the Infragistics application styling (Infragistics.Win.AppStyling and
' .AppStyling.Runtime), which can't be had here: a plain style library that loads a style library
' file (.isl, XML) and makes it the style manager's current library. The controls keep their own
' WinForms look; no style is drawn from it.
Imports System.IO
Imports System.Xml

Namespace Infragistics.Win.AppStyling

    ''' <summary>Holds the style library in use by the application.</summary>
    Public NotInheritable Class StyleManager
        Private Sub New()
        End Sub

        Public Shared Property Library As Runtime.ApplicationStyleLibrary
    End Class

End Namespace

Namespace Infragistics.Win.AppStyling.Runtime

    Public Class ApplicationStyleLibrary
        ''' <summary>Reads a style library file (root element styleLibrary).</summary>
        Public Sub Load(ByVal stream As Stream)
            If stream Is Nothing Then Throw New ArgumentNullException(NameOf(stream))
            Dim doc As New XmlDocument
            doc.Load(stream)
            If doc.DocumentElement Is Nothing OrElse doc.DocumentElement.LocalName <> "styleLibrary" Then
                Throw New InvalidDataException("Not an application style library.")
            End If
        End Sub

        ''' <summary>Makes this library the style manager's current one.</summary>
        Public Sub UpdateStyleManager()
            StyleManager.Library = Me
        End Sub
    End Class

End Namespace
