/*
 * Draws a borderless window with its own caption bar: a top strip holds a caption label on the
 * left and minimize, maximize and close buttons on the right. Dragging records the mouse-down
 * point on the caption panel and moves the window by the offset at mouse-up, and double-clicking
 * the caption toggles maximize. Below the strip the form paints a light-gray-to-white horizontal
 * gradient, and Text is redirected to the caption label.
 */
#region "Imports"
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
#endregion
namespace Dramelio.WindowsTools
{
    public class WeltevelForm : Form
    {
        public WeltevelForm()
        {
            this.InitializeComponent();
            // Handlers are attached after InitializeComponent because the panels only exist once
            // it has run.
            this.zSpltPrt1.Panel2.MouseDown += new MouseEventHandler(Panel2_MouseDown);
            this.zSpltPrt1.Panel2.MouseUp += new MouseEventHandler(Panel2_MouseUp);
            this.Paint += new PaintEventHandler(WeltevelForm_Paint);
            this.zSpltPrt1.Panel2.DoubleClick += new EventHandler(this.btnMax_Click);
        }
        private Label zlblCaption;
        private Button zbtnMax;
        private Button zbtnMin;
        private Button zbtnClose;
        /// <summary>
        /// Caption-panel-relative point of the last mouse-down, which Panel2_MouseUp subtracts from
        /// the release point.
        /// </summary>
        private Point zDragStart;
        private void Panel2_MouseDown(object sender, MouseEventArgs e)
        {
            this.zDragStart = e.Location;
        }
        private void WeltevelForm_Paint(object sender, PaintEventArgs e)
        {
            // Skips repaints whose clip rectangle starts at the origin with zero height.
            if (e.ClipRectangle.X == 0 & e.ClipRectangle.Y == 0 & e.ClipRectangle.Height == 0) return;
            // Fills from the bottom of the 33-pixel strip to the form's bottom, so a 700x450 form
            // gets a 700x417 gradient.
            Rectangle xRect = new Rectangle(0, this.zspltP2.Bounds.Height, this.Width, this.Height - this.zspltP2.Bounds.Height);
            LinearGradientBrush xBrush = new LinearGradientBrush(xRect, Color.LightGray, Color.White, LinearGradientMode.Horizontal);
            try
            {
                e.Graphics.FillRectangle(xBrush, xRect);
            }
            finally
            {
                xBrush.Dispose();
            }
        }
        private void splitContainer1_Panel2_Paint(object sender, PaintEventArgs e)
        {
            if (e.ClipRectangle.X == 0 & e.ClipRectangle.Y == 0 & e.ClipRectangle.Height == 0) return;
            // The gradient spans only the clip rectangle, so each partial repaint restarts the
            // color ramp at its own left edge.
            LinearGradientBrush xBrush = new LinearGradientBrush(e.ClipRectangle, Color.LightGray, Color.White, LinearGradientMode.Horizontal);
            try
            {
                e.Graphics.FillRectangle(xBrush, e.ClipRectangle);
            }
            finally
            {
                xBrush.Dispose();
            }
        }
        /// <summary>
        /// Hides Form.Text, so code that reads the base property through a Form reference gets a
        /// different value than the caption shows.
        /// </summary>
        public new string Text
        {
            get
            {
                return this.zlblCaption.Text;
            }
            set
            {
                this.zlblCaption.Text = value;
            }
        }
        private void Panel2_MouseUp(object sender, MouseEventArgs e)
        {
            // e is relative to the caption panel, so pressing at (20, 5) and releasing at (120, 10)
            // shifts the window 100 right and 5 down.
            this.Top += e.Y - this.zDragStart.Y;
            this.Left += e.X - this.zDragStart.X;
            this.BringToFront();
        }
        private void btnOK_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
        }
        private void btnMin_Click(object sender, EventArgs e)
        {
            this.WindowState = FormWindowState.Minimized;
        }
        private void btnMax_Click(object sender, EventArgs e)
        {
            // Minimized windows are left unchanged.
            if (this.WindowState == FormWindowState.Normal)
            {
                this.SuspendLayout();
                this.WindowState = FormWindowState.Maximized;
                this.ResumeLayout();
            }
            else if (this.WindowState == FormWindowState.Maximized)
            {
                this.SuspendLayout();
                this.WindowState = FormWindowState.Normal;
                this.ResumeLayout();
            }
        }
        private void btnClose_Click(object sender, EventArgs e)
        {
            this.Dispose();
        }
        #region Erstellter Code
        private SplitContainer zspltP2;
        private SplitContainer zSpltPrt1;
        protected override void Dispose(bool disposing)
        {
            if (disposing && this.components != null)
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }
        /// <summary>
        /// zspltP2 keeps a fixed 46-pixel right panel (700 - 653 - 1) for the buttons, and
        /// zSpltPrt1 keeps a fixed 44-pixel empty left panel before the caption panel. BackColor
        /// equals TransparencyKey, so any form area left in that color is see-through.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(WeltevelForm));
            this.zspltP2 = new System.Windows.Forms.SplitContainer();
            this.zSpltPrt1 = new System.Windows.Forms.SplitContainer();
            this.zlblCaption = new System.Windows.Forms.Label();
            this.zbtnMin = new System.Windows.Forms.Button();
            this.zbtnMax = new System.Windows.Forms.Button();
            this.zbtnClose = new System.Windows.Forms.Button();
            this.zspltP2.Panel1.SuspendLayout();
            this.zspltP2.Panel2.SuspendLayout();
            this.zspltP2.SuspendLayout();
            this.zSpltPrt1.Panel2.SuspendLayout();
            this.zSpltPrt1.SuspendLayout();
            this.SuspendLayout();
            //
            //zspltP2
            // 
            this.zspltP2.BackColor = System.Drawing.Color.Transparent;
            this.zspltP2.Dock = System.Windows.Forms.DockStyle.Top;
            this.zspltP2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2;
            this.zspltP2.IsSplitterFixed = true;
            this.zspltP2.Location = new System.Drawing.Point(0, 0);
            this.zspltP2.Name = "zspltP2";
            // 
            // zspltP2.Panel1
            // 
            this.zspltP2.Panel1.Controls.Add(this.zSpltPrt1);
            this.zspltP2.Panel1MinSize = 1;
            // 
            // zspltP2.Panel2
            // 
            this.zspltP2.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.zspltP2.Panel2.Controls.Add(this.zbtnMin);
            this.zspltP2.Panel2.Controls.Add(this.zbtnMax);
            this.zspltP2.Panel2.Controls.Add(this.zbtnClose);
            this.zspltP2.Panel2MinSize = 1;
            this.zspltP2.Size = new System.Drawing.Size(700, 33);
            this.zspltP2.SplitterDistance = 653;
            this.zspltP2.SplitterWidth = 1;
            this.zspltP2.TabIndex = 0;
            // 
            // zSpltPrt1
            // 
            this.zSpltPrt1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.zSpltPrt1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1;
            this.zSpltPrt1.IsSplitterFixed = true;
            this.zSpltPrt1.Location = new System.Drawing.Point(0, 0);
            this.zSpltPrt1.Name = "zSpltPrt1";
            // 
            // zSpltPrt1.Panel1
            // 
            this.zSpltPrt1.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.zSpltPrt1.Panel1MinSize = 1;
            // 
            // zSpltPrt1.Panel2
            // 
            this.zSpltPrt1.Panel2.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("zSpltPrt1.Panel2.BackgroundImage")));
            this.zSpltPrt1.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.zSpltPrt1.Panel2.Controls.Add(this.zlblCaption);
            this.zSpltPrt1.Panel2MinSize = 1;
            this.zSpltPrt1.Size = new System.Drawing.Size(653, 33);
            this.zSpltPrt1.SplitterDistance = 44;
            this.zSpltPrt1.SplitterWidth = 1;
            this.zSpltPrt1.TabIndex = 0;
            this.zSpltPrt1.TabStop = false;
            // 
            // zlblCaption
            // 
            this.zlblCaption.AutoSize = true;
            this.zlblCaption.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Bold);
            this.zlblCaption.ForeColor = System.Drawing.Color.Navy;
            this.zlblCaption.Location = new System.Drawing.Point(3, 9);
            this.zlblCaption.Name = "zlblCaption";
            this.zlblCaption.Size = new System.Drawing.Size(74, 13);
            this.zlblCaption.TabIndex = 0;
            this.zlblCaption.Text = "WeltevelForm";
            // 
            // zbtnMin
            // 
            this.zbtnMin.BackColor = System.Drawing.Color.Gainsboro;
            this.zbtnMin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.zbtnMin.FlatAppearance.BorderSize = 0;
            this.zbtnMin.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.zbtnMin.Font = new System.Drawing.Font("Times New Roman", 8F, System.Drawing.FontStyle.Bold);
            this.zbtnMin.Location = new System.Drawing.Point(29, 16);
            this.zbtnMin.Margin = new System.Windows.Forms.Padding(0);
            this.zbtnMin.Name = "zbtnMin";
            this.zbtnMin.Size = new System.Drawing.Size(17, 17);
            this.zbtnMin.TabIndex = 1;
            this.zbtnMin.Text = "--";
            this.zbtnMin.TextAlign = System.Drawing.ContentAlignment.TopLeft;
            this.zbtnMin.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage;
            this.zbtnMin.UseMnemonic = false;
            this.zbtnMin.UseVisualStyleBackColor = true;
            this.zbtnMin.Click += new System.EventHandler(this.btnMin_Click);
            // 
            // zbtnMax
            // 
            this.zbtnMax.BackColor = System.Drawing.Color.Gainsboro;
            this.zbtnMax.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("zbtnMax.BackgroundImage")));
            this.zbtnMax.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.zbtnMax.FlatAppearance.BorderSize = 0;
            this.zbtnMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.zbtnMax.Font = new System.Drawing.Font("Times New Roman", 8F, System.Drawing.FontStyle.Bold);
            this.zbtnMax.Location = new System.Drawing.Point(12, 0);
            this.zbtnMax.Name = "zbtnMax";
            this.zbtnMax.Size = new System.Drawing.Size(17, 17);
            this.zbtnMax.TabIndex = 2;
            this.zbtnMax.Text = " ";
            this.zbtnMax.UseVisualStyleBackColor = false;
            this.zbtnMax.Click += new System.EventHandler(this.btnMax_Click);
            // 
            // zbtnClose
            // 
            this.zbtnClose.BackColor = System.Drawing.Color.Gainsboro;
            this.zbtnClose.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("zbtnClose.BackgroundImage")));
            this.zbtnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.zbtnClose.FlatAppearance.BorderSize = 0;
            this.zbtnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.zbtnClose.Font = new System.Drawing.Font("Times New Roman", 8F, System.Drawing.FontStyle.Bold);
            this.zbtnClose.Location = new System.Drawing.Point(29, 0);
            this.zbtnClose.Name = "zbtnClose";
            this.zbtnClose.Size = new System.Drawing.Size(17, 17);
            this.zbtnClose.TabIndex = 0;
            this.zbtnClose.Text = " ";
            this.zbtnClose.UseVisualStyleBackColor = false;
            this.zbtnClose.Click += new System.EventHandler(this.btnClose_Click);
            // 
            // WeltevelForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(64)))), ((int)(((byte)(0)))));
            this.ClientSize = new System.Drawing.Size(700, 450);
            this.ControlBox = false;
            this.Controls.Add(this.zspltP2);
            this.DoubleBuffered = true;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.Name = "WeltevelForm";
            this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.TransparencyKey = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(64)))), ((int)(((byte)(0)))));
            this.zspltP2.Panel1.ResumeLayout(false);
            this.zspltP2.Panel2.ResumeLayout(false);
            this.zspltP2.ResumeLayout(false);
            this.zSpltPrt1.Panel2.ResumeLayout(false);
            this.zSpltPrt1.Panel2.PerformLayout();
            this.zSpltPrt1.ResumeLayout(false);
            this.ResumeLayout(false);
        }
		/// <summary>
		/// Stays null unless components are added, which is why Dispose checks it.
		/// </summary>
		private System.ComponentModel.IContainer components = null;
        #endregion
    }

}
