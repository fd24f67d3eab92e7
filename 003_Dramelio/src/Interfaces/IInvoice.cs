/*
 * Invoice contract: code, ID, shipping address and three per-target sync methods.
 */
namespace Dramelio.Interfaces
{
    public interface IInvoice
    {
        string Code { get; set; }
        int ID { get; set; }
        Common.AddressBook ShippingAddress { get; set; }
        void SyncQB();
        void SyncSAP();
        void SyncMSAccounting();
    }
}
