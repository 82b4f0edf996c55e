using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using System.Threading;
using System.Text;

namespace TickerControls
{
    /// <summary>
    /// A scrolling ticker that shows a list of messages.
    /// </summary>
    public partial class Marquee : System.Windows.Forms.Control
    {
        private System.ComponentModel.Container components = null;

        private ArrayList _Messages = ArrayList.Synchronized(new ArrayList());
        private int _PauseDuration = 100;
        private Thread _DrawThread = null;
        private Point _Offset;
        private bool _Resized = false;
        private bool _MouseOver = false;
        private bool _Running = false;
        private Brush _foreBrush;
        private Brush _backBrush;
        private Pen _borderPen;

        /// <summary>
        /// This is what happens when we create a new control
        /// </summary>
        public Marquee()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Gets the drag offset
        /// </summary>
        public Point MouseOffset
        {
            get 
            { 
                return _Offset; 
            }
        }

        /// <summary>
        /// Provides the ability to set the amount of time
        /// to sleep between drawing 1 ticker character
        /// </summary>
        public int PauseDuration
        {
            get { return _PauseDuration; }
            set 
            { 
                // Read before every sleep, so a change applies from the next character.
                // Thread.Sleep rejects negative values other than -1.
                _PauseDuration = value; 
            }
        }

        /// <summary>
        /// The string objects that are shown on the ticker
        /// </summary>
        public ArrayList Messages
        {
            get { return _Messages; }
            // The draw thread reads this list on each unpaused tick, so assigning null makes that
            // thread throw at Count. Items are appended as their ToString text.
            set { _Messages = value; }
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                // The draw thread ends at its next check and draws nothing on the disposed control.
                _Running = false;
                if (components != null)
                {
                    components.Dispose();
                }
                _foreBrush?.Dispose();
                _backBrush?.Dispose();
                _borderPen?.Dispose();
            }

            base.Dispose(disposing);
        }


        #region User Control Code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            this.Name = "Marquee";
            this.Size = new System.Drawing.Size(150, 16);
            this.Font = new System.Drawing.Font("Courier New", 10); ;
            this.Resize += new System.EventHandler(this.Marquee_Resize);
            this.MouseMove += new MouseEventHandler(this.Marquee_MouseMove);
            this.MouseLeave += new EventHandler(this.Marquee_MouseLeave);
            this.ResumeLayout(false);
        }


        /// <summary>
        /// This is the method the gets called when the panel is being drawn
        /// </summary>
        protected override void OnPaint(PaintEventArgs pe)
        {
            base.OnPaint (pe);
            
        }

        /// <summary>
        /// Handles the mouse move event: a hover pauses the scroll. The pointer position is kept
        /// only while no button is down, so during a drag it stays the point where it began.
        /// </summary>
        private void Marquee_MouseMove(object sender, MouseEventArgs e)
        {
            _MouseOver = true;
            if (e.Button == MouseButtons.None)
                _Offset = new Point(e.X, e.Y);
        }

        /// <summary>
        /// Handles the mouse leave event
        /// </summary>
        private void Marquee_MouseLeave(object sender, EventArgs e)
        {
            _MouseOver = false;
        }

        /// <summary>
        /// Gets called when the window is resized. We need this so that the application
        /// can start a new scroll thread that fills the entire window
        /// </summary>
        private void Marquee_Resize(object sender, System.EventArgs e)
        {
            _Resized = true;
        }
        #endregion

        #region Ticker Code
        /// <summary>
        /// Starts the ticker and kicks off a thread
        /// </summary>
        public void StartScroll()
        {
            // Brushes capture the colors at start, so later ForeColor or BackColor changes show
            // only after StartScroll runs again. They must exist before the thread starts because
            // every frame uses them; those of an earlier start are released.
            _foreBrush?.Dispose();
            _backBrush?.Dispose();
            _borderPen?.Dispose();
            _foreBrush = new SolidBrush(this.ForeColor);
            _backBrush = new SolidBrush(this.BackColor);
            _borderPen = new Pen(Color.DarkGray);
            // Set before the thread starts, otherwise its loop would exit at once. An earlier thread
            // ends at its next check, as it is no longer the draw thread.
            _Running = true;
            _DrawThread = new Thread(new ThreadStart(DrawText));
            _DrawThread.IsBackground = true;
            _DrawThread.Start();
        }

        /// <summary>
        /// Stops the scrolling by breaking the thread out of its loop
        /// </summary>
        public void Stop()
        {
            // The thread sees this only at its next loop check, after finishing the current frame
            // and sleep.
            _Running = false;
        }

        /// <summary>
        /// This is the heart of the control. This method strings together
        /// all of the messages and sleeps between letters
        /// </summary>
        private void DrawText()
        {
            StringBuilder sb = new StringBuilder();
            string stringToDraw;
            string spacer = ". . . ";
            int count = 0;
            // Computed once per thread, so a resize must restart the thread to refresh it. The
            // default width of 150 gives 150/8 = 18 characters.
            int viewLength = (this.Width/8);

            while (_Running && _DrawThread == Thread.CurrentThread)
            {
                //if it has been resized, start up a new thread and quit
                //current thread
                if (_Resized)
                {
                    // The flag is cleared before the replacement thread starts, and this thread
                    // returns so only one loop keeps drawing.
                    _Resized = false;
                    _DrawThread = new Thread(new ThreadStart(DrawText));
                    _DrawThread.IsBackground = true;
                    _DrawThread.Start();
                    return;
                }

                // While the mouse hovers, the builder keeps its last rotated text and count stays
                // put, so the same frame is redrawn each tick.
                if (!_MouseOver)
                {
                    //start everything out with a clean string builder
                    sb.Remove(0, sb.Length);
                    
                    // With no messages the builder stays empty, and only the background and border
                    // lines are drawn.
                    // The list is locked while it is read, so messages removed meanwhile on
                    // another thread can't shorten it under the loop.
                    lock (_Messages.SyncRoot)
                    if (_Messages.Count > 0)
                    {
                        //loop through all of the headlines, and add them.
                        for (int i = 0; i < (_Messages.Count); i++)
                        {
                            sb.Append(_Messages[i]);
                            sb.Append(spacer);
                        }

                        //if the string is too short, keep looping, and add to it
                        while (sb.Length < viewLength)
                            sb.Append(spacer);

                        // The builder is rebuilt from the messages each tick, then its first count
                        // characters are moved to the end, shifting the view one character
                        // further. For "AB" with an 18 character view, "AB. . . " is padded to 20
                        // characters, so count runs 1 to 20 and the next tick resets to 0 with the
                        // text unrotated.
                        count++;

                        //if it is at the end, reset
                        if (count > sb.Length)
                        {
                            count = 0;
                        }
                        else
                        {
                            stringToDraw = sb.ToString().Substring(0, count);
                            sb.Remove(0, count);
                            sb.Append(stringToDraw);
                        }
                    }
                }

                // Only the first viewLength characters are shown, and the padding above keeps the
                // builder at least that long whenever messages exist.
                if (sb.Length > viewLength)
                    stringToDraw = sb.ToString().Substring(0, viewLength);
                else
                    stringToDraw = sb.ToString();

                RenderControl(stringToDraw);

                //go to sleep for a fraction of a second
                Thread.Sleep(_PauseDuration);
            }
        }


        /// <summary>
        /// This is only called from the second thread created by this control. We
        /// cannot have two threads writing to the screen, otherwise the Windows
        /// app in which this control is embedded may explode.
        /// </summary>
        /// <param name="text">The single string to draw to the control</param>
        private void RenderControl(string text)
        {
            Graphics g = null;

            // Any drawing failure, a disposed control's included, is swallowed so the scroll
            // thread keeps running, and the graphics object is still disposed below.
            try
            {
                g = this.CreateGraphics();
                //draw the background
                Rectangle drawRect = new Rectangle(0, 0, (int)g.VisibleClipBounds.Width, (int)g.VisibleClipBounds.Height); 
                g.FillRectangle(_backBrush, drawRect);

                g.DrawLine(_borderPen, new Point(0,0), new Point(drawRect.Width, 0));
                // Height - 1 keeps the bottom border inside the visible area.
                g.DrawLine(_borderPen, new Point(0,drawRect.Height-1), new Point(drawRect.Width, drawRect.Height - 1));

                if (!text.Equals(string.Empty))
                {
                    //draw the text
                    g.DrawString(text, this.Font, _foreBrush, drawRect);
                }
            }
            catch
            {
            }
            
            if (g != null)
                g.Dispose();
        }
        #endregion 
    }
}
