/*
 * Combines a text box and a drop-down arrow button into a numeric entry control that opens a
 * reusable pop-up calculator form next to itself. Keys typed in the text box are filtered so that
 * the text keeps parsing as a double, and typing an operator opens the pop-up with that operator.
 * The pop-up's value, digit-key and error events come back here to rewrite the text box and to
 * raise this control's own ValueChanged and ErrorOccured. Before each show, SetAutoLocation copies
 * size and colour settings onto the form and places it inside the screen's working area.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace Dramelio.Controls
{
	public partial class CalculatorBox : UserControl
	{
		#region variables et declarations

		/// <summary>
		/// Raised from text changes and from pop-up value changes; the argument is always Value,
		/// parsed again from the text.
		/// </summary>
		public event ValueChangedEvent ValueChanged = null;
		/// <summary>
		/// Raised after the pop-up reports an error, once the message has replaced the text.
		/// </summary>
		public event ErrorEvent ErrorOccured = null;

		private int _preferedHeight = 136;
		/// <summary>
		/// -1 means unset: the first read of PreferedWidth adopts the control's width at that
		/// moment and keeps it.
		/// </summary>
		private int _preferedWidth = -1;
		private Color _backColor;
		private Color _foreColor;
		private bool _ShowOnClick = true;
		private Color _functionColor = Color.DarkGray;
		private Color _FunctionForeColor = Color.Black;
		private Color _ResetColor = Color.LightSteelBlue;
		private Color _ResetForeColor;

		/// <summary>
		/// One pop-up, created in the constructor and reused for every show; its events are wired
		/// to the handlers below.
		/// </summary>
		frmCalculator calculatorForm;

		public delegate void ValueChangedEvent(object sender, double value);
		public delegate void ErrorEvent(object sender, string Message);

		#endregion variables

		#region Methodes pour la position de la fenetre

		/// <summary>
		/// Gives this control's rectangle in screen coordinates, which is what the pop-up's
		/// Location needs.
		/// </summary>
		[DllImport("user32.dll")]
		public static extern int GetWindowRect(IntPtr hWnd, out Rect lpRect);

		[DllImport("User32.dll")]
		public static extern int GetClientRect(IntPtr hWnd, out Rect lpRect);

		#endregion Methodes pour la position de la fenetre

		#region proprietes et constructeur

		public CalculatorBox()
		{
			InitializeComponent();
			calculatorForm = new frmCalculator();
			calculatorForm.ValueChanged += new frmCalculator.ValueChangedEvent(calculatorForm_ValueChanged);
			calculatorForm.NumberKeyPressed += new KeyPressEventHandler(calculatorForm_NumberKeyPressed);
			calculatorForm.ErrorOccured += new frmCalculator.ErrorEvent(calculatorForm_ErrorOccured);
			txtCalculator.SelectionStart = 1;
		}

		/// <summary>
		/// Keeps its own copy and colours only the text box; base.BackColor is not set.
		/// </summary>
		public override Color BackColor
		{
			get
			{
				return _backColor;
			}
			set
			{
				_backColor = value;
				txtCalculator.BackColor = value;
			}
		}

		public Font ResultFont
		{
			get
			{
				return txtCalculator.Font;
			}
			set
			{
				txtCalculator.Font = value;
			}
		}

		public override Color ForeColor
		{
			get
			{
				return _foreColor;
			}
			set
			{
				_foreColor = value;
				txtCalculator.ForeColor = value;
			}
		}

		/// <summary>
		/// Setting this also drops the text box border; SetAutoLocation copies it to the pop-up's
		/// background and result label.
		/// </summary>
		public Color ResultBackColor
		{
			get
			{
				return txtCalculator.BackColor;
			}
			set
			{
				txtCalculator.BackColor = value;
				BackColor = value;
				txtCalculator.BorderStyle = BorderStyle.None;
			}
		}

		public Color ResultForeColor
		{
			get
			{
				return txtCalculator.ForeColor;
			}
			set
			{
				txtCalculator.ForeColor = value;
			}
		}

		public Color ResetForeColor
		{
			get { return _ResetForeColor; }
			set { _ResetForeColor = value; }
		}
		#endregion proprietes

		#region methodes pour le layout

		/// <summary>
		/// The arrow takes a third of the width, capped at 62 by MaximumSize (height 0 means no
		/// height limit): 120 px wide gives 40, 300 px gives 62.
		/// </summary>
		private void CalculatorBox_SizeChanged(object sender, EventArgs e)
		{
			btnDownArrow.MaximumSize = new Size(62, 0);
			// The arrow sits at the right, so the box beside it shows the value.
			btnDownArrow.Dock = DockStyle.Right;
			btnDownArrow.Width = this.Width / 3;
		}

		#endregion methodes pour le layout

		#region Evenements du controle

		private void btnDownArrow_Click(object sender, EventArgs e)
		{
			ShowCalculator();
		}

		/// <summary>
		/// Syncs the pop-up with the current text, falling back to 0 when it does not parse, then
		/// hands it the typed operator.
		/// </summary>
		void ShowCalculator(string Operator)
		{
			if (IsValidDouble(txtCalculator.Text))
			{
				Value = Double.Parse(txtCalculator.Text);
			}
			else
			{
				txtCalculator.Text = "0";
				Value = 0;
			}

			SetAutoLocation();
			calculatorForm.Show(Operator);
		}

		void ShowCalculator()
		{
			if (IsValidDouble(txtCalculator.Text))
			{
				Value = Double.Parse(txtCalculator.Text);
			}
			else
			{
				txtCalculator.Text = "0";
				Value = 0;
			}

			SetAutoLocation();
			calculatorForm._isDesignMode = false;
			calculatorForm.Show();
		}

		void ShowCalculatorDesignMode()
		{
			if (IsValidDouble(txtCalculator.Text))
			{
				Value = Double.Parse(txtCalculator.Text);
			}
			else
			{
				txtCalculator.Text = "0";
				Value = 0;
			}

			SetAutoLocation();
			calculatorForm._isDesignMode = true;
			calculatorForm.Show();
		}

		public int PreferedHeight
		{
			get
			{
				return _preferedHeight;
			}
			set
			{
				_preferedHeight = value;
			}
		}

		public int PreferedWidth
		{
			get
			{
				if (_preferedWidth == -1)
					_preferedWidth = this.Width;
				return _preferedWidth;
			}
			set
			{
				_preferedWidth = value;
			}
		}

		/// <summary>
		/// Example: control at screen (500,200), 100x30, pop-up 250x136. p starts at (500,230);
		/// 500+100-250=350 is not negative, so X=350 and the right edges line up. With a
		/// working-area bottom of 300, 230+136 overflows, so Y=200-136=64, above the control.
		/// </summary>
		private void SetAutoLocation()
		{
			calculatorForm.myWidth = PreferedWidth;
			calculatorForm.myHeight = PreferedHeight;
			calculatorForm.Height = PreferedHeight ;
			calculatorForm.Width = PreferedWidth;
			calculatorForm.FunctionForeColor = FunctionForeColor;
			calculatorForm.FunctionColor = FunctionColor;
			calculatorForm.ResetColor = ResetColor;
			calculatorForm.ResetForeColor = ResetForeColor;
			calculatorForm.lblResult.ForeColor = ResultForeColor;
			calculatorForm.BackColor = ResultBackColor;
			calculatorForm.lblResult.BackColor = ResultBackColor;
			if (calculatorForm.Font != this.Font)
				calculatorForm.Font = this.Font;
			Rect rec;
			GetWindowRect(this.Handle, out rec);

			Point p = new Point(rec.left, rec.top + this.Height);

			// Right-aligns the pop-up with the control; if that would start left of the screen, it
			// is pinned to 0.
			if ((rec.left + this.Width - calculatorForm.Width) < 0)
			{
				p.X = 0;
			}
			else
			{
				p.X = rec.left - calculatorForm.Width + this.Width;
			}

			// Keeps the right edge inside the working area.
			if (p.X + calculatorForm.Width > SystemInformation.WorkingArea.Right)
			{
				p.X = SystemInformation.WorkingArea.Right - calculatorForm.Width;
			}
			else if (p.X < 0)
				p.X = 0;

			// Not enough room below, so the pop-up opens above the control instead.
			if (p.Y + calculatorForm.Height > SystemInformation.WorkingArea.Bottom)
			{
				p.Y = rec.top - calculatorForm.Height;
			}

			if (p.Y < 0)
			{
				p.Y = 0;
			}

			if (p.X < 0)
			{
				p.X = 0;
			}
			calculatorForm.Location = p;
			// The pop-up belongs to the window this box is on, so it shows above that window.
			calculatorForm.Owner = this.TopLevelControl as Form;
		}

		/// <summary>
		/// Builds the text the key would produce, replacing any selection at the caret, and blocks
		/// the key when that text would not parse.
		/// </summary>
		private void txtCalculator_KeyPress(object sender, KeyPressEventArgs e)
		{
			TextBox txt = (TextBox)sender;

			if (e.KeyChar == (char)(Keys.Back))
			{
			}
			else
			{
				// An error message shown by the pop-up is cleared to "0" by the next key.
				if (txt.Text == "Error")
				{
					txt.Text = "0";
					e.Handled = true;
					txt.SelectionStart = 1;
				}
				// A lone "0" is replaced by the first non-zero digit rather than getting a digit
				// appended.
				if (txt.Text == "0")
				{
					string nonZeroDigits = "123456789";
					if (nonZeroDigits.IndexOf(e.KeyChar.ToString()) >= 0)
					{
						txt.Text = e.KeyChar.ToString();
						e.Handled = true;
						txt.SelectionStart = 1;
					}
				}
				string newText = txt.Text;
				if (txt.SelectionLength > 0)
				{
					newText = txt.Text.Remove(txt.SelectionStart, txt.SelectionLength);
				}

				newText = newText.Insert(txt.SelectionStart, e.KeyChar.ToString());
				// A lone minus is checked as "-0" so that a sign can start a number.
				if (newText == "-")
					newText = "-0";
				// A lone decimal separator becomes "0" plus separator, with the caret after it.
				if (newText == System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
				{
					newText = "0" + System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator;
					txt.Text = newText;
					e.Handled = true;
					txt.SelectionStart = 2;
				}
				if (!IsValidDouble(newText))
				{
					e.Handled = true;
				}

				// Operators open the pop-up, except a minus that makes "-0": typing '-' before a
				// lone 0 stays a sign, after it gives "0-", which is blocked and opens the pop-up
				// with '-'.
				if (newText != "-0")
				{
					switch (e.KeyChar)
					{
						case '+':
						case '-':
						case '*':
						case '/':
							ShowCalculator(e.KeyChar.ToString());
							break;
					}
				}
			}
		}

		/// <summary>
		/// Parses with the current culture; any exception, including one for null or empty text,
		/// yields false.
		/// </summary>
		public static bool IsValidDouble(string str)
		{
			try
			{
				Double.Parse(str);
				return true;
			}
			catch
			{
				return false;
			}
		}

		private void txtCalculator_TextChanged(object sender, EventArgs e)
		{
			TextBox txt = (TextBox)sender;
			string s = txt.Text;
			// The exact text "Error" is kept so that the message stays visible.
			if (s == "Error")
			{
			}
			else
			{
				if (s == "-")
					s = "-0";
				if (!IsValidDouble(s))
				{
					// Unparseable text resets to "0" with the zero selected, so the next key
					// replaces it.
					txt.Text = "0";
					txt.SelectionStart = 0;
					txt.SelectionLength = 1;
				}
				OnValueChanged(this, Value);
			}
		}

		public virtual void OnValueChanged(object sender, double value)
		{
			if (ValueChanged != null)
			{
				ValueChanged(this, Value);
			}
		}

		/// <summary>
		/// Reads the text box, giving 0 when the text does not parse; the setter writes only to the
		/// pop-up.
		/// </summary>
		public double Value
		{
			get
			{
				Double result;
				if (IsValidDouble(txtCalculator.Text))
				{
					result = Double.Parse(txtCalculator.Text);
				}
				else
				{
					result = 0;
				}
				return result;
			}
			set
			{
				calculatorForm.Value = value;
			}
		}

		#region events frmCalculator

		private void calculatorForm_ValueChanged(object sender, double value)
		{
			// Comparing the formatted text skips a rewrite and a second event when nothing
			// changed; the caret moves to the end so typing continues after the value.
			if (txtCalculator.Text != value.ToString())
			{
				txtCalculator.Text = value.ToString();
				txtCalculator.SelectionLength = 0;
				txtCalculator.SelectionStart = txtCalculator.Text.Length;
				if (ValueChanged != null)
					ValueChanged(this, Value);
			}
		}

		/// <summary>
		/// Mirrors pop-up digit keys into the text box: a second decimal separator is ignored, a
		/// lone "0" is replaced except by the separator, backspace drops the last character and
		/// anything else is appended. The result is pushed back to the pop-up, or both reset to 0.
		/// </summary>
		private void calculatorForm_NumberKeyPressed(object sender, KeyPressEventArgs e)
		{
			if (e.KeyChar == Convert.ToChar(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) && txtCalculator.Text.IndexOf(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) >= 0)
			{
			}
			else
			{
				if (txtCalculator.Text == "0" && e.KeyChar != Convert.ToChar(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator))
					txtCalculator.Text = e.KeyChar.ToString();
				else if(e.KeyChar == (char)(Keys.Back))
                    txtCalculator.Text=txtCalculator.Text.Substring(0,txtCalculator.Text.Length-1);
				else
					txtCalculator.Text = txtCalculator.Text + e.KeyChar.ToString();
				if (IsValidDouble(txtCalculator.Text))
				{
					Value = Double.Parse(txtCalculator.Text);
				}
				else
				{
					txtCalculator.Text = "0";
					Value = 0;
				}
			}
		}

		private void calculatorForm_ErrorOccured(object sender, string Message)
		{
			// The message replaces the text; KeyPress and TextChanged treat the exact text "Error"
			// specially.
			txtCalculator.Text = Message;
			if (ErrorOccured != null)
				ErrorOccured(this, Message);
		}

		#endregion events frmCalculator

		#region events txtCalculator

		/// <summary>
		/// The control's Text is the text box's text.
		/// </summary>
		public override string Text
		{
			get
			{
				return txtCalculator.Text;
			}
			set
			{
				txtCalculator.Text = value;
			}
		}

		public Color FunctionColor
		{
			get
			{
				return _functionColor;
			}
			set
			{
				_functionColor = value;
			}
		}

		public Color FunctionForeColor
		{
			get
			{
				return _FunctionForeColor;
			}
			set
			{
				_FunctionForeColor = value;
			}
		}

		public Color ResetColor
		{
			get
			{
				return _ResetColor;
			}
			set
			{
				_ResetColor = value;
			}
		}

		public bool ShowOnClick
		{
			get
			{
				return _ShowOnClick;
			}
			set
			{
				_ShowOnClick = value;
			}
		}

		private void txtCalculator_Click(object sender, EventArgs e)
		{
			// Goes through the arrow's click handler, so it opens the same way as the button.
			if (ShowOnClick)
                btnDownArrow.PerformClick();
		}

		#endregion events txtCalculator

		#endregion Evenements
		private void txtCalculator_Enter(object sender, EventArgs e)
		{
			// Typing starts in a regular font; the designer sets italic with "Calc." as the
			// starting text.
			txtCalculator.Font = new Font(txtCalculator.Font, FontStyle.Regular);
		}

		private void txtCalculator_Leave(object sender, EventArgs e)
		{

		}

	}
}
