/*
 * Static string checks that share no state: a pattern test for numeric text, a non-overlapping
 * substring counter, a card-brand guess from the leading digits and length, and a pattern test for
 * e-mail addresses.
 */
using System;
using System.Text.RegularExpressions;
using Dramelio.CreditCards;

namespace Dramelio.Common
{
    public class Validator
    {
        //--------------------------------------------------------------------------------------------------
        public static bool IsNumric(object input)
        {
            // The first alternative needs a digit before any commas or point, as in "-1,234.5" or
            // "7."; the second covers a leading point, as in ".5". An exponent must carry a sign,
            // so "1E+5" matches and "1E5" does not.
            Regex regex = new Regex(@"(^[-+]?\d[\d,]*(\.\d*)?([Ee][-+]\d*)?$)|(^[-+]?[\d,]*\.\d+([Ee][-+]\d*)?$)");
            return regex.Match(input.ToString()).Success;
        }
        //--------------------------------------------------------------------------------------------------
        public static int CharCount(string strSource, string strToCount)
        {
            int icount = 0;
            // Each search resumes just past the previous hit, so matches never overlap: for "aaaa"
            // and "aa" the hits are at 0 and 2, the search from 4 finds none, and the result is 2.
            int iIndex = strSource.IndexOf(strToCount);

            while (iIndex != -1)
            {
                iIndex = strSource.IndexOf(strToCount, iIndex + strToCount.Length);
                icount++;

            }

            return icount;
        }
        //--------------------------------------------------------------------------------------------------
        public static int CharCount(string strSource, string strToCount, bool IgnoreCase)
        {
            // Both strings are lower-cased first, so "abA" counts "a" twice.
            if (IgnoreCase)
                return CharCount(strSource.ToLower(), strToCount.ToLower());
            else
                return CharCount(strSource, strToCount);

        }
        //--------------------------------------------------------------------------------------------------

        public static CreditCardType GetCardType(string cardNumber)
        {
            // Rules are tried in order and the first match wins. The Master rule checks no length.
            if ((Regex.IsMatch(cardNumber, "^(34|37)")) && (cardNumber.Length == 15))
                return CreditCardType.Amex;


            if (Regex.IsMatch(cardNumber, "^(51|52|53|54|55)"))
                return CreditCardType.Master;

            //Apear that this will only work for cards that have this length
            if (Regex.IsMatch(cardNumber, "^(4)") & (cardNumber.Length == 13))
                return CreditCardType.Visa;

            if (Regex.IsMatch(cardNumber, "^(300|301|302|303|304|305|36|38)") & (cardNumber.Length == 14))
                return CreditCardType.DinersClub;

            if (Regex.IsMatch(cardNumber, "^(2014|2149)") & (cardNumber.Length == 15))
                return CreditCardType.DinersClub;

            if (Regex.IsMatch(cardNumber, "^(6011)") & (cardNumber.Length == 16))
                return CreditCardType.Discover;

            // This runs after the Amex and DinersClub rules, so it only catches 16-digit numbers
            // that start with 3 and none of the earlier prefixes.
            if (Regex.IsMatch(cardNumber, "^(3)") & (cardNumber.Length == 16))
                return CreditCardType.JCB;

            if (Regex.IsMatch(cardNumber, "^(2131|1800)") & (cardNumber.Length == 15))
                return CreditCardType.JCB;
            // Any number that matches none of the rules falls through to here, such as a 16-digit
            // number starting with 4.
            return CreditCardType.Visa;
        }

        public static bool IsEmail(string email)
        {
            Regex validate = new Regex(@"^(?:\w|-|\.)+@(?:\w|-|\.)+\.(?:\w|-|\.){2,5}$",RegexOptions.IgnoreCase);
            return validate.IsMatch(email);
            }
    }
}
