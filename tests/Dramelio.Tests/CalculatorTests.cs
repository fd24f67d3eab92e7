/*
 * A WinForms test that hosts a CalculatorBox on a shown form, opens its calculator pop-up, and
 * presses keypad buttons by their labels to check what is written back to the box.
 */
using System.Linq;
using System.Windows.Forms;
using Dramelio.Controls;
using Xunit;

namespace Dramelio.Tests
{
    public class CalculatorTests
    {
        [Fact]
        public void CalculatorBoxComputesAnExpression()
        {
            using (Form host = new Form())
            {
                CalculatorBox box = new CalculatorBox();
                host.Controls.Add(box);
                host.Show();
                box.Text = "12";
                // The drop-down button opens the pop-up on the number typed in the box.
                box.Controls.OfType<Button>().Single().PerformClick();
                frmCalculator pad = Application.OpenForms.OfType<frmCalculator>().Single();
                // Evaluated key by key: 12 + 3 gives 15, times 2 gives 30, not the 18 that
                // operator precedence would give.
                Press(pad, "+", "3", "*", "2", "=");
                Assert.Equal(30, box.Value);
                Press(pad, "/", "0", "=");
                Assert.Equal("Error", box.Text);
                pad.Close();
            }
        }

        /// <summary>
        /// Finds the pop-up's single TableLayoutPanel and clicks the button whose Text matches each
        /// key. Single throws if a label is missing or repeated.
        /// </summary>
        private static void Press(frmCalculator pad, params string[] keys)
        {
            Control pnl = pad.Controls.OfType<TableLayoutPanel>().Single();
            foreach (string key in keys)
                pnl.Controls.OfType<Button>().Single(b => b.Text == key).PerformClick();
        }
    }
}
