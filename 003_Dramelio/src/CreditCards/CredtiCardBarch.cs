/*
 * Holds one card batch row from the CreditCardBatchs table, keyed by BarchID, in five fields
 * exposed as virtual properties tagged with column attributes. Load builds a Where clause for the
 * base loader, and both Save overloads go through the GaBase Save. The two Fill overloads copy
 * same-named columns from a reader or a DataRow into writable properties through TypeDescriptor.
 */
using System;
using System.Data;
using System.Xml.Serialization;
using Dramelio.Data;

using Dramelio.Data.Attributes;

namespace Dramelio.CreditCards
{
	/// <summary>
	/// 刷卡批次
	/// </summary>

	[XmlRoot("CreditCardBatchs")]
	[DBTable("CreditCardBatchs", new string[] {"BarchID"}, "BarchID", "FillPricekey")]
	[Serializable]
	public class CredtiCardBarch: TORVARABase
	{
		/// <summary>
		/// 构造函数
		/// </summary>
		public CredtiCardBarch()
		{
		}

		// Each setter below writes only when the new value differs, so assigning an equal value
		// changes nothing.
		private int _BarchID;
		private System.DateTime _StartDate;
		private System.DateTime _SettlementTime;
		private Decimal _Amount;
		private Decimal _TipsAmount;
		
		/// <summary>
		/// 刷卡批次ID
		/// </summary>
		[DBField("BarchID", SqlDbType.Int, false, false)]								
		public virtual int BarchID
		{
			get { return _BarchID; }
			set
			{
				if (value != _BarchID) 
					_BarchID = value;
			}
		}

		/// <summary>
		/// 批次开始时间
		/// </summary>
		[DBField("StartDate", SqlDbType.DateTime, false, false)]								
		public virtual System.DateTime StartDate
		{
			get { return _StartDate; }
			set
			{
				if (value != _StartDate) 
					_StartDate = value;
			}
		}

		/// <summary>
		/// 结算时间
		/// </summary>
		[DBField("SettlementTime", SqlDbType.DateTime, false, false)]								
		public virtual System.DateTime SettlementTime
		{
			get { return _SettlementTime; }
			set
			{
				if (value != _SettlementTime) 
					_SettlementTime = value;
			}
		}

		/// <summary>
		/// 支付金额
		/// </summary>
		[DBField("Amount", SqlDbType.Decimal, false, false)]								
		public virtual decimal Amount
		{
			get { return _Amount; }
			set
			{
				if (value != _Amount) 
					_Amount = value;
			}
		}

		/// <summary>
		/// 小费金额
		/// </summary>
		[DBField("TipsAmount", SqlDbType.Decimal, false, false)]								
		public virtual decimal TipsAmount
		{
			get { return _TipsAmount; }
			set
			{
				if (value != _TipsAmount) 
					_TipsAmount = value;
			}
		}


		

		/// <summary>
		/// 根据批次ID加载批次实例(已重载)
		/// </summary>
		/// <param name="CredtiCardBarchID">批次ID</param>
		public virtual bool Load(int CredtiCardBarchID)
		{
			// The ID is appended as text, so Load(42) passes " Where BarchID =42" to the base
			// loader.
			return base.Load(" Where BarchID =" + CredtiCardBarchID);
		}

		public virtual bool Save()
		{
			return Save(null);
		}

		public virtual bool Save(DataCon dcon)
		{
			// The cast selects the GaBase Save, and any result other than exactly 1 becomes false.
			return (((GaBase)this).Save(dcon) == 1);
		}

		public void Fill(System.Data.SqlClient.SqlDataReader dr)
		{
   
			// This collects the instance's properties, including inherited ones, so matching
			// inherited columns are filled as well.
			System.ComponentModel.PropertyDescriptorCollection propertys = System.ComponentModel.TypeDescriptor.GetProperties(this);
			for (int i = 0; i < propertys.Count; i++)
			{
				System.ComponentModel.PropertyDescriptor property = propertys[i];
				if (!property.IsReadOnly)
				{
					try
					{
						// DBNull values are skipped, and a missing column or a failed conversion
						// is caught below, leaving the property unchanged.
						if (!dr[property.Name].Equals(DBNull.Value))
						{
							// The conversion targets the current value's runtime type, so a double
							// column becomes a decimal for Amount.
							property.SetValue(this, Convert.ChangeType(dr[property.Name], property.GetValue(this).GetType()));
						}
					}
					catch (Exception)
					{
					}
				}
			}
		}

		public void Fill(System.Data.DataRow dr)
		{
      	
			System.ComponentModel.PropertyDescriptorCollection propertys = System.ComponentModel.TypeDescriptor.GetProperties(this);
			for (int i = 0; i < propertys.Count; i++)
			{
				System.ComponentModel.PropertyDescriptor property = propertys[i];
				if (!property.IsReadOnly)
				{
					try
					{
						// The rules match the reader overload, so only names present in the row's
						// table are copied.
						if (!dr[property.Name].Equals(DBNull.Value))
						{
							property.SetValue(this, Convert.ChangeType(dr[property.Name], property.GetValue(this).GetType()));
						}
					}
					catch (Exception)
					{
					}
				}
			}
		}

		public void Settle()
		{
		}
	}
}
