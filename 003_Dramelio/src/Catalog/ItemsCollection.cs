/*
 * Loads, tracks and saves a bindable list of LineItem objects and the parent/child links between
 * items stored in LineItemsRelations. The static GetItems builders and the Load overloads fill the
 * list from SQL built from Sqls templates plus appended filters. Load also keeps a cloned
 * snapshot, so that deletions raised through ListChanged can be mapped back to item IDs. Save then
 * writes every item, links each one to a positive parent ID, and deletes the links of removed
 * items, all on one DataCon. Other static helpers import sub-items from "Item:SubItem" names,
 * cache one default item per type, and write client-specific prices.
 */
using System;
using System.Collections;
using System.Data;
using System.Data.SqlClient;
using System.Web.UI.WebControls;
using Microsoft.VisualBasic;
using Dramelio;
using Dramelio.Common;
using Dramelio.UserDefinedFields;
using Dramelio.Data;
using Dramelio.Data.Tools;
using Dramelio.Common.SQLS;
using System.Collections.Generic;
using Dramelio.Exceptions;

namespace Dramelio.Catalog
{   
    /// <summary>
    /// Serialized as XML under the root ItemsCollection; the constructor hooks ListChanged so that
    /// adds and deletes mark the collection dirty.
    /// </summary>
    [Serializable()]
    [System.Xml.Serialization.XmlRoot("ItemsCollection")]
    public class ItemsCollection : Dramelio.Common.GBindingList<LineItem>
    {
         
        #region Variable Decleration
        
        public static bool CancelReq=false;
        protected static DataTable AllItems;
        internal int CaseID;
        /// <summary>
        /// Set to the client ID once SaveClientSpssecialItems has written that client's items.
        /// </summary>
        internal int ClientID;
        /// <summary>
        /// Set by the ListChanged handler on add or delete and cleared at the end of the main Load;
        /// IsDirty falls back to it when no item reports a change.
        /// </summary>
        private bool _IsDirty;
        /// <summary>
        /// Clones of the items as loaded, in list order. The deletion handler looks up the removed
        /// item by its index here, so this list must stay aligned with the live list.
        /// </summary>
        private List<LineItem> _OrgList;
        private string _QbInventoryAccount ;
        private string _QbParrentAccount;
        /// <summary>
        /// Items deleted since loading, keyed by ID; Save removes their relation rows to the
        /// parent. It is created on the first deletion.
        /// </summary>
        private Dictionary<int, LineItem> _removeList;
        
        /// <summary>
        /// Process-wide cache filled by GetDefaultItem, holding one item per LineItemType; entries
        /// are never evicted.
        /// </summary>
        private static Dictionary<LineItemType, LineItem> defaultItems =new Dictionary<LineItemType, LineItem>();
        
        #endregion
        
        #region Properties
        
        /// <summary>
        /// Item Collection Dirty Property
        /// </summary>
        public virtual bool IsDirty
        {
            get
            {
                // Removing a null item changes the list, which invalidates the foreach enumerator.
                // The loop therefore breaks out and rescans until a whole pass finds no null.
                bool removed;
                do
                {
                    removed = false;
                    foreach (LineItem item in this)
                    {
                        if (item == null)
                        {
                            Remove(item);
                            removed = true;
                            break;
                        }
                        // An item counts as a change when it is dirty itself or holds at least one
                        // sub-item.
                        if (item.IsDirty)
                            return true;
                        if (item.SItems.Count > 0)
                            return true;
                    }
                } while (removed);
                // No item reported a change, so the answer rests on the list-level flag set by
                // adds and deletes.
                return _IsDirty;

            }
        }

        public virtual string QbParentAccount 
        {
            get 
            {
                return _QbParrentAccount;
            }
            set 
            {
                _QbParrentAccount  = value ;
            }
        
        
        }
        public virtual string QbInventoryAccount
        {
            get
            {
                return _QbInventoryAccount;
            }
            set
            {
                _QbInventoryAccount = value;
            }


        } 
        #endregion

        #region Functions
        
        #region static AddChildItem(int ParentID ,int ChildID) 

        /// <summary>
        /// Add Item as a child of another one
        /// </summary>
        /// <param name="ParentID"> ID of the parent item</param>
        /// <param name="ChildID">ID of the child item</param>
        private static void AddChildItem(int ParentID, int ChildID,DataCon dcn)
        {
            // If either ID is zero or negative, nothing is written.
            if (ParentID <= 0 || ChildID <= 0)
            {
                return;
            }
            // The update writes the values the row already has, so it only tests whether the link
            // exists. When it affects no row, the link is inserted, so repeated calls leave a
            // single row.
            dcn.CommandText = "Update   LineItemsRelations Set ParentLineItemID = " + ParentID + " , ChildLineItemID =" + ChildID + " where ParentLineItemID = " + ParentID + " and ChildLineItemID =" + ChildID;
            if (dcn.ExecuteNonQuery()  == 0)
            {
                dcn.CommandText = "Insert Into LineItemsRelations (ParentLineItemID , ChildLineItemID ) Values(" + ParentID + "," + ChildID + ")";
                dcn.ExecuteNonQuery();
            }
        } 

        #endregion

        #region DeletehildItem(int ParentID, int ChildID, DataCon dcn)
        /// <summary>
        /// Remove the relation between a parent item and a child item
        /// </summary>
        /// <param name="ParentID"> ID of the parent item</param>
        /// <param name="ChildID">ID of the child item</param>
        private static void DeletehildItem(int ParentID, int ChildID, DataCon dcn)
        {
            // If either ID is zero or negative, nothing is deleted; Save relies on this when its
            // ParentID is negative.
            if (ParentID <= 0 || ChildID <= 0)
            {
                return;
            }
            dcn.CommandText = "Delete From LineItemsRelations  where ParentLineItemID = " + ParentID + " and ChildLineItemID =" + ChildID;
            dcn.ExecuteNonQuery();
                
                 
        } 
        #endregion

        #region Save(int ParentID)
        /// <summary>
        /// Save the content of the items in the collection
        /// </summary>
        /// <param name="ParentID">Id of the parent useually case </param>
        public void Save(int ParentID, DataCon DC)
        {
            // IncTrans true means the caller owns DC: this method neither commits nor closes it
            // and leaves both to the caller.
            bool IncTrans = true;
   
            // Zero is rejected, but a negative ParentID passes and saves the items without
            // touching any link, since both relation helpers skip non-positive IDs.
            if (ParentID == 0) 
            {
                throw new Exception("The parent id cannot be zero");
            }
            
            IncTrans = true; 
            // With no caller connection, a new one is opened here, and this method commits and
            // closes it.
            if (DC == null)
            {
                DC = new DataCon(DataCon.ConnectionString);
                IncTrans = false;
            }
            try
            {
                foreach (LineItem li in this)
                {
                    bool IsnewItem = false;
                    if (li.ID == 0)
                    {
                        IsnewItem = true;
                    }
                    else 
                    {
                        IsnewItem = false;
                    }
                    // The item is saved before it is linked, so the link uses the ID the item
                    // holds after saving.
                    li.Save(DC);
                    // Also when the list was never loaded: the modifiers of an item that was new
                    // when they were listed (the link is written once, AddChildItem updates first).
                    if (ParentID>0)
                    {
                        AddChildItem(ParentID, li.ID , DC);
                    }
                }
                // Links are removed for items deleted from the list since Load, using the same
                // ParentID the kept items were linked to.
                if (_removeList != null)
                {
                    foreach (KeyValuePair<int, LineItem> li in _removeList)
                    {
                        DeletehildItem(ParentID, li.Value.ID, DC);
                    }
                }
                if (!(IncTrans))
                {
                    DC.Commit();
                }

            }
            catch (Exception)
            {
                // Any failure rolls back DC, including a connection supplied by the caller, and
                // then rethrows the original exception.
                DC.RollBack();
                throw ;
            }
            finally
            {
                if (!IncTrans)
                {
                    DC.Close();
                }
            }
        } 
        #endregion

        #region ADD(LineItem Lt)
        public virtual void Add(LineItem Lt)
        {
            base.Add(Lt); 
        }
        #endregion

        #region Add(int ItemID)
        /// <summary>
        /// Wraps the ID in a LineItem built through its (int, bool) constructor and adds it.
        /// </summary>
        public virtual void Add(Int32 ItemID)
        {
            base.Add(new LineItem(ItemID, true));
            
        }
	    #endregion

        #region GetItems(bool ActiveOnly)
        /// <summary>
        /// Get all items with sub items 
        /// </summary>
        /// <param name="ActiveOnly">True if return active items only</param>
        /// <returns></returns>
        public static ItemsCollection GetItems(bool ActiveOnly)
        {
            DataTable Dt = new DataTable();
            DataTable SItemsTable = new DataTable();
            DataTable SudfItemTable = new DataTable();
            DataTable IUdfTable = new DataTable();
            DataTable ILTypeData = new DataTable();
            
            String ITemCaches = null;
            String strSQLS = null;
            string SQL = null;
            string SQLRelation = null;
            string SQLUdfItems = null;
                                    

            // Five independent queries feed one pass: the item rows drive the loop, and every
            // LineItem.Fill receives the same four auxiliary tables.
            strSQLS = Sqls.GetIt(SQPE.ItemSubItemsTable);
            
            ITemCaches = Sqls.GetIt(SQPE.SubItemsCache);
            SQL = Sqls.GetIt(SQPE.ItemsSQL1);

            // Filters are appended directly to the ItemsSQL1 text, so that template must end in a
            // WHERE clause that accepts further And terms.
            if (ActiveOnly)
            {
                SQL += " And LineItems.Active=" + (int) ObjectStatus.Active;
            }
            SQL += " And CompanyID = " +  Services.CurrentCompanyID ; 
            SQL += @" Order By SortOrder , Name ";
            
            
            
            SQLUdfItems = Sqls.GetIt(SQPE.ItemsUDFSQl);
            SQLRelation = Sqls.GetIt(SQPE.ItemsRelation);
            // The relation query gets the same active filter, so the sub-item rows follow the same
            // status rule as the items.
            if (ActiveOnly)
            {
                SQLRelation += " And LI.Active=" + (int)ObjectStatus.Active;
            }
            SQLRelation += " Order  by Li.SortOrder , LI.Name";

            DbTools.Fill(ref Dt, SQL , Services.ConnectionString);
            DbTools.Fill(ref SItemsTable, SQLRelation, Services.ConnectionString);
            DbTools.Fill(ref SudfItemTable, SQLUdfItems, Services.ConnectionString);
            DbTools.Fill(ref ILTypeData, strSQLS, Services.ConnectionString);
            DbTools.Fill(ref IUdfTable, ITemCaches, Services.ConnectionString);
        
            

            ItemsCollection Its = new ItemsCollection();
            
            foreach (DataRow dr in Dt.Rows)
            {
                LineItem li = new LineItem();
                li.Fill(dr, SItemsTable, SudfItemTable, IUdfTable, ILTypeData);
                Its.Add(li);
            }
            return Its;
        }
	    #endregion

         #region GetItems(ObjectStatus Status, int CategoryID, String OrderExpr)
        /// <summary>
        /// Get all items with sub items 
        /// </summary>
        /// <param name="Status">Status of the items to return, Unspesified returns all</param>
        /// <param name="CategoryID">Category of the items, zero or less returns all</param>
        /// <param name="OrderExpr">Sort expression</param>
        /// <returns></returns>
        public static ItemsCollection GetItems(ObjectStatus  Status, int CategoryID , String OrderExpr )
        {
            DataTable Dt = new DataTable();
            String AndTxt = "";
            // Unspesified leaves AndTxt empty, so neither query gets a status filter; any other
            // status adds Active equal to the enum's integer value.
            if (Status != ObjectStatus.Unspesified )
            {
                AndTxt = "Active=" + (int)Status;
            }

            DataTable SItemsTable = new DataTable();
            DataTable SudfItemTable = new DataTable();
            DataTable IUdfTable = new DataTable();
            DataTable ILTypeData = new DataTable();

            String ITemCaches = null;
            String strSQLS = null;
            String SQL = null;
            String SQLRelation = null;
            String SQLUdfItems = null;
            String SqlUDFItemFilter = null;
            int i;


            strSQLS = Sqls.GetIt(SQPE.ItemSubItemsTable);

            ITemCaches = Sqls.GetIt(SQPE.SubItemsCache);
            SQL = Sqls.GetIt(SQPE.ItemsSQL1);

            // Return only the enabled flag
            if (SQL.IndexOf("LI ") != -1)
                SQL = SQL + (String.IsNullOrEmpty(AndTxt) ? "" : " and LI." + AndTxt);
            else
                SQL = SQL + (String.IsNullOrEmpty(AndTxt) ? "" : " and LineItems." + AndTxt);
            // Every status keeps to the current company's items; the relation query has no company column.
            SQL = SQL + " And CompanyID=" + Services.CurrentCompanyID;




            // The category filter is applied to both the item query and the relation query, so
            // sub-item rows match the items returned.
            if (CategoryID > 0)
            {
                SQL = SQL + " And CategoryID=" + CategoryID;
            }
            // OrderExpr is appended as given; when it is empty, the default SortOrder, Name order
            // is used.
            if (!string.IsNullOrEmpty(OrderExpr))
            {
                SQL = SQL + " Order By " + OrderExpr;
            }
            else 
            {
                SQL = SQL + " Order By SortOrder , Name ";
            }




            SQLUdfItems = Sqls.GetIt(SQPE.ItemsUDFSQl);
            SQLRelation = Sqls.GetIt(SQPE.ItemsRelation);
            // Return only the enabled flag
            if (SQLRelation.IndexOf("LI ") != -1)
                SQLRelation = SQLRelation + (String.IsNullOrEmpty(AndTxt) ? "" : " and LI." + AndTxt);
            else
                SQLRelation = SQLRelation + (String.IsNullOrEmpty(AndTxt) ? "" : " and LineItems." + AndTxt);
            if (CategoryID > 0)
            {
                SQLRelation = SQLRelation + " And CategoryID=" + CategoryID;
            }

            SQLRelation = SQLRelation + " Order  by Li.SortOrder , LI.Name";

            // The first 18 characters of the item query are replaced by a select of LineItems.ID,
            // which turns the query into an ID list with the same filters for the UDF subquery.
            SqlUDFItemFilter = "Select LineItems.ID " + SQL.Substring(18);
            // The text from the first "order" onward is cut away, because SQL Server rejects ORDER
            // BY in an IN subquery without TOP. For example, if "order" sits at index 150, only
            // characters 0 to 149 are kept.
            i = SqlUDFItemFilter.ToLower().IndexOf("order");
            if (i > -1)
            {
                SqlUDFItemFilter = SqlUDFItemFilter.Substring(0, i);

            }

            // UDF rows are limited to objects that the filtered item query would return.
            SQLUdfItems = SQLUdfItems + " And ObjectID In (" + SqlUDFItemFilter + ")";


            DbTools.Fill(ref Dt, SQL, Services.ConnectionString);
            DbTools.Fill(ref SItemsTable, SQLRelation, Services.ConnectionString);
            DbTools.Fill(ref SudfItemTable, SQLUdfItems, Services.ConnectionString);
            DbTools.Fill(ref ILTypeData, strSQLS, Services.ConnectionString);
            DbTools.Fill(ref IUdfTable, ITemCaches, Services.ConnectionString);



            ItemsCollection Its = new ItemsCollection();

            foreach (DataRow dr in Dt.Rows)
            {
                LineItem li = new LineItem();
                li.Fill(dr, SItemsTable, SudfItemTable, IUdfTable, ILTypeData);
                Its.Add(li);
            }
            return Its;
        }
        #endregion

        /// <summary>
        /// Loads the non-deleted children of ParentID in SortOrder, with no extra condition.
        /// </summary>
        public void Load(int ParentID )
        {
            Load(ParentID, "" , SortDirection.Ascending, "" );
            
        }

        /// <summary>
        /// ParentID -1 restricts the result to top-level items, that is, items that are nobody's
        /// child.
        /// </summary>
        public void Load(string OrderByExpr ,SortDirection  dir )
        {
            Load(-1, OrderByExpr, dir, "");
        }
        public void Load(string OrderByExpr ,string Condition )
        {
            Load(-1 ,OrderByExpr , SortDirection.Ascending, Condition);
        }
        /// <summary>
        /// Loads every non-deleted top-level item in SortOrder.
        /// </summary>
        public void Load()
        {
            Load(-1, "", SortDirection.Ascending, "");
        }
       
        #region Load(int ParentID, String OrderByExpr, SortDirection  dir)
        /// <summary>
        /// Load the Item list 
        /// </summary>
        /// <param name="ParentID">The parent ID incase of loading the collection of child items</param>
        /// <param name="OrderByExpr"></param> 
        public void Load(int ParentID  , String OrderByExpr, SortDirection  dir , string Condition)
        {

            try
            {
                // The list is emptied first, so a reload replaces its contents instead of
                // appending.
                this.Clear();
                String strSQL = "";
                string Cond = "";
                 
                // Deleted items are excluded in every case.
                Cond = "    active <> " + (int)ObjectStatus.Deleted; 
                
                
                if (!string.IsNullOrEmpty(Condition)) 
                {
                    if (!string.IsNullOrEmpty(Cond))
                    {
                        Cond += " and ";
                    }
                    Cond += "    active <> " + (int)ObjectStatus.Deleted;
                    
                    if (!string.IsNullOrEmpty(Cond ))
                    {
                        Cond += " and ";

                    }
                    Cond += Condition;
                }
               // The top-level restriction applies for ParentID -1, or when Condition contains
               // "parent is null" in any case. Condition must not be null, because it is
               // lower-cased here.
               if (ParentID == -1 || Condition.ToLower ().IndexOf ("parent is null") > -1)
                {

                    if (!string.IsNullOrEmpty(Cond))
                    {
                        Cond += " and ";

                    }
                    Cond += " Not   Exists (select ChildLineItemID from LineItemsRelations where ChildLineItemID = lineItems.ID  ) ";
                }
                
                strSQL = "Select * from LineItems ";
                // For a positive parent, the inner join keeps only that parent's children.
                // ParentID 0, or a negative other than -1, loads all non-deleted items without
                // either restriction.
                if (ParentID > 0)
                {
                    strSQL += " inner Join LineItemsRelations LR on LR.ChildLineItemID = LineItems.ID " +
                        " And Lr.ParentLineItemID =  " + ParentID;
                }
                // Left joins keep items that have no attributes; each attribute adds another row
                // for the same item.
                strSQL += " Left Join UdfItems CA On Ca.ObjectID=LineItems.ID " + 
                          " and Active  <> " +  (int)ObjectStatus.InActive ;
                strSQL += " left Join UDF Da On Ca.UDFID = DA.UDFID " + 
                          " And DA.ObjectCode='Item'  ";
                strSQL += " where " + Cond;

                
                if (!String.IsNullOrEmpty(OrderByExpr.Trim()))
                {
                    strSQL += " Order By " + OrderByExpr;
                }
                else 
                {
                    strSQL += " order by LineItems.SortOrder";
                }
                // The direction is appended after the whole order expression, so with several
                // columns it applies only to the last one.
                strSQL = strSQL + (dir == SortDirection.Descending ? " Desc" : " ASC ");
                int CurrentID = 0;
                LineItem CurrentItem = null;
                UDFItem cItem = null;


                // A fresh snapshot is started, so deletion indices refer to this load.
                _OrgList = new List<LineItem>();
                using (System.Data.IDataReader dr = DbTools.ExecuteReader(strSQL, null, DataCon.ConnectionString))
                {
                    while (dr.Read())
                    {
                        // Consecutive rows with the same first-column value form one item. For
                        // example, rows with IDs 5, 5, 7 give two items, and item 5 can collect
                        // two attributes.
                        if (CurrentID != dr.GetInt32(0))
                        {
                            CurrentID = dr.GetInt32(0);
                            CurrentItem = new LineItem();
                            CurrentItem.Fill(dr);

                            this.Add(CurrentItem);

                            // Each new item gets its own empty attribute collection before its
                            // rows are read.
                            CurrentItem._Attributes = new UDFItemCollection(typeof(LineItem).Name, 0, CurrentConnection);

                            // A null Title means the left join found no attribute for this row.
                            if (!(dr["Title"] is DBNull))
                            {
                                cItem = new UDFItem();
                                cItem.FillGLB(dr);
                                if (cItem.UDfItemID > 0)
                                {
                                    CurrentItem._Attributes.Add(cItem);
                                }
                            }
                            // The clone is taken after the item's first row, so attributes added
                            // from later rows go only to the live item.
                            _OrgList.Add((LineItem)CurrentItem.Clone());
                        }
                        else
                        {
                            if (!(dr["Title"] is DBNull))
                            {
                                cItem = new UDFItem();
                                cItem.FillGLB(dr);
                                if (cItem.UDfItemID > 0)
                                {
                                    CurrentItem._Attributes.Add(cItem);
                                }
                            }
                        }


                    }
                }

            }
            catch (Exception)
            {
                throw;
            }
            // Adding items raised ItemAdded and set the flag, so it is reset once the list matches
            // what was read.
            _IsDirty = false;
        }
            #endregion

       
        #region Fill(DataTable Dt Dt)
        /// <summary>
        /// Replaces the contents with one LineItem per row; each add raises ItemAdded and sets the
        /// dirty flag.
        /// </summary>
        private void Fill(DataTable Dt)
        { 
            this.Clear();
            // Enumerating the all rows collection
            foreach (DataRow dr in Dt.Rows)
            {
                LineItem li = new LineItem();
                li.Fill(dr);
                this.Add(li);
            }
        }
        #endregion

        #region Fill(IDataReader  Dt)
        /// <summary>
        /// Replaces the contents with one LineItem per remaining reader row, reading until the
        /// reader is exhausted.
        /// </summary>
        private void Fill(IDataReader Dt)
        {
            this.Clear();
            while (Dt.Read())
            {
                LineItem li = new LineItem();
                li.Fill(Dt);
                this.Add(li);
            }

        }
        #endregion

        #region SaveClientSpssecialItems(int saveClientID)
        public void SaveClientSpssecialItems(int saveClientID)
        {

            try
            {

                DataSet Ds = new DataSet();
                String Query = "";
                String TxtScript = null;


                // After this call, Query holds the statement text that serves as the per-item
                // template below.
                Ds = Services.FillDataSet( Sqls.GetIt (SQPE.ItemsClientSpecialItem ) + "  where ClientID=" + saveClientID ,true, ref Query );
                
                // All existing rows for the client are deleted first, so the current list becomes
                // the client's whole set.
                Services.ExecuteQuery("Delete From ClientLineItems where ClientID=" + saveClientID);


                
                LineItem it = null;
                
                foreach (LineItem li in this)
                {
                    it = li;
                    // Each Replace lower-cases the whole text, so the placeholders match in any
                    // case and the statement ends up lower-case. For example, BasePrice 12.5 and
                    // ID 40 put 12.5 and 40 in place of @price and @lineitemid, and @subitemid
                    // takes CreatorID.
                    TxtScript = Query.ToLower ().Replace ("@price", it.BasePrice.ToString());
                    TxtScript = TxtScript.ToLower().Replace("@lineitemid", it.ID.ToString());
                    TxtScript = TxtScript.ToLower().Replace("@subitemid", it.CreatorID.ToString());
                    TxtScript = TxtScript.ToLower().Replace("@clientid", saveClientID.ToString());

                    // ShowError is cleared before each statement, so a non-empty value afterwards
                    // belongs to this item and stops the loop with an exception.
                    Services.ShowError = "";

                    Services.ExecuteQuery(TxtScript );
                   
                    if (!string.IsNullOrEmpty(Services.ShowError ))
                    {
                        TORVARAExecption  Ex = new TORVARAExecption (Services.ShowError) ; 
                        throw Ex;
                    }
                }

                
                ClientID = saveClientID;

            }
            catch (Exception) 
            { 
                throw ; 
            }
          
        }
        #endregion

        #region AnalyizeItem(ArrayList Its , int Success)
        /// <summary>
        /// Each name is split at its first colon. For example, "Labor:Overtime" gives Pos 6,
        /// ItemName "Labor" and SubItemName "Overtime", and the base item is then looked up by
        /// exact name.
        /// </summary>
        protected static bool AnalyizeItem(ArrayList Its , ref int Success)
        {
            LineItem it = null;
            string ItemName = null;
            string SubItemName = null;

            foreach (LineItem ItemL in Its)
            {


                it = ItemL;
                int Pos = Strings.InStr(1, it.Name, ":", CompareMethod.Binary);
                
                LineItem li = new LineItem();

                ItemName = Strings.Mid(it.Name, 1, Pos - 1);
                SubItemName = Strings.Mid(it.Name, Pos + 1);
                //  Load the line item from the baseItems


                DataSet ds = Services.FillDataSet(Sqls.GetIt(Dramelio.Common.SQLS.SQPE.BaseItemsSQL) + "  Where Name='" + ItemName.Trim().Replace("'", "''") + "'", false);

                // Stops at the first entry whose item name has no base item and returns false;
                // entries already handled stay saved and counted in Success.
                if (ds.Tables[0].Rows.Count == 0)
                {
                    return false;
                }
                else
                {

                    li.ID = (int)ds.Tables[0].Rows[0]["ID"];
                    li.Load(li.ID);
                }
                // Of the subItem exists update it wiht the new values

                li.SItems.Load(li.ID);

                SubItem sit = new SubItem(li.SItems);
                bool Found = false;
                Found = false;
                // Names are compared trimmed and case-insensitively. Every sub-item with a
                // matching name is updated and saved, and each one adds one to Success.
                foreach (SubItem s in li.SItems)
                {
                    if (s.Name.Trim().ToLower() == SubItemName.Trim().ToLower())
                    {
                        Found = true;
                        foreach (SubItem ss in li.SItems)
                        {
                            if (ss.Name.ToLower().Trim() == SubItemName.ToLower().Trim())
                            {
                                ss.Name = SubItemName;
                                ss.Price = it.BasePrice;
                                ss.Description = it.Description;
                                ss.AccountNumber = it.AccountNumber;
                                ss.LineItemID = li.ID;
                                li.SItems.Save (li.ID, null);
                                Success = Success + 1;
                            }


                        }
                        break;

                    }
                }
                // When there is no match, the prepared sub-item is added to the item's sub-items
                // and saved.
                if (!Found)
                {
                    //  of the subitem do not exist add it to the item then save it

                    sit.Name = SubItemName;
                    sit.Price = it.BasePrice;
                    sit.Description = it.Description;
                    sit.AccountNumber = it.AccountNumber;
                    sit.LineItemID = li.ID;
                    li.SItems.Add(sit);
                    li.SItems.Save ( li.ID, null);
                    Success = Success + 1;
                }


            }
            return true;
        }
        #endregion
        
        #region GetDefaultItem(LineItemType itemType) 
        public  static  LineItem GetDefaultItem(LineItemType itemType)
        {
            // A cached item is returned as the same instance to every caller.
            if (defaultItems.ContainsKey(itemType))
            {
                return defaultItems[itemType];
            }
            LineItem li = null;
            using (IDataReader dr = DbTools.ExecuteReader(Sqls.GetIt(SQPE.BaseItemsSQL) + "  Where Type=" + (int)itemType, null, DataCon.ConnectionString))
            {

                // Only the first row of that type is used; it is cached and returned.
                while (dr.Read())
                {
                    li = new LineItem();
                    li.Fill(dr);
                    defaultItems.Add(itemType, li);
                    return li;

                }
            }
            // If no row has that type, a SystemItem named "Default " plus the enum name is saved,
            // cached and returned.
            if (li == null)
            {
                //  create this type if not
                li = new LineItem();
                li.Name = "Default " + itemType.ToString();
                li.Active = ObjectStatus.SystemItem;
                li.Type = itemType;
                li.Save();
                defaultItems.Add(itemType, li);
                return li;

            }
            return null;
            


          
        }
        #endregion
  
        #region PopulateFromReader(string st, System.Data.SqlClient.SqlParameter[] Parms)
        
        /// <summary>
        /// Replaces the contents with one LineItem per row of the given query.
        /// </summary>
        private void PopulateFromReader(string st, System.Data.SqlClient.SqlParameter[] Parms)
        {
            this.Clear();
            using (System.Data.IDataReader rs = DbTools.ExecuteReader(st, Parms, DataCon.ConnectionString))
            {
                while (rs.Read())
                {
                    LineItem Li = new LineItem();
                    Li.Fill(rs);
                    Add(Li);
                }
            }
        }
        #endregion

        #region LoadSynced()

        /// <summary>
        /// Fills the list from the ItemsUnSynced query.
        /// </summary>
        private void LoadSynced()
        {
            string Sql = Sqls.GetIt(SQPE.ItemsUnSynced);
            PopulateFromReader(Sql, null);
        }
        #endregion

        #region GetUnSynced()

        public static ItemsCollection GetUnSynced()
        {
            ItemsCollection its = new ItemsCollection();
            its.LoadSynced();
            return its;
        }
        #endregion

        #region GetItemsHaveSubItems
        public static ItemsCollection GetItemsHaveSubItems() 
        {
            ItemsCollection its = new ItemsCollection();
            // Selects active items that at least one SubItems row points at.
            String txt = Sqls.GetIt (SQPE.BaseItemsSQL) + "  where Active = " + (int)ObjectStatus.Active + " and  Exists (Select ID from SubItems Where lineItemID = Lineitems.ID ) ";
            using (IDataReader d = DbTools.ExecuteReader( txt , null , DataCon.ConnectionString ))
            {
                while (d.Read ())
                {
                    LineItem li = new LineItem();
                    li.Fill(d);
                    its .Add (li );
                }
            }
            
            
            
            
            return its ;
        
        } 
        #endregion

        public ItemsCollection()
        {
            // All add and delete tracking depends on this subscription.
            ListChanged += Items_ListChanged;
        }

        #region Items_ListChanged
        private void Items_ListChanged(object sender, System.ComponentModel.ListChangedEventArgs e)
        {
            // NewIndex is the deleted position. The snapshot entry at that index is taken as the
            // removed item and dropped, so later indices still line up. For example, after loading
            // [A, B, C], removing index 1 records B and leaves [A, C].
            if (e.ListChangedType == System.ComponentModel.ListChangedType.ItemDeleted)
            {
                if (_removeList == null)
                {
                    _removeList = new Dictionary<int, LineItem>();
                }
                // A list not built by Load has no snapshot, so nothing is recorded, but the flag
                // is still set.
                if (_OrgList != null)
                {

                    if (_OrgList.Count - 1 >= e.NewIndex)
                    {
                        LineItem  li = _OrgList[e.NewIndex];
                        _OrgList.Remove(li);
                        // Only items with a positive ID are recorded, since only those can have
                        // link rows to delete.
                        if(li .ID >0)
                        _removeList.Add(li .ID , li );
                    }
                }
                _IsDirty = true;
            }
            else if (e.ListChangedType == System.ComponentModel.ListChangedType.ItemAdded)
            {
                _IsDirty = true;
            }
        }
        #endregion
       #endregion

        

             
    }
}
