' Stand-in for the Infragistics toolbars and ribbon library (Infragistics.Win.UltraWinToolbars), which can't be had here:
' the enums the project's designers set.

Namespace Infragistics.Win.UltraWinToolbars

    ''' <summary>Which edge of the form a dock area covers.</summary>
    Public Enum DockedPosition
        Top = 0
        Bottom = 1
        Left = 2
        Right = 3
    End Enum

    Public Enum ToolbarStyle
        [Default] = 0
        Office2000 = 1
        OfficeXP = 2
        Office2003 = 3
        VisualStudio2005 = 4
        Office2007 = 5
        Office2010 = 6
        Office2013 = 7
    End Enum

    Public Enum FileMenuStyle
        [Default] = 0
        None = 1
        ApplicationMenu = 2
        ApplicationMenu2010 = 3
    End Enum

    Public Enum MenuAnimationStyle
        [Default] = 0
        None = 1
        Random = 2
        Unfold = 3
        Slide = 4
        Fade = 5
    End Enum

    ''' <summary>How large a tool shows in a ribbon group: Large is a 32 pixel image above the caption.</summary>
    Public Enum RibbonToolSize
        [Default] = 0
        ImageOnly = 1
        Normal = 2
        Large = 3
    End Enum

End Namespace
