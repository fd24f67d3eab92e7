using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace Dramelio.Controls
{
	/// <summary>
	/// CalculatorBox's pop-up: a key pad under a result label. Digits, the decimal separator and
	/// Backspace go back to the box as NumberKeyPressed, and the box then sets Value; the
	/// operators and "=" work on Value and report each result through ValueChanged.
	/// </summary>
	public class frmCalculator : Form, IMessageFilter
	{
		public delegate void ValueChangedEvent(object sender, double value);
		public delegate void ErrorEvent(object sender, string Message);

		public event ValueChangedEvent ValueChanged = null;
		public event KeyPressEventHandler NumberKeyPressed = null;
		public event ErrorEvent ErrorOccured = null;

		// In design mode the pop-up stays open on a tap outside it.
		internal bool _isDesignMode;
		public int myWidth;
		public int myHeight;
		public Label lblResult;

		private double _value;
		private double _operand;
		private string _operator = "";
		private bool _newNumber;
		private Color _functionColor = Color.DarkGray;
		private Color _functionForeColor = Color.Black;
		private Color _resetColor = Color.LightSteelBlue;
		private Color _resetForeColor;
		private TableLayoutPanel pnlKeys;
		private Button btnReset;
		private List<Button> functionKeys = new List<Button>();

		public frmCalculator()
		{
			InitializeComponent();
		}

		private void InitializeComponent()
		{
			this.lblResult = new Label();
			this.pnlKeys = new TableLayoutPanel();
			this.SuspendLayout();
			this.lblResult.Dock = DockStyle.Top;
			this.lblResult.Height = 40;
			this.lblResult.TextAlign = ContentAlignment.MiddleRight;
			this.lblResult.Text = "0";
			this.pnlKeys.Dock = DockStyle.Fill;
			this.pnlKeys.ColumnCount = 4;
			this.pnlKeys.RowCount = 5;
			for (int i = 0; i < 4; i++)
				this.pnlKeys.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 25F));
			for (int i = 0; i < 5; i++)
				this.pnlKeys.RowStyles.Add(new RowStyle(SizeType.Percent, 20F));
			this.btnReset = AddKey("C", 0, 0, false);
			AddKey("←", 1, 0, true);
			AddKey("/", 2, 0, true);
			AddKey("*", 3, 0, true);
			AddKey("-", 3, 1, true);
			AddKey("+", 3, 2, true);
			this.pnlKeys.SetRowSpan(AddKey("=", 3, 3, true), 2);
			for (int i = 1; i <= 9; i++)
				AddKey(i.ToString(), (i - 1) % 3, 3 - (i - 1) / 3, false);
			this.pnlKeys.SetColumnSpan(AddKey("0", 0, 4, false), 2);
			AddKey(CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, 2, 4, false);
			this.Controls.Add(this.pnlKeys);
			this.Controls.Add(this.lblResult);
			this.FormBorderStyle = FormBorderStyle.None;
			this.StartPosition = FormStartPosition.Manual;
			this.ShowInTaskbar = false;
			this.TopMost = true;
			this.KeyPreview = true;
			this.Name = "frmCalculator";
			this.ResumeLayout(false);
			FunctionColor = _functionColor;
			FunctionForeColor = _functionForeColor;
			ResetColor = _resetColor;
		}

		private Button AddKey(string text, int column, int row, bool function)
		{
			Button btn = new KeyButton();
			btn.Text = text;
			btn.Dock = DockStyle.Fill;
			btn.Margin = new Padding(1);
			btn.FlatStyle = FlatStyle.Flat;
			btn.TabStop = false;
			btn.Click += new EventHandler(key_Click);
			this.pnlKeys.Controls.Add(btn, column, row);
			if (function)
				functionKeys.Add(btn);
			return btn;
		}

		/// <summary>
		/// A tapped key takes no focus, which stays with the box (or pad) the pop-up was opened from.
		/// </summary>
		private class KeyButton : Button
		{
			protected override void WndProc(ref Message m)
			{
				// WM_LBUTTONDOWN
				SetStyle(ControlStyles.Selectable, m.Msg != 0x201);
				base.WndProc(ref m);
				SetStyle(ControlStyles.Selectable, true);
			}
		}

		public double Value
		{
			get { return _value; }
			set
			{
				_value = value;
				lblResult.Text = value.ToString();
			}
		}

		public Color FunctionColor
		{
			get { return _functionColor; }
			set
			{
				_functionColor = value;
				foreach (Button btn in functionKeys)
					btn.BackColor = value;
			}
		}

		public Color FunctionForeColor
		{
			get { return _functionForeColor; }
			set
			{
				_functionForeColor = value;
				foreach (Button btn in functionKeys)
					btn.ForeColor = value;
			}
		}

		public Color ResetColor
		{
			get { return _resetColor; }
			set { _resetColor = value; btnReset.BackColor = value; }
		}

		public Color ResetForeColor
		{
			get { return _resetForeColor; }
			set { _resetForeColor = value; btnReset.ForeColor = value; }
		}

		/// <summary>
		/// Shows the pop-up with an operator already pressed on the current Value.
		/// </summary>
		public void Show(string Operator)
		{
			Show();
			ProcessKey(Operator[0]);
		}

		protected override CreateParams CreateParams
		{
			get
			{
				CreateParams cp = base.CreateParams;
				// WS_POPUP: as a menu does, the pop-up takes no focus from the window below, which
				// under Mono a modal window (the admin center) takes back and comes up over it.
				cp.Style |= unchecked((int)0x80000000);
				return cp;
			}
		}

		protected override void OnLoad(EventArgs e)
		{
			base.OnLoad(e);
			if (myWidth > 0 && myHeight > 0)
				Size = new Size(myWidth, myHeight);
		}

		protected override void OnVisibleChanged(EventArgs e)
		{
			base.OnVisibleChanged(e);
			Application.RemoveMessageFilter(this);
			// Each opening starts without a pending operator, continuing the number shown.
			if (Visible)
			{
				// Under Mono a modal window shown since the last opening (the admin center again)
				// disabled this hidden pop-up too; Windows disables only visible windows.
				Enabled = true;
				_operator = "";
				_newNumber = false;
				Application.AddMessageFilter(this);
			}
		}

		/// <summary>
		/// The pop-up closes on a tap outside it: it does not hold the focus, which the window below
		/// (a log-in pad, a settings grid) takes back while the keys are tapped.
		/// </summary>
		public bool PreFilterMessage(ref Message m)
		{
			// WM_LBUTTONDOWN
			if (m.Msg == 0x201 && !_isDesignMode && !Bounds.Contains(MousePosition))
				Hide();
			return false;
		}

		protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
		{
			if (keyData == Keys.Enter)
			{
				ProcessKey('=');
				return true;
			}
			if (keyData == Keys.Escape)
			{
				Hide();
				return true;
			}
			return base.ProcessCmdKey(ref msg, keyData);
		}

		protected override void OnKeyPress(KeyPressEventArgs e)
		{
			base.OnKeyPress(e);
			ProcessKey(e.KeyChar);
			e.Handled = true;
		}

		private void key_Click(object sender, EventArgs e)
		{
			string key = ((Button)sender).Text;
			ProcessKey(key == "←" ? '\b' : key[0]);
		}

		private void ProcessKey(char key)
		{
			string separator = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator;
			if (char.IsDigit(key) || key == '\b' || separator.IndexOf(key) == 0)
			{
				// The first key after an operator or a result starts a new number from 0.
				if (_newNumber)
				{
					_newNumber = false;
					if (key != '\b')
						SetResult(0);
				}
				if (NumberKeyPressed != null)
					NumberKeyPressed(this, new KeyPressEventArgs(key));
				return;
			}
			switch (key)
			{
				case '+':
				case '-':
				case '*':
				case '/':
					// A chain such as 2 + 3 * shows 5 before the new operator waits.
					if (_operator != "" && !_newNumber && !Calculate())
						return;
					_operand = _value;
					_operator = key.ToString();
					_newNumber = true;
					break;
				case '=':
					if (_operator != "" && Calculate())
						_operator = "";
					break;
				case 'c':
				case 'C':
					_operand = 0;
					_operator = "";
					_newNumber = false;
					SetResult(0);
					break;
			}
		}

		/// <summary>
		/// Applies the pending operator to the left operand and Value; a division by zero raises
		/// ErrorOccured and clears the calculation.
		/// </summary>
		private bool Calculate()
		{
			double result;
			switch (_operator)
			{
				case "+": result = _operand + _value; break;
				case "-": result = _operand - _value; break;
				case "*": result = _operand * _value; break;
				default:
					if (_value == 0)
					{
						_operator = "";
						_newNumber = true;
						_value = 0;
						lblResult.Text = "Error";
						if (ErrorOccured != null)
							ErrorOccured(this, "Error");
						return false;
					}
					result = _operand / _value;
					break;
			}
			SetResult(result);
			_newNumber = true;
			return true;
		}

		private void SetResult(double value)
		{
			Value = value;
			if (ValueChanged != null)
				ValueChanged(this, value);
		}
	}
}
