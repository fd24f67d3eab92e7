using System.Data;

namespace Dramelio.Data.Search
{
    /// <summary>
    /// Fills tables from readers for the search classes.
    /// </summary>
    public static class DataAdapter
    {
        public static void GlbFillFromReader(ref DataTable dt, IDataReader reader)
        {
            if (dt == null) dt = new DataTable();
            dt.Load(reader);
        }
    }
}
