using System;
using System.Data;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Common.Scheduler;
using Dramelio.Data;
using Dramelio.Data.Attributes;

namespace Dramelio.Pricing
{
    /// <summary>
    /// The least (and most) a case on a table of one type pays under a price list, for the whole
    /// order or per guest (CalcType), while its Schedule is on (table PriceListMinCharges).
    /// </summary>
    [Serializable]
    [XmlRoot("PriceListMinCharges")]
    [DBTable("PriceListMinCharges", new string[] { "MinChargeID" }, "MinChargeID")]
    public class PriceListMinCharge : TORVARABase
    {
        private ObjectScedule _Scd;

        [DBField("MinChargeID", SqlDbType.Int, false)]
        public virtual int MinChargeID { get; set; }
        [DBField("PriceListID", SqlDbType.Int, false)]
        public virtual int PriceListID { get; set; }
        [DBField("TableType", SqlDbType.Int, false)]
        public virtual TableType TableType { get; set; }
        [DBField("CalcType", SqlDbType.Int, false)]
        public virtual MinumemChargeCalcType CalcType { get; set; }
        [DBField("MinCharge", SqlDbType.Decimal, false)]
        public virtual decimal MinCharge { get; set; }
        [DBField("MaxCharge", SqlDbType.Decimal, false)]
        public virtual decimal MaxCharge { get; set; }

        public virtual ObjectScedule Schedule
        {
            get
            {
                // Read on first use; a new min charge gets its ID on Save, which stamps it.
                if (_Scd == null)
                    _Scd = new ObjectScedule(MinChargeID, ScdObjectType.MinCharge, CurrentConnection);
                return _Scd;
            }
        }

        public virtual void Fill(IDataReader reader)
        {
            this.FillFields(reader);
            MarkClean();
        }

        public override int Save(DataCon dcn)
        {
            int ret = base.Save(dcn);
            if (_Scd != null)
            {
                _Scd.ObjectID = MinChargeID;
                _Scd.ObjectType = ScdObjectType.MinCharge;
                _Scd.Save(dcn);
            }
            return ret;
        }
    }
}
