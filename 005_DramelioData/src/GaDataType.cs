namespace Dramelio.Data
{
    /// <summary>
    /// Supported types of database data types
    /// </summary>

    public enum GADataType
    {
        /// <summary>
        /// The order sets each member's numeric value, so inserting or reordering members changes
        /// stored or compared values.
        /// </summary>
        String,
        /// <summary>
        /// Stores varchar
        /// </summary>
        Text,
        /// <summary>
        /// Store int
        /// </summary>
        Int,
        /// <summary>
        /// Store Datetime
        /// </summary>
        DateTime,
        /// <summary>
        /// Store Real (1-2 digit after the point)
        /// </summary>
        Money,
        /// <summary>
        /// Store Decimal
        /// </summary>
        Float,
        /// <summary>
        /// Members kept for data types the summaries above do not cover.
        /// </summary>
        Char,
        Blob,
        Unspesified,
        Ntext,
        Image,
        /// <summary>
        /// Store bit
        /// </summary>
        Bool,
        /// <summary>
        /// Other names the callers give the members above.
        /// </summary>
        Currency = Money,
        DecimalType = Float,
        GADataTypeInteger = Int,
        Number = Int,
        NumericType = Int,
        Str = String,
        TextType = Text,
        LogicalType = Bool
    }
}
