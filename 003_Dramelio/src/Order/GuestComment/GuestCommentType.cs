/*
 * Guest comment kinds: MSQ 0 and Text 1.
 */
namespace Dramelio.Order.GuestComment
{
    public enum GuestCommentType
    {
        MSQ = 0,
        Text = 1
    }
}
