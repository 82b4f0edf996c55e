/*
 * These mirror native layouts passed by reference to SendMessage, so field order and types must
 * stay as declared.
 */
namespace ListViewVBX.ListViewVBX
{
    public struct LV_ITEM
    {
        public int mask;
        public int iItem;
        public int iSubItem;
        public int state;
        public int stateMask;
        public string pszText;
        public int cchTextMax;
        public int iImage;
        public int lParam;
    }

    public struct RECT
    {
        public int left;
        /// <summary>
        /// Before LVM_GETSUBITEMRECT is sent, top holds the subitem index.
        /// </summary>
        public int top;
        public int right;
        public int bottom;
    }
}
