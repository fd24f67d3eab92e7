/*
 * Records that one object belongs to the current company by running the stored procedure
 * CreateCompanyLink with the object ID, company ID and object type. CompanyLinkCollection fills
 * these links from query rows and saves them through a shared DataCon; the static CreateLink does
 * the same write without an instance. Both writers switch the connection to stored-procedure mode
 * and put it back to text mode in finally, which the collection's plain SQL loads rely on.
 */
using System;

using Dramelio.Data;
using System.Data;
using Dramelio.Common;
using Dramelio.Exceptions;
using Dramelio.Data.Extensions;

namespace Dramelio.Companies
{
    public class CompanyLink
    {
        readonly CompanyBusinessObject MyParent;

        public CompanyLink(CompanyBusinessObject Parent, CompanyObjectType Type)
        {
            this.MyParent = Parent;
            _Type = Type;
        }

        #region Internal Methord

        void Validate()
        {
            // At save time the company always comes from Services.CurrentCompanyID, replacing any
            // ID read by Fill.
            _CompanyID = Services.CurrentCompanyID;

            if (_ObjectID == 0)
                throw new TORVARAExecption("Object ID is not Set for this company link");

            if (_Type == CompanyObjectType.Unspesified)
                throw new TORVARAExecption("Object Type is not Set for this company link");
        }
        #endregion

        #region Private Members
        int _CompanyID;
        int _ObjectID;
        CompanyObjectType _Type;
        #endregion

        #region Internal Methords

        internal static void CreateLink(CompanyObjectType type, int objectId, DataCon dcon)
        {
            try
            {
                // Same checks as Validate, applied to the arguments.
                if (objectId == 0)
                    throw new TORVARAExecption("Object ID is not Set for this company link");
                if (type == CompanyObjectType.Unspesified)
                    throw new TORVARAExecption("Object Type is not Set for this company link");

                dcon.CommandType = CommandType.StoredProcedure;
                dcon.CommandText = "CreateCompanyLink";
                dcon.Parameters.Clear();

                dcon.Parameters.AddWithValue("ObjectID", objectId);
                dcon.Parameters.AddWithValue("CompanyID", Services.CurrentCompanyID);
                dcon.Parameters.AddWithValue("ObjectType", type);
                dcon.ExecuteNonQuery();
            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
                dcon.CommandType = CommandType.Text;
            }
        }
        internal void SaveMe(DataCon dcon)
        {
            // The object ID comes from the parent's Key at save time, not when the link was built,
            // and Validate rejects a key of 0.
            _ObjectID = MyParent.Key;
            this.Validate();
            try
            {
                dcon.CommandType = CommandType.StoredProcedure;
                dcon.CommandText = "CreateCompanyLink";
                dcon.Parameters.Clear();

                dcon.Parameters.AddWithValue("ObjectID", _ObjectID);
                dcon.Parameters.AddWithValue("CompanyID", _CompanyID);
                dcon.Parameters.AddWithValue("ObjectType", _Type);
                dcon.ExecuteNonQuery();
            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
                dcon.CommandType = CommandType.Text;
            }
        }

        internal void Fill(IDataReader reader)
        {
            // Column 0 is the company ID and column 1 the object ID. A row with only two columns
            // is treated as an Account link.
            _CompanyID = reader.GetInt32(0);
            _ObjectID = reader.GetInt32(1);
            //Safe in case of not returning the third column
            if (reader.FieldCount > 2)
                _Type = (CompanyObjectType)reader.GetValue(2).ToInt();
            else
                _Type = CompanyObjectType.Account;
        }

        #endregion

    }
}
