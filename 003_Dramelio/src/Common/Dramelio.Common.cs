/*
 * Wraps a sorted list that can save log entries to the database inside a transaction, and offers a
 * log collection that is created on first use. SaveLog commits when the save succeeds, and rolls
 * back and rethrows on any exception.
 */
namespace Dramelio.Common
{
    using System;

    [Serializable]
    public class GSortList<T> : Dramelio.Data.SortBList<T>
    {
        private Dramelio.Logging.LogItems _LogList;

        public GSortList(System.Collections.Generic.IList<T> list) : base(list)
        {
        }

        protected internal void SaveLog()
        {
            this.SaveLog(null);
        }

        protected internal void SaveLog(Dramelio.Data.DataCon Dcon)
        {
            // An empty list returns at once, without opening a connection or touching
            // LogItems.Items.
            if (base.Count != 0)
            {
                // Only a connection opened here is closed in the finally block, so a caller's
                // connection stays open for further work after the commit.
                bool callerOwnsConnection = true;
                if (Dcon == null)
                {
                    callerOwnsConnection = false;
                    Dcon = new Dramelio.Data.DataCon(Dramelio.Data.DataCon.ConnectionString);
                }
                try
                {
                    Dramelio.Logging.LogItems.Items.Save(Dcon);
                    Dcon.Commit();
                }
                catch (Exception)
                {
                    // The partial save is undone before the original exception is rethrown
                    // unchanged.
                    Dcon.RollBack();
                    throw;
                }
                finally
                {
                    if (!callerOwnsConnection)
                    {
                        Dcon.Close();
                    }
                }
            }
        }

        protected internal Dramelio.Logging.LogItems LogList
        {
            get
            {
                return (this._LogList ?? (this._LogList = new Dramelio.Logging.LogItems()));
            }
        }
    }
}
