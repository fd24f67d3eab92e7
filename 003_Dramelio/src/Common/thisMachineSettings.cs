/*
 * Keeps per-machine point-of-sale settings. Warehouse, drawer, safe and card-machine account IDs,
 * the receipt station ID, a computer code and two home colors are stored as strings through the
 * Visual Basic GetSetting and SaveSetting calls under one application and section. The default and
 * delivery price list IDs are looked up in the database and kept only in memory. Most getters
 * re-read the stored setting on every call, so the static fields mostly mirror the last read. The
 * static constructor runs on first use, clears stored IDs whose names no longer resolve, and hooks
 * the cache reset event.
 */
using System;
using System.Text;
using System.Data;
using Dramelio.Common.Caching;
using System.Drawing;
using Dramelio.Data;
using Dramelio.Catalog;
using Dramelio.Pricing;
using System.Linq;
using Microsoft.VisualBasic;
namespace Dramelio.Common
{
    public class thisMachineSettings
    {
        #region Fields
        /// <summary>
        /// Every GetSetting and SaveSetting call uses these two names; changing either makes
        /// settings already stored on a machine unreachable.
        /// </summary>
        private const string AppName = "welteVelPos";
        private const string SecName = "General";
        private static int _DrawerAccountID = -1;
        private static int _SaveAccountID = -1;
        private static int _WareHouseID = -1;
        private static int _CCMachineAccountID = -1;
        private static string _CCMachineAccountName;
        /// <summary>
        /// Caches the Station built from RecieptStationID. It is cleared when that ID changes or
        /// when the stations cache is reset.
        /// </summary>
        private static Station _recieptStation = null;
        private static Exception notSetException = new Exception("The Settings for this machine is not set ");
        private static int _RecieptStationID = -1;
        private static string _ComputerCode;
        /// <summary>
        /// -1 means not yet looked up; the price list getters query the database only while the
        /// value is -1.
        /// </summary>
        private static int _DeliveryPriceList = -1;
        private static int _DefaulPriceList = -1;
        private static int _HomeStartColor;
        private static int _HomeEndColorColor;
        #endregion

        #region Constructors
        /// <summary>
        /// Runs only when a connection string is set. Each name getter queries by the stored ID and
        /// returns empty when no row matches, and the stored ID is then reset to -1, so a setting
        /// that points at a missing row is dropped.
        /// </summary>
        static thisMachineSettings()
        {
            if (!string.IsNullOrEmpty(Common.Services.ConnectionString))
            {
                if (string.IsNullOrEmpty(thisMachineSettings.WarehouseName))
                    thisMachineSettings.WareHouseID = -1;

                if (string.IsNullOrEmpty(thisMachineSettings.DrawerAccountName))
                    thisMachineSettings.DrawerAccountID = -1;

                if (string.IsNullOrEmpty(thisMachineSettings.SafeBoxAccountName))
                    thisMachineSettings.SafeAccountID = -1;

                if (string.IsNullOrEmpty(thisMachineSettings.CCMachineAccountName))
                    thisMachineSettings.CCMachineAccountID = -1;
                // A Stations cache reset then rebuilds the receipt station through ResetCache. The
                // handler is attached only if a connection string existed at first use.
                CacheStorage.CacheItemReset += new CacheStorage.CacheItemResetEventHandler(ResetCache);
            }
        }
        #endregion

        #region Public Properties
        public static Int32 HomeStartColor
        {
            get
            {
                string ItemName = "HomeStartColor";
                // The default is the ARGB integer of the color (4, 19, 47), stored as text and
                // converted back; a value saved earlier takes its place.
                _HomeStartColor = AConv.ToInt(GetRegSet(ItemName,Color.FromArgb(4, 19, 47).ToArgb() ));
                return _HomeStartColor;
            }
            set
            {
                _HomeStartColor = value;
                SaveRegSet("HomeStartColor",value);
            }
        }
            public static Int32 HomeEndColorColor
        {
            get
            {
                string ItemName = "HomeEndColorColor";
                // Uses the same default color as HomeStartColor.
                _HomeEndColorColor = AConv.ToInt(GetRegSet(ItemName, Color.FromArgb(4, 19, 47).ToArgb()));
                return _HomeEndColorColor;
            }
            set
            {
                _HomeEndColorColor = value;
                SaveRegSet("HomeEndColorColor", value);
            }
        }
        public static int DefaultPriceListID
        {
            get
            {
             
                // After the first successful lookup the ID is cached. If no default price list
                // exists the field stays -1, and every read queries again.
                if (_DefaulPriceList == -1)
                {
                    var priceListType = new[] { PriceListAssignType.DefaultPriceList };
                    PriceListCollection lists = PriceListCollection.GetPriceListByType( priceListType);
                    if (lists.Count > 0)
                        _DefaulPriceList = lists[0].PriceListID;                                                     
                }
                return _DefaulPriceList;
            }
            set
            {
                // The value is loaded as a price list, and an ID of 0 after loading counts as not
                // found. A list named Default is then created only when no default-type list
                // exists; if one does, the cached ID is left as it was.
                var list = new PriceList(value, true);
                if (list.PriceListID == 0)
                {
                    var priceListType = new[] { PriceListAssignType.DefaultPriceList };
                    
                    PriceListCollection lists = PriceListCollection.GetPriceListByType(priceListType);
                    if (lists.Count == 0)
                    {
                        var newlist = new PriceList();
                        newlist.AssignedTo = PriceListAssignType.DefaultPriceList;
                        newlist.Name = "Default";
                        newlist.Save();
                        _DefaulPriceList = newlist.PriceListID;
                    }
                }
                else
                    _DefaulPriceList = list.PriceListID;
            }
        }

        public static int DeliveryPriceListID
        {
            get{
                // Same lazy lookup as DefaultPriceListID, for lists assigned to Delivery.
                if (_DeliveryPriceList == -1)
                {
                    var priceListType = new[] { PriceListAssignType.Delivery };
                    PriceListCollection lists = PriceListCollection.GetPriceListByType(priceListType);
                    if (lists.Count > 0)
                        _DeliveryPriceList = lists[0].PriceListID;
                }
                return _DeliveryPriceList;
            }
            set {
                var list = new PriceList(value, true);
                // When the given ID does not load and a delivery list already exists, the first
                // such list's ID is cached. The default setter does not do this.
                if (list.PriceListID == 0)
                {
                    var priceListType = new[] { PriceListAssignType.Delivery };
                    PriceListCollection lists = PriceListCollection.GetPriceListByType(priceListType);
                    if (lists.Count == 0)
                    {
                        var newlist = new PriceList();
                        newlist.AssignedTo = PriceListAssignType.Delivery;
                        newlist.Name = "Delivery";
                        newlist.Save();
                        _DeliveryPriceList = newlist.PriceListID;
                    }
                    else
                    {
                        _DeliveryPriceList = lists[0].PriceListID;
                    }
                }
                else
                    _DeliveryPriceList = list.PriceListID;
            }
        }

        public static string WarehouseName
        {
            get
            {
                IDataReader reader;
                // Reading WareHouseID here may itself pick and store the first active warehouse
                // when no ID is stored. Only the first row's name is returned.
                if (WareHouseID > 0)
                {
                    reader = Dramelio.Data.Tools.DbTools.ExecuteReader("Select  Name from warehouses where warehouseid = " + WareHouseID, null, DataCon.ConnectionString);
                    try
                    {
                        while (reader.Read())
                            return reader.GetString(0);
                    }
                    finally
                    {
                        if (reader != null)
                            reader.Dispose();
                    }
                }

                // Reached when the ID is not positive or no row matched. Storing -1 makes the next
                // WareHouseID read fall back to the first active warehouse again.
                WareHouseID = -1;
                return "";
            }
        }

        public static Int32 WareHouseID
        {
            get
            {
                // The stored value is used whenever it is not -1; other values, including 0, are
                // returned as they are.
                _WareHouseID = AConv.ToInt(GetRegSet("WareHouseID", -1));
                if (_WareHouseID != -1)
                {
                    return _WareHouseID;
                }
                Dramelio.Inventory.Warehouses souralWarehouses;
                souralWarehouses = Dramelio.Inventory.Warehouses.GetActiveWareHouses();
                if (souralWarehouses.Count <= 0)
                {
                    return _WareHouseID;
                }
                // Otherwise the first active warehouse becomes this machine's.
                _WareHouseID = souralWarehouses[0].WareHouseID;
                // Stored so that later reads return this warehouse without a query. With no active
                // warehouse nothing is stored and -1 is returned.
                Interaction.SaveSetting(AppName, SecName, "WareHouseID", _WareHouseID.ToString());
                return _WareHouseID;
            }
            set
            {
                _WareHouseID = value;
                SaveRegSet("WareHouseID", value);
            }
        }

        public static Int32 DrawerAccountID
        {
            get
            {
                // Re-read on each access, with -1 when nothing is stored; NotSet checks for this
                // -1.
                _DrawerAccountID = AConv.ToInt(GetRegSet("DrawerAccountID", -1));
                return _DrawerAccountID;
            }
            set
            {
                _DrawerAccountID = value;
                SaveRegSet("DrawerAccountID", value);
            }
        }

        public static string DrawerAccountName
        {
            get
            {
                IDataReader reader;
                // An ID of 0 or below gives an empty name without a query. Otherwise the first
                // row's AccountName is returned, or empty when no row matches.
                if (DrawerAccountID <= 0)
                    return "";
                reader = Dramelio.Data.Tools.DbTools.ExecuteReader("Select AccountName from Accounts where AccountID = " + DrawerAccountID, null, DataCon.ConnectionString);
                try
                {
                    while (reader.Read())
                        return reader.GetString(0);
                }
                finally
                {
                    if (reader != null)
                        reader.Dispose();
                }
                return "";
            }
        }

        public static Int32 CCMachineAccountID
        {
            get
            {
                _CCMachineAccountID = AConv.ToInt(GetRegSet("CCMachineAccountID", -1));
                return _CCMachineAccountID;
            }
            set
            {
                _CCMachineAccountID = value;
                SaveRegSet("CCMachineAccountID", value);
            }
        }

        public static string CCMachineAccountName
        {
            get
            {
                IDataReader reader;
                if (CCMachineAccountID <= 0)
                    return "";

                // Same lookup as DrawerAccountName, except that the clause returned by
                // Sqls.GetJoin("AccountID") is placed before the where filter.
                reader = Dramelio.Data.Tools.DbTools.ExecuteReader("Select AccountName from Accounts " + Dramelio.Common.SQLS.Sqls.GetJoin("AccountID") + " where AccountID = " + CCMachineAccountID, null, DataCon.ConnectionString);
                try
                {
                    while (reader.Read())
                        return reader.GetString(0);
                }
                finally
                {
                    if (reader != null)
                        reader.Dispose();
                }

                return "";
            }
        }

        public static string SafeBoxAccountName
        {
            get
            {
                IDataReader reader;
                if (SafeAccountID <= 0)
                    return "";

                // Same joined lookup as CCMachineAccountName, keyed by SafeAccountID.
                reader = Dramelio.Data.Tools.DbTools.ExecuteReader("Select AccountName from Accounts  " + Dramelio.Common.SQLS.Sqls.GetJoin("AccountID") + " where AccountID = " + SafeAccountID, null, DataCon.ConnectionString);
                try
                {
                    while (reader.Read())
                        return reader.GetString(0);
                }
                finally
                {
                    if (reader != null)
                        reader.Dispose();
                }
                return "";
            }
        }

        public static Int32 SafeAccountID
        {
            get
            {
                // The registry key is SaveAccountID, not the property name. Renaming it would hide
                // values already stored on existing machines.
                _SaveAccountID = AConv.ToInt(GetRegSet("SaveAccountID", -1));
                return _SaveAccountID;
            }
            set
            {
                _SaveAccountID = value;
                SaveRegSet("SaveAccountID", value);
            }
        }

        public static Station RecieptStation
        {
            get
            {
                // The station is built once from the stored ID and reused. If the ID is 0 or below
                // and nothing is cached, this throws instead of returning null.
                if (_recieptStation == null && RecieptStationID > 0)
                    _recieptStation = new Station(RecieptStationID);
                if (_recieptStation == null)
                {
                    throw new Exception("Machine reciept printer is not set ");
                }

                return _recieptStation;
            }
        }

        public static Int32 RecieptStationID
        {
            get
            {
                _RecieptStationID = AConv.ToInt(GetRegSet("RecieptStationID", -1));
                return _RecieptStationID;
            }
            set
            {
                // Compared with the stored setting, which the getter reads.
                if (RecieptStationID == value)
                    return;
                _RecieptStationID = value;
                SaveRegSet("RecieptStationID", value);
                // The next RecieptStation read then constructs the station for the new ID.
                _recieptStation = null;
            }
        }

        /// <summary>
        /// True when any of reciept station, safe or drawer is -1. It reads each through its getter,
        /// so it reflects the registry, not only what was last loaded.
        /// </summary>
        public static bool NotSet
        {
            get
            {
                int iCallType;

                if (RecieptStationID == -1)
                    iCallType = 1;
                else
                    iCallType = 0;

                // A later ID is read only when the earlier ones are not -1. For example, receipt
                // station 5 and safe -1 give true without reading the drawer. Only exactly -1
                // counts as unset, so 0 does not.
                if (iCallType <= 0)
                {
                    if (SafeAccountID == -1)
                        iCallType = 1;
                    else
                        iCallType = 0;

                    if (iCallType <= 0)
                    {
                        iCallType = DrawerAccountID == -1 ? 1 : 0;
                    }
                }

                return iCallType > 0;
            }
        }

        public static string ComputerCode
        {
            get
            {
                // An empty string is the default when no code has been stored.
                thisMachineSettings._ComputerCode = GetRegSet("ComputerCode", "");
                return thisMachineSettings._ComputerCode;
            }
            set
            {
                thisMachineSettings._ComputerCode = value;
                SaveRegSet("ComputerCode", value);
            }
        }
        #endregion
        #region CacheResetEvent
        private static void ResetCache(CacheItemStatusType itemtype)
        {
            if (itemtype == CacheItemStatusType.Stations)
            {
                _recieptStation = null;
                // The property is read only to rebuild the cache at once, and the string is
                // discarded. If no receipt station ID is stored, the getter's exception reaches
                // whoever raised the reset event.
                RecieptStation.StationID.ToString();
            }
        }
        #endregion
        #region Registry
        private static string GetRegSet(string ItemName, object defaultValue)
        {
            // The default is turned into text because settings are stored as strings; callers
            // convert numeric results back with AConv.ToInt.
            return Interaction.GetSetting(AppName, SecName, ItemName, defaultValue.ToString());
        }

        private static void SaveRegSet(string ItemName, object Value)
        {
            // Values are stored as their ToString text, and a null value throws before anything is
            // written.
            Interaction.SaveSetting(AppName, SecName, ItemName, Value.ToString());
        }
        #endregion

      
    }
}
