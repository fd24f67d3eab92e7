using System;
using System.Reflection;

namespace Dramelio.Data.Refleaction
{
    /// <summary>
    /// Some simple helper class that help user to retrieve object property info and or either set it or retrieve the 
    /// value of a given property.
    /// </summary>
    public class GAReflactor
    {
        /// <summary>
        /// Retrieve Property by object and propname
        /// </summary>
        /// <param name="obj"></param>
        /// <param name="propName"></param>
        /// <returns></returns>
        public static PropertyInfo GetObjectProperty(object obj, string propName)
        {
            PropertyInfo[] props = obj.GetType().GetProperties();
            for (int i = 0; i < props.Length; i++)
            {
                PropertyInfo prop = props[i];
                if (prop.Name.Trim().ToLower() == propName.Trim().ToLower())
                    return prop;
            }
            return null;
        }

        /// <summary>
        /// Retreive Property by its name
        /// </summary>
        /// <param name="obj"></param>
        /// <param name="propName"></param>
        /// <returns></returns>
        public static object GetObjectPropertyValue(object obj, string propName)
        {
            PropertyInfo prop = GAReflactor.GetObjectProperty(obj, propName);
            return prop.GetValue(obj, null);
        }
        /// <summary>
        /// Setting Object Property value
        /// </summary>
        /// <param name="obj"></param>
        /// <param name="propName"></param>
        /// <param name="value"></param>
        public static void SetObjectPropertyValue(object obj, string propName,object value)
        {
            PropertyInfo prop = GAReflactor.GetObjectProperty(obj, propName);
            prop.SetValue(obj, value,null);
        }
    }
}
