/*
 * Exposes one read-write warehouse id for whatever implements machine settings.
 */
namespace Dramelio.API.Interfaces
{
    public interface IMachineSettings
    {
        int WareHouseID { get; set; }

    }
}
