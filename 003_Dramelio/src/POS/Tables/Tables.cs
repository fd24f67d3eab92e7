namespace Dramelio.POS.Tables
{
    using Dramelio.Common;
    using Dramelio.Common.Caching;
    using Dramelio.Data;
    using Dramelio.Data.Common;
    using Dramelio.Data.Tools;
    using Dramelio.Order;
    using System;
    using System.Collections.Generic;
    using System.Data;
    using System.Data.SqlClient;
    using System.Linq;

    /// <summary>
    /// The tables of the floor plan, in row and column order.
    /// </summary>
    [Serializable]
    public class Tables : List<Table>
    {
        /// <summary>
        /// Reads the tables of a status (Unspesified: all); with WithCases each table also gets
        /// the cases open on it.
        /// </summary>
        public void Load(ObjectStatus Status, bool WithCases)
        {
            Clear();
            string sql = "Select * from Tables";
            IDataParameter[] parms = null;
            if (Status != ObjectStatus.Unspesified)
            {
                sql += " where Status=@Status";
                parms = new IDataParameter[] { new SqlParameter("Status", (int)Status) };
            }
            using (IDataReader reader = DbTools.ExecuteReader(sql + " Order By RowIndex , ColumnIndex", parms, DataCon.ConnectionString))
                while (reader.Read())
                {
                    Table table = new Table();
                    table.Fill(reader);
                    Add(table);
                }
            if (!WithCases) return;
            Tables open = GetOpenTables();
            foreach (Table table in this)
            {
                Table withCases = open.FirstOrDefault(t => t.TableID == table.TableID);
                if (withCases == null) continue;
                table.CasesID = withCases.CasesID;
                table.HasWaitingCases = withCases.HasWaitingCases;
            }
        }

        public static Tables GetTables(ObjectStatus Status, bool WithCases)
        {
            Tables tables = new Tables();
            tables.Load(Status, WithCases);
            return tables;
        }

        /// <summary>
        /// One entry per table with cases open (or waiting for approval, or for a card's signed
        /// slip) on it, holding only the table's ID and those cases.
        /// </summary>
        public static Tables GetOpenTables()
        {
            Tables tables = new Tables();
            using (IDataReader reader = DbTools.ExecuteReader("Select TableID , ID , Status from CurrentCases where Status In (@Opened , @Waiting , @CardWait) Order By TableID , ID",
                new IDataParameter[] { new SqlParameter("Opened", (object)(int)CaseStatus.Opened), new SqlParameter("Waiting", (int)CaseStatus.WaitingForApproval),
                    new SqlParameter("CardWait", (int)CaseStatus.CreditCardWait) },
                DataCon.ConnectionString))
                while (reader.Read())
                {
                    int tableID = AConv.ToInt(reader["TableID"]);
                    Table table = tables.FirstOrDefault(t => t.TableID == tableID);
                    if (table == null)
                    {
                        table = new Table { TableID = tableID };
                        tables.Add(table);
                    }
                    table.CasesID = table.CasesID.Concat(new[] { AConv.ToInt(reader["ID"]) }).ToArray();
                    if (AConv.ToInt(reader["Status"]) == (int)CaseStatus.WaitingForApproval) table.HasWaitingCases = true;
                }
            return tables;
        }

        /// <summary>
        /// The table at a place of the plan (null when there is none).
        /// </summary>
        public static Table GetTable(int ColumnIndex, int RowIndex, int CompanyID)
        {
            Table table = new Table();
            table.Load(ColumnIndex, RowIndex, CompanyID);
            return table.TableID > 0 ? table : null;
        }

        /// <summary>
        /// The name shown for a table type, kept in the preference TableDisplayName(type).
        /// </summary>
        public static string GetTableDisplayName(TableType Type)
        {
            return Convert.ToString(PrefItem.getValue("TableDisplayName(" + Type + ")", GADataType.Text, Services.CurrentCompanyID, Type.ToString()).Value);
        }

        public static void SetTableDisplayName(TableType Type, string DisplayName)
        {
            PrefItem.saveValue("TableDisplayName(" + Type + ")", DisplayName, Services.CurrentCompanyID);
            CacheStorage.ResetItem(CacheItemStatusType.TableDisplays);
        }
    }
}
