using System;

namespace Dramelio.CreditCards
{
    /// <summary>
    /// One card-transaction line item, written out by ToString as delimited fields.
    /// </summary>
    public struct CCTxnItem
    {
        public string Delm;
        public string Description;
        public bool IsTaxable;
        public string LineItem;
        public decimal Price;
        public int Quantity;
        public string itemID;
        public string itemName;

        /// <summary>
        /// return the encoded ccITEM strucures
        /// </summary>
        public CCTxnItem(string LineItem, string ItemID, string Name, string Desc, int Qty, decimal Price)
        {
            this.LineItem = LineItem;
            this.itemID = ItemID;
            this.itemName = Name;
            this.Description = Desc;
            this.Quantity = Qty;
            this.Price = Price;
            this.IsTaxable = false;
            // Default field delimiter. The other constructor lets the caller choose it.
            Delm = "<|>";
        }

        /// <param name="LineItem">1 - 30 numeric</param>
        /// <param name="ItemID">1 - 31 numeric</param>
        /// <param name="Name">character(31) </param>
        /// <param name="Desc">character(31)</param>
        /// <param name="Qty">1 -127</param>
        /// <param name="Price">0.10 - 99999999.99</param>
        /// <param name="IsTaxable">N or Y</param>
        /// <param name="Delm">
        /// This Character that is is used to seporate feilds <br/>
        /// ^<br/>
        /// <.><br/>
        /// «<br/>
        /// <|><br/>
        ///x_line_item=1<|>golf balls<|>titelist velocity<|>12<|>8.95<|>Y<|>
        ///x_line_item=2<|>pony4<|>titelist velocity<|>12<|>8.95<|>N<|>
        /// </param>
        public CCTxnItem(string LineItem, string ItemID, string Name,
             string Desc, int Qty, decimal Price, bool IsTaxable, string Delm)
        {
            this.LineItem = LineItem;
            this.itemID = ItemID;
            this.itemName = Name;
            this.Description = Desc;
            this.Quantity = Qty;
            this.Price = Price;
            this.IsTaxable = IsTaxable;
            this.Delm = Delm;
        }

        public override string ToString()
        {
            string ccString = null;
            // Field order is line item, name, description, quantity, price, then a Y or N tax
            // flag. itemID is never written out. For example, with Delm "<|>" the result is
            // "x_line_item=1<|>balls<|>desc<|>12<|>8.95<|>N".
            ccString = "x_line_item=" + this.LineItem;
            ccString += this.Delm;
            ccString += this.itemName;
            ccString += this.Delm;
            ccString += this.Description;
            ccString += this.Delm;
            ccString += this.Quantity;
            ccString += this.Delm;
            // The decimal is formatted with the invariant culture, so the decimal separator is
            // always a period.
            ccString += this.Price.ToString(System.Globalization.CultureInfo.InvariantCulture);
            ccString += this.Delm;
            string itemText = ccString;
            string taxableFlag = (!this.IsTaxable ? "N" : "Y");

            ccString = itemText + System.Convert.ToString(taxableFlag);
            return ccString;
        }
    }
}
