using System;
using System.Data;
using System.Data.SqlClient;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;

namespace Dramelio.Data
{
    /// <summary>
    /// One database connection with its command and, once opened with an isolation level, its
    /// transaction. Connection and command come from DBLayer. A DataCon is passed along so that
    /// several objects save inside one transaction.
    /// </summary>
    public class DataCon : IDisposable
    {
        /// <summary>
        /// Kind of statement GaBase runs when it saves an object.
        /// </summary>
        public enum ExceCom { Insert, Update, Unspesified }

        /// <summary>
        /// Set by the program at start from its settings; a DataCon made without a connection
        /// string uses it.
        /// </summary>
        public static string ConnectionString;

        public DataCon() : this(ConnectionString) { }

        public DataCon(string connStr)
        {
            Connection = (SqlConnection)DBLayer.GetConnection(connStr);
            Command = (SqlCommand)DBLayer.GetCommand("", Connection);
        }

        public SqlConnection Connection { get; private set; }
        public SqlCommand Command { get; private set; }
        /// <summary>
        /// Null until Open or Init begins a transaction, and again after Commit, RollBack or Close.
        /// </summary>
        public SqlTransaction Transaction { get; private set; }
        /// <summary>
        /// The reader returned by the last ExecuteReader.
        /// </summary>
        public IDataReader Rd { get; private set; }
        public bool SuspendedAllQueryButMe { get; set; }

        public SqlParameterCollection Parameters { get { return Command.Parameters; } }

        public string CommandText
        {
            get { return Command.CommandText; }
            set { Command.CommandText = value; }
        }

        public CommandType CommandType
        {
            get { return Command.CommandType; }
            set { Command.CommandType = value; }
        }

        /// <summary>
        /// Opens the connection if needed and begins a transaction unless one is running, so
        /// calling it again on a shared DataCon keeps the running transaction.
        /// </summary>
        public void Open(IsolationLevel isolationLevel)
        {
            if (Connection.State != ConnectionState.Open) Connection.Open();
            if (Transaction == null) Transaction = Connection.BeginTransaction(isolationLevel);
            Command.Transaction = Transaction;
        }

        /// <summary>
        /// Starts a new text command with no parameters inside a ReadCommitted transaction.
        /// </summary>
        public void Init(string sql)
        {
            CommandText = sql;
            CommandType = CommandType.Text;
            Parameters.Clear();
            Open(IsolationLevel.ReadCommitted);
        }

        /// <summary>
        /// Outside a transaction the connection is opened as it is, and each statement commits on
        /// its own.
        /// </summary>
        void Prepare()
        {
            if (Connection.State != ConnectionState.Open) Connection.Open();
            Command.Transaction = Transaction;
        }

        public int ExecuteNonQuery()
        {
            Prepare();
            return Command.ExecuteNonQuery();
        }

        public object ExecuteScalar()
        {
            Prepare();
            return Command.ExecuteScalar();
        }

        public IDataReader ExecuteReader()
        {
            return ExecuteReader(CommandBehavior.Default);
        }

        internal IDataReader ExecuteReader(CommandBehavior behavior)
        {
            Prepare();
            return Rd = Command.ExecuteReader(behavior);
        }

        /// <summary>
        /// Fills dt (made when null) with the rows of SQL; null parms keep the parameters already
        /// set.
        /// </summary>
        public DataTable Fill(ref DataTable dt, string SQL, IDataParameter[] parms)
        {
            if (dt == null) dt = new DataTable();
            CommandText = SQL;
            if (parms != null)
            {
                Parameters.Clear();
                foreach (var item in parms)
                    Parameters.AddWithValue(item.ParameterName, item.Value ?? DBNull.Value);
            }
            Prepare();
            using (var adapter = new SqlDataAdapter(Command))
                adapter.Fill(dt);
            return dt;
        }

        public IDataParameter[] GetParmaters()
        {
            var parms = new IDataParameter[Parameters.Count];
            Parameters.CopyTo(parms, 0);
            return parms;
        }

        void CloseReader()
        {
            if (Rd != null && !Rd.IsClosed) Rd.Close();
        }

        public void Commit()
        {
            if (Transaction == null) return;
            CloseReader();
            Transaction.Commit();
            Transaction = null;
            Command.Transaction = null;
        }

        public void RollBack()
        {
            if (Transaction == null) return;
            CloseReader();
            // A transaction the server already ended has no connection left to roll back on.
            if (Transaction.Connection != null) Transaction.Rollback();
            Transaction = null;
            Command.Transaction = null;
        }

        /// <summary>
        /// Closing with a transaction still running rolls it back.
        /// </summary>
        public void Close()
        {
            RollBack();
            CloseReader();
            Connection.Close();
        }

        public void Dispose()
        {
            Close();
            Command.Dispose();
            Connection.Dispose();
        }

        /// <summary>
        /// The typed null of a column type, as DBField.GetNullValue gives it.
        /// </summary>
        public static object GetNullValue(SqlDbType dataType)
        {
            return new DBField("", dataType).GetNullValue();
        }
    }
}
