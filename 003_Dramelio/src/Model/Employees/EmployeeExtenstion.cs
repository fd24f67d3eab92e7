namespace Dramelio.Model.Employees
{
    public static class EmployeeExtenstion
    {
        /// <summary>
        /// Sets the user setting value's value.
        /// </summary>
        /// <param name="sender">The crm user.</param>
        /// <param name="settingName">Name of the setting.</param>
        /// <param name="settingValue">The setting value.</param>
        public static void SetSettingValue(this Employee sender, string settingName,
            string settingValue)
        {
            // Stores the value under this employee's ID through its EmployeeSettings.
            sender.EmployeeSettings.SetValue(ID: sender.ID, SettingName: settingName, SettingValue: settingValue);

        }
        /// <summary>
        /// Gets the user setting value's value or 'Default'.
        /// </summary>
        /// <param name="sender">The crm user.</param>
        /// <param name="settingName">Name of the setting.</param>
        /// <param name="defaultValue">The default value.</param>
        public static string GetSettingValue(this Employee sender, string settingName, string defaultValue)
        {
          // defaultValue is passed on to EmployeeSettings.GetValue along with the setting name.
          string  result =  sender.EmployeeSettings.GetValue(SettingName:settingName,defaultValue: defaultValue);
          return result;
        }
        
      
    }
}
