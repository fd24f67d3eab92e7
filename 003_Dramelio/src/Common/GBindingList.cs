/*
 * Extends the sorted binding list with a log list that is created on first use. SaveLog writes
 * within one transaction, either on a caller's connection or on one it opens and closes itself.
 */
using System;
using Dramelio.Data;
using Dramelio.Data.Common;
using Dramelio.Logging;
using Dramelio.Interfaces;

namespace Dramelio.Common
{
    [Serializable]
    public class GBindingList<T> : GBindingSortedList<T>
    {
        private LogItems _LogList = null;
        protected internal LogItems LogList
        {
            get
            {
                if (_LogList == null)
                    _LogList = new LogItems();
                return _LogList;
            }
        }

        protected internal void SaveLog()
        {
            SaveLog(null);
        }

        protected internal void SaveLog(DataCon Dcon)
        {
            IBusinessObject BiObj;
            bool IsWrapped = true;

            // An empty list returns before any connection is opened.
            if (this.Count == 0) return;

            if (Dcon == null)
            {
                IsWrapped = false;
                // Setting IsWrapped to false marks this connection as owned here, so only this one
                // is closed in finally; a connection passed in stays open.
                Dcon = new DataCon(DataCon.ConnectionString);
            }

            try
            {
                for (int i = 0; i <= this.Count - 1; i++)
                {
                    if (this[i] as IBusinessObject != null)
                    {
                        BiObj = (IBusinessObject)this[i];
                            LogItems.Items.Save(Dcon);
                    }
                }

                Dcon.Commit();
            }
            catch (Exception)
            {

                Dcon.RollBack();
                // Using throw; keeps the original stack trace after the rollback.
                throw;
            }
            finally
            {
                if (!IsWrapped) Dcon.Close();
            }
        }
    }
}
