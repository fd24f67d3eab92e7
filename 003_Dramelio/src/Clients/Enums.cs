/*
 * Client kinds, and the four text-matching modes a client search can use.
 */
namespace Dramelio.Clients
{
    public enum ClientType
    {
        WalkIn = 0,
        Website = 1,
        Default = 2, RentalLimousinesAndSUVCars = 3
    }

    public enum ClientSearchType
    {
        Contains = 0,
        StartWith = 1,
        EndWith = 2,
        Equal = 3
    }
}
