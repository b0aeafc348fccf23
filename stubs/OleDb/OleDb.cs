// Stand-in for System.Data.OleDb as 019_ImgGrab calls it (neither Access nor an OLE DB provider is
// to be had here): the connection opens the database file its Data Source names with SQLite, and
// the commands hand their SQL to SQLite unchanged.
using System;
using System.Data;
using System.Linq;
using Mono.Data.Sqlite;

namespace OleDb
{
    public class OleDbException : Exception
    {
        public OleDbException(string message, int errorCode) : base(message)
        {
            ErrorCode = errorCode;
        }

        public int ErrorCode { get; }

        internal static OleDbException From(SqliteException e)
        {
            // Every SQLite error gets this one ErrorCode, whereas OleDbException carries the code
            // that the OLE DB provider reported.
            return new OleDbException(e.Message, unchecked((int)0x80004005));
        }
    }

    public class OleDbConnection : IDisposable
    {
        internal readonly SqliteConnection Sqlite;

        /// <summary>Of the connection string only the Data Source counts, a Windows path or not.</summary>
        public OleDbConnection(string connectionString)
        {
            // No Provider keyword is needed here, while OleDbConnection rejects a connection
            // string without one; with no Data Source the file is null.
            string file = connectionString.Split(';').Select(p => p.Split(new[] { '=' }, 2))
                .Where(p => p.Length == 2 && p[0].Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase))
                .Select(p => p[1].Trim().Replace('\\', '/')).FirstOrDefault();
            Sqlite = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = file, FailIfMissing = true }.ToString());
        }

        public ConnectionState State
        {
            get { return Sqlite.State; }
        }

        /// <summary>Opens the database; a missing file, or one that is no database, throws.</summary>
        public void Open()
        {
            try
            {
                Sqlite.Open();
                using (var check = new SqliteCommand("SELECT count(*) FROM sqlite_master", Sqlite))
                    check.ExecuteScalar();
            }
            catch (SqliteException e)
            {
                Sqlite.Close();
                throw OleDbException.From(e);
            }
        }

        public void Close()
        {
            Sqlite.Close();
        }

        public void Dispose()
        {
            Sqlite.Dispose();
        }
    }

    public class OleDbParameterCollection
    {
        readonly SqliteParameterCollection parameters;

        internal OleDbParameterCollection(SqliteParameterCollection parameters)
        {
            this.parameters = parameters;
        }

        public System.Data.Common.DbParameter AddWithValue(string parameterName, object value)
        {
            // OLE DB binds parameters by position and ignores their names, while here the name
            // goes to SQLite with the value.
            return parameters.AddWithValue(parameterName, value);
        }
    }

    public class OleDbCommand
    {
        internal readonly SqliteCommand Sqlite;

        public OleDbCommand(string cmdText, OleDbConnection connection)
        {
            Sqlite = new SqliteCommand(cmdText, connection.Sqlite);
            Parameters = new OleDbParameterCollection(Sqlite.Parameters);
        }

        public CommandType CommandType
        {
            get { return Sqlite.CommandType; }
            set { Sqlite.CommandType = value; }
        }

        public OleDbParameterCollection Parameters { get; }

        public OleDbDataReader ExecuteReader()
        {
            try
            {
                return new OleDbDataReader(Sqlite.ExecuteReader());
            }
            catch (SqliteException e)
            {
                throw OleDbException.From(e);
            }
        }

        public int ExecuteNonQuery()
        {
            try
            {
                return Sqlite.ExecuteNonQuery();
            }
            catch (SqliteException e)
            {
                throw OleDbException.From(e);
            }
        }
    }

    public class OleDbDataReader
    {
        readonly SqliteDataReader reader;

        internal OleDbDataReader(SqliteDataReader reader)
        {
            this.reader = reader;
        }

        public bool HasRows
        {
            get { return reader.HasRows; }
        }

        public void Close()
        {
            reader.Close();
        }
    }

    public class OleDbDataAdapter
    {
        public OleDbCommand SelectCommand { get; set; }

        public int Fill(DataSet dataSet)
        {
            try
            {
                using (var adapter = new SqliteDataAdapter(SelectCommand.Sqlite))
                    return adapter.Fill(dataSet);
            }
            catch (SqliteException e)
            {
                throw OleDbException.From(e);
            }
        }
    }
}
