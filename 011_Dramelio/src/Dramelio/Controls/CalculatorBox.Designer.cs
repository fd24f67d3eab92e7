namespace Dramelio.Controls
{
	partial class CalculatorBox
	{
		private System.ComponentModel.IContainer components;

		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if (components != null)
					components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code

		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(CalculatorBox));
			this.txtCalculator = new System.Windows.Forms.TextBox();
			this.btnDownArrow = new ComboButton(this.components);
			this.SuspendLayout();
			// 
			// txtCalculator
			// 
			this.txtCalculator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.txtCalculator.Dock = System.Windows.Forms.DockStyle.Fill;
			this.txtCalculator.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.txtCalculator.Location = new System.Drawing.Point(0, 0);
			this.txtCalculator.Name = "txtCalculator";
			this.txtCalculator.Size = new System.Drawing.Size(30, 20);
			this.txtCalculator.TabIndex = 0;
			this.txtCalculator.Text = "Calc.";
			this.txtCalculator.TextChanged += new System.EventHandler(this.txtCalculator_TextChanged);
			this.txtCalculator.Click += new System.EventHandler(this.txtCalculator_Click);
			this.txtCalculator.Leave += new System.EventHandler(this.txtCalculator_Leave);
			this.txtCalculator.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtCalculator_KeyPress);
			this.txtCalculator.Enter += new System.EventHandler(this.txtCalculator_Enter);
			// 
			// btnDownArrow
			// 
			this.btnDownArrow.BackColor = System.Drawing.Color.WhiteSmoke;
			this.btnDownArrow.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnDownArrow.BackgroundImage")));
			this.btnDownArrow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
			this.btnDownArrow.Dock = System.Windows.Forms.DockStyle.Fill;
			this.btnDownArrow.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.btnDownArrow.Font = new System.Drawing.Font("Microsoft Sans Serif", 6.5F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.btnDownArrow.ForeColor = System.Drawing.Color.White;
			this.btnDownArrow.Location = new System.Drawing.Point(0, 0);
			this.btnDownArrow.Name = "btnDownArrow";
			this.btnDownArrow.Size = new System.Drawing.Size(30, 30);
			this.btnDownArrow.TabIndex = 1;
			this.btnDownArrow.UseVisualStyleBackColor = false;
			this.btnDownArrow.Click += new System.EventHandler(this.btnDownArrow_Click);
			// 
			// CalculatorBox
			// 
			this.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
			this.Controls.Add(this.btnDownArrow);
			this.Controls.Add(this.txtCalculator);
			this.Name = "CalculatorBox";
			this.Size = new System.Drawing.Size(30, 30);
			this.SizeChanged += new System.EventHandler(this.CalculatorBox_SizeChanged);
			this.ResumeLayout(false);
			this.PerformLayout();
		}

		#endregion

		private System.Windows.Forms.TextBox txtCalculator;
		private ComboButton btnDownArrow;
	}
}
