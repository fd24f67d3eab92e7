/*
 * Holds the SQL tokens used when building statements, turns OperatorType values into connector
 * text, and checks that a statement's parentheses balance.
 */
using System;
using Dramelio.Data.Search;


namespace Dramelio.Data.Tools
{
    public class   DbLayerConstant{
 
       static string _notEqual = "<>" ;
       /// <summary>
       /// Prefix for named parameters, while string and date literals are both wrapped in single
       /// quotes.
       /// </summary>
       static string _parmApprev = "@" ;
       static string _greaterThen = ">";
       static string _lessThen = "<";
       static string _nullString = "NULL";
       static string _stringOperator="'";
       static string _dateOperator = "'";

       public static string NotEqual {get { return _notEqual;}}
       public static string ParmApprev {get { return _parmApprev;}}
       public static string GreaterThen {get { return _greaterThen;}}
       public static string LessThen {get { return _lessThen;}}
       public static string NullString {get { return _nullString;}}
       public static string StringOperator {get { return _stringOperator;}}
       public static string DateOperator {get { return _dateOperator;}}     
 
       /// <summary>
       /// Returns padded connector text so pieces can be joined directly, e.g. AndOpenParent gives
       /// "  And ( ", while None or any unlisted value gives an empty string.
       /// </summary>
       public static string ParseOperator(OperatorType type)      {
         
           string ret="";

            switch(type)       {              
                     case OperatorType.And: ret =" And ";break;
                     case OperatorType.AndOpenParent: ret="  And ( " ;break;
                     case OperatorType.AndCloseParent:ret = "  ) And " ;break;
                     case OperatorType.Or:  ret =" OR ";break;
                     case OperatorType.OrOpenParent: ret =" OR ( ";break;
                     case OperatorType.OrCloseParent:ret =" ) OR ";break;
                     case OperatorType.OpenParent: ret ="( ";break;
                     case OperatorType.CloseParent: ret =") ";break;
            
            }
            return ret;    
       }
        /// <summary>
        /// Counts '(' and ')' separately and throws when the totals differ. Only the counts are
        /// compared, so ")(" passes, and parentheses inside quoted literals count too. Empty input
        /// returns at once, and null input fails on Length.
        /// </summary>
        public static void ValidateSQL(string  input)
{
           
    if( input.Length ==0) return;
    int foundIndex = 0;
    int openCount = 0;
    int closeCount=0;
    int startfrom=0;
           
    while(foundIndex != -1)
    {
        foundIndex = input.IndexOf("(",startfrom);
        if (foundIndex != -1) openCount++;
       
        // Resume just past the last match, and a match on the final character ends the loop. E.g.
        // "(a)" finds '(' at 0, resumes at 1 and finds no more.
        startfrom = foundIndex + 1;
        if ( startfrom == input.Length)  foundIndex = -1 ;
    }
    foundIndex = 0;
    startfrom=0;
          
    while(foundIndex != -1)
    {
        foundIndex = input.IndexOf(")",startfrom);
        if (foundIndex != -1) closeCount++;
               
        startfrom = foundIndex + 1;
        if ( startfrom == input.Length)  foundIndex = -1 ;
               
    }

           if (closeCount != openCount) throw  new Exception ("The Opened and closed parenttes in the passed sql statment does not match ");
}
}
}
