/*
 * Maps task rows and task-group rows to objects that read the database on demand. A Task keeps its
 * group's ID and caches the group's name, and drops that cached name whenever GroupID changes. A
 * TaskGroup reads its tasks, ordered by Priorety, the first time Tasks is read, and forgets them
 * when it is refilled. TaskGroupCollection loads every group ordered by name. Given a status, it
 * presets each group's task list to only the tasks of that status, which Tasks then returns
 * instead of reading all of them.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;

namespace Dramelio.Reminders
{
    /// <summary>
    /// A to-do item of a task group, assigned to an employee.
    /// </summary>
    [Serializable]
    [XmlRoot("Tasks")]
    [DBTable("Tasks", new string[] { "TaskID" }, "TaskID", "FillPricekey", true)]
    public class Task : TORVARABase
    {
        // Cached group name: null means not yet looked up, and an empty string is kept for a task
        // with no group.
        string _groupName;

        public Task()
        {
            TaskName = "";
            Description = "";
            Status = TaskStatusType.Incomplete;
        }

        public Task(int TaskID) : this()
        {
            // An ID of 0 or less leaves a blank new task without touching the database.
            if (TaskID > 0) Load(TaskID);
        }

        public Task(TaskGroup Group) : this()
        {
            if (Group == null) return;
            // GroupID is set before the name because its setter clears the cached name whenever
            // the ID changes; set in the other order, the name would be lost.
            GroupID = Group.GroupID;
            _groupName = Group.GroupName;
        }

        [DBField("TaskID", SqlDbType.Int, false, false)]
        public virtual int TaskID { get; protected set; }

        [DBField("GroupID", SqlDbType.Int, false, false)]
        public virtual int GroupID
        {
            get { return _groupID; }
            // Changing the group drops the cached name, so GroupName then reads the new group's
            // name; setting the same ID keeps it.
            set { if (_groupID != value) _groupName = null; _groupID = value; }
        }
        int _groupID;

        [DBField("TaskName", SqlDbType.VarChar, false, false)]
        public virtual string TaskName { get; set; }

        [DBField("Description", SqlDbType.VarChar, true, false)]
        public virtual string Description { get; set; }

        [DBField("Status", SqlDbType.Int, false, false)]
        public virtual TaskStatusType Status { get; set; }

        [DBField("Priorety", SqlDbType.Int, false, false)]
        public virtual int Priorety { get; set; }

        [DBField("AssignedTo", SqlDbType.Int, true, false)]
        public virtual int AssignedTo { get; set; }

        public virtual string GroupName
        {
            // Queries TaskGroups only on the first read after the group is set; GroupID 0 gives an
            // empty name with no query.
            get { return _groupName ?? (_groupName = GroupID == 0 ? "" : Convert.ToString(DbTools.ExecuteScaller("Select GroupName from TaskGroups Where GroupID=" + GroupID, null, DataCon.ConnectionString))); }
        }

        public virtual bool Load(int TaskID)
        {
            return LoadRow(Fill, null, "Select * from Tasks Where TaskID=@TaskID", new SqlParameter("TaskID", TaskID));
        }

        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
        }

        public virtual int Save()
        {
            return Save(null);
        }

        public virtual void Delete()
        {
            Delete(null, "");
        }
    }

    /// <summary>
    /// A named group of tasks; groups nest by ParentID.
    /// </summary>
    [Serializable]
    [XmlRoot("TaskGroups")]
    [DBTable("TaskGroups", new string[] { "GroupID" }, "GroupID", "FillPricekey", true)]
    public class TaskGroup : TORVARABase
    {
        internal List<Task> _tasks;

        public TaskGroup()
        {
            GroupName = "";
            Status = ObjectStatus.Active;
        }

        public TaskGroup(int GroupID) : this()
        {
            if (GroupID > 0) LoadRow(Fill, null, "Select * from TaskGroups Where GroupID=" + GroupID);
        }

        [DBField("GroupID", SqlDbType.Int, false, false)]
        public virtual int GroupID { get; protected set; }

        [DBField("GroupName", SqlDbType.VarChar, false, false)]
        public virtual string GroupName { get; set; }

        [DBField("ParentID", SqlDbType.Int, true, false)]
        public virtual int ParentID { get; set; }

        [DBField("Status", SqlDbType.Int, false, false)]
        public virtual ObjectStatus Status { get; set; }

        public virtual List<Task> Tasks { get { return _tasks ?? (_tasks = LoadTasks(null)); } }

        internal List<Task> LoadTasks(TaskStatusType? status)
        {
            List<Task> tasks = new List<Task>();
            // An unsaved group (ID 0) has no stored tasks, so no query is run.
            if (GroupID == 0) return tasks;
            // The status condition is added only when a status is given, as its integer value;
            // with no status, every task of the group is read.
            string sql = "Select * from Tasks Where GroupID=" + GroupID + (status.HasValue ? " and Status=" + (int)status.Value : "") + " Order By Priorety";
            using (IDataReader reader = DbTools.ExecuteReader(sql, null, DataCon.ConnectionString))
                while (reader.Read())
                {
                    Task t = new Task();
                    t.Fill(reader);
                    tasks.Add(t);
                }
            return tasks;
        }

        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
            // A refill may change GroupID, so any cached task list is dropped and is read again on
            // the next use of Tasks.
            _tasks = null;
        }

        public virtual int Save()
        {
            return Save(null);
        }
    }

    [Serializable]
    public class TaskGroupCollection : List<TaskGroup>
    {
        public void Load()
        {
            Load(null);
        }

        public void LoadAll()
        {
            // Same as Load(): all groups, with each group's tasks read lazily with every status.
            Load();
        }

        /// <summary>
        /// Loads every group, each holding only its tasks of the status.
        /// </summary>
        public void Load(TaskStatusType? Status)
        {
            Clear();
            using (IDataReader reader = DbTools.ExecuteReader("Select * from TaskGroups Order By GroupName", null, DataCon.ConnectionString))
                while (reader.Read())
                {
                    TaskGroup g = new TaskGroup();
                    g.Fill(reader);
                    Add(g);
                }
            // This runs after all groups are filled because Fill clears _tasks; without a status,
            // each group reads all its tasks on the first use of Tasks.
            if (Status.HasValue)
                foreach (TaskGroup g in this) g._tasks = g.LoadTasks(Status);
        }
    }
}
