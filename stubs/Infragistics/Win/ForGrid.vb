' Stand-in for the Infragistics WinForms library (Infragistics.Win), which can't be had here:
' the pieces of Infragistics.Win that the grid's filter row settings use (border styles of the
' filter cells, opacity of the filter row prompt).

Namespace Infragistics.Win

    Public Enum UIElementBorderStyle
        [Default] = 0
        None = 1
        Solid = 2
        Dotted = 3
        Dashed = 4
        Inset = 5
        Raised = 6
    End Enum

    Partial Public Class Appearance
        ''' <summary>How opaque the back colour is drawn (the grid's filter row prompt).</summary>
        Public Property BackColorAlpha As Alpha
    End Class

End Namespace
