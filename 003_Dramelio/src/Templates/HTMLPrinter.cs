using System;
using System.Runtime.InteropServices;
using System.IO;
using Dramelio.Data;
using Dramelio.Data.Tools;

namespace Dramelio.Templates
{
    /// <summary>
    /// 打印操作类（通过C#对dll的引用）
    /// </summary>
    public class HTMLPrinter
    {
        /// <summary>
        /// The ANSI entry point, so file paths outside the system code page may not survive the
        /// conversion.
        /// </summary>
        [DllImport("shell32.dll", EntryPoint = "ShellExecuteA", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
        private static extern int ShellExecute(int hwnd, string lpOperation,
           string lpFile, string lpParameters, string lpDirectory, int nShowCmd);


        /// <returns>if return null done else error description</returns>
        public static string PrintStrAsHTML(string StrPrint)
        {
            string errDesc = "";

            String strTempPath = Path.GetTempFileName() + ".htm";

            bool isDone = SaveTextToFile(StrPrint, strTempPath, ref errDesc);

            if (isDone)
            {
                ShellExecute(0, "print", strTempPath, "", "", 0);

                return null;
            }
            else
            {
                return errDesc;
            }

        }


        /// <summary>
        /// 打印文件
        /// </summary>
        /// <param name="FileName">完整的文件路径路径名</param>
        ///<remarks>
        /// 调用此方法打印，需要IE的支持.
        ///</remarks>
        public static void PrintFileAsHTML(string FileName)
        {
            // Sends the file to the print verb; the MSHTML print dialog is used only when the
            // shell cannot print the file.
            if (ShellExecute(0, "print", FileName, "", "", 0) <= 32)
            {
                // Quotes are removed from the file name so it cannot break out of the quoted argument;
                // null becomes an empty path.
                Microsoft.VisualBasic.Interaction.Shell("rundll32.exe MSHTML.DLL,PrintHTML /1 \"" + (FileName ?? "").Replace("\"", "") + "\"", Microsoft.VisualBasic.AppWinStyle.MinimizedFocus, false, -1);
            }
        }


        /// <summary>
        /// 将 字符串 保存 为一个html文本
        /// </summary>
        /// <param name="strData">需要被保存的字符串</param>
        /// <param name="FullPath">文件的保存完全路径的文件名</param>
        private static bool SaveTextToFile(string strData, string FullPath, ref string ErrInfo)
        {
            bool bAns = false;
            StreamWriter objReader = null;
            try
            {
                objReader = new StreamWriter(FullPath);
                objReader.Write(strData);
                objReader.Close();
                bAns = true;
            }
            catch (Exception Ex)
            {
                ErrInfo = Ex.Message;
            }
            return bAns;
        }

    }

}
