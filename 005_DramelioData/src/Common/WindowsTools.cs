/*
 * Static helpers keep string settings under the current user's registry hive, write entries to the
 * Windows event log, and save or load objects as XML files. The two registry methods build the
 * same Software\app\key path, so a value saved with one app and key pair is read back with the
 * same pair. Saving and loading XML share private factories for the text writer or reader and the
 * XmlSerializer; passing the same extraTypes and ObjectType to both lets derived types round-trip.
 */
using System;
using System.IO;
using System.Xml;
using System.Diagnostics;
using System.Security.Principal;
using Microsoft.Win32;
using System.Xml.Serialization;

namespace Dramelio.Data.Common
{
[Serializable]
public class WindowsTools
{
		public static void saveToRegistry(string app, string key, string setting, string value)
		{
		RegistryKey r = Registry.CurrentUser;
		// CreateSubKey opens the key if it already exists, so saving again overwrites the same
		// value; for example app "Tool" and key "Ui" give Software\Tool\Ui.
		r = r.CreateSubKey(@"Software\" + app + @"\" + key);
		r.SetValue(setting, value);
		}

		public static string getFromRegistry(string app, string key, string setting, string defaultValue)
		{
		RegistryKey r = Registry.CurrentUser;
		// The subkey is created even on a read, so a missing key is not an error and an absent
		// setting yields defaultValue.
		r = r.CreateSubKey(@"Software\" + app + @"\" + key);
		return (string)r.GetValue(setting, defaultValue);
		}

		public static bool WriteToEventLog(string Entry, string AppName, EventLogEntryType EventType, string LogName)
		{
		EventLog objEventLog = new EventLog();

		try
			{
			// A source must be registered to a log before WriteEntry can use it.
			if(!EventLog.SourceExists(AppName))
				EventLog.CreateEventSource(AppName,LogName);

			objEventLog.Source = AppName;
			objEventLog.WriteEntry(Entry, EventType);

			return true;
			}
		catch (Exception ex)
			{
			throw ex;
			}

		}

		public static bool WriteToEventLog(string Entry, string AppName, EventLogEntryType EventType)
		{
		// This overload always writes to the Application log.
		string strLogName = "Application";
		EventLog objEventLog = new EventLog();

		try
			{
			if(!EventLog.SourceExists(AppName))
				EventLog.CreateEventSource(AppName, strLogName);
				
			objEventLog.Source = AppName;
			objEventLog.WriteEntry(Entry, EventType);

			return true;
			}
		catch (Exception ex)
			{
			throw ex;
			}

		}

		private static TextWriter CreateTextWriter(string path)
		{
		return new StreamWriter(path);
		}		
		
		private static TextReader CreateTextReader(string path)
		{
		return new StreamReader(path);
		}

	  private static XmlSerializer CreateXmlSerializer(Type[] extraTypes, Type ObjectType)
		{
		XmlSerializer xmlSerializer = null;

                if (extraTypes != null)
                    xmlSerializer = new XmlSerializer(ObjectType, extraTypes);
                else
                    xmlSerializer = new XmlSerializer(ObjectType);

		return xmlSerializer;
		}
		
// NOTE: This method assumes the dll containing the type
// extraTypes is in the same directory as the calling
// application. Should this change, you'll have to change this method
		public static void SaveToDocumentFormat(Object serializableObject, 
			Type[] extraTypes, string path, Type ObjectType)
		{
		using(TextWriter writer = CreateTextWriter(path))
			{
			XmlSerializer serializer = CreateXmlSerializer(extraTypes, ObjectType);

			serializer.Serialize(writer, serializableObject);
			}
		}



        private static FileStream CreateFileStream(string path)
		{
		return new FileStream(path, FileMode.OpenOrCreate);
		}



// NOTE: This method assumes the dll containing the type
// extraTypes is in the same directory as the calling
// application. Should this change, you'll have to change this method
		public static Object LoadFromDocumentFormat(Type[] extraTypes, string path, Type ObjectType)
		{
		Object serializableObject = null;
		using(TextReader reader = CreateTextReader(path))
		using(XmlReader xmlReader = XmlReader.Create(reader, new XmlReaderSettings { DtdProcessing = DtdProcessing.Prohibit, XmlResolver = null }))
			{
			XmlSerializer serializer = CreateXmlSerializer(extraTypes, ObjectType);
			// Deserialize returns object; callers cast the result to ObjectType themselves.
			serializableObject = serializer.Deserialize(xmlReader);	
			}

		return serializableObject;
		}

}
}
