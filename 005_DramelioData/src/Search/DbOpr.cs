using System;
using Dramelio.Data.Tools;

namespace Dramelio.Data.Search
{
    /// <summary>
    /// defines the specified comparison opreation 
    /// </summary>
    public enum DbFieldCompareType
    {
        /// <summary>
        /// Comparison applied between a field and its value in a search condition.
        /// </summary>
        Equal,
        Notequal,
        GreaterThen,
        LessThen,
        Contains,
        StartWith,
        EndWith,
        IsDbNull,
        IsNotDbNull,
        Between,
        GreaterThanOrEqualTo,
        Like,
        LikeFront,
        LikeEnd,
        LeftLike,
        RightLike,
        Likely,
        IsNot,
        NotGreaterThen,
        NotLesserThen,
        /// <summary>
        /// Other names the callers give the members above.
        /// </summary>
        NotEqual = Notequal,
        GreaterThan = GreaterThen,
        IsNull = IsDbNull
    }

    /// <summary>
    /// defines the specified type of the function , Norental not specified
    /// </summary>
    public enum DbFunctionType
    {
       /// <summary>
       /// Sum function , for aggregated fields 
       /// </summary>
        Sum,
        /// <summary>
        /// Count(fieldname) function 
        /// </summary>
        Count,
        Max,
        Min,
        None,
        /// <summary>
        /// iSDbNull is a native impl function in Azure / SQL Server / Oracle
        /// Conv is NOT ;Sybase has no prebulit function for "Is DBNull
        /// </summary>
        ISDbNull,
        /// <summary>
        /// Cast takes 6 from its position; Convert is pinned to 8, so 7 is unassigned.
        /// </summary>
        Cast,
        /// <summary>
        /// Converts an expression of one data type to another. CONVERT is supported by Microsoft 
        /// SQL Server and Sybase.You can use the CAST ANSI standard function to convert one data  
        /// type to another in Oracle.
        /// </summary>
        Convert = 8,
    }

    /// <summary>
    /// Used in calculated fields to describe where the parmeter is going to be located 
    /// </summary>
    public enum ParameterLocation
    {
        /// <summary>
        /// Chooses whether a calculated field's parameter ends up in the join or the where clause.
        /// </summary>
        JoinClause,
        WhereClause
    }
    /// <summary>
    /// Used in calculated fields to describe the type of the parmeters 
    /// </summary>
    public enum ParameterType
    {
        /// <summary>
        /// Use "@" for the provided value 
        /// </summary>
        ToParameter,
        /// <summary>
        /// Rerutns the "value" as a string , no sql injection detection done automatically 
        /// </summary>
        ToValue
        , /*Use Added value*/ ToField
    }

    /// <summary>
    /// defines the specified opreator between the different search critirias 
    /// </summary>
    public enum OperatorType
    {
        /// <summary>
        /// Values used by DbLayerConstant.ParseOperator; None maps to an empty string there.
        /// </summary>
        And,
        AndOpenParent,
        Or,
        OrOpenParent,
        CloseParent,
        AndCloseParent,
        OrCloseParent,
        None,
        OpenParent
    }
}
