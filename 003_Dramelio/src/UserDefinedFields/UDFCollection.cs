/*
 * Loads the user-defined field definitions stored for an object code into a bindable list, in sort
 * order. It also adds helpers over UDF and UDFItem collections. They find a field by title, update
 * or append a title/value pair, and join items into one display string.
 */
using System;
using System.Xml.Serialization;
using Dramelio.Data.Tools;
using Dramelio.Common;
using System.Linq;
using Dramelio.Common.SQLS;
using Dramelio.Companies;
using Dramelio.Data;

namespace Dramelio.UserDefinedFields
{
    [Serializable, XmlRoot("UDFs")]
    public class UDFCollection : GBindingList<UDF>
    {
        /// <summary>
        /// A null or empty code skips the database and leaves the list empty.
        /// </summary>
        public UDFCollection(string ObjectCode)
        {
            if (!String.IsNullOrEmpty(ObjectCode))
                Load(ObjectCode);
        }

        public UDFCollection()
        {}

        public void Load(string ObjectCode)
        {
            // The WHERE clause is built by concatenation with single quotes doubled, so ab'c
            // becomes 'ab''c', and a null code becomes ''. Rows are ordered by SortOrder.
            var reader = DbTools.ExecuteReader(String.Concat(Sqls.GetIt(SQPE.UDFBase),
                 "  Where ObjectCode='",(ObjectCode ?? "").Replace("'", "''"),"' order By SortOrder"), null, DataCon.ConnectionString);
                  
            try
            {
                // Clearing first makes a repeated Load replace the list rather than append to it.
                Clear();
                while (reader.Read())
                {
                    var udf = new UDF();
                    udf.Fill(reader, false);
                    Add(udf);
                }
                reader.Close();
            }
            catch (Exception)
            {
                // The reader is closed on failure too, and throw; rethrows the original exception
                // with its stack.
                reader.Close();
                throw;
            }
        }
    }

    public static class UDFCollectionExtension
    {
        public static UDF GetAttribute(this System.Collections.Generic.ICollection<UDF> sender, string title)
        {
            // Matches ignoring case and surrounding spaces, and returns the first match or null. A
            // null title throws, but only once the collection has at least one element.
            var att = sender.FirstOrDefault(at => at.Title.Trim().ToLower() == title.Trim().ToLower());
            return att;
        }
    }

    public static class UDFItemCollectionExtension
    {
        /// <summary>
        /// A call with no argument binds to object.ToString, because instance methods win over
        /// extensions, so the separator must be passed explicitly. Items Color/Red and Size/L give
        /// "Color : Red&lt;br/&gt;Size : L".
        /// </summary>
        public static string ToString(this System.Collections.Generic.ICollection<UDFItem> sender, string Sep = "<br/>")
        {
            var temp = "";
            foreach (var item in sender)
            {
                temp += item.Title + " : " + item.Value;
                temp += Sep;
            }

            // Each item adds at least three characters plus Sep, so this test holds whenever any
            // item exists and strips the trailing separator. An empty collection returns "".
            if (temp.Length > Sep.Length + 1)
                temp = temp.Substring(0, temp.Length - Sep.Length);

            return temp;
        }

        /// <summary>
        /// Works as an update-or-insert keyed on title, ignoring case and surrounding spaces. A
        /// match is changed in place, and its Title is overwritten with the casing given. UDfID is
        /// looked up through UDF.GetAttributeID on every call, and only a new item is appended.
        /// </summary>
        public static void Add(this System.Collections.Generic.ICollection<UDFItem> sender, string Title, string Value,string objectCode,int objectId)
        {
            UDFItem itm = null;
            bool found = false;
            foreach (var item in sender)
            {
                if (item.Title.Trim().ToLower() == Title.Trim().ToLower())
                {
                    itm = item;
                    found = true;
                    break;
                }
            }

            if (itm == null)
                itm = new UDFItem();

            itm.Value = Value;
            itm.Title = Title;
            itm.UDfID = UDF.GetAttributeID(objectCode,Title);
            itm.ObjectID = objectId;

            if(!found)
                sender.Add(itm);
        }

        public static UDFItem GetItem(this System.Collections.Generic.ICollection<UDFItem> sender, string title)
        {
            // Unlike GetAttribute and Add, this comparison is exact, so case and spaces must
            // match.
            var item = sender.FirstOrDefault(m => m.Title == title);
            return item;
        }
    }
}
