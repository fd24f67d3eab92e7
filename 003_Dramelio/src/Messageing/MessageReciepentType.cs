/*
 * Recipient kinds; ToAddress aliases Normal (0) and BCC aliases BC (2).
 */
namespace Dramelio.Messageing
{
    public enum MessageReciepentType
    {
        Normal = 0,
        CC = 1,
        BC = 2,
        ToAddress = Normal, BCC = BC
    }
}
