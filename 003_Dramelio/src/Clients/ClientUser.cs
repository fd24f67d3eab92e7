/*
 * Maps one row of the ClientUser table onto an object through the DBField attributes on its
 * properties, and loads a row by its ID with a parameterized select. Load fills the object from
 * the first row returned and reports whether a row was found.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;

namespace Dramelio.Clients
{
    /// <summary>
    /// A contact person of a client (table ClientUser), listed by Client.ClientUsers.
    /// </summary>
    [Serializable]
    [XmlRoot("ClientUser")]
    [DBTable("ClientUser", new string[] { "ID" }, "ID")]
    public class ClientUser : TORVARABase
    {
        // Starts the text fields as empty strings, not null, so a new contact has text values
        // before any load.
        public ClientUser()
        {
            Name = "";
            Email = "";
            Phone = "";
            Fax = "";
        }

        [DBField("ID", SqlDbType.Int, false)]
        public virtual int ID { get; set; }
        [DBField("ClientID", SqlDbType.Int, false)]
        public virtual int ClientID { get; set; }
        [DBField("Name", SqlDbType.VarChar, false)]
        public virtual string Name { get; set; }
        [DBField("Email", SqlDbType.VarChar, true)]
        public virtual string Email { get; set; }
        [DBField("Phone", SqlDbType.VarChar, true)]
        public virtual string Phone { get; set; }
        [DBField("Fax", SqlDbType.VarChar, true)]
        public virtual string Fax { get; set; }
        [DBField("EmailMe", SqlDbType.Bit, false)]
        public virtual bool EmailMe { get; set; }
        [DBField("CoverFax", SqlDbType.Bit, false)]
        public virtual bool CoverFax { get; set; }

        /// <summary>
        /// An ID of 0 or less loads nothing and returns false.
        /// </summary>
        public virtual bool Load(int ID)
        {
            // An ID of 0 or less belongs to an unsaved contact, so no query is run.
            if (ID <= 0) return false;
            // The parameter hides the ID property; the property gets its value only when Fill
            // reads the row.
            using (IDataReader reader = DbTools.ExecuteReader("Select * from ClientUser where ID=@ID", new IDataParameter[] { new SqlParameter("ID", ID) }, DataCon.ConnectionString))
                while (reader.Read())
                {
                    // Returning inside the loop uses only the first row, and the using block still
                    // disposes the reader.
                    Fill(reader);
                    return true;
                }
            // When no row matches, the object keeps the values it already had.
            return false;
        }
    }
}
