// Stand-in for DotNetBar (DevComponents): the enums frmMain uses, with the values it uses;
// not the vendor's code.
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public enum eAlertAnimation
    {
        TopToBottom
    }

    public enum eBackgroundImagePosition
    {
        Tile
    }

    public enum eBallonStyle
    {
        Alert
    }

    [System.Flags]
    public enum eBorderSide
    {
        Left = 1,
        Top = 2,
        Bottom = 4
    }

    public enum eBorderType
    {
        Etched,
        RaisedInner,
        SingleLine
    }

    public enum eButtonColor
    {
        BlueWithBackground
    }

    public enum eButtonStyle
    {
        ImageAndText,
        TextOnlyAlways
    }

    public enum eColorSchemePart
    {
        ItemPressedBackground,
        ItemPressedBackground2,
        ItemText,
        PanelBackground,
        PanelBackground2,
        PanelBorder,
        PanelText
    }

    public enum eDockSide
    {
        Document
    }

    public enum eDotNetBarStyle
    {
        Office2007
    }

    public enum eHorizontalItemsAlignment
    {
        Center,
        Right
    }

    public enum eHotTrackingStyle
    {
        Image
    }

    public enum eImagePosition
    {
        Right,
        Top
    }

    public enum eMenuVisibility
    {
        VisibleAlways
    }

    // Horizontal (a row) is the default layout of an ItemContainer.
    public enum eOrientation
    {
        Horizontal,
        Vertical
    }

    // Each value is its System.Windows.Forms.Keys combination, so the raw values the designer
    // casts (327762 = Alt+Shift+R) are matched the same way as the named ones.
    public enum eShortcut
    {
        F1 = (int)Keys.F1,
        F2 = (int)Keys.F2,
        F3 = (int)Keys.F3,
        F4 = (int)Keys.F4,
        F8 = (int)Keys.F8,
        F11 = (int)Keys.F11,
        F12 = (int)Keys.F12,
        Del = (int)Keys.Delete,
        Ins = (int)Keys.Insert,
        ShiftF3 = (int)(Keys.Shift | Keys.F3),
        ShiftF4 = (int)(Keys.Shift | Keys.F4),
        ShiftF12 = (int)(Keys.Shift | Keys.F12),
        CtrlA = (int)(Keys.Control | Keys.A),
        CtrlB = (int)(Keys.Control | Keys.B),
        CtrlC = (int)(Keys.Control | Keys.C),
        CtrlR = (int)(Keys.Control | Keys.R),
        CtrlV = (int)(Keys.Control | Keys.V),
        CtrlX = (int)(Keys.Control | Keys.X),
        CtrlY = (int)(Keys.Control | Keys.Y),
        CtrlZ = (int)(Keys.Control | Keys.Z),
        CtrlF7 = (int)(Keys.Control | Keys.F7),
        CtrlF8 = (int)(Keys.Control | Keys.F8),
        CtrlF9 = (int)(Keys.Control | Keys.F9),
        CtrlF11 = (int)(Keys.Control | Keys.F11),
        CtrlF12 = (int)(Keys.Control | Keys.F12),
        CtrlShiftB = (int)(Keys.Control | Keys.Shift | Keys.B),
        CtrlShiftF = (int)(Keys.Control | Keys.Shift | Keys.F),
        CtrlShiftG = (int)(Keys.Control | Keys.Shift | Keys.G),
        CtrlShiftP = (int)(Keys.Control | Keys.Shift | Keys.P),
        CtrlShiftR = (int)(Keys.Control | Keys.Shift | Keys.R),
        CtrlShiftS = (int)(Keys.Control | Keys.Shift | Keys.S)
    }

    public enum eTabLayoutType
    {
        SingleLineFixed
    }

    public enum eTabStripAlignment
    {
        Bottom
    }

    public enum eTabStripStyle
    {
        Office2007Document
    }

    public enum eTooltipColor
    {
        System
    }

    public enum eVerticalItemsAlignment
    {
        Middle
    }
}

namespace DevComponents.DotNetBar.Rendering
{
    public enum eOffice2007ColorScheme
    {
        Blue,
        Black,
        Silver,
        VistaGlass
    }
}
