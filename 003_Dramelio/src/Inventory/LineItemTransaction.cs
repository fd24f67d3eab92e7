/*
 * Maps one row of the LineItemTransactions table onto an object. The ID constructor, Load and
 * loadByBillItemID each run a SELECT and hand every row read to Fill. Fill copies the columns by
 * position into the properties and then marks the object clean through the base class. The DBTable
 * and DBField attributes give the base class the table, the key column and each column's SQL type
 * and nullability. Because Fill reads "Select *" by ordinal, positions 0 to 7 must follow the
 * table's column order.
 */
using System;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Dramelio.Data.Tools;

namespace Dramelio.Inventory
{
	[DBTable("LineItemTransactions", new string[] {"LineItemTransactionID"}, "LineItemTransactionID", "FillPricekey")]
	[XmlRoot("LineItemTransactions")] [Serializable]	public class LineItemTransaction :  TORVARABase
	{
			#region Fields
			private int _LineItemTransactionID;
			private int _WarehouseID;
			private int _ImportQty;
			private int _ExportQty;
			private int _BillItemID;
			private int _CaseItemID;
			private int _LineItemID;
			private int _UnitMeasureID;
			#endregion
						#region Constructors
					// Loads at construction time. If no row matches, the read loop never runs and
					// every field keeps its default of zero.
					public LineItemTransaction (int LineItemTxnID)
			{
				this.Load(LineItemTxnID);
			}
									public LineItemTransaction(){}
				
			#endregion
			#region Properties
						[DBField("LineItemTransactionID", SqlDbType.Int, false, false)]
			public int LineItemTransactionID 
			{
				get { return _LineItemTransactionID; }
				// The key is set only inside this class or a derived one, which here means Fill,
				// so callers cannot point a loaded object at another row.
				protected set { _LineItemTransactionID = value; }
			}
						
									[DBField("WarehouseID", SqlDbType.Int, false, false)]
			public virtual int WarehouseID 
			{
				get { return _WarehouseID; }
				set { _WarehouseID = value; }
			}
						
									[DBField("ImportQty", SqlDbType.Int, false, false)]
			public virtual int ImportQty 
			{
				get { return _ImportQty; }
				set { _ImportQty = value; }
			}
						
									[DBField("ExportQty", SqlDbType.Int, false, false)]
			public virtual int ExportQty 
			{
				get { return _ExportQty; }
				set { _ExportQty = value; }
			}
						
									// The true flag marks the column nullable. In memory it stays
									// an int, and a NULL leaves it at whatever value it already
									// held (zero on a fresh object).
									[DBField("BillItemID", SqlDbType.Int, true, false)]
			public virtual int BillItemID 
			{
				get { return _BillItemID; }
				set { _BillItemID = value; }
			}
						
									[DBField("CaseItemID", SqlDbType.Int, true, false)]
			public virtual int CaseItemID 
			{
				get { return _CaseItemID; }
				set { _CaseItemID = value; }
			}
						
									[DBField("LineItemID", SqlDbType.Int, false, false)]
			public virtual int LineItemID 
			{
				get { return _LineItemID; }
				set { _LineItemID = value; }
			}
						
									[DBField("UnitMeasureID", SqlDbType.Int, false, false)]
			public virtual int UnitMeasureID 
			{
				get { return _UnitMeasureID; }
				set { _UnitMeasureID = value; }
			}
						
			#endregion
			#region Methods
				
		public virtual bool Load(int LineItemTransactionID)
		{            
			using (IDataReader rdr = DbTools.ExecuteReader("Select * from LineItemTransactions where LineItemTransactionID =" + LineItemTransactionID, null, DataCon.ConnectionString))
            {
                // Each row read overwrites the same fields, so the object holds the last row
                // returned.
                while (rdr.Read())
                    Fill(rdr);
            }
            return true;
		}
			
				public void loadByBillItemID(int BillItemID)
		{
			
			
			// Several transactions can share one BillItemID. In that case the loop leaves the
			// object with the values of the last row the reader returns.
			using (IDataReader rdr = DbTools.ExecuteReader("Select * from LineItemTransactions where BillItemID ="+BillItemID , null,DataCon.ConnectionString))
            {
                while (rdr.Read())
                    Fill(rdr);
            }
			
			
		}
			
				public virtual void Fill(IDataReader dr)
		{
								LineItemTransactionID = dr.GetInt32(0);
									WarehouseID = dr.GetInt32(1);
									ImportQty = dr.GetInt32(2);
									ExportQty = dr.GetInt32(3);
									// Columns 4 and 5 may be NULL, and calling GetInt32 on a NULL
									// would throw, so both are skipped. Refilling an object with a
									// NULL there keeps the earlier value.
									if(!dr.IsDBNull(4))
						BillItemID = dr.GetInt32(4);
									if(!dr.IsDBNull(5))
						CaseItemID = dr.GetInt32(5);
									LineItemID = dr.GetInt32(6);
									UnitMeasureID = dr.GetInt32(7);
													// Runs only after every column is copied, so the
													// clean flag covers the whole loaded state.
													base.MarkClean();	
		}
		
		#endregion
	}
}
