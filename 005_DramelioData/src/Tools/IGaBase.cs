using System.Data.SqlClient;

namespace Dramelio.Data.Tools
{
     /// <summary>
     /// Contract for persistable business objects: loading, saving, deleting and field updates
     /// through a DataCon.
     /// </summary>
     public interface IGaBase
    {
        DataCon DataHandler { get; set; }

        bool dirty { get; set; }
        /// <summary>
        /// Tied to SqlClient, so implementers are bound to the SQL Server provider.
        /// </summary>
        SqlCommand OvverideParmsCmd { get; }

        #region events
        event GaBase.SavingEventHandler Saving;
        event GaBase.ValidateEventHandler ValidateObject;
        event GaBase.BeforeSaveEventHandler BeforeSaving;

        #endregion

        object Clone();

        void Dispose();

        /// <summary>
        /// stWhere is raw SQL text, so callers supply the condition exactly as it should appear.
        /// </summary>
        void Delete(DataCon dcon, string stWhere);
      
        /// <summary>
        /// Load an instance of the object from the database  
        /// </summary>
        /// <param name="stWhere">
        /// stWhere is the where clause used for retrieving the data from the database
        /// eg: Value = 10 , ProductName ='DBNull'
        /// </param>
        /// <returns></returns>
        bool Load(string stWhere);
        void MarkAsDeleted();
        /// <summary>
        /// Returns an int from the save.
        /// </summary>
        int Save(DataCon dcon);

        void UpdateField(string fieldName, object value);
        /// <summary>
        /// Overload that runs the update through the given DataCon.
        /// </summary>
        void UpdateField(string fieldName, object value, DataCon Dcn);

    }
}
