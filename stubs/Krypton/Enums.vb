' Stand-in for the Krypton.Toolkit library, built on plain Windows Forms controls.
' Enumerations: only the members the library uses.

Namespace Krypton.Toolkit

    Public Enum LabelStyle
        NormalPanel
        AlternateControl
        TitleControl
        SuperTip
    End Enum

    Public Enum PaletteRelativeAlign
        Near
        Far
    End Enum

    <Flags>
    Public Enum PaletteDrawBorders
        Top = 1
        Bottom = 2
        Left = 4
        Right = 8
        TopBottomLeftRight = Top Or Bottom Or Left Or Right
        All = TopBottomLeftRight
    End Enum

    Public Enum PaletteBackStyle
        TaskBlockStandalone
    End Enum

    Public Enum SeparatorStyle
        HighProfile
    End Enum

    Public Enum VisualOrientation
        Right
    End Enum

End Namespace
