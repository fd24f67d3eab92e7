/*
 * Loads the option rows for one guest comment into a list and renders their titles as one string.
 * Load clears the list first, so each call replaces earlier contents.
 */
using System;
using System.Linq;
using System.Xml.Serialization;
using Dramelio.Data.Tools;
using Dramelio.Common;
using Dramelio.Data;
using System.Data;
using System.Data.SqlClient;


namespace Dramelio.Order.GuestComment
{
    [Serializable]
    public class GuestCommentOptions : GList<GuestCommentOption>
    {
        #region Load

        public void Load(int GuestCommentID) 
        {
            this.Clear();

             using (IDataReader reader = DbTools.ExecuteReader("Select * from GuestCommentOptions where GuestCommentID =" + GuestCommentID, null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    GuestCommentOption Stype = new GuestCommentOption();

                    Stype.Fill(reader, false);

                    this.Add(Stype);
                }
            }
            // When no row matches the ID, rows whose GuestCommentID is null are loaded instead.
            if (this.Count == 0)
            {
                using (IDataReader reader = DbTools.ExecuteReader("Select * from GuestCommentOptions where GuestCommentID  is null", null, DataCon.ConnectionString))
                {
                    while (reader.Read())
                    {
                        GuestCommentOption Stype = new GuestCommentOption();

                        Stype.Fill(reader, false);

                        this.Add(Stype);
                    }
                }                

            }

        }
             


   
        #endregion
        #region ToString
        public override string ToString()
        {
            // Each title gets "_ " before it and a space after it. For titles A and B the result
            // is "_ A _ B ", and an empty list gives an empty string.
            string str = this.Aggregate("", (current, opt) => current + "_ " + opt.Title + " "); return str;
        }
        #endregion

    }
}
