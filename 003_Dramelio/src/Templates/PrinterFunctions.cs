/*
 * Static helpers for slip printing. They pad or repeat text to character counts or to measured
 * pixel widths, wrap text at spaces, and send raw text to a named Windows printer or to the drawer
 * and cutter of a configured station. Pixel widths come from GetStringSize, which writes the text
 * into one shared Label and measures it with that label's Graphics, so every width-based helper
 * depends on that label. The PrintCommand overloads check debug settings first; when those apply,
 * they raise DebuggingPrint with the text instead of printing.
 */
using Dramelio.Data;
using System;
using Dramelio.Exceptions;
using Dramelio.Catalog;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Dramelio.Security;
using System.Web;
#pragma warning disable 1591

namespace Dramelio.Templates
{
    /// <summary>
    /// General functions class for slip printing
    /// </summary>
    /// <remarks></remarks>
    public class PrinterFunctions : TORVARABase
    {
        public delegate void DebuggingPrintEventHandler(string PrintingString);
        /// <summary>
        /// Static, so a handler stays attached for all callers; when no handler is attached,
        /// debug-routed output is dropped.
        /// </summary>
        public static event DebuggingPrintEventHandler DebuggingPrint;

        private static Font _PFont;
        /// <summary>
        /// Created on first use and reused by the one-argument GetStringWidth and GetStringSize.
        /// </summary>
        private static Font PrintFont
        {
            get
            {
                if ((_PFont == null))
                {
                    _PFont = new Font("Arial", 8);
                }
                return _PFont;
            }
        }
    private static System.Windows.Forms.Label  lblPrint;
   /// <summary>
   /// Lets the host supply the label used for measuring; the getter throws until a label is set or
   /// GetStringSize has created one.
   /// </summary>
   public static System.Windows.Forms.Label  TemplateLabelControl
   {
       get
       {
           if (lblPrint == null)
               throw new TORVARAExecption("Template Label Control Is not set");
           return lblPrint;
       }
       set
       {
           lblPrint = value;
       }
   }

   /// <summary>
   /// Formats str to two decimals, puts Prefix in front and left-pads with spaces after taking
   /// Prefix's length off Width. Example: str "5", Width 8, Prefix "$" gives "$5.00" (5 chars) and
   /// a Width of 7, so two spaces are added: "  $5.00". Output longer than Width is not cut.
   /// </summary>
   public static string FormatDecimal(string str, int Width, string Prefix = "")
    {
        string OutPutMessage = "";
        OutPutMessage = string.Format("{0:00}", AConv.ToDecimal(str));
        var outputTP = AConv.ToDecimal(str).ToString("0.00");
        OutPutMessage = Prefix + outputTP.ToString();

        if (Prefix != null)
            Width = Width - Prefix.Length;

        if (OutPutMessage.Length < Width)
        {
            for (int i = OutPutMessage.Length; i <= Width - 1; i++)
            {
                OutPutMessage = " " + OutPutMessage;
            }
        }
        return OutPutMessage;
    }





 
   /// <summary>
   /// Repeats str while the result is no longer than Width, so the result always ends longer than
   /// Width: "ab" with Width 3 gives "abab". The empty check keeps the loop from running forever.
   /// </summary>
   public static string FillString(string str, int Width)
    {
        string OutPutMessage = "";
        if (str.Length == 0)
            throw new Exception("The string length is zero , system cannot fill it ");
        while (OutPutMessage.Length <= Width)
        {
            OutPutMessage = OutPutMessage + str;
        }
        return OutPutMessage;
    }
  
 
       /// <summary>
       /// Pads with spaces once per missing character. Example: "ab" with Width 5 gives "ab   " for
       /// Left and "   ab" for Right. Text already Width long or longer comes back unchanged.
       /// </summary>
       public static string FormatString(string str, int Width,HorizontalPrintAlignment Align)
    {
        string OutPutMessage = "";
        OutPutMessage = str;

        int strLen = str.Length;
        for (int i = strLen; i <= Width - 1; i++)
        {
           
            if ((Align == HorizontalPrintAlignment.Left)) 
            {
                str = str + " ";
            }
            else if ((Align == HorizontalPrintAlignment.Right)) 
            {
                
                str = " " + str;
            }
            else 
            {
                str = " " + str + " ";
                strLen = strLen + 1;
            }
            strLen = strLen + 1;
        }
        return str;
    }

    /// <summary>
    /// Pixel-width form of FillString: repeats str until the measured width reaches Width, or stops
    /// once the text has MaxChr characters. The first check measures a single copy, so if one copy
    /// already reaches Width the result is empty. Example: a copy measuring 10 with a Width of 25
    /// gives three copies (30).
    /// </summary>
    public static string FillString2(string str, float Width , int MaxChr , Font fnt)
    {
        string OutPutMessage = "";
        float OutPutWidth;
        if (str.Length == 0)
            throw new Exception("The string length is zero , system cannot fill it ");

        OutPutWidth = GetStringWidth(str,fnt);
        while (OutPutWidth < Width)
        {
            OutPutMessage = OutPutMessage + str;
            OutPutWidth = GetStringWidth(OutPutMessage, fnt);
            if (OutPutMessage.Length >= MaxChr) break;

        }
        return OutPutMessage;
    }

    /// <summary>
    /// Appends spaces until the measured width reaches Width minus 14 pixels; text already that
    /// wide is returned as given.
    /// </summary>
    public static string FormatString2(string str, float Width, HorizontalPrintAlignment Align, Font fnt)
    {
        string OutPutMessage = "";
        OutPutMessage = str;
        try
        {
            var width = GetStringWidth(str, fnt);
            while (width < (Width - 14))
            {
                str = str + " ";
                width = GetStringWidth(str, fnt);
            }
        }
        catch (Exception)
        {
        	
            throw;
        }
        
        return str;
    }

    /// <summary>
    /// Appends spaces while the counted length is at most Width, so short text ends at Width + 1
    /// characters: "12" with Width 4 becomes "12" plus three spaces. Longer text is unchanged.
    /// </summary>
    public static string FormatInt(string str, int Width)
    {
        string OutPutMessage = "";
        OutPutMessage = str;
        int strLen = str.Length;
      while  (strLen <= Width )
      {
            str = str + " ";
            strLen = strLen + 1;
        }
        return str;
    }


    public static float GetStringWidth(string str)
    {
        var strWidth = GetStringWidth(str, PrintFont);
        return strWidth;
    }
    public static float GetStringWidth(string str, Font fnt)
    {
        float strWidth;
        SizeF strSize = GetStringSize(str, fnt);
        strWidth = strSize.Width;
        return strWidth;
    }
    public static SizeF GetStringSize(string str)
    {
        SizeF strSize = GetStringSize(str, PrintFont);
        return strSize;
    }
    private delegate void SetLblTextDelegate(string str, Font fnt);

    /// <summary>
    /// Creates a bare Label if none was set. When the label belongs to another thread, the call is
    /// run again on that thread through Invoke, since a control's properties must be set on its own
    /// thread.
    /// </summary>
    private static void SetLblText(string str, Font fnt)
    {
        if (lblPrint == null)
            lblPrint = new System.Windows.Forms.Label();
        if (lblPrint.InvokeRequired)
        {
            SetLblTextDelegate del = new SetLblTextDelegate(SetLblText);
            lblPrint.Invoke(del, new object[] { str, fnt  });
        }
        else
        {
            lblPrint.Text = str;
        }
        }

    /// <summary>
    /// Measures str + "." so that trailing spaces fall inside the measured text, because a
    /// default-format MeasureString leaves them out; it then removes about one dot again. That
    /// correction is half of GetStringWidth("."). That call itself measures ".." with no
    /// correction, because its trimmed text is ".", so halving it gives roughly one dot's width.
    /// </summary>
    public static SizeF GetStringSize(string str, Font fnt)
    {
        SizeF strSize = new SizeF();
        SetLblText(str, fnt);
        var backWindow = lblPrint.CreateGraphics();
        strSize = backWindow.MeasureString(str + ".", fnt, new SizeF(0, 0));
        float NumWidth = 0;
        if (str.Trim() != ".")
        {
            NumWidth = GetStringWidth(".", fnt);
            if (NumWidth > 0)
            {
                NumWidth = NumWidth / 2;
            }
        }

        strSize = new SizeF(strSize.Width - NumWidth, strSize.Height);
        return strSize;
    }

        /// <summary>
        /// Wraps text by breaking at the last space until the head fits maxWidth, then wraps the
        /// cut-off tail recursively, with a "\n" before each new part. Widths here come from the
        /// one-argument GetStringWidth, so from Arial 8. Example: if "aa bb cc" is too wide but "aa
        /// bb" fits, the tail " cc" is cut off and fits on its own, so the result is "aa bb\n cc",
        /// with the space kept at the start of the new line.
        /// </summary>
        public static string SplitLines(string str, float maxWidth, Font fnt)
        {
            string initial = str;
            string remaining = "";
            int lastIndex = 0;

            float widthOfInitString = 0;
            widthOfInitString = GetStringWidth(initial);
            // A width of 0 (a station with no line width) breaks nothing, as the printed receipt pads nothing to it.
            if (maxWidth > 0 && widthOfInitString > maxWidth)
            {
                while (widthOfInitString >= maxWidth)
                {
                    lastIndex = initial.LastIndexOf(" ");
                    // A space at the start splits off nothing: the word stays, or the same text
                    // would be split again without end (as on a line width of 0).
                    if (lastIndex > 0)
                    {
                        // The tail keeps its leading space and goes in front of earlier tails, so
                        // word order is kept.
                        remaining = initial.Substring(lastIndex) + remaining;
                        initial = initial.Substring(0, lastIndex);
                    }
                    else
                    {
                        break;
                    }
                    widthOfInitString = GetStringWidth(initial);
                }
            }
            if (!string.IsNullOrEmpty(remaining))
            {
                if (!string.IsNullOrEmpty(remaining.Trim()))
                {
                    remaining = SplitLines(remaining, maxWidth, fnt);
                    remaining = "\n" + remaining;
                    // Turns each pair of spaces in the wrapped tail into one.
                    remaining = remaining.Replace("  ", " ");
                }
                else
                {
                    // A tail made only of spaces is dropped instead of starting a blank line.
                    remaining = remaining.Trim();
                }
            }
            string returnStr = initial + remaining;
            return returnStr;
        }

        /// <summary>
        /// If the base command holds any of the four debug markers, the codes go to DebuggingPrint
        /// as text. Otherwise an empty list prints nothing, and the codes are sent as one document
        /// in the order the Windows spooler expects: open, start document, start page, write, end
        /// page, end document, close.
        /// </summary>
        public static void PrintCommand(Dramelio.Catalog.Station.CodeItems Codes, string printDevice)
        {
            if ((Common.GAApplicationSettings.baseCommand.IndexOf("debugingbyjdoe") != -1) || (Common.GAApplicationSettings.baseCommand.IndexOf("debugingbynotopmost") != -1) || (Common.GAApplicationSettings.baseCommand.IndexOf("debugingbynomax") != -1) || (Common.GAApplicationSettings.baseCommand.IndexOf("debugingbynogui") != -1))
            {
                if (DebuggingPrint != null)
                {
                    DebuggingPrint(Codes.ToString());
                }
            }
            else
            {
                if (Codes.Count == 0)
                    return;
                IntPtr lHandle = (IntPtr)0;
                int lReturn = 0;
                var lpdi = new DOCINFO();
                PrintDirect.OpenPrinter(printDevice, ref lHandle, 0);
                lpdi.pDocName = "Raw ASCII Dump";
                lpdi.pOutputFile = "";
                // The RAW data type passes the bytes to the printer unchanged, so control codes
                // reach the device without driver rendering.
                lpdi.pDataType = "RAW";
                PrintDirect.StartDocPrinter(lHandle, 1, ref lpdi);

                PrintDirect.StartPagePrinter(lHandle);
                string strPrint = Codes.GetCodes();
                long lBytesWritten = PrintDirect.WritePrinter(lHandle, strPrint, strPrint.Length + 1, ref lReturn);
                lBytesWritten = PrintDirect.EndPagePrinter(lHandle);
                lBytesWritten = PrintDirect.EndDocPrinter(lHandle);
                lBytesWritten = PrintDirect.ClosePrinter(lHandle);
            }
        }

     public static void PrintCommand(int printCode, string Str, string printDevice)
     {
         PrintCommand(printCode, Str, printDevice, false);
     }

   /// <summary>
   /// Unless ignoreDebugParam is true, two checks can send Str to DebuggingPrint and return without
   /// printing. The first applies inside a web request whose host contains either of two given
   /// texts; outside a web request it passes on to the second. The second applies when the machine
   /// name or the base command matches the debug markers. A printCode above 0 is sent as one
   /// character before Str, adding one to the length: printCode 7 with "ab" writes three
   /// characters.
   /// </summary>
   public static void PrintCommand(int printCode, string Str, string printDevice , bool  ignoreDebugParam)
    {
      if (!ignoreDebugParam)
      {

        var isWC = (HttpContext.Current != null)? ((!(HttpContext.Current.Request.Url.Host.IndexOf("10.10.10.") > -1 | HttpContext.Current.Request.Url.Host.IndexOf("localhost") > -1))) : true;
        if (!isWC) {
            if (DebuggingPrint != null) {
                DebuggingPrint(Str);
            }
            return;
        }

        bool isLocal = (Environment.MachineName.ToLower().IndexOf("jdoe") > -1) | (Common.GAApplicationSettings.baseCommand.IndexOf("debugingbyjdoe") != -1) | (Common.GAApplicationSettings.baseCommand.IndexOf("debugingbynotopmost") != -1) | (Common.GAApplicationSettings.baseCommand.IndexOf("debugingbynomax") != -1) | (Common.GAApplicationSettings.baseCommand.IndexOf("debugingbynogui") != -1);
           
   
        if (isLocal)
        {
            if (DebuggingPrint != null)
                DebuggingPrint(Str);
            return;
        }
      }

        IntPtr lHandle = (IntPtr)0;
        int lReturn = 0;
        var lpdi = new DOCINFO();

        PrintDirect.OpenPrinter(printDevice, ref lHandle, 0);
        lpdi.pDocName = "Raw ASCII Dump";
        lpdi.pOutputFile = "";
        lpdi.pDataType = "RAW";
        PrintDirect.StartDocPrinter(lHandle, 1, ref lpdi);
        PrintDirect.StartPagePrinter(lHandle);
        long lBytesWritten = PrintDirect.WritePrinter(lHandle, Convert.ToString(printCode > 0 ? Strings.ChrW(printCode).ToString() : "") + Str, Dramelio.Data.AConv.ToInt(printCode > 0 ? Str.Length + 1 : Str.Length), ref lReturn);
        lBytesWritten = PrintDirect.EndPagePrinter(lHandle);
        lBytesWritten = PrintDirect.EndDocPrinter(lHandle);
        lBytesWritten = PrintDirect.ClosePrinter(lHandle);
    }

    public static void OpenDrawer()
    {
        try
        {
        	// The instance exists only so the inherited AuthorizationCheck can run on the Open
        	// action for this type before any station is used.
        	var Accl = new PrinterFunctions() ; 
            // check permission 
            Accl.AuthorizationCheck(ActionType.Open  , Accl.GetType());
            if (Common.thisMachineSettings.RecieptStationID == -1)
                throw new Exception("No Reciept Printer Set Up");
            if (Common.thisMachineSettings.RecieptStationID == -1)
                throw new Exception("No Stations Set up ");

            Common.thisMachineSettings.RecieptStation.OpenDrawer();
        }
        catch (Exception)
        {
            throw;
        }
    }

    /// <summary>
    /// Only the first drawer-main station cuts, after which the method returns; the exception is
    /// reached only when no such station exists.
    /// </summary>
    public static void CutPaper()
    {
            try
            {
                var Mods = Dramelio.Catalog.Stations.GetStationByType(Dramelio.Catalog.StationType.DrawerMainStation);
                foreach (var dt in Mods)
                {
                    dt.CutPaper();
                    return;
                }
                throw new Exception("No Stations Set up ");
            }
            catch (Exception)
            {
                throw;
            }
    }

    }
}
#pragma warning restore 1591
