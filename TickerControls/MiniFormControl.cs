using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Reflection;

namespace TickerControls
{
	/// <summary>
	/// Summary description for MiniFormControl.
	/// </summary>
	public partial class MiniFormControl : PictureBox
	{
		private Point _MousePos;
		private Point _Offset;
		private bool _MouseDown;
		private Rectangle _CloseArea;
		private Rectangle _ResizeArea;
		private Form _ParentForm = null;

		private System.ComponentModel.Container components;

		protected override void OnPaint(PaintEventArgs pe)
		{
			base.OnPaint (pe);
		}


		#region Component Methods

		/// <summary>
		/// The upper half of the end image is the close area, the lower half the resize area.
		/// </summary>
		public MiniFormControl()
		{
			InitializeComponent();
			_CloseArea = new Rectangle(0, 0, this.Width, this.Height / 2);
			_ResizeArea = new Rectangle(0, this.Height / 2, this.Width, this.Height - this.Height / 2);
		}
		
		/// <summary>
		/// Initializes the control. The control takes the size of the
		/// embedded end image
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.MouseMove += new MouseEventHandler(this.MiniControl_MouseMove);
			this.MouseDown += new MouseEventHandler(this.MiniControl_MouseDown);
			this.MouseUp += new MouseEventHandler(this.MiniControl_MouseUp);
			this.Click += new System.EventHandler(this.MiniControl_Click);

			Assembly assembly = System.Reflection.Assembly.GetExecutingAssembly();
			System.IO.Stream imageStream = assembly.GetManifestResourceStream("TickerControls.EndImage.bmp");

			Image formEndImage = new Bitmap(imageStream);
			this.Image = formEndImage;
			this.Width = this.Image.Width;
			this.Height = this.Image.Height;

			this.ResumeLayout(false);
		}

		/// <summary>
		/// we can't just ask for parent.parent, because its possible
		/// to have a situation where parent is defined before parent.parent
		/// </summary>
		private Form ParentForm
		{
			get 
			{
				if (_ParentForm == null)
				{
					// The parent is cast to Form and cached on first use, so later reparenting is
					// not seen. A parent that is not a Form throws InvalidCastException, while a
					// null parent is retried on the next access.
					_ParentForm = (Form)this.Parent;
				}

				return _ParentForm;
			}
		}


		private void MiniControl_Click(object sender, System.EventArgs e)
		{
			if (HitTest(_MousePos, _CloseArea))
			{
				// Hide keeps the form alive so it can be shown again.
				ParentForm.Hide();
			}
		}


		private void MiniControl_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			_MouseDown = true;
			_MousePos = new Point(e.X, e.Y);
			_Offset = _MousePos;
		}

		/// <summary>
		/// Dragging moves the form; dragging from the resize area changes its width instead.
		/// </summary>
		private void MiniControl_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			if (!_MouseDown)
				return;
			if (HitTest(_MousePos, _ResizeArea))
				ParentForm.Width += e.X - _Offset.X;
			else
				ParentForm.Location = new Point(ParentForm.Left + e.X - _Offset.X, ParentForm.Top + e.Y - _Offset.Y);
		}

		private void MiniControl_MouseUp(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			_MouseDown = false;
		}

		#endregion

		#region Utility Methods

		/// <summary>
		/// This returns if a hit happened within the area specified
		/// </summary>
		/// <param name="position">A POINT structure, such as _MousePos</param>
		/// <param name="area">A rectangle, such as _CloseArea</param>
		/// <returns>whether the point is within the selected area</returns>
		private bool HitTest(Point position, Rectangle area)
		{
			// Edges are excluded: for area (0, 0, 10, 10), (5, 5) hits but (0, 5) and (10, 5)
			// miss. An empty rectangle never hits.
			return (position.X > area.Left && 
				position.X < area.Left + area.Width && 
				position.Y > area.Top && 
				position.Y < area.Top + area.Height);
		}

		#endregion
	}
}
