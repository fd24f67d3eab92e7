using System;
using System.Collections.Generic;
using System.IO;
using System.Text;

namespace Dramelio.Templates
{
    /// <summary>
    /// The document description of a raw print job.
    /// </summary>
    public struct DOCINFO
    {
        public string pDocName;
        public string pOutputFile;
        public string pDataType;
    }

    /// <summary>
    /// Raw printing to a receipt or station printer, in the form of the spooler's raw-job calls
    /// (open, start doc, start page, write, end page, end doc, close). The printer is the device
    /// or file that the station's printer path names (e.g. /dev/usb/lp0); the bytes go to it
    /// untranslated. Functions return 1 on success and 0 on failure, as the spooler's do.
    /// </summary>
    public static class PrintDirect
    {
        private static readonly Dictionary<IntPtr, Stream> jobs = new Dictionary<IntPtr, Stream>();
        private static int lastHandle;

        public static int OpenPrinter(string printerName, ref IntPtr hPrinter, int pDefault)
        {
            try
            {
                Stream s = new FileStream(printerName, FileMode.Append, FileAccess.Write, FileShare.ReadWrite);
                lock (jobs)
                {
                    hPrinter = new IntPtr(++lastHandle);
                    jobs[hPrinter] = s;
                }
                return 1;
            }
            catch (Exception)
            {
                hPrinter = IntPtr.Zero;
                return 0;
            }
        }

        public static int StartDocPrinter(IntPtr hPrinter, int level, ref DOCINFO docInfo)
        {
            return jobs.ContainsKey(hPrinter) ? 1 : 0;
        }

        public static int StartPagePrinter(IntPtr hPrinter)
        {
            return jobs.ContainsKey(hPrinter) ? 1 : 0;
        }

        /// <summary>
        /// Writes the first count characters of data as single bytes (the printer's code page).
        /// </summary>
        public static int WritePrinter(IntPtr hPrinter, string data, int count, ref int written)
        {
            Stream s;
            if (!jobs.TryGetValue(hPrinter, out s)) return 0;
            byte[] bytes = Encoding.GetEncoding(28591).GetBytes(data);
            written = Math.Min(count, bytes.Length);
            s.Write(bytes, 0, written);
            return 1;
        }

        public static int EndPagePrinter(IntPtr hPrinter)
        {
            Stream s;
            if (!jobs.TryGetValue(hPrinter, out s)) return 0;
            s.Flush();
            return 1;
        }

        public static int EndDocPrinter(IntPtr hPrinter)
        {
            return EndPagePrinter(hPrinter);
        }

        public static int ClosePrinter(IntPtr hPrinter)
        {
            Stream s;
            lock (jobs)
            {
                if (!jobs.TryGetValue(hPrinter, out s)) return 0;
                jobs.Remove(hPrinter);
            }
            s.Dispose();
            return 1;
        }
    }
}
