/*
 * A user control that draws nine vertical bars over a background picture, one per tissue, each
 * with a percentage label above it. Callers store values through SetTissueSaturationPercentage,
 * which repaints the picture, and the picture's Paint handler redraws every bar and updates its
 * label. Bar heights are scaled against a shared upper limit that RecalcMax widens or narrows from
 * the largest stored value. SetGraphImage copies the image of one of two hidden picture boxes onto
 * the graph.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.ComponentModel;
using System.Windows.Forms;
using System.Resources;

namespace TissuesSaturationGraph {
	public class TissueSaturationGraph : System.Windows.Forms.UserControl {
		/// <summary>
		/// The scale runs from itsMinPercent, which nothing here changes, to itsMaxPercent, which
		/// RecalcMax raises and lowers; itsMaxPercent is public, so outside code can also set it.
		/// </summary>
		private int itsMinPercent = 0; public int itsMaxPercent = 100;
		/// <summary>
		/// Bar centres in pixels inside pictureGraph. Each bar is drawn 20 wide around its centre,
		/// so bar 0 spans x 9 to 29.
		/// </summary>
		private int[] arrBarsXPos = { 19, 58, 97, 136, 175, 213, 252, 291, 330 };
		/// <summary>
		/// Every tissue starts at 50%, so half-height bars show before any value arrives. Stored
		/// values are not clamped.
		/// </summary>
		private int[] arrSaturationPercentages = { 50, 50, 50, 50, 50, 50, 50, 50, 50 };
		
		private System.Windows.Forms.Label labelPercentTissue1;
		private System.Windows.Forms.Label labelPercentTissue2;
		private System.Windows.Forms.Label labelPercentTissue3;
		private System.Windows.Forms.Label labelPercentTissue4;
		private System.Windows.Forms.Label labelPercentTissue5;
		private System.Windows.Forms.Label labelPercentTissue6;
		private System.Windows.Forms.Label labelPercentTissue7;
		private System.Windows.Forms.Label labelPercentTissue8;
		private System.Windows.Forms.Label labelPercentTissue9;
		
		private System.Windows.Forms.Label[] arrSaturationLabels;

		private System.Windows.Forms.PictureBox pictureGraph;
		private System.Windows.Forms.PictureBox picturePCSim;

		private System.Windows.Forms.PictureBox pictureUDISim;
	
		private System.ComponentModel.Container components;

		public TissueSaturationGraph() {
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
            
			// The order must match arrBarsXPos and arrSaturationPercentages, since all three share
			// one index.
			arrSaturationLabels = new Label[] { labelPercentTissue1, labelPercentTissue2, labelPercentTissue3,
												labelPercentTissue4, labelPercentTissue5, labelPercentTissue6,
												labelPercentTissue7, labelPercentTissue8, labelPercentTissue9 };
		}

		public void SetTissueSaturationPercentage(int tissue_idx, int saturation_percentage) {
			// Indices outside 0 to 8 are ignored, and the graph stays unchanged.
			if (tissue_idx < 0 || tissue_idx > 8)
				return;
			
			arrSaturationPercentages[tissue_idx] = saturation_percentage;
			// Refresh repaints at once, so setting all nine tissues repaints nine times, and once
			// more if RecalcMax changes the limit.
			pictureGraph.Refresh();
			
			// Rescaling runs only when the last tissue is set, so callers are expected to update
			// all nine in order with index 8 last.
			if (tissue_idx == 8)
				RecalcMax();
		}

		/// <summary>
		/// The 100% threshold is fixed and does not follow the rescaled limit.
		/// </summary>
		private Color GetPenColor(int saturation) {
			if (saturation < 100)
				return Color.FromArgb(34, 34, 34);
			else
				return Color.FromArgb(255, 5, 5);
		}
		
		/// <summary>
		/// Uses the same fixed 100 threshold as GetPenColor, so a bar's fill, outline and label
		/// change colour together.
		/// </summary>
		private Color GetBrushColor(int saturation) {
			if (saturation < 100)
				return Color.FromArgb(173, 194, 175);
			else
				return Color.FromArgb(224, 187, 169);
		}
		
		private void DrawSaturationBar(int bar_idx, Graphics g) {
			int bar_xpos = arrBarsXPos[bar_idx];
			// Height in pixels from the top of the graph. With limit 100, 50% and height 218 this
			// gives (50 * 218) / 100 = 109. A value above the limit gives a negative offset, so
			// the bar runs past the top edge.
			int bar_ypos = ((itsMaxPercent - arrSaturationPercentages[bar_idx]) * pictureGraph.Height) / (itsMaxPercent - itsMinPercent);
			Color pen_color = GetPenColor(arrSaturationPercentages[bar_idx]);
			Color brush_color = GetBrushColor(arrSaturationPercentages[bar_idx]);
			
			// The height is the graph height minus the offset, so every bar reaches the bottom
			// edge. At 50% of 100 it spans y 109 to 218. The using blocks release the brush and
			// pen after each bar.
			using (SolidBrush brush = new SolidBrush(brush_color))
				g.FillRectangle(brush, bar_xpos - 10, bar_ypos, 20, pictureGraph.Height - bar_ypos);
			using (Pen pen = new Pen(pen_color))
				g.DrawRectangle(pen, bar_xpos - 10, bar_ypos, 20, pictureGraph.Height - bar_ypos);
		
			// Labels are updated during painting, so their text changes only when the graph
			// repaints.
			arrSaturationLabels[bar_idx].Text = arrSaturationPercentages[bar_idx].ToString() + "%";
			// The label shares the outline colour, so it turns red together with the bar at 100%
			// or more.
			arrSaturationLabels[bar_idx].ForeColor = GetPenColor(arrSaturationPercentages[bar_idx]);
		}
		
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing ) {
			if( disposing && (components != null) ) {
				components.Dispose();
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() {
			ResourceManager resources = new ResourceManager(typeof(TissueSaturationGraph));
			this.pictureGraph = new System.Windows.Forms.PictureBox();
			this.labelPercentTissue1 = new System.Windows.Forms.Label();
			this.labelPercentTissue2 = new System.Windows.Forms.Label();
			this.labelPercentTissue3 = new System.Windows.Forms.Label();
			this.labelPercentTissue4 = new System.Windows.Forms.Label();
			this.labelPercentTissue5 = new System.Windows.Forms.Label();
			this.labelPercentTissue6 = new System.Windows.Forms.Label();
			this.labelPercentTissue7 = new System.Windows.Forms.Label();
			this.labelPercentTissue8 = new System.Windows.Forms.Label();
			this.labelPercentTissue9 = new System.Windows.Forms.Label();
			this.picturePCSim = new System.Windows.Forms.PictureBox();
			this.pictureUDISim = new System.Windows.Forms.PictureBox();
			this.SuspendLayout();
			// 
			// pictureGraph
			// 
			this.pictureGraph.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("pictureGraph.BackgroundImage")));
			this.pictureGraph.Location = new System.Drawing.Point(0, 14);
			this.pictureGraph.Name = "pictureGraph";
			this.pictureGraph.Size = new System.Drawing.Size(349, 218);
			this.pictureGraph.TabIndex = 0;
			this.pictureGraph.TabStop = false;
			this.pictureGraph.Paint += new System.Windows.Forms.PaintEventHandler(this.pictureGraph_Paint);
			// 
			// labelPercentTissue1
			// 
			this.labelPercentTissue1.AutoSize = true;
			this.labelPercentTissue1.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.labelPercentTissue1.Location = new System.Drawing.Point(3, 0);
			this.labelPercentTissue1.Name = "labelPercentTissue1";
			this.labelPercentTissue1.Size = new System.Drawing.Size(38, 17);
			this.labelPercentTissue1.TabIndex = 1;
			this.labelPercentTissue1.Text = "100%";
			this.labelPercentTissue1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// labelPercentTissue2
			// 
			this.labelPercentTissue2.AutoSize = true;
			this.labelPercentTissue2.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.labelPercentTissue2.Location = new System.Drawing.Point(43, 0);
			this.labelPercentTissue2.Name = "labelPercentTissue2";
			this.labelPercentTissue2.Size = new System.Drawing.Size(38, 17);
			this.labelPercentTissue2.TabIndex = 1;
			this.labelPercentTissue2.Text = "100%";
			this.labelPercentTissue2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// labelPercentTissue3
			// 
			this.labelPercentTissue3.AutoSize = true;
			this.labelPercentTissue3.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.labelPercentTissue3.Location = new System.Drawing.Point(82, 0);
			this.labelPercentTissue3.Name = "labelPercentTissue3";
			this.labelPercentTissue3.Size = new System.Drawing.Size(38, 17);
			this.labelPercentTissue3.TabIndex = 1;
			this.labelPercentTissue3.Text = "100%";
			this.labelPercentTissue3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// labelPercentTissue4
			// 
			this.labelPercentTissue4.AutoSize = true;
			this.labelPercentTissue4.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.labelPercentTissue4.Location = new System.Drawing.Point(121, 0);
			this.labelPercentTissue4.Name = "labelPercentTissue4";
			this.labelPercentTissue4.Size = new System.Drawing.Size(38, 17);
			this.labelPercentTissue4.TabIndex = 1;
			this.labelPercentTissue4.Text = "100%";
			this.labelPercentTissue4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// labelPercentTissue5
			// 
			this.labelPercentTissue5.AutoSize = true;
			this.labelPercentTissue5.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.labelPercentTissue5.Location = new System.Drawing.Point(160, 0);
			this.labelPercentTissue5.Name = "labelPercentTissue5";
			this.labelPercentTissue5.Size = new System.Drawing.Size(38, 17);
			this.labelPercentTissue5.TabIndex = 1;
			this.labelPercentTissue5.Text = "100%";
			this.labelPercentTissue5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// labelPercentTissue6
			// 
			this.labelPercentTissue6.AutoSize = true;
			this.labelPercentTissue6.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.labelPercentTissue6.Location = new System.Drawing.Point(199, 0);
			this.labelPercentTissue6.Name = "labelPercentTissue6";
			this.labelPercentTissue6.Size = new System.Drawing.Size(38, 17);
			this.labelPercentTissue6.TabIndex = 1;
			this.labelPercentTissue6.Text = "100%";
			this.labelPercentTissue6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// labelPercentTissue7
			// 
			this.labelPercentTissue7.AutoSize = true;
			this.labelPercentTissue7.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.labelPercentTissue7.Location = new System.Drawing.Point(238, 0);
			this.labelPercentTissue7.Name = "labelPercentTissue7";
			this.labelPercentTissue7.Size = new System.Drawing.Size(38, 17);
			this.labelPercentTissue7.TabIndex = 1;
			this.labelPercentTissue7.Text = "100%";
			this.labelPercentTissue7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// labelPercentTissue8
			// 
			this.labelPercentTissue8.AutoSize = true;
			this.labelPercentTissue8.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.labelPercentTissue8.Location = new System.Drawing.Point(277, 0);
			this.labelPercentTissue8.Name = "labelPercentTissue8";
			this.labelPercentTissue8.Size = new System.Drawing.Size(38, 17);
			this.labelPercentTissue8.TabIndex = 1;
			this.labelPercentTissue8.Text = "100%";
			this.labelPercentTissue8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// labelPercentTissue9
			// 
			this.labelPercentTissue9.AutoSize = true;
			this.labelPercentTissue9.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.labelPercentTissue9.Location = new System.Drawing.Point(316, 0);
			this.labelPercentTissue9.Name = "labelPercentTissue9";
			this.labelPercentTissue9.Size = new System.Drawing.Size(38, 17);
			this.labelPercentTissue9.TabIndex = 1;
			this.labelPercentTissue9.Text = "100%";
			this.labelPercentTissue9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// picturePCSim
			// 
			this.picturePCSim.Image = ((System.Drawing.Image)(resources.GetObject("picturePCSim.Image")));
			this.picturePCSim.Location = new System.Drawing.Point(256, 192);
			this.picturePCSim.Name = "picturePCSim";
			this.picturePCSim.TabIndex = 2;
			this.picturePCSim.TabStop = false;
			this.picturePCSim.Visible = false;
			// 
			// pictureUDISim
			// 
			this.pictureUDISim.Image = ((System.Drawing.Image)(resources.GetObject("pictureUDISim.Image")));
			this.pictureUDISim.Location = new System.Drawing.Point(88, 128);
			this.pictureUDISim.Name = "pictureUDISim";
			this.pictureUDISim.TabIndex = 3;
			this.pictureUDISim.TabStop = false;
			this.pictureUDISim.Visible = false;
			// 
			// TissueSaturationGraph
			// 
			this.BackColor = System.Drawing.SystemColors.Control;
			this.Controls.Add(this.pictureUDISim);
			this.Controls.Add(this.picturePCSim);
			this.Controls.Add(this.pictureGraph);
			this.Controls.Add(this.labelPercentTissue1);
			this.Controls.Add(this.labelPercentTissue2);
			this.Controls.Add(this.labelPercentTissue3);
			this.Controls.Add(this.labelPercentTissue4);
			this.Controls.Add(this.labelPercentTissue5);
			this.Controls.Add(this.labelPercentTissue6);
			this.Controls.Add(this.labelPercentTissue7);
			this.Controls.Add(this.labelPercentTissue8);
			this.Controls.Add(this.labelPercentTissue9);
			this.Name = "TissueSaturationGraph";
			this.Size = new System.Drawing.Size(349, 232);
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Runs after the picture box has drawn its images, so the bars sit on top of them.
		/// </summary>
		private void pictureGraph_Paint(object sender, System.Windows.Forms.PaintEventArgs e) {
			for (int i = 0; i < 9; i++)
				DrawSaturationBar(i, e.Graphics);
		}

		/// <summary>
		/// Only the foreground Image changes. The BackgroundImage loaded from resources stays
		/// underneath.
		/// </summary>
		public void SetGraphImage(int idx) {
			// Index 0 selects the PC image. Any other value selects the UDI image.
			if (idx == 0)
				pictureGraph.Image = picturePCSim.Image;
			else
				pictureGraph.Image = pictureUDISim.Image;
		}

		public void RecalcMax() {
			// if any of the bars is above the current graph maximum, make the max higher
			// if none of the bars are even close to the current graph maximum, make the max lower
			
			int max_bar_percent = 0;
			
			// Negative values leave the maximum at 0.
			for (int i = 0; i < 9; i++)
				if (arrSaturationPercentages[i] > max_bar_percent)
					max_bar_percent = arrSaturationPercentages[i];
			
			if (max_bar_percent > itsMaxPercent) {
				// The limit grows by half with integer division, one step per call: 100 becomes
				// 150, then 225, then 336. A bar far above the limit can stay above it until later
				// calls.
				itsMaxPercent = 3 * (itsMaxPercent / 2);
				pictureGraph.Refresh();
			} else {
				// Shrinking only happens above 100, so the limit never falls below its starting
				// value. 150 with every bar under 100 drops to 2 * (150 / 3) = 100.
				if (itsMaxPercent > 100 && max_bar_percent < ((itsMaxPercent * 2) / 3)) {
					// With a limit of 225 and a largest bar of 140, the threshold is 450 / 3 =
					// 150. Since 140 < 150, the limit becomes 2 * (225 / 3) = 150.
					itsMaxPercent = 2 * (itsMaxPercent / 3);
					pictureGraph.Refresh();
				}
			}
		}
	}
}
