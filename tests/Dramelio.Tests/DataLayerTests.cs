/*
 * Tests of the raw data layer: a DataCon transaction that is rolled back, DbTools writing and
 * reading committed rows, and PrefItem preferences stored per company with a default when unset.
 * Each test first sets the static connection string from the environment.
 */
using System;
using System.Data;
using Dramelio.Data;
using Dramelio.Data.Common;
using Dramelio.Data.Tools;
using Xunit;

namespace Dramelio.Tests
{
    /// <summary>
    /// DataCon, DbTools and PrefItem against the SQL Server stand-in that stubs/SqlServer/start.sh starts;
    /// POS_CONNECTION_STRING holds the connection string it prints.
    /// </summary>
    public class DataLayerTests
    {
        public DataLayerTests()
        {
            DataCon.ConnectionString = Environment.GetEnvironmentVariable("POS_CONNECTION_STRING");
            // Fails every test with this message when the variable is missing, before any query
            // runs.
            Assert.False(string.IsNullOrEmpty(DataCon.ConnectionString), "POS_CONNECTION_STRING is not set");
        }

        [Fact]
        public void InsertReturnsIdentityAndRollbackUndoesIt()
        {
            string name = "t" + Guid.NewGuid().ToString("N").Substring(0, 8);
            var con = new DataCon(DataCon.ConnectionString);
            con.Open(IsolationLevel.ReadCommitted);
            // One batch inserts the row and selects Scope_Identity, so ExecuteScalar returns the
            // new ID.
            con.CommandText = "Insert Into [Messages] ([Subject]) Values(@Name); Select Scope_Identity()";
            con.Parameters.AddWithValue("@Name", name);
            int id = AConv.ToInt(con.ExecuteScalar());
            Assert.True(id > 0);
            con.RollBack();
            con.Close();

            // Counted on a separate connection after the rollback; 0 shows the insert did not
            // persist.
            object count = DbTools.ExecuteScaller("Select Count(*) From Messages Where Subject=@Name",
                new IDataParameter[] { new System.Data.SqlClient.SqlParameter("@Name", name) }, DataCon.ConnectionString);
            Assert.Equal(0, AConv.ToInt(count));
        }

        [Fact]
        public void CommittedRowsAreReadBackThroughDbTools()
        {
            string name = "c" + Guid.NewGuid().ToString("N").Substring(0, 8);
            DbTools.ExecuteNonQuery("Insert Into Messages (Subject) Values('" + name + "')", DataCon.ConnectionString);
            // Looked up by the upper-case name yet read back in lower case, so the match depends
            // on a case-insensitive comparison of Subject.
            using (IDataReader rd = DbTools.ExecuteReader("Select Subject From Messages Where Subject='" + name.ToUpper() + "'", DataCon.ConnectionString))
            {
                Assert.True(rd.Read());
                Assert.Equal(name, rd.GetString(0));
            }
        }

        [Fact]
        public void PreferenceIsSavedPerCompanyAndFallsBackToItsDefault()
        {
            string key = "k" + Guid.NewGuid().ToString("N").Substring(0, 8);
            // The key has never been saved, so getValue returns the default 15. Saving 42 for
            // company 1 then leaves company 2 at the default.
            Assert.Equal(15, PrefItem.getValue(key, GADataType.Int, 1, 15).Value);
            PrefItem.saveValue(key, 42, 1);
            Assert.Equal(42, PrefItem.getValue(key, GADataType.Int, 1, 15).Value);
            Assert.Equal(15, PrefItem.getValue(key, GADataType.Int, 2, 15).Value);
        }
    }
}
