/*
 * Line item with back and fore colour strings for display.
 */
using Dramelio.Interfaces;

namespace Dramelio.POS.Tables
{
    public interface IPosLineItem : Interfaces.ILineItem
    {      
        string BackColor { get; set; }
        string ForeColor { get; set; }
    }
}
