/*
 * Represents one warehouse row in the "Warehouses" table, with its columns mapped through DBField
 * attributes. The int constructor loads a record when given a positive ID and registers a
 * validation handler that fills in missing audit fields. Notes and Location are not stored in the
 * row; they live in an AddressBook that is created the first time it is needed. Save checks the
 * code, saves the row, then saves the AddressBook if one was created. Fill maps reader columns by
 * position.
 */
namespace Dramelio.Inventory
{
    using Dramelio.Common;
    using Dramelio.Companies;
    using Dramelio.Data;
    using Dramelio.Data.Attributes;
    using System;
    using System.ComponentModel;
    using System.Data;
    using System.Xml.Serialization;

    [Serializable, DBTable("Warehouses", new string[] { "WareHouseID" }, "WareHouseID", "FillPricekey"), XmlRoot("Warehouses")]
    public class Warehouse : CompanyBusinessObject, IWareHouse
    {
        // Stays null until Infos is read or set, so Save only writes the address book when it has
        // been used.
        private AddressBook _InfoItem;
        private int _wareHouseID;
        private string _name;
        private bool _defaultWareHouse;
        private string _code;
        private ObjectStatus _status;
        private DateTime _createDate;
        private int _createByID;

        public Warehouse() : this(0)
        {
        }

        public Warehouse(int warehouseID)
        {
            this.Name = "";
            base.MyType = CompanyObjectType.Warehouse;
            if (warehouseID > 0)
            {
                // Only a positive ID triggers a load. The parameterless constructor passes 0,
                // which gives a blank warehouse that has not been saved.
                this.Load(warehouseID);
            }
            base.ValidateObject += new ValidateEventHandler(this.Warehouse_ValidateObject);
        }

        private void Warehouse_ValidateObject()
        {
            // Sets each audit field only when it still holds its default, so a date or creator
            // loaded from the database is kept.
            if (this.CreateDate == DateTime.MinValue)
            {
                this.CreateDate = DateTime.Now;
            }
            if (this.CreateByID == 0)
            {
                this.CreateByID = Services.CurrentUser.ID;
            }
        }

        Dramelio.Common.AddressBook IWareHouse.Location
        {
            get
            {
                return this.Infos;
            }
        }

        [DefaultValue(null)]
        public virtual string Notes
        {
            get
            {
                return this.Infos.Notes;
            }
            set
            {
                this.Infos.Notes = value;
            }
        }

        public virtual AddressBook Infos
        {
            get
            {
                if (this._InfoItem == null)
                {
                    // Uses the WareHouseID at the moment of creation, which is 0 for a new
                    // warehouse. Save passes the current ID again when it writes the book.
                    this._InfoItem = new AddressBook(this.WareHouseID, ContactInfoType.WareHouse, AddressType.General, this.CurrentConnection);
                }
                return this._InfoItem;
            }
            protected set
            {
                this._InfoItem = value;
            }
        }

        [DefaultValue(null)]
        public virtual string Location
        {
            get
            {
                // Reads FullAddress, while the setter writes FullAddressOnly.
                return this.Infos.FullAddress;
            }
            set
            {
                this.Infos.FullAddressOnly = value;
            }
        }

        [DBField("CreateDate", SqlDbType.DateTime, false, false)]
        public virtual DateTime CreateDate
        {
            get
            {
                return this._createDate;
            }
            set
            {
                this._createDate = value;
            }
        }

        [DBField("CreateByID", SqlDbType.Int, false, false), Browsable(false)]
        public virtual int CreateByID
        {
            get
            {
                return this._createByID;
            }
            set
            {
                this._createByID = value;
            }
        }

        [DBField("WareHouseID", SqlDbType.Int, false, false)]
        public virtual int WareHouseID
        {
            get
            {
                return this._wareHouseID;
            }
            set
            {
                this._wareHouseID = value;
            }
        }

        [DBField("Name", SqlDbType.NVarChar, false, false)]
        public virtual string Name
        {
            get
            {
                return this._name;
            }
            set
            {
                this._name = value;
            }
        }

        [DBField("DefaultWareHouse", SqlDbType.Bit, false, false)]
        public virtual bool DefaultWareHouse
        {
            get
            {
                return this._defaultWareHouse;
            }
            set
            {
                this._defaultWareHouse = value;
            }
        }

        [DBField("Code", SqlDbType.NVarChar, false, false)]
        public virtual string Code
        {
            get
            {
                return this._code;
            }
            set
            {
                this._code = value;
            }
        }

        [DBField("Status", SqlDbType.Int, false, false)]
        public virtual ObjectStatus Status
        {
            get
            {
                return this._status;
            }
            set
            {
                this._status = value;
            }
        }

        public virtual bool Load(int WareHouseID)
        {
            // Builds a filter string, e.g. ID 5 gives "WareHouseID=5", and returns the base Load
            // result.
            return base.Load("WareHouseID=" + WareHouseID);
        }

        public virtual int Save()
        {
            // A null connection is passed on to both the base save and the address book save.
            return this.Save(null);
        }

        public virtual int Save(DataCon dcon)
        {
            // Throws before anything is written when Code is null or "".
            if ((this.Code == null) || string.IsNullOrEmpty(this.Code))
            {
                throw new Exception("Warehouse code cannot be empty");
            }
            // Saves the row first and ignores the base return value. The address book is then
            // saved under the WareHouseID held at that point, on the same connection.
            base.Save(dcon);
            if (this._InfoItem != null)
            {
                this._InfoItem.Save(this.WareHouseID, ContactInfoType.WareHouse, AddressType.General, dcon);
            }
            // Returns 1 whenever no exception was thrown.
            return 1;
        }

        protected internal virtual void Fill(IDataReader reader)
        {
            // Columns are read by position and must come in this order: 0 ID, 1 name, 2 status as
            // an int, 3 code, 4 default flag, 5 create date, 6 creator ID.
            this.WareHouseID = reader.GetInt32(0);
            this.Name = reader.GetString(1);
            this.Status = (ObjectStatus) reader.GetInt32(2);
            // A NULL code leaves the existing Code value unchanged.
            if (!reader.IsDBNull(3))
            {
                this.Code = reader.GetString(3);
            }
            this.DefaultWareHouse = reader.GetBoolean(4);
            this.CreateDate = reader.GetDateTime(5);
            this.CreateByID = reader.GetInt32(6);
            // Called only after every field is set, so the values just loaded count as the
            // object's saved state.
            base.MarkClean();
        }
    }
}
