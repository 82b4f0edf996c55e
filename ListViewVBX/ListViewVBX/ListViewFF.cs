using System.Windows.Forms;
using System;
using System.Drawing;
using System.Runtime.InteropServices;

namespace ListViewVBX.ListViewVBX
{
    /// <summary>
    /// List view that can draw images in subitems, report which row and column the pointer is over,
    /// and skip background erasing while one row is updated.
    /// </summary>
    public class ListViewFF : ListView
    {
        private const int LVM_GETSUBITEMRECT = 0x1038;
        /// <summary>
        /// Refreshed on every resize from Left, Top, Right and Bottom, so it is in parent
        /// coordinates, not client ones.
        /// </summary>
        private RECT _Bounds;
        // declaration of unmanaged function
        [DllImport("user32", CharSet = CharSet.Auto, SetLastError = true)]
        static extern bool ValidateRect(IntPtr hwnd, ref RECT rect);

        [DllImport("user32.dll", CharSet = CharSet.Auto, SetLastError = true)]
        private static extern bool SendMessage(IntPtr Handle, int Msg, int wParam, ref LV_ITEM lParam);

        [DllImport("user32.dll", CharSet = CharSet.Auto, SetLastError = true)]
        private static extern bool SendMessage(IntPtr Handle, int Msg, int wParam, ref RECT lRect);

        /// <summary>
        /// Handlers get the control and a MouseEventArgs that also names the row and column under
        /// the pointer.
        /// </summary>
        public delegate void SubItemMouseOverEventHandler(ListViewFF sender, SubItemMouseOverEventArgs e);
        private SubItemMouseOverEventHandler SubItemMouseOverEvent;



        private int _ItemNumber = 0;

        private bool _Updating = false;

        public event SubItemMouseOverEventHandler SubItemMouseOver
        {
            add
            {
                this.SubItemMouseOverEvent = (SubItemMouseOverEventHandler)System.Delegate.Combine(this.SubItemMouseOverEvent, value);
            }
            remove
            {
                this.SubItemMouseOverEvent = (SubItemMouseOverEventHandler)System.Delegate.Remove(this.SubItemMouseOverEvent, value);
            }
        }




        /// <summary>
        /// Only the flag stops the erasing; the index is stored but does not limit which paint is
        /// affected. Pair each call with EndUpdateItem, or the background stays unerased.
        /// </summary>
        public void BeginUpdateItem(int iIndex)
        {
            this._ItemNumber = iIndex;
            this._Updating = true;
        }



        public void EndUpdateItem()
        {
            this._Updating = false;
        }



        public void ResetMouseEventArgs()
        {
            base.ResetMouseEventArgs();
        }

        /// <summary>
        /// Every message still reaches the base class; a suppressed one is only relabelled.
        /// </summary>
        protected override void WndProc(ref System.Windows.Forms.Message messg)
        {




            try
            {
                if (this._Updating)
                {
                    switch (messg.Msg)
                    {
                        case (int)WM.ERASEBKGND:
                            // Changing the message to WM_NULL instead of dropping it keeps
                            // base.WndProc running while the list view sees no erase request.
                            messg.Msg = (int)WM.NULL;
                            break;
                    }
                }




            }
            catch (Exception)
            {
            }


            base.WndProc(ref messg);
        }

        private void ListViewFF_Resize(object sender, EventArgs e)
        {
            this._Bounds = this.GetWindowRECT();
        }

        /// <summary>
        /// Subitem images are enabled before any item exists, because SetSubItemImage relies on
        /// that style.
        /// </summary>
        public ListViewFF()
        {
            base.Resize += new EventHandler(ListViewFF_Resize);
            System.Windows.Forms.Message messg = default(System.Windows.Forms.Message);
            // Reading Handle here makes the native window get created inside the constructor.
            messg.HWnd = Handle;
            messg.Msg = (int)WM.SETEXTENDEDLISTVIEWSTYLE;
            messg.LParam = new IntPtr((int)LVS_STYLE.LVS_EX_SUBITEMIMAGES);
            messg.WParam = IntPtr.Zero;
            // Sent through WndProc rather than SendMessage; the extended style goes in LParam and
            // the mask in WParam is zero.
            WndProc(ref messg);
            this.SetStyle(System.Windows.Forms.ControlStyles.DoubleBuffer, true);
            // Opaque together with DoubleBuffer means WinForms paints no background of its own,
            // which is part of reducing flicker.
            this.SetStyle(System.Windows.Forms.ControlStyles.Opaque, true);
        }

        /// <summary>
        /// This sub adds an Image to a ListView subItem.
        /// The listView's ImageList must be set to the Images desired.
        /// </summary>
        /// <param name="ListItem">ListViewItem containing SubItem which will get the Image.</param>
        /// <param name="SubItemIndex">Index of SubItem that will recieved the image.</param>
        /// <param name="ImageIndex">The index of the Image in the Listview's Imagelist to use for SubItemIndex.</param>
        public void AddSubItemImage(System.Windows.Forms.ListViewItem ListItem, int SubItemIndex, int ImageIndex)
        {
            this.SetSubItemImage(ListItem, SubItemIndex, ImageIndex);
        }

        /// <summary>
        /// This removes the image from a subItem
        /// </summary>
        /// <param name="ListItem">The ListViewItem that has the SubItem which will have its images removed.</param>
        /// <param name="SubItemIndex">The index of the SubItem that will have its image removed.</param>
        public void RemoveSubItemImage(System.Windows.Forms.ListViewItem ListItem, int SubItemIndex)
        {
            // An image index of -1 asks the list view to show no image for that subitem.
            this.SetSubItemImage(ListItem, SubItemIndex, -1);
        }

        /// <summary>
        /// Used to see if a supplied point is on a ListViewSubItem.
        /// Returns null if there is no subItem under p.
        /// </summary>
        private SubItemMouseOverEventArgs GetListViewSubItem(System.Windows.Forms.MouseEventArgs e, System.Drawing.Point pt)
        {
            try
            {
                SubItemMouseOverEventArgs args;
                var lvItem = GetItemAt(pt.X, pt.Y);
                int iColIndex = -1;
                System.Windows.Forms.ListViewItem.ListViewSubItem lvSubItem = null;

                if (lvItem is object)
                {
                    // A row with only its main column has no subitem to scan, so it is column 0.
                    lvSubItem = lvItem.SubItems[0];
                    iColIndex = 0;
                    int iIndex;
                    // Starts at 1 because the rectangle query is asked for subitems; column 0 is
                    // detected only as a point left of column 1.
                    for (iIndex = 1; iIndex < lvItem.SubItems.Count; iIndex++)
                    {
                        lvSubItem = lvItem.SubItems[iIndex];
                        var lvSIRect = new RECT();
                        // For this query the top field carries the subitem index in, and the call
                        // overwrites the struct with that subitem's bounds.
                        lvSIRect.top = iIndex;
                        lvSIRect.left = 0;
                        SendMessage(this.Handle, LVM_GETSUBITEMRECT, lvItem.Index, ref lvSIRect);
                        // A point left of the first subitem must be in column 0, so scanning stops
                        // there.
                        if (pt.X < lvSIRect.left)
                        {
                            lvSubItem = lvItem.SubItems[0];
                            iColIndex = 0;
                            break;
                        }
                        else if (pt.X >= lvSIRect.left & pt.X <= lvSIRect.right)
                        {
                            iColIndex = iIndex;
                            break;
                        }
                        else
                        {
                            // Cleared so that running out of columns reports no subitem instead of
                            // the last one tested.
                            lvSubItem = null;
                        }
                    }
                }

                // Non-short-circuit OR; both sides are evaluated, which is harmless here as both
                // are null tests.
                if (lvSubItem is null | lvItem is null)
                {
                    args = new SubItemMouseOverEventArgs(e, null, -1);
                }
                else
                {
                    args = new SubItemMouseOverEventArgs(e, lvItem, iColIndex);
                }

                return args;
            }
            catch (Exception ex)
            {
                throw new Exception("Function 'GetListViewSubItem' has failed.", ex);
            }
        }

        /// <summary>
        /// The current subitem text is sent again along with the image so that setting the image
        /// keeps the text. Throws if SubItemIndex is outside the item's SubItems.
        /// </summary>
        private void SetSubItemImage(System.Windows.Forms.ListViewItem ListItem, int SubItemIndex, int ImageIndex)
        {
            LV_ITEM lvi = default(LV_ITEM);
            lvi.iItem = ListItem.Index;
            lvi.iSubItem = SubItemIndex;
            // Assumes the item already belongs to this list; an item with no list has index -1.
            lvi.pszText = ListItem.SubItems[SubItemIndex].Text;
            lvi.mask = (int)(LVIF_MASK.LVIF_IMAGE | LVIF_MASK.LVIF_TEXT);
            lvi.iImage = ImageIndex;
            SendMessage(base.Handle, (int)WM.SETITEM, 0, ref lvi);
        }

        private RECT GetWindowRECT()
        {

            RECT rect = default(RECT);
            rect.left = this.Left;
            rect.right = this.Right;
            rect.top = this.Top;
            rect.bottom = this.Bottom;
            return rect;
        }

        /// <summary>
        /// Raises MouseMove, then SubItemMouseOver with the row and column under the pointer.
        /// </summary>
        protected override void OnMouseMove(MouseEventArgs e)
        {
            SubItemMouseOverEventArgs args;
            base.OnMouseMove(e);

            // Runs a hit test on each move even with no subscribers, and can throw, as errors from
            // GetListViewSubItem are rethrown wrapped.
            args = this.GetListViewSubItem(e, new Point(e.X, e.Y));

            if (this.SubItemMouseOverEvent != null)
                this.SubItemMouseOverEvent.Invoke(this, args);
        }
    }

    /// <summary>
    /// Copies button, clicks, position and wheel delta from the source event and adds the row and
    /// column found by the hit test.
    /// </summary>
    public class SubItemMouseOverEventArgs : System.Windows.Forms.MouseEventArgs
    {
        private System.Windows.Forms.ListViewItem _ListItem;
        private int _SubItemIndex;
        public System.Windows.Forms.ListViewItem ListItem { get { return this._ListItem; } }
        public int SubItemIndex { get { return this._SubItemIndex; } }
        /// <summary>
        /// This puts the required information into the SubItemMouseOverEventArgs
        /// </summary>
        /// <param name="e">must be the System.Windows.Forms.MouseEventArgs that is made available with the sender is ListView.MouseMove</param>
        /// <param name="inListItem">This is the ListItem at the mouse's coordinates</param>
        /// <param name="inSubItemIndex">This is the subitem of the ListItem at the mouse's coordinates</param>
        public SubItemMouseOverEventArgs(System.Windows.Forms.MouseEventArgs e, System.Windows.Forms.ListViewItem inListItem, int inSubItemIndex)
        : base(e.Button, e.Clicks, e.X, e.Y, e.Delta)
        {
            this._ListItem = inListItem;
            this._SubItemIndex = inSubItemIndex;
        }
    }
}
