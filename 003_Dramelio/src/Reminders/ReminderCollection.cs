/*
 * Loads reminder rows into this list from a base query with an optional filter, and creates and
 * saves single reminders. Load replaces the list's contents with one filled Reminder per returned
 * row.
 */
using System.Collections.Generic;
using System;
using System.Data;
using Dramelio.Data.Tools;
using Dramelio.Data;
using Dramelio.Common.SQLS;
namespace Dramelio.Reminders
{
public class ReminderCollection: List<Reminder>
{
       
/// <param name="Condition">不要把Where包含进去</param>
public void Load(string Condition)
{
    string sql=Sqls.GetIt(SQPE.ReminderBase);
    // A condition that is blank after trimming leaves the base query unfiltered.
    if (!string.IsNullOrEmpty(Condition.Trim()))
    {
        if (Condition.ToLower().IndexOf("where ") == -1)
        {
            Condition = " where " + Condition;
            sql += Condition;
        }
    }
    // Clearing first makes Load a replace rather than an append, so repeated calls do not
    // duplicate reminders.
    Clear();
    using (IDataReader reader = DbTools.ExecuteReader(sql,null,DataCon.ConnectionString))
    {
        while (reader.Read())
        {
            Reminder reminder = new Reminder();
            reminder.Fill(reader);
            Add(reminder);
        }
        }
        }
public static void CreateReminder(string Name, DateFrequentlyType Frequently, ReminderType type,DataCon dcon)
    {
    // Uses the current time as the first date.
    CreateReminder(Name, Frequently, type, DateTime.Now,dcon);
}
    public static void CreateReminder(string Name, DateFrequentlyType Frequently, ReminderType type,DateTime FirstDate,DataCon dcon)
    {
        Reminder reminder = new Reminder();
        reminder.ReminderName = Name;
        reminder.StartDate = FirstDate;
        reminder.Frequently = Frequently;
        reminder.Type = type;
        reminder.Save(dcon);
    }
}
}
