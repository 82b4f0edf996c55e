/*
 * Checks the dragging, resizing and closing of MiniFormControl, the drag offset of Marquee, and
 * the life of Marquee's drawing thread. The thread is read from a private field by reflection.
 * Controls are driven by calling their protected mouse handlers on small subclasses. WindowWith
 * places each control on a form shown at a known place and width, so that moves and resizes can be
 * checked in pixels.
 */
using System;
using System.Drawing;
using System.Reflection;
using System.Threading;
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
            /// <summary>
            /// Down, up and then Click is the order Windows Forms uses for a real click, so the
            /// control sees a finished press before the click arrives.
            /// </summary>
            public void ClickAt(int x, int y) { Press(x, y); Release(x, y); OnClick(EventArgs.Empty); }
        }

        private class MarqueeUnderTest : Marquee
        {
            public void MoveMouse(MouseButtons button, int x, int y) { OnMouseMove(new MouseEventArgs(button, 0, x, y, 0)); }
        }

        private static Thread DrawThread(Marquee marquee)
        {
            // If the field is renamed, GetField returns null and the test fails with a
            // NullReferenceException.
            return (Thread)typeof(Marquee).GetField("_DrawThread", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(marquee);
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
                // Pressing at (4, 4) and dragging to (14, 9) moves the window by (10, 5), from
                // (100, 100) to (110, 105).
                Assert.Equal(new Point(110, 105), form.Location);
                Assert.Equal(300, form.Width);
                end.Press(4, 12);
                end.Drag(24, 12);
                end.Release(24, 12);
                Assert.Equal(320, form.Width);
                Assert.Equal(new Point(110, 105), form.Location);
                // The event still reports the left button, but after Release nothing may change.
                // The control must therefore track its own press rather than trust the button in
                // the event.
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
                // A move with the left button held keeps the offset from the last move without a
                // button, so a drag is measured from where it began.
                Assert.Equal(new Point(30, 5), marquee.MouseOffset);
            }
        }

        [Fact]
        public void OneThreadScrollsWhileMessagesChangeAndNoneOutlivesTheControl()
        {
            var marquee = new Marquee { PauseDuration = 1 };
            IntPtr handle = marquee.Handle;
            marquee.StartScroll();
            Thread first = DrawThread(marquee);
            // Restarted before the first thread wakes from its sleep.
            marquee.Stop();
            marquee.StartScroll();
            Thread second = DrawThread(marquee);
            // The replaced thread must end by itself, and the new one must be a background thread
            // so it cannot keep the process alive.
            Assert.True(first.Join(2000));
            Assert.True(second.IsBackground);
            DateTime end = DateTime.Now.AddMilliseconds(500);
            // For half a second the message list is filled and cleared while the thread scrolls,
            // and the thread must survive these changes made on another thread.
            while (DateTime.Now < end)
            {
                for (int i = 0; i < 20; i++)
                    marquee.Messages.Add("Alert " + i);
                marquee.Messages.Clear();
            }
            Assert.True(second.IsAlive);
            // Disposed while still scrolling, as when its window is closed.
            marquee.Dispose();
            Assert.True(second.Join(2000));
        }
    }
}
