/*
 * Keeps a process-wide buffer of log entries, writes them to the database and reads a case's log
 * back. The static Add overloads build a LogItem and pass it to AddValid, which drops it when it
 * matches one already buffered, appends it to the shared Items list and then raises LogChanged.
 * Save writes the unsaved entries through a DataCon, removing each from the front of the buffer as
 * it goes. After that it applies any case-ID remaps queued by ChangeCaseLog to the LogActions
 * table. GetCaseLog runs its own query and maps each row to a LogItemReturn.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Threading;
using Dramelio.Data;
using System.Data;
using Dramelio.Common;
using Dramelio.Common.SQLS;
using Dramelio.Data.Tools;

namespace Dramelio.Logging
{
    /// <summary>
    /// Serves as both the entry list and, through the static Items instance, the single buffer that
    /// every static Add fills.
    /// </summary>
    [Serializable]
    public class LogItems : List<LogItem>, ILogger
    {
        public delegate void LogChangedEventHandler();

        [NonSerialized]
        private static LogItems _items;


        /// <summary>
        /// Queued case-ID remaps, keyed by the old case ID; Save applies every pair and then
        /// empties the map.
        /// </summary>
        private static readonly Dictionary<int, int> MChangeCaseIdList;

        static LogItems()
        {
            MChangeCaseIdList = new Dictionary<int, int>();

            // Subscribing here attaches LogEngine.LogChanged before the first entry can be added,
            // since any static member use runs this constructor first.
            LogChanged += LogEngine.LogChanged;
        }


        /// <summary>
        /// Created on first access and cached in _items, so every caller shares one buffer.
        /// </summary>
        internal static LogItems Items
        {
            get
            {
                LogItems items = _items;
                if (items == null)
                {
                    items = new LogItems();
                    _items = items;
                }
                return items;
            }
        }

        private static LogChangedEventHandler logChangedEvent;
        public static event LogChangedEventHandler LogChanged
        {
            add
            {
                LogChangedEventHandler previous;
                LogChangedEventHandler logChanged = logChangedEvent;
                // Lock-free update: combine with the current handler list and swap it in only if
                // the field still holds that list; if another thread changed it meanwhile,
                // CompareExchange returns the newer list and the loop retries with it.
                do
                {
                    previous = logChanged;
                    LogChangedEventHandler updated = (LogChangedEventHandler)Delegate.Combine(previous, value);
                    logChanged = Interlocked.CompareExchange(ref logChangedEvent, updated, previous);
                }
                while (logChanged != previous);
            }
            remove
            {
                LogChangedEventHandler previous;
                LogChangedEventHandler logChanged = logChangedEvent;
                do
                {
                    previous = logChanged;
                    LogChangedEventHandler updated = (LogChangedEventHandler)Delegate.Remove(previous, value);
                    logChanged = Interlocked.CompareExchange(ref logChangedEvent, updated, previous);
                }
                while (logChanged != previous);
            }
        }

        /// <summary>
        /// Called from AddValid after the buffer lock is released, so handlers do not run while
        /// that lock is held.
        /// </summary>
        private static void RaiseLogChangedEvent()
        {
            if (logChangedEvent != null)
            {
                logChangedEvent();
            }
        }

        public static void ChangeCaseLog( int FromCaseID ,int toCaseID)
        {
            // Dictionary.Add throws ArgumentException if FromCaseID is already queued, until Save
            // clears the map.
            MChangeCaseIdList.Add(FromCaseID,toCaseID);
        }

        /// <summary>
        /// Overloads without an object or case default ObjectID and CaseID to 0 and the type to
        /// Unspesified.
        /// </summary>
        public static void Add(string Log, ActionType Action)
        {
            AddValid(new LogItem(Log, Action, 0, GADocumentType.Unspesified, 0));
        }

        public static void Add(string Log, ActionType Action, int CaseID)
        {
            AddValid(new LogItem(Log, Action, 0, GADocumentType.Unspesified, CaseID));
        }

        public static void Add(string Log, ActionType Action, int ObjectID, GADocumentType ObjectType)
        {
            AddValid(new LogItem(Log, Action, ObjectID, ObjectType, 0));
        }

        public static void Add(string Log, ActionType Action, int ObjectID, GADocumentType ObjectType, int CaseID)
        {
            AddValid(new LogItem(Log, Action, ObjectID, ObjectType, CaseID));
        }

        /// <summary>
        /// The entry goes into the shared Items buffer through AddValid, not necessarily into this
        /// instance.
        /// </summary>
        public void Add(string Log, ActionType Action, int ObjectID, GADocumentType ObjectType, int CaseID, int UserID, DateTime ActionTime)
        {
            AddValid(new LogItem(UserID, Log, Action, ObjectID, ObjectType, CaseID, ActionTime));
        }

        /// <summary>
        /// Buffers the entry unless IsValid rejects it, under the lock that Save holds, and raises
        /// LogChanged for an accepted one.
        /// </summary>
        private static void AddValid(LogItem i)
        {
            LogItems items = Items;
            lock (items)
            {
                if (!IsValid(i))
                {
                    return;
                }
                items.Add(i);
            }
            RaiseLogChangedEvent();
        }

        private static bool IsValid(LogItem NewItem)
        {
            lock (typeof(LogItems))
            {
                for (int i = 0; i <= Items.Count - 1; i++)
                {
                    //is it same as this?
                    LogItem exists = Items[i];
                    // An entry is rejected as soon as March reports a match with any buffered
                    // item.
                    if (!exists.March(NewItem))
                        continue;
                    return false;
                }
            }
            return true;
        }

        public void Save()
        {
            Save(null);
        }

        /// <summary>
        /// Returns false for an empty list without taking the lock.
        /// </summary>
        bool IsDirty() {
            
            if (Count == 0)
                return false;
            lock (this)
            {
                for (int i = 0; i <= Count - 1; i++)
                {
                    if (this[i].ISSaved == false)
                    {
                        return true;
                    }
                }
            }
            return false;
        }


        /// <summary>
        /// A supplied DataCon belongs to the caller, who must commit and close it. When none is
        /// given, one is opened here, committed on success and closed in finally.
        /// </summary>
        public void Save(DataCon Dcon) {
            if (!IsDirty())
                return;
            bool callerOwnsConnection = true;

            if (Dcon == null)
            {
                callerOwnsConnection = false;
                Dcon = new DataCon(DataCon.ConnectionString);
            }
            List<LogItem> written = new List<LogItem>();
            try
            {
                LogItem i;
                lock (this)
                {
                    int tmpCount = Count;
                    tmpCount.ToString();
                    // Items are saved and removed from the front one at a time, so the buffer only
                    // ever holds entries that are not yet written. If anything throws before the
                    // commit, the entries written in this call are put back in front, unsaved.
                    while (Count > 0)
                    {
                        i = this[0];
                        // Entries already flagged as saved are dropped from the buffer without
                        // being written.
                        if (i.ISSaved == false)
                        {
                            //save to database
                            i.Save(Dcon);
                            i.ISSaved = true;
                            i.SetSaved(true);
                            written.Add(this[0]);
                        }
                        this.RemoveAt(0);
                    }
                }
                // Runs after the entries are written, so rows from this call are remapped too; for
                // example, ChangeCaseLog(5, 12) moves every LogActions row with CaseID 5 to CaseID
                // 12.
                lock (MChangeCaseIdList)
                {
                    foreach (KeyValuePair<int, int> pair in MChangeCaseIdList)
                    {
                        Dcon.CommandText = "Update LogActions Set CaseID=" + pair.Value + " where CaseID=" + pair.Key;
                        Dcon.ExecuteNonQuery();
                    }
                    // Cleared only when every update has run; if one throws, the queued pairs stay
                    // for the next Save.
                    MChangeCaseIdList.Clear();
                }
                if (!callerOwnsConnection)
                {
                    Dcon.Commit();
                }
            }
            catch (Exception)
            {
                lock (this)
                {
                    InsertRange(0, written);
                }
                // Rollback runs whether or not the caller owns the connection, then the exception
                // is rethrown.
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

        /// <summary>
        /// Column layout depends on the query's field count: five or fewer is read as four strings
        /// plus an optional int, and more as a date in column 0, strings in 1 to 3, an optional
        /// string in 4 and an optional int in 5. A null int becomes 0 and a null string becomes "".
        /// </summary>
        public static GBindingList<LogItemReturn> GetCaseLog(int CaseID)
        {
            GBindingList<LogItemReturn> logLt = new GBindingList<LogItemReturn>();
            String Sql = Sqls.GetIt(SQPE.LogBaseActionMerged) + " where CaseID =" + CaseID;
            IDataReader dr = DbTools.ExecuteReader(Sql, null, DataCon.ConnectionString);
            try
            {
                while (dr.Read())
                {
                    LogItemReturn logItem;
                    if (dr.FieldCount <= 5 )
                    {
                        logItem = new LogItemReturn(dr.GetString(0), dr.GetString(1), dr.GetString(2), dr.GetString(3), (dr.IsDBNull(4)) ? 0 : dr.GetInt32(4));
                    }
                    else
                    {
                        logItem = new LogItemReturn(
                            dr.GetString(1),
                            dr.GetString(2),
                            (dr.IsDBNull(4)) ? "" : dr.GetString(4),
                            dr.GetDateTime(0),
                            dr.GetString(3),
                            (dr.IsDBNull(5)) ? 0 : dr.GetInt32(5)
                            );
                    }
                    
                    logLt.Add(logItem);
                }
            }
            finally
            {
                if (dr != null)
                {
                    // The reader is disposed even if reading or mapping a row throws.
                    dr.Dispose();
                }
            }
            return logLt;
        }

    }
}
