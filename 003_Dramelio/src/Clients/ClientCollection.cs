/*
 * Loads Client objects from the Clients table into a serializable list and looks clients up
 * through a static ID cache. PopulateFromReader clears the list, runs the given query and fills
 * one Client per row. LoadAllClients and LoadUnSynced differ only in their SQL, and GetUnSynced
 * wraps LoadUnSynced in a new collection.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using Dramelio.Data;
using Dramelio.Data.Tools;

namespace Dramelio.Clients
{
	[Serializable()]
	[System.Xml.Serialization.XmlRoot("Clients")]
    public class ClientCollection : Dramelio.Common.GList<Client>

	{
        public enum SearchType
        {
            Contains = 0,
            StartWith = 1,
            EndWith = 2,
            Equal = 3
        }

		/// <summary>
        /// Allow clients to be cached
		/// </summary>
		/// <remarks>
		/// If we have a cached client for a given ID retrieve it.
		/// Otherwise create a new client
		/// </remarks>
        
		private static Dictionary<int, Client> _cachedClients = new Dictionary<int, Client>();

        public static Client Getclient(int ID)
		{
			// A cache hit returns the entry's Clone() result, and a miss builds a Client from the
			// ID, but nothing here adds entries to the cache.
			if (_cachedClients.ContainsKey(ID)) {
				return (Client)_cachedClients[ID].Clone();
			}
			else {
				return new Client(ID);
			}
		}

        public void Search(int ID)	{ }

        private void PopulateFromReader(string St,SqlParameter[] parms)
		{
            // Clearing first means a reload replaces the rows instead of appending to them.
            Clear();

            // The using block disposes the reader even if Fill throws partway through the loop.
            using (IDataReader r = DbTools.ExecuteReader(St, parms, DataCon.ConnectionString))
            {
                 while (r.Read()) {
						var c = new Client();
						c.Fill(r);

						Add(c);
					}
            }
		}

         public void LoadAllClients()
        {
            PopulateFromReader("Select * from Clients",null);
        }

         public void LoadUnSynced()
         {
             // Only type-0 clients whose joined account has SyncStatus 0 match, and the inner join
             // drops clients that have no account row.
             PopulateFromReader("Select Clients.* from Clients Inner Join Accounts On Clients.ID = Accounts.AccountID " +
                                 " Where Clients.Type=0 And Accounts.SyncStatus=0", null);
         }

         public static ClientCollection GetUnSynced()
         {
             ClientCollection C = new ClientCollection();
             C.LoadUnSynced();
             return C;
         }
	}
}
