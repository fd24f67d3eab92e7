/*
 * Vendor and bill lookup by ID, with a Save overload for each.
 */
namespace Dramelio.Inventory
{
    public interface IVendorService
    {
        Vendor GetVendor(int id);
        Vendor Save(Vendor vendor);
        Bill GetVendorBill(int id);
        Bill Save(Bill bill);
    }
}
