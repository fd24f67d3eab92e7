using System;
using System.Runtime.InteropServices;

namespace Dramelio.Win32Tools
{
    /// <summary>
    /// How MainTools.ExitWindows leaves the session. Every member but Suspend and Hibernate is
    /// passed to ExitWindowsEx as it is, so those values are the API's EWX_ flags.
    /// </summary>
    public enum RestartOptions
    {
        LogOff = 0,
        ShutDown = 1,
        Reboot = 2,
        PowerOff = 8,
        Suspend = -1,
        Hibernate = -2
    }

    /// <summary>
    /// Thrown when a privilege cannot be enabled or the system refuses to exit.
    /// </summary>
    public class PrivilegeException : Exception
    {
        public PrivilegeException() : base() { }
        public PrivilegeException(string message) : base(message) { }
    }

    /// <summary>
    /// Locally unique identifier of a privilege (8 bytes).
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 1)]
    public struct LUID
    {
        public int LowPart;
        public int HighPart;
    }

    /// <summary>
    /// A LUID with its attributes (12 bytes).
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 1)]
    public struct LUID_AND_ATTRIBUTES
    {
        public LUID pLuid;
        public int Attributes;
    }

    /// <summary>
    /// Token privileges holding one entry: a 4-byte count followed by the entry.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 1)]
    public struct TOKEN_PRIVILEGES
    {
        public int PrivilegeCount;
        public LUID_AND_ATTRIBUTES Privileges;
    }
}
