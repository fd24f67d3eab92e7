/*
 * Warehouse contract with location, code, default flag and status, plus Load by ID and Save with
 * or without a DataCon.
 */
using Dramelio.Common;
using Dramelio.Data;

namespace Dramelio.Inventory
{
    public interface IWareHouse
    {
        AddressBook Location { get; }
        int WareHouseID { get; set; }
        string Name { get; set; }
        bool DefaultWareHouse { get; set; }
        string Code { get; set; }
        ObjectStatus Status { get; set; }
        bool Load(int WareHouseID);
        int Save();
        int Save(DataCon dcon);
    }
}
