/*
 * Message codes and flag values that ListViewFF hands to the native list view through WndProc and
 * SendMessage, so each number must match what the control expects.
 */
namespace ListViewVBX.ListViewVBX
{
    public enum WM : int
    {
        /// <summary>
        /// While an item update is in progress, WndProc swaps ERASEBKGND for this code, so the base
        /// handler gets a message that does nothing.
        /// </summary>
        NULL = 0x00,
        CREATE = 0x01,
        DESTROY = 0x02,
        MOVE = 0x03,
        SIZE = 0x05,
        ACTIVATE = 0x06,
        SETFOCUS = 0x07,
        KILLFOCUS = 0x08,
        ENABLE = 0x0A,
        SETREDRAW = 0x0B,
        SETTEXT = 0x0C,
        GETTEXT = 0x0D,
        GETTEXTLENGTH = 0x0E,
        PAINT = 0x0F,
        CLOSE = 0x10,
        QUERYENDSESSION = 0x11,
        QUIT = 0x12,
        QUERYOPEN = 0x13,
        ERASEBKGND = 0x14,
        /// <summary>
        /// Codes from 0x1000 up are list-view messages; SETITEM carries an LV_ITEM by reference.
        /// </summary>
        GETITEM = 0x1005,
        SETITEM = 0x1006,
        SETEXTENDEDLISTVIEWSTYLE = 0x1036
    }

    /// <summary>
    /// Bit flags telling the control which LV_ITEM fields to read; SetSubItemImage ORs both, giving
    /// 0x3.
    /// </summary>
    public enum LVIF_MASK : int
    {
        LVIF_TEXT = 0x1 // lpszText
        , LVIF_IMAGE = 0x2 // iImage
    }

    public enum LVS_STYLE : int
    {
        /// <summary>
        /// Each value is a single bit, so styles combine with OR; the constructor sends only
        /// SUBITEMIMAGES.
        /// </summary>
        LVS_EX_GRIDLINES = 0x00000001,
        LVS_EX_SUBITEMIMAGES = 0x00000002,
        LVS_EX_CHECKBOXES = 0x00000004,
        LVS_EX_TRACKSELECT = 0x00000008,
        LVS_EX_HEADERDRAGDROP = 0x00000010,
        LVS_EX_FULLROWSELECT = 0x00000020,
        LVS_EX_ONECLICKACTIVATE = 0x00000040,
        LVS_EX_TWOCLICKACTIVATE = 0x00000080,
        LVS_EX_FLATSB = 0x00000100,
        LVS_EX_REGIONAL = 0x00000200,
        LVS_EX_INFOTIP = 0x00000400,
        LVS_EX_UNDERLINEHOT = 0x00000800,
        LVS_EX_UNDERLINECOLD = 0x00001000,
        LVS_EX_MULTIWORKAREAS = 0x00002000,
        LVS_EX_LABELTIP = 0x00004000,
        LVS_EX_BORDERSELECT = 0x00008000,
        LVS_EX_DOUBLEBUFFER = 0x00010000,
        LVS_EX_HIDELABELS = 0x00020000,
        LVS_EX_SINGLEROW = 0x00040000,
        LVS_EX_SNAPTOGRID = 0x00080000,
        LVS_EX_SIMPLESELECT = 0x00100000
    }

    public enum LVS_PARAM : int
    {
        GRIDLINES = (int)LVS_STYLE.LVS_EX_GRIDLINES,
        SUBITEMIMAGES = (int)LVS_STYLE.LVS_EX_SUBITEMIMAGES,
        CHECKBOXES = (int)LVS_STYLE.LVS_EX_CHECKBOXES,
        TRACKSELECT = (int)LVS_STYLE.LVS_EX_TRACKSELECT,
        HEADERDRAGDROP = (int)LVS_STYLE.LVS_EX_HEADERDRAGDROP,
        FULLROWSELECT = (int)LVS_STYLE.LVS_EX_FULLROWSELECT,
        ONECLICKACTIVATE = (int)LVS_STYLE.LVS_EX_ONECLICKACTIVATE
    }
}
