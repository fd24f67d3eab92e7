/*
 * Models a print station: its printer path, layout settings and printer control codes, loaded from
 * and saved to a database table, plus the code that builds and sends kitchen-style tickets to the
 * station's printer. Each control-code group is stored as one pipe-separated string and parsed on
 * demand into a cached CodeItems list. UpdateCodes writes the lists back into the strings, and
 * Save runs it before the base save. SendToStations keeps the active items linked to this station,
 * groups them by category, lays them out as plain text with the code strings spliced in, and
 * passes the result to PrinterFunctions.PrintCommand.
 */
namespace Dramelio.Catalog
{
    using Dramelio.Common;
    using Dramelio.Common.Caching;
    using Dramelio.Common.SQLS;
    using Dramelio.Companies;
    using Dramelio.Data;
    using Dramelio.Data.Attributes;
    using Dramelio.Data.Extensions;
    using Dramelio.Data.Tools;
    using Dramelio.Logging;
    using Dramelio.Model.Employees;
    using Dramelio.Order;
    using Dramelio.Order.OrderItems;
    using Dramelio.Templates;
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Data;
    using System.Data.Common;
    using System.Drawing.Printing;
    using System.Linq;
    using System.Text;
    using System.Xml.Serialization;

    [Serializable, DBTable("Stations", new string[] { "StationID" }, "StationID", "FillPricekey"), XmlRoot("Stations")]
    public class Station : CompanyBusinessObject
    {
        // Parsed caches for each control-code group. Each one stays null until its getter first
        // parses the matching string field, and SetCodes sets them back to null so the next read
        // parses again.
        private CodeItems _CCCodesList;
        private CodeItems _CCHeaderCodeList;
        private CodeItems _CommentCodeList;
        private CodeItems _CutCodeList;
        private CodeItems _HeaderFontCodeList;
        private CodeItems _ItemsFontCodeList;
        private CodeItems _OpenDrawerCodeList;
        private CodeItems _ResetFontCodeList;
        private CodeItems _TicketFontCodes;
        // Station items, loaded from the database on the first read of Items and kept from then
        // on; Save writes them only when this is non-null.
        private StationItems _items;
        private int _fontSize;
        private string _fontName;
        private int _extrFeedLines;
        private int _lineWidth;
        private int _stationID;
        private string _stationName;
        // Raw code strings as stored in the table, one "Code;Type" entry per code, joined with
        // "|". UpdateCodes rebuilds them from the cached lists.
        private string _itemsFontCodesListStr;
        private string _ticketFontCodesStr;
        private string _ccCodesStr;
        private string _openDrawerCodesStr;
        private string _printerPath;
        private string _headerFontCodesListStr;
        private string _ccHeaderCodesStr;
        private string _cutCodesListStr;
        private StationType _type;
        private string _resetFontCodesListStr;
        private string _commentFontCodesListStr;

        public Station() : this(0)
        {
        }

        // Starting separator text; SendToStations replaces it with a LineWidth-long run of dashes
        // on every call, so this initial value appears only if nothing is sent.
        private string SeperatorStr = "-----------------------";

        // StationID 0 builds an empty, unsaved station. Any other value loads that row, and Fill
        // then overwrites the Arial default set just before.
        public Station(int StationID)
        {
            // Set before Load so Fill can replace it; Fill also falls back to Arial when the
            // column is NULL.
            this.FontName = "Arial";
            if (StationID != 0)
            {
                this.Load(StationID);
            }
            // Assigned after Load, so the base type tag is set however Load ends.
            base.MyType = Dramelio.Companies.CompanyObjectType.Station;
        }

        // Parses CutCodesListStr into CodeItem entries on first access and then returns the same
        // cached list, so changes made to the list stay there until UpdateCodes copies them back.
        // A null string gives an empty cached list; it is not parsed again later even if the
        // string changes, unless SetCodes or Fill clears the cache.
        public virtual CodeItems CutCodeList
        {
            get
            {
                int index;
                if (this._CutCodeList != null)
                {
                    return this._CutCodeList;
                }
                this._CutCodeList = new CodeItems();
                if (this.CutCodesListStr == null)
                {
                    return this._CutCodeList;
                }
                // RemoveEmptyEntries drops the empty piece before the leading "|" that UpdateCodes
                // writes; "|a;Str|b;Hex" yields two entries, "a;Str" and "b;Hex".
                string[] codes = this.CutCodesListStr.Split("|".ToCharArray(), StringSplitOptions.RemoveEmptyEntries);
                for (index = 0; index <= (codes.Length - 1); index++)
                {
                    this._CutCodeList.Add(new CodeItem(codes[index]));
                }
                return this._CutCodeList;
            }
        }

        // Same lazy parse-and-cache as CutCodeList, fed from OpenDrawerCodesStr; OpenDrawer sends
        // this list to the printer.
        public virtual CodeItems OpenDrawerCodeList
        {
            get
            {
                int index;
                if (this._OpenDrawerCodeList != null)
                {
                    return this._OpenDrawerCodeList;
                }
                this._OpenDrawerCodeList = new CodeItems();
                if (this.OpenDrawerCodesStr == null)
                {
                    return this._OpenDrawerCodeList;
                }
                string[] codes = this.OpenDrawerCodesStr.Split("|".ToCharArray(), StringSplitOptions.RemoveEmptyEntries);
                for (index = 0; index <= (codes.Length - 1); index++)
                {
                    this._OpenDrawerCodeList.Add(new CodeItem(codes[index]));
                }
                return this._OpenDrawerCodeList;
            }
        }

        // Lazy cached parse of CommentFontCodesListStr; nothing else in this class reads the
        // resulting list except UpdateCodes.
        public virtual CodeItems CommentCodeList
        {
            get
            {
                int index;
                if (this._CommentCodeList != null)
                {
                    return this._CommentCodeList;
                }
                this._CommentCodeList = new CodeItems();
                if (this.CommentFontCodesListStr == null)
                {
                    return this._CommentCodeList;
                }
                string[] codes = this.CommentFontCodesListStr.Split("|".ToCharArray(), StringSplitOptions.RemoveEmptyEntries);
                for (index = 0; index <= (codes.Length - 1); index++)
                {
                    this._CommentCodeList.Add(new CodeItem(codes[index]));
                }
                return this._CommentCodeList;
            }
        }

        // Lazy cached parse of HeaderFontCodesListStr, built the same way as the other code lists.
        public virtual CodeItems HeaderFontCodeList
        {
            get
            {
                int index;
                if (this._HeaderFontCodeList != null)
                {
                    return this._HeaderFontCodeList;
                }
                this._HeaderFontCodeList = new CodeItems();
                if (this.HeaderFontCodesListStr == null)
                {
                    return this._HeaderFontCodeList;
                }
                string[] codes = this.HeaderFontCodesListStr.Split("|".ToCharArray(), StringSplitOptions.RemoveEmptyEntries);
                for (index = 0; index <= (codes.Length - 1); index++)
                {
                    this._HeaderFontCodeList.Add(new CodeItem(codes[index]));
                }
                return this._HeaderFontCodeList;
            }
        }

        // Lazy cached parse of ResetFontCodesListStr; SendToStations appends its codes at the very
        // end of every ticket, after the cut codes.
        public virtual CodeItems ResetFontCodeList
        {
            get
            {
                int index;
                if (this._ResetFontCodeList != null)
                {
                    return this._ResetFontCodeList;
                }
                this._ResetFontCodeList = new CodeItems();
                if (this.ResetFontCodesListStr == null)
                {
                    return this._ResetFontCodeList;
                }
                string[] codes = this.ResetFontCodesListStr.Split("|".ToCharArray(), StringSplitOptions.RemoveEmptyEntries);
                for (index = 0; index <= (codes.Length - 1); index++)
                {
                    this._ResetFontCodeList.Add(new CodeItem(codes[index]));
                }
                return this._ResetFontCodeList;
            }
        }

        // Lazy cached parse of TicketFontCodesStr; these codes are the first control sequence in
        // every ticket, just after the leading blank line.
        public virtual CodeItems TicketFontCodes
        {
            get
            {
                int index;
                if (this._TicketFontCodes != null)
                {
                    return this._TicketFontCodes;
                }
                this._TicketFontCodes = new CodeItems();
                if (this.TicketFontCodesStr == null)
                {
                    return this._TicketFontCodes;
                }
                string[] codes = this.TicketFontCodesStr.Split("|".ToCharArray(), StringSplitOptions.RemoveEmptyEntries);
                for (index = 0; index <= (codes.Length - 1); index++)
                {
                    this._TicketFontCodes.Add(new CodeItem(codes[index]));
                }
                return this._TicketFontCodes;
            }
        }

        // Lazy cached parse of CCCodesStr, in the same way as the other code lists.
        public virtual CodeItems CCCodesList
        {
            get
            {
                int index;
                if (this._CCCodesList != null)
                {
                    return this._CCCodesList;
                }
                this._CCCodesList = new CodeItems();
                if (this.CCCodesStr == null)
                {
                    return this._CCCodesList;
                }
                string[] codes = this.CCCodesStr.Split("|".ToCharArray(), StringSplitOptions.RemoveEmptyEntries);
                for (index = 0; index <= (codes.Length - 1); index++)
                {
                    this._CCCodesList.Add(new CodeItem(codes[index]));
                }
                return this._CCCodesList;
            }
        }

        // Lazy cached parse of CCHeaderCodesStr, in the same way as the other code lists.
        public virtual CodeItems CCHeaderCodeList
        {
            get
            {
                int index;
                if (this._CCHeaderCodeList != null)
                {
                    return this._CCHeaderCodeList;
                }
                this._CCHeaderCodeList = new CodeItems();
                if (this.CCHeaderCodesStr == null)
                {
                    return this._CCHeaderCodeList;
                }
                string[] codes = this.CCHeaderCodesStr.Split("|".ToCharArray(), StringSplitOptions.RemoveEmptyEntries);
                for (index = 0; index <= (codes.Length - 1); index++)
                {
                    this._CCHeaderCodeList.Add(new CodeItem(codes[index]));
                }
                return this._CCHeaderCodeList;
            }
        }

        // Lazy cached parse of ItemsFontCodesListStr, the only code-list getter that declares its
        // loop counter inside the loop.
        public virtual CodeItems ItemsFontCodeList
        {
            get
            {
                if (this._ItemsFontCodeList != null)
                {
                    return this._ItemsFontCodeList;
                }
                this._ItemsFontCodeList = new CodeItems();
                if (this.ItemsFontCodesListStr == null)
                {
                    return this._ItemsFontCodeList;
                }
                string[] codes = this.ItemsFontCodesListStr.Split("|".ToCharArray(), StringSplitOptions.RemoveEmptyEntries);
                for (int i = 0; i <= (codes.Length - 1); i++)
                {
                    this._ItemsFontCodeList.Add(new CodeItem(codes[i]));
                }
                return this._ItemsFontCodeList;
            }
        }

        // Loads the line items linked to this station on first read by joining LineItemsStations
        // to LineItems. It uses the StationID held at that moment and caches the result, so a
        // later change of StationID does not reload the items.
        public virtual StationItems Items
        {
            get
            {
                if (this._items == null)
                {
                    this._items = new StationItems();
                    string SQL = "select LineItems.* ,StationItemID from LineItemsStations  Inner Join Lineitems On LineItems.ID = LineItemID where StationID=" + this.StationID;
                    // The reader is disposed in the finally block, so it is released even if Fill
                    // throws partway through a row.
                    IDataReader rd = DbTools.ExecuteReader(SQL, null, DataCon.ConnectionString);
                    try
                    {
                        while (rd.Read())
                        {
                            LineItemStation s = new LineItemStation();
                            s.Fill(rd);
                            // The link-row key comes from the joined StationItemID column, which
                            // Fill is not given as part of the line item itself.
                            s.ItemStationID = rd["StationItemID"].ToInt();
                            s.StationID = this.StationID;
                            this._items.Add(s);
                        }
                    }
                    finally
                    {
                        if (rd != null)
                        {
                            rd.Dispose();
                        }
                    }
                }
                return this._items;
            }
            protected set
            {
                this._items = value;
            }
        }

        // Counts the rows that join a line item named 'Special Item' with this ID to any station
        // in LineItemsStations. A null or DBNull scalar, or a count of 0, gives false.
        public static bool IsDefaultItem(int ItemID)
        {
            object count = DbTools.ExecuteScaller("Select count(Lit.ID) from LineItems LIT inner Join LineItemsStations Lsta On Lit.id= lsta.lineitemid Where Name='Special Item' and Lit.ID=" + ItemID, null, Services.ConnectionString);
            return ((((count != null) && !AConv.IsDBNull(count)) && (count.ToInt() > 0)) ? true : false);
        }

        // Reads the station row joined through Sqls.GetObjJoin and passes each returned row to
        // Fill, so the last row wins. It returns true even when no row matches and the fields keep
        // their earlier values.
        public virtual bool Load(int StationID)
        {
            IDataReader rd = DbTools.ExecuteReader("Select * from Stations " + Sqls.GetObjJoin("StationID", CompanyObjectType.Station) + " Where StationID=" + StationID, null, DataCon.ConnectionString);
            try
            {
                while (rd.Read())
                {
                    this.Fill(rd);
                }
            }
            finally
            {
                if (rd != null)
                {
                    rd.Dispose();
                }
            }
            return true;
        }

        // Shortcut that calls Save with a null connection object.
        public virtual bool Save()
        {
            return this.Save(null);
        }

        // Replaces all nine raw code strings at once and clears every parsed cache. That makes the
        // next getter call parse the new strings instead of returning lists built from the old
        // ones. The parameters come in a different order from the assignments, so match them by
        // name.
        public virtual void SetCodes(string OpenCodes, string CutCodes, string ItemsCodes, string CommentCodes, string CCFontCodes, string CCHeaderCode, string ResetCodes, string TicketCodes, string HeaderCodes)
        {
            this.CCCodesStr = CCFontCodes;
            this.CCHeaderCodesStr = CCHeaderCode;
            this.CommentFontCodesListStr = CommentCodes;
            this.CutCodesListStr = CutCodes;
            this.OpenDrawerCodesStr = OpenCodes;
            this.HeaderFontCodesListStr = HeaderCodes;
            this.ItemsFontCodesListStr = ItemsCodes;
            this.ResetFontCodesListStr = ResetCodes;
            this.TicketFontCodesStr = TicketCodes;
            this._CutCodeList = null;
            this._CCCodesList = null;
            this._CCHeaderCodeList = null;
            this._CommentCodeList = null;
            this._OpenDrawerCodeList = null;
            this._HeaderFontCodeList = null;
            this._ItemsFontCodeList = null;
            this._ResetFontCodeList = null;
            this._TicketFontCodes = null;
        }

        // Serialises every cached code list back into its string field as "|Code;Type" entries.
        // For example, entries ("a", Str) and ("b", Hex) become "|a;Str|b;Hex", and an empty list
        // becomes an empty string rather than null.
        public void UpdateCodes()
        {
            int i = 0;
            // These reads force each lazy getter to parse its string now, before the string is
            // cleared below. Without them, a list not yet touched would be parsed from the empty
            // string and its codes would be lost.
            i = this.CutCodeList.Count;
            i = this.OpenDrawerCodeList.Count;
            i = this.HeaderFontCodeList.Count;
            i = this.CommentCodeList.Count;
            i = this.ItemsFontCodeList.Count;
            i = this.ResetFontCodeList.Count;
            i = this.TicketFontCodes.Count;
            i = this.CCCodesList.Count;
            i = this.CCHeaderCodeList.Count;
            this.CutCodesListStr = "";
            for (i = 0; i <= (this.CutCodeList.Count - 1); i++)
            {
                // Type is written by enum name, which the CodeItem string constructor reads back
                // with Enum.TryParse, so the format survives a save and reload.
                this.CutCodesListStr = this.CutCodesListStr + "|" + this.CutCodeList[i].Code + ";" + this.CutCodeList[i].Type;
            }
            this.OpenDrawerCodesStr = "";
            for (i = 0; i <= (this.OpenDrawerCodeList.Count - 1); i++)
            {
                this.OpenDrawerCodesStr = this.OpenDrawerCodesStr + "|" + this.OpenDrawerCodeList[i].Code + ";" + this.OpenDrawerCodeList[i].Type;
            }
            this.HeaderFontCodesListStr = "";
            for (i = 0; i <= (this.HeaderFontCodeList.Count - 1); i++)
            {
                this.HeaderFontCodesListStr = this.HeaderFontCodesListStr + "|" + this.HeaderFontCodeList[i].Code + ";" + this.HeaderFontCodeList[i].Type;
            }
            this.CommentFontCodesListStr = "";
            for (i = 0; i <= (this.CommentCodeList.Count - 1); i++)
            {
                this.CommentFontCodesListStr = this.CommentFontCodesListStr + "|" + this.CommentCodeList[i].Code + ";" + this.CommentCodeList[i].Type;
            }
            this.ItemsFontCodesListStr = "";
            for (i = 0; i <= (this.ItemsFontCodeList.Count - 1); i++)
            {
                this.ItemsFontCodesListStr = this.ItemsFontCodesListStr + "|" + this.ItemsFontCodeList[i].Code + ";" + this.ItemsFontCodeList[i].Type;
            }
            this.ResetFontCodesListStr = "";
            for (i = 0; i <= (this.ResetFontCodeList.Count - 1); i++)
            {
                this.ResetFontCodesListStr = this.ResetFontCodesListStr + "|" + this.ResetFontCodeList[i].Code + ";" + this.ResetFontCodeList[i].Type;
            }
            this.TicketFontCodesStr = "";
            for (i = 0; i <= (this.TicketFontCodes.Count - 1); i++)
            {
                this.TicketFontCodesStr = this.TicketFontCodesStr + "|" + this.TicketFontCodes[i].Code + ";" + this.TicketFontCodes[i].Type;
            }
            this.CCCodesStr = "";
            for (i = 0; i <= (this.CCCodesList.Count - 1); i++)
            {
                this.CCCodesStr = this.CCCodesStr + "|" + this.CCCodesList[i].Code + ";" + this.CCCodesList[i].Type;
            }
            this.CCHeaderCodesStr = "";
            for (i = 0; i <= (this.CCHeaderCodeList.Count - 1); i++)
            {
                this.CCHeaderCodesStr = this.CCHeaderCodesStr + "|" + this.CCHeaderCodeList[i].Code + ";" + this.CCHeaderCodeList[i].Type;
            }
        }

        // Marks the object dirty, flattens the code lists into their string columns, and resets
        // the Stations cache entry before base.Save writes the row. It returns true after the base
        // save completes.
        public virtual bool Save(Dramelio.Data.DataCon dcon)
        {
            this.dirty = true;
            this.UpdateCodes();
            CacheStorage.ResetItem(CacheItemStatusType.Stations);
            base.Save(dcon);
            // Items that were never read are not loaded just to be saved; the method returns
            // early.
            if (this._items == null)
            {
                return true;
            }
            // Runs after base.Save, so every loaded item receives the StationID the station holds
            // once it has been saved.
            for (int i = 0; i <= (this._items.Count - 1); i++)
            {
                this._items[i].StationID = this.StationID;
            }
            this._items.Save();
            return true;
        }

        // Keeps only the items whose LineItemID is linked to this station, and returns clones of
        // them. It returns null for an empty input rather than running a query with an empty IN
        // list.
        private CaseItemCollection GetMyCaseItems(CaseItemCollection ItemList)
        {
            if (ItemList.Count == 0)
            {
                return null;
            }
            string SQL = "";
            for (int j = 0; j <= (ItemList.Count - 1); j++)
            {
                // Builds a comma-separated ID list, for example "5,9,12" for three items, with no
                // comma after the last entry.
                SQL = SQL + ItemList[j].LineItemID.ToString();
                if (j < (ItemList.Count - 1))
                {
                    SQL = SQL + ",";
                }
            }
            CaseItemCollection csst = new CaseItemCollection(null);
            string SS = Sqls.GetIt(SQPE.StationCategoryies) + " where LineItemsStations.StationID=" + this.StationID + " and  LineItemsStations.LineItemID IN ( " + SQL + ") ";
            IDataReader keys = DbTools.ExecuteReader(SS, null, DataCon.ConnectionString);
            try
            {
                while (keys.Read())
                {
                    // For each linked ID the database returns, every input item with that
                    // LineItemID is cloned. If the query yields the same ID on more than one row,
                    // the matching items are added once per row.
                    int lid = (int) keys["LineItemID"];
                    foreach (CaseItem cit in from item in ItemList where item.LineItemID == lid select item)
                    {
                        csst.Add(cit.Clone());
                    }
                }
            }
            finally
            {
                if (keys != null)
                {
                    keys.Dispose();
                }
            }
            return csst;
        }

        // Same filtering as the CaseItemCollection overload, written for a plain List of CaseItem.
        private CaseItemCollection GetMyCaseItems(List<CaseItem> ItemList)
        {
            if (ItemList.Count == 0)
            {
                return null;
            }
            string SQL = "";
            for (int j = 0; j <= (ItemList.Count - 1); j++)
            {
                SQL = SQL + ItemList[j].LineItemID.ToString();
                if (j < (ItemList.Count - 1))
                {
                    SQL = SQL + ",";
                }
            }
            CaseItemCollection csst = new CaseItemCollection(null);
            string SS = Sqls.GetIt(SQPE.StationCategoryies) + " where LineItemsStations.StationID=" + this.StationID + " and  LineItemsStations.LineItemID IN ( " + SQL + ") ";
            IDataReader keys = DbTools.ExecuteReader(SS, null, DataCon.ConnectionString);
            try
            {
                while (keys.Read())
                {
                    int lid = (int) keys["LineItemID"];
                    foreach (CaseItem cit in from item in ItemList where item.LineItemID == lid select item)
                    {
                        csst.Add(cit.Clone());
                    }
                }
            }
            finally
            {
                if (keys != null)
                {
                    keys.Dispose();
                }
            }
            return csst;
        }

        // Formats the integer value of str as at least four digits with the format string 0000.
        // Then, digit by digit, it turns each zero met while the result still holds only spaces
        // into a space, so leading zeros become padding and later zeros stay. The result is padded
        // on the right with spaces to length, or returned unchanged if it is already that long.
        private string FormatString(string str, int length)
        {
            string realln = "";
            realln = $"{AConv.ToInt(str):0000}";
            string ln = "";
            for (int i = 0; i <= (realln.Length - 1); i++)
            {
                if ((AConv.ToInt(realln[i]) == 0) && (ln.Trim().Length == 0))
                {
                    ln = ln + " ";
                }
                else
                {
                    ln = ln + AConv.ToInt(realln[i]);
                }
            }
            if (ln.Length >= length)
            {
                return ln;
            }
            for (int i = ln.Length; i <= (length - 1); i++)
            {
                ln = ln + " ";
            }
            return ln;
        }

        // Builds one ticket for this station and sends it to PrinterPath. It removes inactive
        // items from the caller's list, which changes that list. It keeps the items linked to this
        // station, groups them into categories and writes, in order: header, categories, feed
        // lines, cut codes and reset codes.
        public virtual void SendToStations(List<CaseItem> ItemList, Dictionary<string, object> ExtraPrintFields)
        {
            CaseItem citm;
            // Removes one non-active item per pass, repeating until none is left; this changes the
            // list the caller passed in.
            while ((citm = ItemList.FirstOrDefault(Item => Item.Status != ObjectStatus.Active)) != null)
            {
                ItemList.Remove(citm);
            }
            // The category grouping is built from cloned, station-filtered items, so nothing
            // written to them here reaches the caller's objects.
            CaseCategories cats = new CaseCategories(this.GetMyCaseItems(ItemList));
            string MessageString = "";
            MessageString = MessageString + @"
";
            MessageString = MessageString + this.TicketFontCodes.GetCodes();
            MessageString = MessageString + DateTime.Now.ToShortDateString() + " " + DateTime.Now.ToShortTimeString() + @"
";
            if (ItemList.Count > 0)
            {
                // The employee name comes from the first item remaining in the caller's list,
                // which need not be linked to this station.
                Employee em = new Employee(ItemList[0].CreatorID, true);
                MessageString = MessageString + em.Name;
            }
            // Each extra field is printed as "key value " right-aligned in a 30-character field,
            // one after another with no line break between them.
            MessageString = ExtraPrintFields.Aggregate<KeyValuePair<string, object>, string>(MessageString, (current, k) => current + PrinterFunctions.FormatString(k.Key + " " + k.Value.ToString() + " ", 30, HorizontalPrintAlignment.Right));
            MessageString = MessageString + @"
";
            // Rebuilt on each call so the separator matches the current LineWidth, for example 32
            // dashes for a LineWidth of 32.
            this.SeperatorStr = PrinterFunctions.FillString("-", this.LineWidth);
            MessageString = MessageString + this.SeperatorStr + @"
";
            using (IEnumerator<CaseCategory> categoryEnumerator = cats.GetEnumerator())
            {
                CaseCategory Cat;
                while (categoryEnumerator.MoveNext())
                {
                    Cat = categoryEnumerator.Current;
                    MessageString = MessageString + Cat.Name + @"
";
                    MessageString = MessageString + this.SeperatorStr + @"
";
                    SortBList<CaseItem> itms = new SortBList<CaseItem>(Cat.Items);
                    // Within a category, items print in ascending guest-number order.
                    itms.ApplySort("GuestNumber", ListSortDirection.Ascending);
                    for (int i = 0; i <= (itms.Count - 1); i++)
                    {
                        CaseItem item = itms[i];
                        // Quantity column, five characters wide, produced by FormatString.
                        MessageString = MessageString + this.FormatString(Convert.ToDecimal(item.Qty).ToString(), 5);
                        // GetDefaultItem runs a query for every item printed, and it creates the
                        // station's default item if none exists yet. An item that is that default
                        // item prints its DisplayName instead of its Name.
                        if (item.LineItemID == GetDefaultItem(this.StationID).ID)
                        {
                            MessageString = MessageString + item.DisplayName;
                            // A newline is added here only when a guest number is present;
                            // otherwise the sub-item name or the next output continues on the same
                            // line.
                            if (item.GuestNumber > 0)
                            {
                                MessageString = MessageString + " -G#" + item.GuestNumber + @"
";
                            }
                        }
                        else
                        {
                            MessageString = MessageString + item.Name;
                            if (item.GuestNumber > 0)
                            {
                                MessageString = MessageString + " -G#" + item.GuestNumber + @"
";
                            }
                        }
                        if (item.SubItemID > 0)
                        {
                            MessageString = MessageString + item.SubItemName + @"
";
                        }
                        string itemNotes = null;
                        // Splits the item's extra description on newlines and keeps only the
                        // non-blank lines. They are printed later, after the children.
                        string[] ArStr = item.ExtraDesc.Split("\n".ToCharArray());
                        for (int j = 0; j <= (ArStr.Length - 1); j++)
                        {
                            if (!string.IsNullOrEmpty(ArStr[j].Trim()))
                            {
                                itemNotes = itemNotes + string.Format("{0:    }", "") + ArStr[j] + @"
";
                            }
                        }
                        // Each child line is indented by FormatString("", 7), shows ":
                        // SubItemName" when it has a sub-item, and is followed by its own
                        // non-empty description lines.
                        using (IEnumerator<CaseItem> childEnumerator = item.Children.GetEnumerator())
                        {
                            CaseItem ChildItem;
                            while (childEnumerator.MoveNext())
                            {
                                ChildItem = childEnumerator.Current;
                                MessageString = MessageString + this.FormatString("", 7) + ChildItem.Name;
                                if (ChildItem.SubItemID > 0)
                                {
                                    MessageString = MessageString + ": " + ChildItem.SubItemName + @"
";
                                }
                                else
                                {
                                    MessageString = MessageString + @"
";
                                }
                                ArStr = ChildItem.ExtraDesc.Split("\n".ToCharArray(), StringSplitOptions.RemoveEmptyEntries);
                                for (int j = 0; j <= (ArStr.Length - 1); j++)
                                {
                                    MessageString = MessageString + this.FormatString("", 7) + ArStr[j] + @"
";
                                }
                            }
                        }
                        // The collected notes are prefixed with indentation once as a whole, so
                        // only the first note line is indented.
                        if (itemNotes != null)
                        {
                            MessageString = MessageString + this.FormatString("", 7) + itemNotes + @"
";
                        }
                    }
                    MessageString = MessageString + this.SeperatorStr + @"
";
                }
            }
            MessageString = MessageString + @"

";
            // The loop runs from 0 to ExtrFeedLines inclusive, adding ExtrFeedLines + 1 newlines;
            // a value of 3 adds four.
            for (int i = 0; i <= this.ExtrFeedLines; i++)
            {
                MessageString = MessageString + @"
";
            }
            // The cut codes come before the reset codes so the paper is cut before the printer
            // state is reset. An empty code list adds nothing to the text.
            MessageString = MessageString + this.CutCodeList.GetCodes();
            MessageString = MessageString + this.ResetFontCodeList.GetCodes();
            PrinterFunctions.PrintCommand(0, MessageString, this.PrinterPath);
        }

        // Same ticket layout as the List overload, for a CaseItemCollection, and it likewise
        // removes inactive items from the caller's collection.
        public virtual void SendToStations(CaseItemCollection ItemList, Dictionary<string, object> ExtraPrintFields)
        {
            CaseItem citm;
            while ((citm = ItemList.FirstOrDefault(Item => Item.Status != ObjectStatus.Active)) != null)
            {
                ItemList.Remove(citm);
            }
            // Filters to this station's items and clones them, exactly as the List overload does.
            CaseCategories cats = new CaseCategories(this.GetMyCaseItems(ItemList));
            string MessageString = "";
            MessageString = MessageString + @"
";
            MessageString = MessageString + this.TicketFontCodes.GetCodes();
            MessageString = MessageString + DateTime.Now.ToShortDateString() + " " + DateTime.Now.ToShortTimeString() + @"
";
            if (ItemList.Count > 0)
            {
                Employee em = new Employee(ItemList[0].CreatorID, true);
                MessageString = MessageString + em.Name;
            }
            // A foreach loop that gives the same output as the Aggregate call in the other
            // overload: each field is right-aligned in 30 characters.
            foreach (KeyValuePair<string, object> k in ExtraPrintFields)
            {
                MessageString = MessageString + PrinterFunctions.FormatString(k.Key + " " + k.Value.ToString() + " ", 30, HorizontalPrintAlignment.Right);
            }
            MessageString = MessageString + @"
";
            // The separator is rebuilt to the current LineWidth in dashes, as in the other
            // overload.
            this.SeperatorStr = PrinterFunctions.FillString("-", this.LineWidth);
            MessageString = MessageString + this.SeperatorStr + @"
";
            using (IEnumerator<CaseCategory> categoryEnumerator = cats.GetEnumerator())
            {
                CaseCategory Cat;
                while (categoryEnumerator.MoveNext())
                {
                    Cat = categoryEnumerator.Current;
                    MessageString = MessageString + Cat.Name + @"
";
                    MessageString = MessageString + this.SeperatorStr + @"
";
                    SortBList<CaseItem> itms = new SortBList<CaseItem>(Cat.Items);
                    itms.ApplySort("GuestNumber", ListSortDirection.Ascending);
                    for (int i = 0; i <= (itms.Count - 1); i++)
                    {
                        CaseItem item = itms[i];
                        MessageString = MessageString + this.FormatString(Convert.ToDecimal(item.Qty).ToString(), 5);
                        // One database lookup per item for the station's default item, as in the
                        // other overload; a match prints DisplayName instead of Name.
                        if (item.LineItemID == GetDefaultItem(this.StationID).ID)
                        {
                            MessageString = MessageString + item.DisplayName;
                            if (item.GuestNumber > 0)
                            {
                                MessageString = MessageString + " -G#" + item.GuestNumber + @"
";
                            }
                        }
                        else
                        {
                            MessageString = MessageString + item.Name;
                            if (item.GuestNumber > 0)
                            {
                                MessageString = MessageString + " -G#" + item.GuestNumber + @"
";
                            }
                        }
                        if (item.SubItemID > 0)
                        {
                            MessageString = MessageString + item.SubItemName + @"
";
                        }
                        string itemNotes = null;
                        // Non-blank description lines are collected and printed after the
                        // children, with only the first line indented.
                        string[] ArStr = item.ExtraDesc.Split("\n".ToCharArray());
                        for (int j = 0; j <= (ArStr.Length - 1); j++)
                        {
                            if (!string.IsNullOrEmpty(ArStr[j].Trim()))
                            {
                                itemNotes = itemNotes + string.Format("{0:    }", "") + ArStr[j] + @"
";
                            }
                        }
                        // Child lines and their description lines are indented by FormatString("",
                        // 7).
                        using (IEnumerator<CaseItem> childEnumerator = item.Children.GetEnumerator())
                        {
                            CaseItem ChildItem;
                            while (childEnumerator.MoveNext())
                            {
                                ChildItem = childEnumerator.Current;
                                MessageString = MessageString + this.FormatString("", 7) + ChildItem.Name;
                                if (ChildItem.SubItemID > 0)
                                {
                                    MessageString = MessageString + ": " + ChildItem.SubItemName + @"
";
                                }
                                else
                                {
                                    MessageString = MessageString + @"
";
                                }
                                ArStr = ChildItem.ExtraDesc.Split("\n".ToCharArray(), StringSplitOptions.RemoveEmptyEntries);
                                for (int j = 0; j <= (ArStr.Length - 1); j++)
                                {
                                    MessageString = MessageString + this.FormatString("", 7) + ArStr[j] + @"
";
                                }
                            }
                        }
                        if (itemNotes != null)
                        {
                            MessageString = MessageString + this.FormatString("", 7) + itemNotes + @"
";
                        }
                    }
                    MessageString = MessageString + this.SeperatorStr + @"
";
                }
            }
            MessageString = MessageString + @"

";
            // This overload also adds ExtrFeedLines + 1 newlines before the cut codes.
            for (int i = 0; i <= this.ExtrFeedLines; i++)
            {
                MessageString = MessageString + @"
";
            }
            MessageString = MessageString + this.CutCodeList.GetCodes();
            MessageString = MessageString + this.ResetFontCodeList.GetCodes();
            PrinterFunctions.PrintCommand(0, MessageString, this.PrinterPath);
        }

        // Returns the station's default line item, creating it on first use. If the lookup finds a
        // row, the item is filled from it, given a saved CheckPrint attribute if it has none, and
        // returned. If not, a new system item named Special Item is saved with CheckPrint set and
        // linked to the station in LineItemsStations, so later calls find it.
        public static LineItem GetDefaultItem(int StationID)
        {
            LineItem itm = null;
            // Station ID 0 throws, so unsaved stations never create or link a default item.
            if (StationID == 0)
            {
                throw new Exception("There is no station id with zero value");
            }
            IDataReader rd = DbTools.ExecuteReader(Sqls.GetIt(SQPE.StationDefaultItem) + " where lsta.StationID=" + StationID, null, DataCon.ConnectionString);
            try
            {
                while (rd.Read())
                {
                    itm = new LineItem();
                    itm.Fill(rd);
                    if (itm.Attributes["CheckPrint"] == null)
                    {
                        itm.Attributes.Add("CheckPrint", "true");
                        itm.Attributes.Save(null);
                    }
                    // Returns on the first row, so at most one item is read even if the query
                    // matches several.
                    return itm;
                }
            }
            finally
            {
                if (rd != null)
                {
                    rd.Dispose();
                }
            }
            if (itm == null)
            {
                itm = new LineItem();
                itm.Name = "Special Item";
                itm.Active = ObjectStatus.SystemItem;
                itm.Attributes.Add("CheckPrint", "true");
                itm.Save();
                // Inserts the link row after itm.Save so the new item's ID is used; IsDefaultItem
                // and later lookups rely on this row.
                DbTools.ExecuteNonQuery("Insert Into LineItemsStations (LineItemID,StationID) Values(" + itm.ID + "," + StationID + ")", DataCon.ConnectionString);
                return itm;
            }
            return null;
        }

        public override string ToString()
        {
            return this.StationName;
        }

        // Sends the open-drawer codes only when the current user is authorized for Open on
        // PrinterFunctions, and logs the action. An unauthorized user gets no output and no log
        // entry.
        public virtual void OpenDrawer()
        {
            if (Services.CurrentUser.IsAuthorized(ActionType.Open, typeof(PrinterFunctions).Name))
            {
                PrinterFunctions PF = new PrinterFunctions();
                PF.AuthorizationCheck(ActionType.Open, PF.GetType());
                PrinterFunctions.PrintCommand(this.OpenDrawerCodeList, this.PrinterPath);
                LogItems.Add("Opening Drawer", ActionType.Open);
            }
        }

        // Sends only the cut codes to the printer, with no ticket text.
        public virtual void CutPaper()
        {
            PrinterFunctions.PrintCommand(0, this.CutCodeList.GetCodes(), this.PrinterPath);
        }

        // Printer font size. Fill sets it to 8 when the column is NULL.
        [DBField("FontSize", SqlDbType.Int, true, false)]
        public virtual int FontSize
        {
            get => 
                this._fontSize;
            set
            {
                this._fontSize = value;
            }
        }

        [DBField("FontName", SqlDbType.VarChar, true, false)]
        public virtual string FontName
        {
            get => 
                this._fontName;
            set
            {
                this._fontName = value;
            }
        }

        // Number of extra feed lines; a ticket ends with one newline more than this value.
        [DBField("ExtrFeedLines", SqlDbType.Int, true, false)]
        public virtual int ExtrFeedLines
        {
            get => 
                this._extrFeedLines;
            set
            {
                this._extrFeedLines = value;
            }
        }

        // Separator width in characters used by SendToStations.
        [DBField("LineWidth", SqlDbType.Int, true, false)]
        public virtual int LineWidth
        {
            get => 
                this._lineWidth;
            set
            {
                this._lineWidth = value;
            }
        }

        [DBField("StationID", SqlDbType.Int, false, false), Browsable(false)]
        public virtual int StationID
        {
            get => 
                this._stationID;
            set
            {
                this._stationID = value;
            }
        }

        [DBField("StationName", SqlDbType.Int, false, false)]
        public virtual string StationName
        {
            get => 
                this._stationName;
            set
            {
                this._stationName = value;
            }
        }

        [DBField("ItemsFontCodeList", SqlDbType.Int, false, false), Browsable(false)]
        public virtual string ItemsFontCodesListStr
        {
            get => 
                this._itemsFontCodesListStr;
            protected set
            {
                this._itemsFontCodesListStr = value;
            }
        }

        [DBField("TicketFontCodeList", SqlDbType.Int, false, false), Browsable(false)]
        public virtual string TicketFontCodesStr
        {
            get => 
                this._ticketFontCodesStr;
            protected set
            {
                this._ticketFontCodesStr = value;
            }
        }

        [DBField("CCFontCodeList", SqlDbType.Int, false, false), Browsable(false)]
        public virtual string CCCodesStr
        {
            get => 
                this._ccCodesStr;
            protected set
            {
                this._ccCodesStr = value;
            }
        }

        [DBField("OpenDrawerCodesList", SqlDbType.Int, false, false), Browsable(false)]
        public virtual string OpenDrawerCodesStr
        {
            get => 
                this._openDrawerCodesStr;
            protected set
            {
                this._openDrawerCodesStr = value;
            }
        }

        [DBField("PrinterPath", SqlDbType.Int, false, false)]
        public virtual string PrinterPath
        {
            get => 
                this._printerPath;
            set
            {
                this._printerPath = value;
            }
        }

        [DBField("HeaderFontCodeList", SqlDbType.Int, false, false), Browsable(false)]
        public virtual string HeaderFontCodesListStr
        {
            get => 
                this._headerFontCodesListStr;
            set
            {
                this._headerFontCodesListStr = value;
            }
        }

        [DBField("CCHeaderFontCodeList", SqlDbType.Int, false, false), Browsable(false)]
        public virtual string CCHeaderCodesStr
        {
            get => 
                this._ccHeaderCodesStr;
            protected set
            {
                this._ccHeaderCodesStr = value;
            }
        }

        [DBField("CutCodesList", SqlDbType.Int, false, false), Browsable(false)]
        public virtual string CutCodesListStr
        {
            get => 
                this._cutCodesListStr;
            protected set
            {
                this._cutCodesListStr = value;
            }
        }

        [DBField("Type", SqlDbType.Int, false, false)]
        public virtual StationType Type
        {
            get => 
                this._type;
            set
            {
                this._type = value;
            }
        }

        [DBField("ResetFontCodeList", SqlDbType.Int, false, false), Browsable(false)]
        public virtual string ResetFontCodesListStr
        {
            get => 
                this._resetFontCodesListStr;
            protected set
            {
                this._resetFontCodesListStr = value;
            }
        }

        [DBField("CommentFontCodeList", SqlDbType.Int, false, false), Browsable(false)]
        public virtual string CommentFontCodesListStr
        {
            get => 
                this._commentFontCodesListStr;
            protected set
            {
                this._commentFontCodesListStr = value;
            }
        }

        // Reads columns by position: 0 to 3 for ID, name, printer path and type, 8 for feed lines,
        // 9 to 17 for the nine code strings, and 18 to 20 for line width, font size and font name.
        // Columns 4 to 7 are not read. It then marks the object clean.
        public virtual void Fill(IDataReader dr)
        {
            this.StationID = dr.GetInt32(0);
            this.StationName = dr.GetString(1);
            this.PrinterPath = dr.GetString(2);
            this.Type = (StationType) dr.GetInt32(3);
            // A NULL feed-line count keeps the current ExtrFeedLines value.
            if (!dr.IsDBNull(8))
            {
                this.ExtrFeedLines = dr.GetInt32(8);
            }
            this.CutCodesListStr = dr.GetString(9);
            this.OpenDrawerCodesStr = dr.GetString(10);
            this.HeaderFontCodesListStr = dr.GetString(11);
            this.ItemsFontCodesListStr = dr.GetString(12);
            this.CommentFontCodesListStr = dr.GetString(13);
            this.ResetFontCodesListStr = dr.GetString(14);
            this.TicketFontCodesStr = dr.GetString(15);
            this.CCCodesStr = dr.GetString(16);
            this.CCHeaderCodesStr = dr.GetString(17);
            // Only the cut-code cache is cleared here. Any other code list already parsed keeps
            // its old entries and does not reflect the newly loaded strings until SetCodes clears
            // it.
            this._CutCodeList = null;
            // A NULL line width (the editor saves an unset 0 as NULL) leaves LineWidth unchanged.
            if (!dr.IsDBNull(18))
            {
                this.LineWidth = dr.GetInt32(18);
            }
            if (!dr.IsDBNull(19))
            {
                // Read as a generic value and converted with ToInt rather than GetInt32; NULL
                // falls back to size 8.
                this.FontSize = dr.GetValue(19).ToInt();
            }
            else
            {
                this.FontSize = 8;
            }
            this.FontName = dr.IsDBNull(20) ? "Arial" : dr.GetString(20);
            base.MarkClean();
        }

        // DataRow variant of Fill that reads only the ID, name, printer path, type, feed lines and
        // cut codes. The other fields keep their current values, and the object is marked clean.
        public virtual void Fill(DataRow dr)
        {
            this.StationID = (int) dr[0];
            this.StationName = (string) dr[1];
            this.PrinterPath = (string) dr[2];
            this.Type = (StationType) dr[3];
            if (!AConv.IsDBNull(dr[8]))
            {
                this.ExtrFeedLines = (int) dr[8];
            }
            this.CutCodesListStr = (string) dr[9];
            this._CutCodeList = null;
            this._CutCodeList = null;
            base.MarkClean();
        }

        // One printer control code: the code text and a PrinterCodeType that says how GetCode
        // renders it.
        public struct CodeItem
        {
            private string _Code;
            private PrinterCodeType _Type;
            /// <summary>
            /// Parses one "Code;Type" entry such as "a;Str". An entry that does not split into
            /// exactly two parts leaves both fields at their defaults. An unknown type name keeps
            /// the code but leaves Type at its default. Any exception, for example from a null
            /// string, is caught and gives the same default item.
            /// </summary>
            public CodeItem(string BaseStr)
            {
                // Sets every field to its default first, so the struct is fully assigned even when
                // parsing stops early.
                this = new Station.CodeItem();
                try
                {
                    string[] strs = BaseStr.Split(";".ToCharArray());
                    if (strs.Length == 2)
                    {
                        this._Code = strs[0];
                        PrinterCodeType parsedType;
                        if (Enum.TryParse<PrinterCodeType>(strs[1], out parsedType))
                        {
                            this._Type = parsedType;
                        }
                    }
                }
                catch (Exception)
                {
                }
            }

            /// <summary>
            /// Builds a code directly from its parts, with no parsing.
            /// </summary>
            public CodeItem(string Code, PrinterCodeType Type)
            {
                this._Type = Type;
                this._Code = Code;
            }

            public string Code
            {
                get => 
                    this._Code;
                set
                {
                    this._Code = value;
                }
            }

            public PrinterCodeType Type
            {
                get => 
                    this._Type;
                set
                {
                    this._Type = value;
                }
            }
            /// <summary>
            /// Dec codes are converted with ToInt and written back as text, while Hex and Str codes
            /// are returned unchanged. Any other type gives null, which adds nothing when GetCodes
            /// joins the codes.
            /// </summary>
            public string GetCode()
            {
                string s = null;
                switch (this.Type)
                {
                    case PrinterCodeType.Dec:
                        {
                            return this.Code.ToInt().ToString();
                        }
                    case PrinterCodeType.Hex:
                        {
                            return this.Code;
                        }
                    case PrinterCodeType.Str:
                        {
                            return this.Code;
                        }
                }
                return s;
            }
        }

        // List of control codes. GetCodes joins each code's GetCode output in list order, starting
        // from null, so an empty list returns null rather than an empty string.
        public class CodeItems : List<Station.CodeItem>
        {
            public string GetCodes() => this.Aggregate<Station.CodeItem, string>(null, (current, c) => (current + c.GetCode()));
        }
    }
}
