using System;
using Microsoft.Win32;

namespace Dramelio.Win32Tools
{
    /// <summary>
    /// Reads and writes named string entries under the registry keys Windows starts programs from
    /// (by default SOFTWARE\Microsoft\Windows\CurrentVersion\Run).
    /// </summary>
    public class RegisteryHandler
    {
        private const string CurrentVersionPath = @"SOFTWARE\Microsoft\Windows\CurrentVersion";

        /// <summary>
        /// Writes name = value under CurrentVersion\keyName of a hive: 0 for HKEY_LOCAL_MACHINE,
        /// any other for HKEY_CURRENT_USER. The key is created when missing.
        /// </summary>
        public void AddEntry(string keyName, int root, string name, string value)
        {
            RegistryKey hive = root == 0 ? Registry.LocalMachine : Registry.CurrentUser;
            using (RegistryKey key = hive.CreateSubKey(CurrentVersionPath + @"\" + keyName))
            {
                key.SetValue(name, value);
            }
        }

        /// <summary>
        /// Deletes the entry called name under root\path; a missing key or entry is left as it is.
        /// </summary>
        public void RemoveTheEntry(string name, string value, string root, string entryName, string path)
        {
            using (RegistryKey key = GetHive(root).OpenSubKey(path, true))
            {
                if (key != null)
                    key.DeleteValue(name, false);
            }
        }

        /// <summary>
        /// True when root\path\keyName holds an entry called name (path empty for CurrentVersion);
        /// with matchValue its data must also equal value, ignoring case.
        /// </summary>
        public bool CheckEntry(string root, string path, string keyName, bool matchValue, string name, string value)
        {
            if (string.IsNullOrEmpty(path))
                path = CurrentVersionPath;
            using (RegistryKey key = GetHive(root).OpenSubKey(path + @"\" + keyName))
            {
                if (key == null)
                    return false;
                object data = key.GetValue(name);
                if (data == null)
                    return false;
                return !matchValue || string.Equals(data.ToString(), value, StringComparison.OrdinalIgnoreCase);
            }
        }

        private static RegistryKey GetHive(string root)
        {
            return root == "HKEY_CURRENT_USER" ? Registry.CurrentUser : Registry.LocalMachine;
        }
    }
}
