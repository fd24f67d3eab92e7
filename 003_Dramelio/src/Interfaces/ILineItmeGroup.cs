/*
 * A named group with a settable integer ID.
 */
namespace Dramelio.Interfaces
{
    public interface ILineItmeGroup
    {
        string Name { get; set; }
        int ID { get; set; }
    }
}
