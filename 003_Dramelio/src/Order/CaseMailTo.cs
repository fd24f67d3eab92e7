/*
 * Which address a case's mail goes to, valued 0 to 4.
 */
namespace Dramelio.Order
{
    public enum CaseMailTo
    {
        ClientBilling = 0,
        ClientShipping = 1,
        CandiateBilling = 2,
        CandiateShipping = 3,
        CreditCardBilling = 4,
      
    }

}
