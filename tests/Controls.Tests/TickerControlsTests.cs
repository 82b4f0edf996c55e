using System;
using System.Drawing;
using System.Windows.Forms;
using TickerControls;
using Xunit;

namespace Controls.Tests
{
    public class TickerControlsTests
    {
        private class EndUnderTest : MiniFormControl
        {
            public void Press(int x, int y) { OnMouseDown(new MouseEventArgs(MouseButtons.Left, 1, x, y, 0)); }
            public void Drag(int x, int y) { OnMouseMove(new MouseEventArgs(MouseButtons.Left, 0, x, y, 0)); }
            public void Release(int x, int y) { OnMouseUp(new MouseEventArgs(MouseButtons.Left, 1, x, y, 0)); }
            public void ClickAt(int x, int y) { Press(x, y); Release(x, y); OnClick(EventArgs.Empty); }
        }

        private class MarqueeUnderTest : Marquee
        {
            public void MoveMouse(MouseButtons button, int x, int y) { OnMouseMove(new MouseEventArgs(button, 0, x, y, 0)); }
        }

        private static Form WindowWith(Control control)
        {
            var form = new Form { StartPosition = FormStartPosition.Manual, Location = new Point(100, 100), Width = 300 };
            form.Controls.Add(control);
            form.Show();
            return form;
        }

        [Fact]
        public void DraggingTheEndMovesTheWindowAndDraggingItsLowerHalfResizesIt()
        {
            var end = new EndUnderTest();
            using (var form = WindowWith(end))
            {
                end.Press(4, 4);
                end.Drag(14, 9);
                end.Release(14, 9);
                Assert.Equal(new Point(110, 105), form.Location);
                Assert.Equal(300, form.Width);
                end.Press(4, 12);
                end.Drag(24, 12);
                end.Release(24, 12);
                Assert.Equal(320, form.Width);
                Assert.Equal(new Point(110, 105), form.Location);
                end.Drag(40, 12);
                Assert.Equal(320, form.Width);
            }
        }

        [Fact]
        public void AClickInTheCloseAreaHidesTheWindow()
        {
            var end = new EndUnderTest();
            using (var form = WindowWith(end))
            {
                end.ClickAt(8, 12);
                Assert.True(form.Visible);
                end.ClickAt(8, 4);
                Assert.False(form.Visible);
            }
        }

        [Fact]
        public void TheDragOffsetIsWherePointerWasWhenTheDragBegan()
        {
            using (var marquee = new MarqueeUnderTest())
            {
                marquee.MoveMouse(MouseButtons.None, 30, 5);
                Assert.Equal(new Point(30, 5), marquee.MouseOffset);
                marquee.MoveMouse(MouseButtons.Left, 60, 9);
                Assert.Equal(new Point(30, 5), marquee.MouseOffset);
            }
        }
    }
}
