' Stand-in for DevComponents DotNetBar's enums (see Items.vb): the members that this program uses.
Imports System.Windows.Forms

Namespace DotNetBar

    Public Enum eCornerType
        Square
    End Enum

    Public Enum eOrientation
        Horizontal
        Vertical
    End Enum

    Public Enum eDotNetBarStyle
        Metro
    End Enum

    Public Enum eButtonStyle
        ImageAndText
    End Enum

    Public Enum eSymbolSet
        Material
    End Enum

    Public Enum eBarType
        StatusBar
    End Enum

    Public Enum eMenuVisibility
        VisibleAlways
    End Enum

    ''' <summary>
    ''' DotNetBar's own eColorSchemePart has many more members, so the numbers these members get
    ''' here need not match the library's.
    ''' </summary>
    Public Enum eColorSchemePart
        BarBackground
        ItemPressedBackground
        ItemPressedBackground2
        ItemText
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
    End Enum

    Public Enum eSplitterStyle
        Office2007
    End Enum

    Public Enum eBorderType
        SingleLine
    End Enum

    Public Enum eBorderSide
        Bottom
    End Enum

    Public Enum eItemAlignment
        Far
    End Enum

    ' Each shortcut is the key combination that presses it.
    Public Enum eShortcut
        CtrlS = Keys.Control Or Keys.S
    End Enum

    Public Enum eStyleBorderType
        Solid
    End Enum

    Public Enum eTooltipColor
        System
    End Enum

    Public Enum eToastPosition
        MiddleCenter
    End Enum

End Namespace
