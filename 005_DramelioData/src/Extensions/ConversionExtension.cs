using Dramelio.Data;

namespace Dramelio.Data.Extensions
{
    /// <summary>
    /// Provides helper methods that convert and format values using runtime context.
    /// </summary>
    public static class ConversionExtension
    {

        /// <summary>
        /// Converts this value to an int. 
        /// </summary>
        /// <returns>The converted value.</returns>
        public static int ToInt(this object sender)
        {
            // Every conversion is delegated to AConv, so results for null or unparsable input
            // follow AConv's rules, not this class's.
            return AConv.ToInt(sender);
        }
        /// <summary>
        /// Converts this value to a decimal. 
        /// </summary>
        /// <returns>The converted value.</returns>
        public static decimal ToDecimal(this object sender)
        {
            return AConv.ToDecimal(sender);
        }
        /// <summary>
        /// Converts this value to a decimal rounded to the number of specified decimal points. 
        /// </summary>
        /// <param name="round">The number of decimal points to round to.</param>
        /// <returns>The converted value.</returns>
        public static decimal ToDecimal(this object sender, int round)
        {
            // The round value is passed as the third argument of AConv.ToDecimal; the middle
            // argument stays 0.
            return AConv.ToDecimal(sender, 0, round);
        }
        /// <summary>
        /// Converts the current value to a System.DateTime object.
        /// </summary>
        /// <returns>The converted value.</returns>
        public static System.DateTime ToDateTime(this object sender)
        {
            return AConv.ToDateTime(sender);
        }
        /// <summary>
        /// Formats the current nullable System.DateTime value as a short date string.
        /// </summary>
        /// <returns>The formatted value.</returns>
        public static string ToShortDateString(this System.DateTime?  sender)
        {
            // A null value becomes default(DateTime), so it formats as the short date of
            // DateTime.MinValue in the current culture rather than an empty string.
            return sender.GetValueOrDefault().ToShortDateString();
        }
        /// <summary>
        /// Converts the current value to a boolean.
        /// </summary>
        /// <returns>The converted value.</returns>
        public static bool ToBool(this object sender)
        {
            return AConv.ToBool(sender, false);
        }


    }
}
