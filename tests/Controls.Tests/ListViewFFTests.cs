/*
 * Checks two things about ListViewFF through a subclass that reaches its protected members: a
 * background-erase message is swallowed only between BeginUpdateItem and EndUpdateItem, and
 * pointer moves raise SubItemMouseOver with the row and column under the pointer, or none.
 */
using System.Windows.Forms;
using ListViewVBX.ListViewVBX;
using Xunit;

namespace Controls.Tests
{
    public class ListViewFFTests
    {
        private class ListViewUnderTest : ListViewFF
        {
            public int Send(WM message)
            {
                // Reading Handle creates the window if there is none yet. Returning m.Msg after
                // WndProc shows whether the list rewrote the message, since a swallowed erase is
                // expected to come back as WM.NULL.
                var m = Message.Create(Handle, (int)message, System.IntPtr.Zero, System.IntPtr.Zero);
                WndProc(ref m);
                return m.Msg;
            }

            public void MoveMouse(int x, int y)
            {
                OnMouseMove(new MouseEventArgs(MouseButtons.None, 0, x, y, 0));
            }
        }

        [Fact]
        public void BackgroundErasingIsSkippedOnlyWhileARowIsUpdated()
        {
            using (var list = new ListViewUnderTest())
            {
                Assert.Equal((int)WM.ERASEBKGND, list.Send(WM.ERASEBKGND));
                list.BeginUpdateItem(0);
                Assert.Equal((int)WM.NULL, list.Send(WM.ERASEBKGND));
                // Painting must still go through during the update; only erasing is held back.
                Assert.Equal((int)WM.PAINT, list.Send(WM.PAINT));
                list.EndUpdateItem();
                Assert.Equal((int)WM.ERASEBKGND, list.Send(WM.ERASEBKGND));
            }
        }

        [Fact]
        public void MovingOverNoRowRaisesMouseMoveAndReportsNoRowOrColumn()
        {
            using (var list = new ListViewUnderTest())
            {
                SubItemMouseOverEventArgs seen = null;
                int moves = 0;
                list.SubItemMouseOver += (sender, e) => seen = e;
                list.MouseMove += (sender, e) => moves++;
                // An empty list has no row at (5, 7), so the event should carry no item, column -1
                // and the pointer's own coordinates, and the plain MouseMove must still fire once.
                list.MoveMouse(5, 7);
                Assert.Equal(1, moves);
                Assert.Null(seen.ListItem);
                Assert.Equal(-1, seen.SubItemIndex);
                Assert.Equal(5, seen.X);
                Assert.Equal(7, seen.Y);
            }
        }

        [Fact]
        public void MovingOverARowWithOnlyItsMainColumnReportsThatRowInColumnZero()
        {
            using (var form = new Form())
            {
                var list = new ListViewUnderTest { View = View.Details, Dock = DockStyle.Fill };
                list.Columns.Add("Title", 100);
                var row = list.Items.Add("Lamp");
                form.Controls.Add(list);
                // Showing the form lays out the list, so row.Bounds holds real coordinates for the
                // point 5 right and 2 down inside the row.
                form.Show();
                SubItemMouseOverEventArgs seen = null;
                list.SubItemMouseOver += (sender, e) => seen = e;
                list.MoveMouse(row.Bounds.X + 5, row.Bounds.Y + 2);
                Assert.Same(row, seen.ListItem);
                Assert.Equal(0, seen.SubItemIndex);
            }
        }
    }
}
