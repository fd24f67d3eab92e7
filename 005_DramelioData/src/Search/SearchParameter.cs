/*
 * Holds one search term as a field name, a compare value and a comparison type, all set through
 * either constructor or the plain properties.
 */
using System;

namespace Dramelio.Data.Search
{
	/// <summary>
	/// Summary description for SearchParameter.
	/// </summary>
	public class SearchParameter<T>
	{
        /// <summary>
        /// Leaves CompareType at its default enum value, the member whose underlying value is zero.
        /// </summary>
        public SearchParameter( string fldName, Object value)
		{
            this.FieldName = fldName; 
            this.Value = value; 
		}

        public SearchParameter(string fldName, Object value, DbFieldCompareType compareType)
        {
            this.FieldName = fldName;
            this.Value = value;
            this.CompareType = compareType;
        }

        private string _fieldName;
        public string FieldName
        {
            get { return _fieldName; }
            set { _fieldName = value; }
        }

        private DbFieldCompareType _compareType;
        public DbFieldCompareType CompareType
        {
            get { return _compareType; }
            set { _compareType = value; }
        }

        /// <summary>
        /// Stored as object, so value types are boxed and null is kept as given.
        /// </summary>
        private object _value;
        public Object Value
        {
            get { return _value; }
            set { _value = value; }
        }
	}
}
