/*
 * Client contract: name, code, and separate billing and shipping AddressBook entries.
 */
namespace Dramelio.Interfaces
{
    public interface IClient
    {
        string Name { get; set; }
        string Code { get; set; }
        Common.AddressBook BillAddress { get; set; }
        Common.AddressBook ShippingAddress { get; set; }
    }
}
