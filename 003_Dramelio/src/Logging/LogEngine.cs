using System;
using System.Threading;
using Dramelio.Common;
using Dramelio.Data;

namespace Dramelio.Logging
{
    [Serializable]
    public class LogEngine
    {


        private static int queued;

        /// <summary>
        /// Queues a background save and returns straight away. One worker at a time waits, so the
        /// entries added meanwhile are saved with its batch and hold no pool thread of their own.
        /// </summary>
        internal static void LogChanged()
        {
            if (Interlocked.Exchange(ref queued, 1) == 0)
                ThreadPool.QueueUserWorkItem(AsyncSaving);
        }

        /// <summary>
        /// Waits 10 s before each try, so log writes are batched. On failure it logs the error and
        /// tries again with no limit; it only stops once a save succeeds or the thread is aborted.
        /// </summary>
        private static void AsyncSaving(object state)
        {

            while (true)
            {
                try
                {
                    Thread.Sleep(10000);
                    // An entry added from here on queues the next worker.
                    Interlocked.Exchange(ref queued, 0);
                    LogItems.Items.Save();
                    break;
                }
                catch (Exception innerException)
                {
                    if (innerException is ThreadAbortException)
                        break;
                    LogItems.Add("Error in saving log", ActionType.ApplicationThreadError, 0);
                    Thread.Sleep(10000);
                }
            }
        }
    }
}
