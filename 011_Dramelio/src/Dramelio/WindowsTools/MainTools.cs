/*
 * Static and instance helpers for Windows administration: reconfiguring a network connection
 * through netsh, managing startup entries through RegisteryHandler, reading user, machine and OS
 * details, and shutting down, restarting, suspending or hibernating the machine. The network
 * methods clean their arguments, then run each netsh command in turn, each one waiting for the
 * previous one to finish. ExitWindows sends suspend and hibernate to SetSuspendState and every
 * other option to ExitWindowsEx, after SeShutdownPrivilege is enabled on the process token.
 * CheckEntryPoint probes DLL exports before they are called, and Win32 failures surface as
 * PrivilegeException messages built by FormatError.
 */
using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using Dramelio.Win32Tools;
using System.Text;
using System.Diagnostics;

namespace Dramelio.WindowsTools
{
    public class MainTools
    {
        /// <summary>
        /// Access rights requested when the process token is opened in EnableToken, combined with
        /// TOKEN_QUERY.
        /// </summary>
        private const int TOKEN_ADJUST_PRIVILEGES = 0x0020;
        private const int TOKEN_QUERY = 0x0008;
        /// <summary>
        /// Attribute value written into the single privilege entry to switch that privilege on.
        /// </summary>
        private const int SE_PRIVILEGE_ENABLED = 0x00000002;
        private const int FORMAT_MESSAGE_FROM_SYSTEM = 0x00001000;
        /// <summary>
        /// ORed into the ExitWindowsEx flags when the caller asks for a forced exit.
        /// </summary>
        private const int EWX_FORCE = 0x00000004;

        /// <summary>
        /// LoadLibrary, GetProcAddress and FreeLibrary back CheckEntryPoint, which tests for an
        /// export before the code calls into it.
        /// </summary>
        [DllImport("kernel32.dll", EntryPoint = "LoadLibraryA", SetLastError = true, CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        static extern IntPtr LoadLibrary(string lpLibFileName);

        [DllImport("kernel32.dll", SetLastError = true, CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        static extern int FreeLibrary(IntPtr hLibModule);

        [DllImport("kernel32.dll", SetLastError = true, CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        static extern IntPtr GetProcAddress(IntPtr hModule, string lpProcName);

        /// <summary>
        /// Takes 0 or 1 ints in place of booleans; SuspendSystem converts its bool arguments to
        /// these values.
        /// </summary>
        [DllImport("powrprof.dll", SetLastError = true, CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        static extern int SetSuspendState(int Hibernate, int ForceCritical, int DisableWakeEvent);

        #region Privilege management constants and APIs
        [DllImport("advapi32.dll", SetLastError = true, CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        static extern int OpenProcessToken(IntPtr ProcessHandle, int DesiredAccess, ref IntPtr TokenHandle);

        [DllImport("advapi32.dll", EntryPoint = "LookupPrivilegeValueA", SetLastError = true, CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        static extern int LookupPrivilegeValue(string lpSystemName, string lpName, ref LUID lpLuid);

        [DllImport("advapi32.dll", SetLastError = true, CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        static extern int AdjustTokenPrivileges(IntPtr TokenHandle, int DisableAllPrivileges, ref TOKEN_PRIVILEGES NewState, int BufferLength, ref TOKEN_PRIVILEGES PreviousState, ref int ReturnLength);
        #endregion

        #region Windows API functions
        // this one is used to shutdown or restart windows
        [DllImport("user32.dll", SetLastError = true, CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        static extern int ExitWindowsEx(int uFlags, int dwReserved);

        // this one is used to convert an error code to a human-understandable string
        [DllImport("kernel32.dll", EntryPoint = "FormatMessageA", SetLastError = true, CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
        static extern int FormatMessage(int dwFlags, IntPtr lpSource, int dwMessageId, int dwLanguageId, StringBuilder lpBuffer, int nSize, int Arguments);
        #endregion


        /// <summary>
        /// Switches the named connection to DHCP for both its address and its DNS. Quotes are
        /// stripped from the name so it can be wrapped in quotes inside the command, so Local Area
        /// Connection yields name="Local Area Connection" in each netsh line.
        /// </summary>
        public static void SetNetworkConfigToAuto(string NetworkConnection)
        {
            NetworkConnection = StripQuotes(NetworkConnection);

            string Command = "";

            Command = "netsh interface ip set address name=";

            Command = Command + "" + "\"" + NetworkConnection + "\"" + "   source=dhcp";

            // Shell waits for netsh to finish, so the next command starts only after this one
            // completes.
            Microsoft.VisualBasic.Interaction.Shell(Command, Microsoft.VisualBasic.AppWinStyle.MinimizedNoFocus, true, -1);


            Command = "netsh interface ip set dns  name=";

            Command = Command + "" + "\"" + NetworkConnection + "\"" + "   source=dhcp  register=primary";

            Microsoft.VisualBasic.Interaction.Shell(Command, Microsoft.VisualBasic.AppWinStyle.MinimizedNoFocus, true, -1);

            // Two add dns commands with index 1 and then index 2 follow the DHCP DNS setting, each
            // waiting to finish like the ones before it.
            Command = "netsh interface ip add dns name=";

            Command = Command + "" + "\"" + NetworkConnection;

            Command = Command + "" + "\"" + "   source=dhcp index=1";

            Microsoft.VisualBasic.Interaction.Shell(Command, Microsoft.VisualBasic.AppWinStyle.MinimizedNoFocus, true, -1);

            Command = "netsh interface ip add dns name=" ;

            Command = Command  + "" + "\"" + NetworkConnection;

            Command = Command  + "" + "\"" + "   source=dhcp index=2";

            Microsoft.VisualBasic.Interaction.Shell(Command, Microsoft.VisualBasic.AppWinStyle.MinimizedNoFocus, true, -1);
        }

        public static void SetNetworkConfiguration(string NetworkConnection, string Ip, string SubNetMask, string Gateway, string PrimaryDNS, string AlternativeDNS)
        {
            NetworkConnection = StripQuotes(NetworkConnection);
            Ip = StripSpaces(Ip);
            SubNetMask = StripSpaces(SubNetMask);
            Gateway = StripSpaces(Gateway);
            PrimaryDNS = StripSpaces(PrimaryDNS);
            AlternativeDNS = StripSpaces(AlternativeDNS);

            string Command = "netsh interface ip set address name=" + "" + "\"";

            Command = Command + "" + NetworkConnection + "\"" + " source=static " + "" + Ip + " "  +"" + SubNetMask + " " + Gateway + " 1";

            Microsoft.VisualBasic.Interaction.Shell(Command, Microsoft.VisualBasic.AppWinStyle.MinimizedNoFocus, true, -1);


            Command = "netsh interface ip add dns name=" + "" + "\"" + NetworkConnection ;

            Command = Command + "" + "\" " + " addr=" + "" + PrimaryDNS + " index=1";

            Microsoft.VisualBasic.Interaction.Shell(Command, Microsoft.VisualBasic.AppWinStyle.MinimizedNoFocus, true, -1);


            Command = "netsh interface ip add dns name=" + "" + "\"" + NetworkConnection ;

            Command = Command + "" + "\" " + " addr=" + "" + AlternativeDNS + " index=2";

            Microsoft.VisualBasic.Interaction.Shell(Command, Microsoft.VisualBasic.AppWinStyle.MinimizedNoFocus, true, -1);
        
        }

        /// <summary>
        /// A null value is returned unchanged instead of throwing.
        /// </summary>
        private static string StripQuotes(string value)
        {
            return value == null ? null : value.Replace("\"", string.Empty);
        }

        private static string StripSpaces(string value)
        {
            return value == null ? null : StripQuotes(value).Replace(" ", string.Empty).Replace("\t", string.Empty);
        }


       /// <summary>
       /// Passes the Run key name, a 0 argument, and the app name and path to
       /// RegisteryHandler.AddEntry.
       /// </summary>
       public static void AddStartUpApp(string appName, string pth)
        {
            RegisteryHandler HandleReg = new RegisteryHandler();

            HandleReg.AddEntry("Run", 0, appName, pth);
        
        }

        public static void RemoveStartUpApp(string appName, string pth)
        {
            RegisteryHandler HandleReg = new RegisteryHandler();

            // RemoveTheEntry receives the app name, its path, the HKEY_LOCAL_MACHINE root, the
            // entry name Enabled and the Run key path.
            string path = @"SOFTWARE\Microsoft\Windows\CurrentVersion\Run";
            string EntryName = "Enabled";
            string Key = "HKEY_LOCAL_MACHINE";

            HandleReg.RemoveTheEntry(appName, pth, Key, EntryName, path);

           
        }

        public static bool CheckAppInStartUp(string appName, string pth)
        {
            RegisteryHandler HandleReg = new RegisteryHandler();

            string Key = "HKEY_LOCAL_MACHINE";

          
           // Reports what CheckEntry returns for the app name and path under Run, with the
           // HKEY_LOCAL_MACHINE root, an empty second argument and false.
           return     HandleReg.CheckEntry(Key, "", "Run", false, appName, pth);

        
        }

       

        public static Object GetCurrentUser()
        {
            return Environment.UserName;
        }

        public static Object GetMachineName()
        {
            return Environment.MachineName;
        }

        /// <summary>
        /// Returns the OperatingSystem object typed as Object, so callers need ToString or a cast.
        /// </summary>
        public static Object GetOSVersion()
        {
            return Environment.OSVersion;
        }


        /// <summary>
        /// Suspend and Hibernate go to SuspendSystem, and every other option is cast to int and
        /// used directly as the ExitWindowsEx flags.
        /// </summary>
        public void ExitWindows(RestartOptions how, bool force)
        {
            switch (how)
            {
                case RestartOptions.Suspend:
                    SuspendSystem(false, force);
                    break;
                case RestartOptions.Hibernate:
                    SuspendSystem(true, force);
                    break;
                default:
                    ExitWindows((int)how, force);
                    break;
            }
        }

        #region Utilities
        /// <summary>
        /// The shutdown privilege has to be enabled before ExitWindowsEx is called. A zero return
        /// means failure, and the last Win32 error is formatted into the exception.
        /// </summary>
        protected static void ExitWindows(int how, bool force)
        {
            // enable the shutdown privilege for the current process
            EnableToken("SeShutdownPrivilege");

            // if the force flag is set, we add the force option
            if (force)
                how |= EWX_FORCE;

            // ExitWindows calls ExitWindowsEx to do the actual work
            if (ExitWindowsEx(how, 0) == 0)
                throw new PrivilegeException(FormatError(Marshal.GetLastWin32Error()));
        }




        /// <summary>
        /// Enables one named privilege on the current process token. It opens the token, looks up
        /// the privilege's LUID on the local system, then applies a one-entry TOKEN_PRIVILEGES.
        /// Each failing step throws PrivilegeException with the formatted last error.
        /// </summary>
        protected static void EnableToken(string privilege)
        {
            // this cannot work on Win9x, so we do nothing
            if (Environment.OSVersion.Platform != PlatformID.Win32NT || !CheckEntryPoint("advapi32.dll", "AdjustTokenPrivileges"))
                return;

            IntPtr htoken = IntPtr.Zero;
            LUID luid = new LUID();
            TOKEN_PRIVILEGES oldState = new TOKEN_PRIVILEGES();

            // get the process token
            if (OpenProcessToken(System.Diagnostics.Process.GetCurrentProcess().Handle, TOKEN_ADJUST_PRIVILEGES | TOKEN_QUERY, ref htoken) == 0)
                throw new PrivilegeException(FormatError(Marshal.GetLastWin32Error()));

            // get the LUID for the requested privilege
            if (LookupPrivilegeValue("", privilege, ref luid) == 0)
                throw new PrivilegeException(FormatError(Marshal.GetLastWin32Error()));

            TOKEN_PRIVILEGES newState = new TOKEN_PRIVILEGES();
            newState.PrivilegeCount = 1;
            newState.Privileges.Attributes = SE_PRIVILEGE_ENABLED;
            newState.Privileges.pLuid = luid;
            // Receives the size AdjustTokenPrivileges reports for the previous state it writes
            // into oldState.
            int length = 4;

            // BufferLength is 4 bytes for PrivilegeCount plus 12 for each LUID_AND_ATTRIBUTES
            // entry (an 8-byte LUID and 4-byte attributes), so one privilege gives 16.
            if (AdjustTokenPrivileges(htoken, 0, ref newState, 4 + 12 * newState.PrivilegeCount, ref oldState, ref length) == 0)
                throw new PrivilegeException(FormatError(Marshal.GetLastWin32Error()));
        }

        protected static void SuspendSystem(bool hibernate, bool force)
        {
            // Probing first turns a missing export into PlatformNotSupportedException instead of
            // an entry-point failure when the P/Invoke call is made.
            if (!CheckEntryPoint("powrprof.dll", "SetSuspendState"))
                throw new PlatformNotSupportedException("The SetSuspendState method is not supported on this system!");

            // DisableWakeEvent is always 0, so wake events stay enabled during the suspend.
            SetSuspendState(hibernate ? 1 : 0, force ? 1 : 0, 0);
        }

        /// <summary>
        /// Returns true only when the library loads and exports the named method. After a
        /// successful load, the handle is freed on both the found and not-found paths.
        /// </summary>
        public static bool CheckEntryPoint(string library, string method)
        {
            IntPtr handle = LoadLibrary(library);
            if (!handle.Equals(IntPtr.Zero))
            {
                if (!GetProcAddress(handle, method).Equals(IntPtr.Zero))
                {
                    FreeLibrary(handle);
                    return true;
                }
                FreeLibrary(handle);
            }
            return false;
        }

        /// <summary>
        /// Fills a 255-character buffer with the system message for the error code. If the call
        /// throws, it returns a fallback such as Unspecified error [5] for code 5.
        /// </summary>
        protected static string FormatError(int number)
        {
            try
            {
                StringBuilder sb = new StringBuilder(255);
                FormatMessage(FORMAT_MESSAGE_FROM_SYSTEM, IntPtr.Zero, number, 0, sb, sb.Capacity, 0);
                return sb.ToString();
            }
            catch (Exception)
            {
                return "Unspecified error [" + number.ToString() + "]";
            }

           
        }
        #endregion
    }


}
