/*
 * Print choices start at 1, and Bill_CoverPage aliases BillsAndCoverPages (3). No member is 0, so
 * default(PrintOptions) matches no name.
 */
namespace Dramelio.Order
{
    public enum PrintOptions
    {
        Bills = 1,
        CoverPages = 2,
        BillsAndCoverPages = 3,
        BillsWithHeader = 4,
        Bill = Bills, Coverpage = CoverPages, Bill_CoverPage = BillsAndCoverPages
    }
}
