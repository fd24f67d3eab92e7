using System;
using System.Collections.Generic;
using Dramelio.Common;
using System.Data.SqlClient;
using System.Data;
using Dramelio.Data;
using System.Windows.Forms;

namespace Dramelio.Clients
{
	[Serializable()]
	public class ClientUsers : GList<ClientUser>
	{
		internal Client ParentClient;
		internal Int32 ClientID = 0;
		public List<ClientUser> RemovedList = new List<ClientUser>();
		public ClientUsers(Client PClient)
		{
			ParentClient = PClient;
		}

		/// <summary>
		/// Method to add a new Client's user
		/// </summary>
		/// <param name="Name">Name of client's user</param>
		/// <param name="EMail">E-Mail of ClientUser</param>
		/// <param name="Phone">Phone of client user</param>
		/// <param name="EmailMe">Flag for receiving cc on related emails.</param>
		/// <returns>Created Client's User</returns>
		public ClientUser Add(String Name, String Fax, String EMail, String Phone, Boolean EmailMe, Boolean CoverFax, Int32 ID)
		{
			ClientUser objCUser = new ClientUser();
			objCUser.Name = Name;
			objCUser.CoverFax = CoverFax;
			objCUser.Fax = Fax;
			objCUser.ID = ID;
			objCUser.Email = EMail;
			objCUser.EmailMe = EmailMe;
			// ClientID is left unset while the parent client has no ID yet; Save fills it in
			// later.
			if (AConv.ToInt(ParentClient.ID) != 0)
				objCUser.ClientID = AConv.ToInt(ParentClient.ID);
			objCUser.Phone = Phone;

			// The contact is fully built before this check, but it is only added to the list when
			// a name is present.
			if (String.IsNullOrEmpty(Name))
				throw new Exception("Empty Client Name is not allwoed , please try again");

			this.Add(objCUser);
			return objCUser;
		}

		/// <summary>
		/// Method to save clients users for a client                  
		/// </summary>
		/// <param name="ClientID">ClientID</param>
		/// <param name="dcon">Open Connection for database operations</param>
		/// <remarks>
		/// Save() method of ClientUsers will call
		/// Save() methods of related classes(eg.ClientUser)
		/// </remarks>
		/// <returns>true/false</returns>
		public virtual Boolean Save(int ClientID, DataCon dcon)
		{
			BeginDbTxn(ref dcon);
			ClientUser objCUser = null;
			try
			{
				// Deletes for removed contacts run before the remaining contacts are saved, all
				// inside the one transaction, so a failure rolls back both.
				foreach (ClientUser objCUserRemove in RemovedList)
				{
					objCUser = objCUserRemove;
					dcon.CommandText = "Delete from ClientUser where id = " + objCUser.ID;
					dcon.ExecuteNonQuery();
				}
				foreach (ClientUser objCUserS in this)
				{
					objCUser = objCUserS;
					// Every remaining contact is stamped with the ClientID passed in, which
					// replaces any value set when it was added.
					objCUser.ClientID = ClientID;
					objCUser.Save(dcon);
				}
				CommitDbTxn();
			}
			catch (Exception ex)
			{
				RollBackDbTxn(ex);
				throw ex;
			}
			finally
			{
				EndDbTxn();
			}
			// Cleared only after a successful commit; if the save throws, the removed contacts
			// stay queued, so a later Save tries their deletes again.
			RemovedList.Clear();
			return true;
		}

		/// <summary>
		/// Method to load list of users of a client 
		/// </summary>
		/// <param name="loadClientID">ID of Client</param>
		/// <returns>true/false</returns>
		public virtual Boolean Load(int loadClientID)
		{
			DataSet objClientUserSet = null;
			objClientUserSet = Services.FillDataSet(@"Select * from ClientUser where ClientID=" + loadClientID, false);
			this.Clear();
			foreach (DataRow objClientUserRow in objClientUserSet.Tables[0].Rows)
			{
				ClientUser objClientUser = new ClientUser();
				objClientUser.ID = (int)objClientUserRow["ID"];
				objClientUser.ClientID = (int)objClientUserRow["ClientID"];
				this.Add(objClientUser);
				// The contact is added to the list before its own Load fills in the remaining
				// fields.
				objClientUser.Load(AConv.ToInt(objClientUserRow["ID"]));
			}
			this.ClientID = loadClientID;
			return true;
		}

		public virtual void Remove(ClientUser cUsers)
		{
			base.Remove(cUsers);
			// Keeps the removed contact so that Save can delete its row; dropping it only from the
			// list would leave the row in the database.
			RemovedList.Add(cUsers);
		}

	}
}
