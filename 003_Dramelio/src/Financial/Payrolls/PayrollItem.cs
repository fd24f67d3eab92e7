/*
 * Stores one payroll addition or deduction rule: its type, a factor with a calculation type, and
 * an optional agency and employee. PayrollItem maps a PayrollItems row, reading columns by
 * position in Fill, and builds a readable Description that loads the agency on demand.
 * PayRollItems loads every item of one payroll and remembers that payroll's ID. On Save it stamps
 * that ID onto each item before saving it on the caller's connection.
 */
using System;
using System.Data;
using System.Linq;
using Dramelio.Data;
using Dramelio.Data.Tools;
using Dramelio.Inventory;
using System.ComponentModel;
using Dramelio.Data.Attributes;
using System.Xml.Serialization;
using Dramelio.Common;




namespace Dramelio.Financial.Payrolls
{
    [Serializable]
     [DBTable("PayrollItems", new string[] { "PayrollItemID" }, "PayrollItemID", "FillPricekey")]
    [XmlRoot("PayrollItems")]
    public class PayrollItem : TORVARABase 
    {
        private Agency _Agency;
        private int _PayrollItemID;
        private int _PayrollID;
        private PayrollItemType _ItemType;
        private int _EmployeeID;
        private int _AgencyID;
        private decimal _Factor;
        private Dramelio.Inventory.CalculationType _FactorType; 


        public PayrollItem()
        {
        }

        [Browsable(false)]
        [DBField("PayrollItemID", SqlDbType.Int, false, false)]
        public virtual int PayrollItemID
        {
            get
            {
                return _PayrollItemID;
            }
            set
            {
                _PayrollItemID = value;
            }
        }
        [DBField("PayrollID", SqlDbType.Int, false,false)]
        [Browsable(false)]
        public virtual int PayrollID
        {
            get
            {
                return _PayrollID;
            }
            set
            {
                _PayrollID = value;
            }
        }
        [DBField("ItemType", SqlDbType.Int, false, false)]
        public virtual PayrollItemType ItemType
        {
            get
            {
                return _ItemType;
            }
            set
            {
                _ItemType = value;
            }
        }

        [Browsable(false)]
        [DBField("EmployeeID", SqlDbType.Int, true, false)]
        public virtual int EmployeeID
        {
            get
            {
                return _EmployeeID;
            }
            set
            {
                _EmployeeID = value;
            }
        }
        
        [Browsable(false)]
        [DBField("AgencyID", SqlDbType.Int, true, false)]
        public virtual int AgencyID
        {
            get
            {
                return _AgencyID;
            }
            set
            {
                _AgencyID = value;
            }
        }
        [DBField("Factor", SqlDbType.Decimal, false, false)]
        public virtual decimal Factor
        {
            get
            {
                return _Factor;
            }
            set
            {
                _Factor = value;
            }
        }
        [DBField("FactorType", SqlDbType.Int, false, false)]
        public virtual Dramelio.Inventory.CalculationType FactorType
        {
            get
            {
                return _FactorType;
            }
            set
            {
                _FactorType = value;
            }
        }

        public virtual string Description
        {
            get
            {
                // Factor is always formatted as currency; a percentage type appends only "%", any
                // other type appends its name, and the agency name follows when AgencyID is
                // positive.
                string Desc = ItemType + " ";
                Desc += Factor.ToString("C");
                if (FactorType == CalculationType.Precentage)
                    Desc += "% ";
                else
                    Desc += " " + FactorType + " ";

                if (AgencyID > 0)
                {
                    Desc += " To " + Agency.AgencyName;
                }
                return Desc;       
            }
        }

        public virtual Agency Agency
        {
            get
            {
                // Loaded once from AgencyID; changing AgencyID afterwards keeps the old agency.
                if (_Agency == null)
                    _Agency = new Agency(AgencyID);
                return _Agency;
            }
            protected set { _Agency = value; }
        }

        protected internal virtual bool Load(int PayrollItemID)
        {
            using (IDataReader reader = DbTools.ExecuteReader("Select * from PayrollItems Where PayrollItemID=" + PayrollItemID, null, DataCon.ConnectionString))
            {
                // Every matching row goes through Fill, and the method returns true even when no
                // row is found, leaving the fields unchanged.
                while (reader.Read()) 
                { 
                    Fill(reader);
                } 
            }

            return true;
        }

        protected internal virtual bool Save()
        {
            return Save(null);
        }
        protected internal virtual bool Save(DataCon dcon)
        {
            // Success means the base Save returned exactly 1; any other result gives false.
            return 1 == base.Save(dcon);
        }

        

        
        public virtual void Fill(IDataReader reader)
        {
            // Columns are read by position 0 to 6, so the row's column order must match these
            // assignments.
            PayrollItemID = reader.GetInt32(0);
            PayrollID = reader.GetInt32(1);
            ItemType = (PayrollItemType)reader.GetInt32(2);
            // AgencyID and EmployeeID may be NULL; the property then keeps its previous value,
            // which is 0 on a new object.
            if (!reader.IsDBNull(3))
            { AgencyID = reader.GetInt32(3); }
            Factor = reader.GetDecimal(4);
            FactorType = (CalculationType)reader.GetInt32(5);
            if (!reader.IsDBNull(6))
            { EmployeeID = reader.GetInt32(6); }
            MarkClean();
        }
    }

    public class PayRollItems : GList<PayrollItem>
    {

        /// <summary>
        /// Set by Load; while it is 0, Save refuses to run.
        /// </summary>
        internal int ParentPayrollID = 0;


        /// <summary>
        /// Queries the database as soon as the list is constructed.
        /// </summary>
        public PayRollItems(int PayrollID)
        {
            Load(PayrollID);
        }

        public void Load(int PayrollID)
        {
            // Clearing first makes a reload replace the items instead of appending to them.
            Clear();
            using (IDataReader reader = DbTools.ExecuteReader("Select * from PayrollItems where Payrollid = " + PayrollID, null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    PayrollItem Item = new PayrollItem();
                    Item.Fill(reader);
                    Add(Item);
                }
            }

            ParentPayrollID = PayrollID;
        }

        public void Save(DataCon Dcon)
        {
            // Prevents items from being saved under payroll 0, e.g. after Load(0).
            if (ParentPayrollID == 0) throw new Exception(" Payroll ID is not Set to the pay roll Addittion / Deduction ");

            

            // Dcon is passed through unchanged; this method neither commits nor rolls back, which
            // leaves the transaction to the caller.
            foreach (PayrollItem Item in this)
            {
                Item.PayrollID = ParentPayrollID;
                Item.Save(Dcon);
            }
        }


       
    }
}
