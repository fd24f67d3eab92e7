/*
 * Checks that SearchEngine turns two added conditions into one SQL select with a TOP limit, a
 * table alias and named parameters instead of inlined values.
 */
using System.Data;
using Dramelio.Data.Search;
using Xunit;

namespace Dramelio.Tests
{
    public class SearchEngineTests
    {
        [Fact]
        public void BuildsParameterisedSelectWithTopAndWildcards()
        {
            var engine = new SearchEngine("Employees", "e", 5);
            engine.AddParameter("Name", "Employees", "Jo", DbFieldCompareType.Contains);
            engine.AddParameter("Active", "Employees", true, DbFieldCompareType.Equal);

            string sql = engine.GetSQL();
            IDataParameter[] parms = engine.GetSearchParameters();

            Assert.Contains("TOP 5", sql);
            Assert.Contains("From Employees e", sql);
            // Column and parameter names are expected lower-cased, joined by And in the order they
            // were added.
            Assert.Matches(@"Where\s+e\.name Like @name\s+And\s*e\.active = @active", sql);
            Assert.Equal(2, parms.Length);
            // Contains wraps the value in wildcards, so "Jo" becomes "%Jo%".
            Assert.Equal("%Jo%", parms[0].Value);
            Assert.Equal(true, parms[1].Value);
        }
    }
}
