/*
 * Maps rows of the UDF table to an object that describes one user-defined field: its title,
 * default value, type, owning object code and sort order. The constructors either load a record by
 * ID or build an unsaved one from a title and object code. Static helpers query the same table:
 * one finds a field's ID from its title and object code, the other gathers every field for an
 * object code into a UDFCollection. All queries go through DbTools with DataCon.ConnectionString.
 */
using System;
using System.Web.UI.WebControls;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Common.SQLS;
using Dramelio.Companies;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using System.Data.SqlClient;
using System.Data;
using System.Data.Objects.DataClasses;
using System.ComponentModel;

namespace Dramelio.UserDefinedFields
{
    /// <summary>
    /// UDFID is the key column, matching the UDfID property below.
    /// </summary>
    [DBTable("UDF", new string[] { "UDFID" }, "UDFID", "FillPricekey")]
    [XmlRoot("UDF")]
    [Serializable]
    public class UDF : CompanyBusinessObject
    {
        // Loads from the database only when AttributeID is positive, so passing 0 gives an empty
        // object with no query.
        public UDF(int AttributeID)
        {
            UDfID = AttributeID;
            MyType = CompanyObjectType.UDF;

            if (AttributeID > 0)
                Load(AttributeID);
        }

        // UDfID is not set here, so it keeps its default of 0 until the record is saved or loaded.
        public UDF(string nTitle, string nObjectCode)
        {
            Title = nTitle;
            ObjectCode = nObjectCode;
            MyType = CompanyObjectType.UDF;
        }

        // Chains to the int constructor with 0, so it never touches the database;
        // GetObjectAttributes relies on this before calling Fill.
        public UDF()
            : this(0)
        {
        }

        public const string ImageAlignTitle = "ImageAlign";
        public const string ImageWidthTitle = "ImageWidth";
        public const string ImageHeightTitle = "ImageHeight";
        public const string BackColorMedTitle = "BackColorMed";
        public const string BackColorTitle = "BackColor";
        public const string ForeColorTitle = "ForeColor";
        public const string TextImageRelationTitle = "TextImageRelation";
        public const string ImageFileTitle = "Image";
        public const string HideTextTitle = "HideButtonText";

        private string title;
        [DBField("Title", SqlDbType.NVarChar, false, false)]
        public virtual string Title
        {
            get { return title; }
            set { title = value; }
        }
        private string defaultValue;
        [DBField("DefaultValue", SqlDbType.NVarChar, true, false)]
        public virtual string DefaultValue
        {
            get { return defaultValue; }
            set { defaultValue = value; }
        }
        private UDFType attributeType;
        // The column holds an int, which Load casts to the UDFType enum.
        [DBField("AttributeType", SqlDbType.Int, false, false)]
        public virtual UDFType UDFType
        {
            get { return attributeType; }
            set { attributeType = value; }
        }
        private string objectCode;
        [DBField("ObjectCode", SqlDbType.NVarChar, false, false)]
        public virtual string ObjectCode
        {
            get { return objectCode; }
            set { objectCode = value; }
        }
        private int udfID;
        [DBField("UDFID", SqlDbType.Int, false, false)]
        [Browsable(false)]
        public virtual int UDfID
        {
            get { return udfID; }
            set { udfID = value; }
        }

        private int sortOrder;
        [DBField("SortOrder", SqlDbType.Int, false, false)]
        public virtual int SortOrder
        {
            get { return sortOrder; }
            set { sortOrder = value; }
        }

        // Null arguments become empty strings, so a null title matches only rows whose Title is
        // empty.
        public static int GetAttributeID(string objectCode, string Title)
        {
            IDataParameter[] parameters = new IDataParameter[]
            {
                new SqlParameter("@Title", Title ?? string.Empty),
                new SqlParameter("@ObjectCode", objectCode ?? string.Empty)
            };
            int itemCount = AConv.ToInt(DbTools.ExecuteScaller("select UDFID from UDF where Title=@Title and ObjectCode=@ObjectCode", parameters, DataCon.ConnectionString));
            // Any result that is not above zero, including a missing row, is reported as an
            // exception rather than a return value.
            if (itemCount > 0)
                return itemCount;
            else
                throw new Exception("Data Attribute Not Found");
        }

        public static UDFCollection GetObjectAttributes(string objectCode)
        {
            IDataParameter[] parameters = new IDataParameter[]
            {
                new SqlParameter("@ObjectCode", objectCode ?? string.Empty)
            };
            IDataReader reader = DbTools.ExecuteReader(Sqls.GetIt(SQPE.UDFBase) + "  where  ObjectCode=@ObjectCode", parameters, DataCon.ConnectionString);
            UDFCollection items = new UDFCollection();
            try
            {
                while (reader.Read())
                {
                    UDF item = new UDF();
                    // Passes false so Fill leaves the reader open for the next Read; the finally
                    // block disposes it once the loop ends.
                    item.Fill(reader, false);
                    items.Add(item);
                }
            }
            finally
            {
                if (reader != null) reader.Dispose();
            }
            return items;
        }

        // Reads columns by position, so the UDFBase query must return UDFID, ObjectCode,
        // AttributeType, Title and SortOrder in that order. DefaultValue is not read here. The
        // method returns true even when no row matches, in which case the fields keep their
        // earlier values.
        public virtual bool Load(int DataAttributeID)
        {
            IDataReader reader = DbTools.ExecuteReader(Sqls.GetIt(SQPE.UDFBase) + " where UDFID =" + DataAttributeID, null, DataCon.ConnectionString);
            try
            {
                // UDFID is the key, so at most one row is expected; if several came back, the last
                // would win.
                while (reader.Read())
                {

                    UDfID = reader.GetInt32(0);
                    ObjectCode = reader.GetString(1);
                    UDFType = (UDFType)reader.GetInt32(2);
                    Title = reader.GetString(3);
                    SortOrder = reader.GetInt32(4);
                }
            }
            finally
            {
                if (reader != null) reader.Dispose();
            }
            return true;
        }

        // Only forwards to the base Fill, which lets GetObjectAttributes fill each item from a
        // shared reader.
        internal void Fill(IDataReader reader, bool CloseReader)
        {
            base.Fill(reader, CloseReader);
        }
    }
}
