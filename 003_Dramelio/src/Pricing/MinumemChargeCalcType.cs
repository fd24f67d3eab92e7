/*
 * Minimum charge basis: ByAllTotalOrder 0 or ByGuestOrder 1.
 */
namespace Dramelio.Pricing
{
    public enum MinumemChargeCalcType
    {
        ByAllTotalOrder = 0,
        ByGuestOrder = 1
    }
}
