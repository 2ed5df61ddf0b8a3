#region Using

using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using System.ComponentModel;
using System.Diagnostics;
using System.Runtime.CompilerServices;

#endregion


namespace BelsaVik
{

	public class SplitButton : Button
	{
		#region Private Properties

		// create an enum for our button states
		public enum ArrowState
		{
			Normal,
			Disabled,
			Hover,
			Clicked,
			Focused
		}
		private ArrowState Arrow = ArrowState.Normal;

		/// <summary>
		/// Backing delegate for ButtonClick; raised from OnClick when the button part is clicked.
		/// </summary>
		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		EventHandler ButtonClickEvent;
		bool _ShowSplitButton = true;
		ContextMenuStrip _SplitDropDownMenu;
		int _SplitHeight = 8;
		int _SplitWidth = 8;
		TabAlignment _DropDownAlign = TabAlignment.Right;
		StringAlignment _ArrowAlign = StringAlignment.Center;
		bool _SelectState = false;

		#endregion


		public SplitButton() : base()
		{
			// Flat style with no border lets the arrow strip and the optional selection border
			// draw without a 3D frame competing with them.
			this.FlatStyle = FlatStyle.Flat;
			this.FlatAppearance.BorderSize = 0;
		}


		#region Public Events

		[Browsable(true), 
		Category("Action"), 
		Description("Occurs when the button part of the SplitButton is clicked.")]
		public event EventHandler ButtonClick
		{
			add { ButtonClickEvent += value; }
			remove { ButtonClickEvent -= value; }
		}

		#endregion

		#region Public Properties

		[DefaultValue(8), 
		Category("Split Button"), 
		Description("The split height (ignored if CalculateSplitRect is setted to true).")]
		public int SplitHeight
		{
			get
			{
				// Returns 8 when the field is zero or negative; genImage reads this property, but
				// GetImageRect reads _SplitHeight directly, so a non-positive value set here still
				// reaches the strip layout.
				return _SplitHeight <= 0 ? 8 : _SplitHeight;
			}
			set
			{
				if (_SplitHeight != value)
				{
					_SplitHeight = value;
					Invalidate();
				}
			}
		}

		[DefaultValue(8), 
		Category("Split Button"), 
		Description("The split width (ignored if CalculateSplitRect is setted to true).")]
		public int SplitWidth
		{
			get
			{
				// Returns 8 when the field is zero or negative; genImage reads this property, but
				// GetImageRect reads _SplitWidth directly, so a non-positive value set here still
				// reaches the strip layout.
				return _SplitWidth <= 0 ? 8 : _SplitWidth;
			}
			set
			{
				if (_SplitWidth != value)
				{
					_SplitWidth = value;
					Invalidate();
				}
			}
		}

		[DefaultValue(true)]
		public bool ShowSplitButton
		{
			get
			{
				return _ShowSplitButton;
			}
			set
			{
				if (_ShowSplitButton != value)
				{
					_ShowSplitButton = value;
					Invalidate();
				}
			}
		}

		[DefaultValue(typeof(ContextMenuStrip), (string)null)]
		public ContextMenuStrip SplitDropDownMenu
		{
			get
			{
				return _SplitDropDownMenu;
			}
			set
			{
				_SplitDropDownMenu = value;
			}
		}

		[DefaultValue(typeof(TabAlignment), "Right")]
		public TabAlignment DropDownAlign
		{
			get
			{
				return _DropDownAlign;
			}
			set
			{
				if (_DropDownAlign != value)
				{
					_DropDownAlign = value;
					Invalidate();
				}
			}
		}

		[DefaultValue(typeof(StringAlignment), "Center")]
		public StringAlignment ArrowAlign
		{
			get
			{
				return _ArrowAlign;
			}
			set
			{
				if (_ArrowAlign != value)
				{
					_ArrowAlign = value;
					Invalidate();
				}
			}
		}

		[DefaultValue(false)]
		public bool SelectState
		{
			get
			{
				return _SelectState;
			}
			set
			{
				_SelectState = value;
				Invalidate();
			}
		}

		#endregion

		#region Private Methods

		//This returns images when ShowSplitButton is set to True
		private Bitmap getSplitImages()
		{
			Bitmap splitImage = null;
			int width;
			int height;
			Rectangle loc;
			try
			{
				loc = GetImageRect();
				width = loc.Width;
				height = loc.Height;
				Bitmap imgs = new Bitmap(width, height);

				switch (_DropDownAlign)
				{
					case TabAlignment.Bottom:
						using (Graphics g = Graphics.FromImage(imgs))
						{
							g.CompositingQuality = CompositingQuality.HighQuality;
							g.SmoothingMode = SmoothingMode.HighQuality;
							Bitmap split = genImage(Arrow);
							// The divider is inset 4 pixels at the start and 6 at the end, so a
							// strip narrower than about 10 pixels gets a zero or reversed line.
							g.DrawLine(SystemPens.ButtonShadow, new Point(4, 1), new Point(width - 6, 1));
							switch (_ArrowAlign)
							{
								case StringAlignment.Near:
									g.DrawImage(split, new Point(1, 1));
									break;
								case StringAlignment.Center:
									g.DrawImage(split, new Point((int)Math.Round((width - split.Width) / 2.0), 1));
									break;
								case StringAlignment.Far:
									g.DrawImage(split, new Point(width - split.Width - 1, 1));
									break;
							}
							splitImage = imgs;
						}
						break;

					case TabAlignment.Left:
						using (Graphics g = Graphics.FromImage(imgs))
						{
							g.CompositingQuality = CompositingQuality.HighQuality;
							g.SmoothingMode = SmoothingMode.HighQuality;
							Bitmap split = genImage(Arrow);
							g.DrawLine(SystemPens.ButtonShadow, new Point(width - 1, 4), new Point(width - 1, height - 6));
							switch (_ArrowAlign)
							{
								case StringAlignment.Near:
									g.DrawImage(split, new Point(1, 1));
									break;
								case StringAlignment.Center:
									g.DrawImage(split, new Point(1, (int)Math.Round((height - split.Height) / 2.0)));
									break;
								case StringAlignment.Far:
									g.DrawImage(split, new Point(1, height - split.Height - 1));
									break;
							}
							splitImage = imgs;
						}
						break;

					case TabAlignment.Right:
						using (Graphics g = Graphics.FromImage(imgs))
						{
							g.CompositingQuality = CompositingQuality.HighQuality;
							g.SmoothingMode = SmoothingMode.HighQuality;
							Bitmap split = genImage(Arrow);
							g.DrawLine(SystemPens.ButtonShadow, new Point(1, 4), new Point(1, height - 6));
							switch (_ArrowAlign)
							{
								case StringAlignment.Near:
									g.DrawImage(split, new Point(2, 1));
									break;
								case StringAlignment.Center:
									g.DrawImage(split, new Point(2, (int)Math.Round((height - split.Height) / 2.0)));
									break;
								case StringAlignment.Far:
									g.DrawImage(split, new Point(2, height - split.Height - 1));
									break;
							}
							splitImage = imgs;
						}
						break;

					case TabAlignment.Top:
						using (Graphics g = Graphics.FromImage(imgs))
						{
							g.CompositingQuality = CompositingQuality.HighQuality;
							g.SmoothingMode = SmoothingMode.HighQuality;
							Bitmap split = genImage(Arrow);
							g.DrawLine(SystemPens.ButtonShadow, new Point(4, height - 1), new Point(width - 6, height - 1));
							switch (_ArrowAlign)
							{
								case StringAlignment.Near:
									g.DrawImage(split, new Point(1, 1));
									break;
								case StringAlignment.Center:
									g.DrawImage(split, new Point((int)Math.Round((width - split.Width) / 2.0), 1));
									break;
								case StringAlignment.Far:
									g.DrawImage(split, new Point(width - split.Width - 1, 1));
									break;
							}
							splitImage = imgs;
						}
						break;
					default:
						break;
				}
			}
			catch (Exception ex)
			{
				Debug.WriteLine(string.Format("Exception in getSplitImages().  Exception = {0}", ex.ToString()));
				splitImage = null;
			}
			return splitImage;
		}

		//This generates the triangle image
		private Bitmap genImage(ArrowState state)
		{
			// local variables
			int h = SplitHeight;
			int w = SplitWidth;

			// border check
			int m = w - 3;
			if (m % 2 == 1)
				m -= 1;

			// set image foreground color
			Color basecolor = this.ForeColor;
			// Only Disabled and Hover change the colour; Normal, Clicked and Focused all draw in
			// ForeColor.
			switch (state)
			{
				case ArrowState.Disabled:
					basecolor = SystemColors.GrayText;
					break;

				case ArrowState.Hover:
					basecolor = Color.Red;
					break;
			}

			// create a brush based on the fore color of the control
			using (SolidBrush b = new SolidBrush(basecolor))
			{
				// image to draw the triangle on
				Bitmap img = new Bitmap(w, h);

				// create a graphics image to draw the triangly on
				using (Graphics g = Graphics.FromImage(img))
				{
					// define the 3 points of the arrow
					Point[] points = new Point[3];
					points[0] = new Point(1, (1)); // far left
					points[1] = new Point(m, (1)); // far right
					// The tip sits at h - 6, so with the default height of 8 the arrow is only 2
					// pixels tall.
					points[2] = new Point((int)Math.Floor(m / 2.0), h - 6); // bottom
					g.FillPolygon(b, points); // create the arrow
				}

				// return the bitmap image
				return img;
			}
		}

		// this fires event handlers in sync if target is a winform control
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void EventFire(EventHandler evntHndlr, EventArgs ea)
		{
			// if nothing registered, do nothing
			if (evntHndlr == null) return;

			int i = 0;
			foreach (Delegate sink in evntHndlr.GetInvocationList())
			{
				try
				{
					// marshal the call to the target's thread when it requires it
					ISynchronizeInvoke target = sink.Target as ISynchronizeInvoke;
					if (target == null)
					{
						sink.DynamicInvoke(new object[] { this, ea });
					}
					else if (target.InvokeRequired)
					{
						// Invoke is synchronous, so this waits until the owning thread has run the
						// handler.
						target.Invoke(sink, new object[] { this, ea });
					}
					else
					{
						sink.DynamicInvoke(new object[] { this, ea });
					}
				}
				catch (Exception e)
				{
					Debug.WriteLine(string.Format("SplitButton failed delegate call {0}.  Exception {1}", i, e.ToString()));
				}
				i++;
			}
		}

		#endregion

		#region Private Methods

		// this sets the split image acording to its state
		private void SetSplitImage(ArrowState state)
		{
			// Skips the repaint when the state is unchanged, since OnMouseMove calls this on every
			// mouse move.
			if (Arrow != state)
			{
				Arrow = state;
				this.Invalidate();
			}
		}

		// check to se if the mouse is over the split image
		private bool IsMouseInSplit()
		{
			// Uses the current cursor position instead of event coordinates, so event handlers
			// that do not carry a point can also call it.
			return GetImageRect().Contains(this.PointToClient(Control.MousePosition));
		}

		/// <summary>
		/// Gives the arrow area in client coordinates: a full-height strip for Left and Right, a
		/// full-width strip for Top and Bottom, each clamped to the control size.
		/// </summary>
		private Rectangle GetImageRect()
		{
			int x = 0;
			int y = 0;
			int w = _SplitWidth;
			int h = _SplitHeight;
			// Clamping keeps the strip inside the control when the split size is larger than the
			// button.
			if (w > this.Width) w = this.Width;
			if (h > this.Height) h = this.Height;

			switch (_DropDownAlign)
			{
				case TabAlignment.Bottom:
					x = 0;
					y = this.Height - h;
					w = this.Width;
					break;
				case TabAlignment.Left:
					x = 0;
					y = 0;
					h = this.Height;
					break;
				case TabAlignment.Right:
					x = this.Width - w;
					y = 0;
					h = this.Height;
					break;
				case TabAlignment.Top:
					x = 0;
					y = 0;
					w = this.Width;
					break;
			}
			// Pulling a non-zero origin in by one pixel keeps the right or bottom strip from
			// running one pixel past the client edge.
			if (x > 0) x -= 1;
			if (y > 0) y -= 1;
			return new Rectangle(x, y, w, h);
		}

		#endregion

		#region Overrides

		protected override void OnCreateControl()
		{
			// Sets the initial arrow colour before the first paint so a control created disabled
			// starts greyed.
			if (this.Enabled) SetSplitImage(ArrowState.Normal);
			else SetSplitImage(ArrowState.Disabled);
			base.OnCreateControl();
		}

		// check the mouseposition when the mouse has moved to set the correct image
		protected override void OnMouseMove(MouseEventArgs mevent)
		{
			if (this.Enabled && _ShowSplitButton)
			{
				if (IsMouseInSplit()) SetSplitImage(ArrowState.Hover);
				else SetSplitImage(ArrowState.Normal);
			}
			base.OnMouseMove(mevent);
		}

		// reset the split image to normal
		protected override void OnMouseLeave(EventArgs e)
		{
			if (this.Enabled) SetSplitImage(ArrowState.Normal);
			base.OnMouseLeave(e);
		}

		// set the split image to clicked
		protected override void OnMouseDown(MouseEventArgs mevent)
		{
			if (this.Enabled && _ShowSplitButton)
			{
				if (IsMouseInSplit()) SetSplitImage(ArrowState.Clicked);
				else SetSplitImage(ArrowState.Normal);
			}
			base.OnMouseDown(mevent);
		}

		// show the dropdown menu when releasing the button
		protected override void OnMouseUp(MouseEventArgs mevent)
		{
			if (this.Enabled && _ShowSplitButton)
			{
				if (IsMouseInSplit())
				{
					SetSplitImage(ArrowState.Hover);
					// Opens only when a menu is set and has items; the menu is anchored at the
					// bottom-right corner and opens below and to the left, whichever side the
					// arrow is on.
					if (_SplitDropDownMenu != null && _SplitDropDownMenu.Items.Count > 0)
						_SplitDropDownMenu.Show(this, new Point(this.Width, this.Height + 1), ToolStripDropDownDirection.BelowLeft);
				}
				else SetSplitImage(ArrowState.Normal);
			}
			base.OnMouseUp(mevent);
		}

		// set the image to normal or disabled when enabled/disabled
		protected override void OnEnabledChanged(EventArgs e)
		{
			if (this.Enabled)
			{
				// When re-enabled with the cursor already on the arrow, it highlights straight
				// away instead of waiting for a mouse move.
				if (IsMouseInSplit()) SetSplitImage(ArrowState.Hover);
				else SetSplitImage(ArrowState.Normal);
			}
			else SetSplitImage(ArrowState.Disabled);
			base.OnEnabledChanged(e);
		}

		// set the image to focused when it receives focus
		protected override void OnGotFocus(EventArgs e)
		{
			if (this.Enabled) SetSplitImage(ArrowState.Focused);
			base.OnGotFocus(e);
		}

		// set the image to normal when it lost the focus
		protected override void OnLostFocus(EventArgs e)
		{
			if (this.Enabled) SetSplitImage(ArrowState.Normal);
			base.OnLostFocus(e);
		}

		// only fire the onclick event when the cursor is outside the split
		protected override void OnClick(EventArgs e)
		{
			// A disabled button never raises Click.
			if (!this.Enabled)
				return;
			// A click released over the arrow opens the menu only, so the main click handlers do
			// not also run.
			if (_ShowSplitButton && IsMouseInSplit())
				return;
			base.OnClick(e);
			EventFire(ButtonClickEvent, e);
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			// let the paint event of the button occur and draw its paint first,
			// then draw the new paint ontop of it. This sets sure that the other paint
			// is not overwriting. The base maintains the normal button drawing properties
			base.OnPaint(e);

			{
				// if the split button is on, draw the image using getSplitImages
				// this sets the correct arrow.
				if (_ShowSplitButton)
				{
					Rectangle loc = GetImageRect();
					// getSplitImages returns null when drawing fails, and then the arrow is
					// skipped.
					Bitmap img = getSplitImages();
					if (img != null)
						e.Graphics.DrawImage(img, loc);
				}

				// if this button is set to setState, draw a gray rectangel around the containing control.
				if (_SelectState)
					ControlPaint.DrawBorder(e.Graphics, ClientRectangle, Color.Gray, ButtonBorderStyle.Solid);
			}
		}

		#endregion
		
	}
}
