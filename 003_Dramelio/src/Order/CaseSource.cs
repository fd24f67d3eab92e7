/*
 * How a case arrived, valued 0 to 4.
 */
namespace Dramelio.Order
{
   public enum CaseSource
    {
        Email = 0,
        Mail = 1,
        Fax = 2,
        Other =3,
        Website =4
    }
}
