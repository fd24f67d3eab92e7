using System;
using System.Threading;
using Dramelio.Common;
using Dramelio.Data;

namespace Dramelio.Logging
{
    [Serializable]
    public class LogEngine
    {


        /// <summary>
        /// Queues a background save and returns straight away; each call queues a separate worker.
        /// </summary>
        internal static void LogChanged()
        {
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
