/*
 * Sale order contract exposing only a settable CaseStatus.
 */
using Dramelio.Order;

namespace Dramelio.Interfaces
{
    public interface ISaleOrder
    {
        CaseStatus Status { get; set; }
    }
}
