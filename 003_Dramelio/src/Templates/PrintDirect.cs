using System;
using System.Runtime.InteropServices;

namespace Dramelio.Templates
{
    /// <summary>
    /// The document description of a raw print job (the spooler's DOC_INFO_1).
    /// </summary>
    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Ansi)]
    public struct DOCINFO
    {
        public string pDocName;
        public string pOutputFile;
        public string pDataType;
    }

    /// <summary>
    /// Raw printing to a receipt or station printer through the spooler's raw-job calls (open, start
    /// doc, start page, write, end page, end doc, close). Each returns nonzero on success.
    /// </summary>
    public class PrintDirect
    {
        [DllImport("winspool.drv", CharSet = CharSet.Ansi)]
        public static extern int OpenPrinter(string pPrinterName, ref IntPtr phPrinter, int pDefault);

        [DllImport("winspool.drv", CharSet = CharSet.Ansi)]
        public static extern int StartDocPrinter(IntPtr hPrinter, int Level, ref DOCINFO pDocInfo);

        [DllImport("winspool.drv")]
        public static extern int StartPagePrinter(IntPtr hPrinter);

        /// <summary>
        /// Sends the first dwCount bytes of data (as single-byte characters) to the printer.
        /// </summary>
        [DllImport("winspool.drv", CharSet = CharSet.Ansi)]
        public static extern int WritePrinter(IntPtr hPrinter, string data, int dwCount, ref int dwWritten);

        [DllImport("winspool.drv")]
        public static extern int EndPagePrinter(IntPtr hPrinter);

        [DllImport("winspool.drv")]
        public static extern int EndDocPrinter(IntPtr hPrinter);

        [DllImport("winspool.drv")]
        public static extern int ClosePrinter(IntPtr hPrinter);
    }
}
