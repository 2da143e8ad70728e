// Stand-in for System.Data.OleDb.OleDbConnection on the Jet provider: a connection to the SQLite
// database file named by the Jet connection string's Data Source.
using System;
using System.Data;
using System.Data.Common;
using Mono.Data.Sqlite;

namespace Jet.OleDb
{
    public sealed class OleDbConnection : DbConnection
    {
        private string _connectionString = "";
        internal readonly SqliteConnection Inner = new SqliteConnection();

        public OleDbConnection() { }

        public OleDbConnection(string connectionString)
        {
            ConnectionString = connectionString;
        }

        public override string ConnectionString
        {
            get { return _connectionString; }
            set
            {
                _connectionString = value ?? "";
                Inner.ConnectionString = JetSql.ToSqliteConnectionString(_connectionString);
            }
        }

        public override string Database { get { return ""; } }
        public override string DataSource { get { return Inner.DataSource; } }
        /// <summary>
        /// Reports the version of the SQLite engine underneath, not a Jet provider version as
        /// OleDbConnection gives.
        /// </summary>
        public override string ServerVersion { get { return Inner.ServerVersion; } }
        public override ConnectionState State { get { return Inner.State; } }

        public override void ChangeDatabase(string databaseName)
        {
            throw new NotSupportedException();
        }

        public override void Open()
        {
            try
            {
                Inner.Open();
            }
            catch (Exception ex)
            {
                throw new OleDbException(ex);
            }
        }

        public override void Close()
        {
            Inner.Close();
        }

        public new OleDbTransaction BeginTransaction()
        {
            // Asks for ReadCommitted, where OleDbConnection's parameterless overload asks for
            // Unspecified and leaves the level to the provider.
            return BeginTransaction(IsolationLevel.ReadCommitted);
        }

        public new OleDbTransaction BeginTransaction(IsolationLevel isolationLevel)
        {
            return (OleDbTransaction)BeginDbTransaction(isolationLevel);
        }

        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel)
        {
            try
            {
                return new OleDbTransaction(this, Inner.BeginTransaction(isolationLevel));
            }
            catch (SqliteException ex)
            {
                throw new OleDbException(ex);
            }
        }

        public new OleDbCommand CreateCommand()
        {
            return new OleDbCommand { Connection = this };
        }

        protected override DbCommand CreateDbCommand()
        {
            return CreateCommand();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Inner.Dispose();
            base.Dispose(disposing);
        }
    }
}
