using System;
using System.Globalization;

namespace Dramelio.Data
{
    /// <summary>
    /// Conversions of database and user values that give a default instead of throwing when the
    /// value is null, DBNull or does not convert.
    /// </summary>
    public static class AConv
    {
        public static bool IsDBNull(object value)
        {
            return value == null || value is DBNull;
        }

        /// <summary>
        /// Converts through IConvertible; text is read in the current culture first, then the
        /// invariant one.
        /// </summary>
        static bool TryConvert(object value, Type type, out object result)
        {
            result = null;
            if (IsDBNull(value)) return false;
            try
            {
                result = Convert.ChangeType(value, type);
                return true;
            }
            catch (Exception)
            {
                if (!(value is string)) return false;
            }
            try
            {
                result = Convert.ChangeType(value, type, CultureInfo.InvariantCulture);
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Enums give their number; fractions are rounded; anything else that does not convert
        /// gives 0.
        /// </summary>
        public static int ToInt(object value)
        {
            object result;
            if (value is char) value = value.ToString();
            if (TryConvert(value, typeof(int), out result)) return (int)result;
            if (value is string && TryConvert(value, typeof(decimal), out result)) return (int)Math.Round((decimal)result);
            return 0;
        }

        public static decimal ToDecimal(object value)
        {
            return ToDecimal(value, 0m);
        }

        public static decimal ToDecimal(object value, int round)
        {
            return ToDecimal(value, 0m, round);
        }

        public static decimal ToDecimal(object value, decimal defaultValue)
        {
            object result;
            return TryConvert(value, typeof(decimal), out result) ? (decimal)result : defaultValue;
        }

        /// <summary>
        /// Rounds to round decimal places, halves away from zero (2.345 gives 2.35).
        /// </summary>
        public static decimal ToDecimal(object value, decimal defaultValue, int round)
        {
            return Math.Round(ToDecimal(value, defaultValue), round, MidpointRounding.AwayFromZero);
        }

        public static double ToDouble(object value)
        {
            object result;
            return TryConvert(value, typeof(double), out result) ? (double)result : 0d;
        }

        /// <summary>
        /// Gives DateTime.MinValue when the value is no date.
        /// </summary>
        public static DateTime ToDateTime(object value)
        {
            object result;
            return TryConvert(value, typeof(DateTime), out result) ? (DateTime)result : DateTime.MinValue;
        }

        /// <summary>
        /// Numbers give true when not 0; "true"/"false" text is read in any case.
        /// </summary>
        public static bool ToBool(object value, bool defaultValue)
        {
            object result;
            if (TryConvert(value, typeof(bool), out result)) return (bool)result;
            if (value is string && TryConvert(value, typeof(decimal), out result)) return (decimal)result != 0;
            return defaultValue;
        }
    }
}
