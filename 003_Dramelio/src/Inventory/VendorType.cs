/*
 * Vendor kinds: Supplier 0 and ServiceProvider 1.
 */
namespace Dramelio.Inventory
{
    public enum VendorType
    {
        Supplier = 0,
        ServiceProvider =1
    }
}
