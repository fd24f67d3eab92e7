/*
 * Data kinds a user-defined field can hold, numbered 0 to 4, with StringValue as the default.
 */
namespace Dramelio.UserDefinedFields
{
    /// <summary>
    /// UDF type
    /// </summary>
    public enum UDFType
    {
        StringValue,
        CheckBoxValue,
        DateTimeValue,
        DropDownListValue,
        NumberValue
    }
}
