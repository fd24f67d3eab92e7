using System.ComponentModel;
using System.Windows.Forms;
using System.Timers;
using System.Media;
using System.Drawing.Design;
using System.Windows.Forms.Design;

namespace AnalogClock
{
    internal class AnalogClock
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        public AnalogClock()
        {
        }
    }
}
