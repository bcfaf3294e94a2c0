/*
 * A Windows Forms control that plots a list of integer values as a black line over a grid, with an
 * optional red circle marking one point. The grid is painted into the bitmap of a docked
 * PictureBox. The line and the circle are drawn on top of that bitmap in the Paint handler, so
 * they are redrawn from the stored values on every repaint. Add and the property setters also draw
 * at once through CreateGraphics.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;

using System.Resources;

namespace DiveDepthGraph
{
	/// <summary>
	/// Dive depth graph user control
	/// </summary>
	public class DiveDepthGraph : System.Windows.Forms.UserControl
	{
		private System.Drawing.Color bk_color;

		/// <summary>
		/// Value mapped to the bottom edge; with the default of -21, a point of -21 lands at the
		/// bottom and 0 lands at y = 9.
		/// </summary>
		private int itsMinValue = -21;
		private int itsMaxValue = 0;
		private int itsFixedPoints = 20;
		private ArrayList arrData = new ArrayList();
		private bool isCursorVisible = false;
		private int itsCursorPosition = 0;
		private System.Windows.Forms.PictureBox pictureGraph;

		private System.ComponentModel.IContainer components = null;
		/// <summary>
		/// Copy of the image as loaded from resources, used so every grid redraw starts from an
		/// unpainted picture.
		/// </summary>
		private Bitmap originalBmp;

		public DiveDepthGraph()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		
			originalBmp =  new Bitmap(pictureGraph.Image);
			DrawGridLines();
		}

		private void DrawGridLines()
		{
			// Show the kept copy and take a fresh copy of it before painting, so the grid is never
			// drawn over an earlier grid.
			pictureGraph.Image = originalBmp;
			originalBmp =  new Bitmap(pictureGraph.Image);

			Pen pen = new Pen(Color.FromArgb(193,209,196));
			Graphics gr = Graphics.FromImage(pictureGraph.Image);
			// Colorize the background.
			gr.FillRectangle( new SolidBrush(bk_color) , 0,0, pictureGraph.Width,pictureGraph.Height);

			// Horizontal lines.
			gr.DrawLine(pen,0,9,pictureGraph.Width,9);
			gr.DrawLine(pen,0,85,pictureGraph.Width,85);
			gr.DrawLine(pen,0,161,pictureGraph.Width,161);

			// Vertical lines.
			double delta =  (double)pictureGraph.Width / (itsFixedPoints-1);
			// Only interior lines are drawn: 20 fixed points give 18 lines spaced width/19 apart.
			double x = delta;
            
			for( int idx = 1; idx < itsFixedPoints - 1; idx++ ) 
			{
				gr.DrawLine(pen,(int)x, 0 ,(int)x, pictureGraph.Height );
				x += delta;
			}
		}

		private System.Drawing.Point GetPoint( int idx )
		{
			// Values are stored boxed in the ArrayList, so this cast needs every item to be an
			// int.
			int Lp = (int) arrData[idx];

			// With width 349 and 20 fixed points the step is about 18.37, so index 3 maps to x =
			// 55.
			double stepX = (double)pictureGraph.Width / (itsFixedPoints-1);

			// Integer width position.
			int xi = (int)(idx * stepX);
			// Integer height position.
			int yi = 9 + ( itsMinValue != 0 ?  Lp*(pictureGraph.Height-9) / itsMinValue : -1 );
			// A computed y of 0 is moved to -1.
			yi = yi != 0 ? yi : -1;
	
			return new Point( xi, yi);
		}

		private void DrawData( Graphics g )
		{
			Pen pen = new Pen(Color.Black);
			for( int idx = 1; idx < arrData.Count; idx++ ) 
			{
				g.DrawLine(pen,GetPoint(idx-1),GetPoint(idx));
			}
		}

		private void DrawCursor( Graphics g )
		{
			// Negative positions passed to MoveCursor are stored but never drawn here.
			if(itsCursorPosition < 0 || itsCursorPosition >= arrData.Count)
				return;

			Pen pen = new Pen(Color.Red);
			Point xyi;
			xyi = GetPoint(itsCursorPosition);
			// Intentionally local ellipse size 8x8. These sizes are not properties.
			g.DrawEllipse(pen,xyi.X-4,xyi.Y-4,8,8);
		}
		
		/// <summary>
		/// Clears control
		/// </summary>
		public void Clear()
		{
			// Clearing also hides the cursor and resets it to the first index.
			isCursorVisible = false;
			itsCursorPosition = 0;
			arrData.Clear();
			pictureGraph.Refresh();
		}

		/// <summary>
		/// Add point (Lp) to dataset.
		/// </summary>
		/// <param name="point">Point value Lp</param>
		public void Add( int point )
		{
			arrData.Add(point);
			// Draws immediately rather than waiting for a repaint; the next Paint redraws from the
			// stored values.
			DrawData(pictureGraph.CreateGraphics());
			if(isCursorVisible)
				DrawCursor(pictureGraph.CreateGraphics());
		}

		/// <summary>
		/// Gets points count in the dataset.
		/// </summary>
		/// <returns>Points count.</returns>
		public int PointsCount()
		{
			return arrData.Count;
		}

		/// <summary>
		/// Min value (bottom edge)
		/// </summary>
		public int MinValue
		{
			get { return itsMinValue;}
			set
			{ 
				itsMinValue = value;
				DrawGridLines();
				pictureGraph.Refresh();
				DrawData(pictureGraph.CreateGraphics());
			}
		}

		/// <summary>
		/// Max value (top edge)
		/// </summary>
		public int MaxValue
		{
			get { return itsMaxValue;}
			set
			{
				itsMaxValue = value;
				DrawGridLines();
				pictureGraph.Refresh();
				DrawData(pictureGraph.CreateGraphics());
			}
		}

		/// <summary>
		/// Fixed points count. Used for vertical lines drawing.
		/// </summary>
		public int FixedPoints
		{
			get { return itsFixedPoints;}
			set
			{
				// A zero count is ignored and keeps the previous value.
				if( 0 == value )
					return;

				itsFixedPoints = value;
				DrawGridLines();
				pictureGraph.Refresh();
				DrawData(pictureGraph.CreateGraphics());
			}
		}

		/// <summary>
		/// Shows control's cursor
		/// </summary>
		/// <param name="visible">Cursor visibility</param>
		public void ShowCursor(bool visible)
		{
			isCursorVisible = visible;
			pictureGraph.Refresh();
		}

		/// <summary>
		/// Move cursor
		/// </summary>
		/// <param name="position">cursor position</param>
		public void MoveCursor(int position)
		{
			// Positions at or past the last stored value are ignored.
			if(position >= arrData.Count) 
				return;

			itsCursorPosition = position;
			pictureGraph.Refresh();
		}

		#region Component Designer generated code
		
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if( components != null )
					components.Dispose();
			}
			base.Dispose( disposing );
		}

		private void InitializeComponent()
		{
			ResourceManager resources = new ResourceManager(typeof(DiveDepthGraph));
            this.pictureGraph = new System.Windows.Forms.PictureBox();
            this.SuspendLayout();
            // 
            // pictureGraph
            // 
            this.pictureGraph.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pictureGraph.Image = ((System.Drawing.Image)(resources.GetObject("pictureGraph.Image")));
            this.pictureGraph.Location = new System.Drawing.Point(0, 0);
            this.pictureGraph.Name = "pictureGraph";
            this.pictureGraph.Size = new System.Drawing.Size(349, 232);
            this.pictureGraph.TabIndex = 0;
            this.pictureGraph.TabStop = false;
            this.pictureGraph.Paint += new System.Windows.Forms.PaintEventHandler(this.pictureGraph_Paint);
            // 
            // DiveDepthGraph
            // 
            this.BackColor = System.Drawing.SystemColors.Control;
            this.Controls.Add(this.pictureGraph);
            this.Name = "DiveDepthGraph";
            this.Size = new System.Drawing.Size(349, 232);
            this.ResumeLayout(false);

		}
		#endregion

		private void pictureGraph_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
		{
			// The data is not kept in the bitmap, so it must be drawn on every paint.
			DrawData(e.Graphics);
			if(isCursorVisible) 
				DrawCursor(e.Graphics);
		}

		/// <summary>
		/// Set user control background
		/// </summary>
		public void SetColor ( Color clr)
		{
			bk_color = clr;
			// Only the grid bitmap is repainted here; the line and cursor are drawn again on the
			// next Paint.
			DrawGridLines();
		}

	}
}
