// Stand-in for System.Data.OleDb.OleDbCommand on the Jet provider: Jet SQL run on SQLite. The
// parameters are positional (each ? takes the next one), as with OLE DB.
using System;
using System.Data;
using System.Data.Common;
using Mono.Data.Sqlite;

namespace Jet.OleDb
{
    public sealed class OleDbCommand : DbCommand
    {
        private readonly OleDbParameterCollection _parameters = new OleDbParameterCollection();

        public OleDbCommand() { }

        public OleDbCommand(string cmdText) : this(cmdText, null, null) { }

        public OleDbCommand(string cmdText, OleDbConnection connection) : this(cmdText, connection, null) { }

        public OleDbCommand(string cmdText, OleDbConnection connection, OleDbTransaction transaction)
        {
            CommandText = cmdText;
            Connection = connection;
            Transaction = transaction;
        }

        public override string CommandText { get; set; }
        public override int CommandTimeout { get; set; } = 30;
        public override CommandType CommandType { get; set; } = CommandType.Text;
        public override bool DesignTimeVisible { get; set; } = true;
        public override UpdateRowSource UpdatedRowSource { get; set; } = UpdateRowSource.Both;

        public new OleDbConnection Connection { get; set; }

        protected override DbConnection DbConnection
        {
            get { return Connection; }
            set { Connection = (OleDbConnection)value; }
        }

        public new OleDbTransaction Transaction { get; set; }

        protected override DbTransaction DbTransaction
        {
            get { return Transaction; }
            set { Transaction = (OleDbTransaction)value; }
        }

        public new OleDbParameterCollection Parameters { get { return _parameters; } }
        protected override DbParameterCollection DbParameterCollection { get { return _parameters; } }

        public new OleDbParameter CreateParameter()
        {
            return new OleDbParameter();
        }

        protected override DbParameter CreateDbParameter()
        {
            return CreateParameter();
        }

        public override void Cancel() { }

        public override void Prepare() { }

        // The SQLite command that runs this one now: the Jet SQL translated, the live transaction
        // (a finished one counts as none) and the parameter values in their order. Each is disposed
        // once run (a reader's when the reader closes), so its statements are finalized on this
        // thread: left to the finalizer thread, Mono's SQLite can crash the process.
        private SqliteCommand Build()
        {
            if (Connection == null) throw new InvalidOperationException("ExecuteReader: Connection property has not been initialized.");
            SqliteCommand command = Connection.Inner.CreateCommand();
            command.CommandText = JetSql.ToSqlite(CommandText);
            command.CommandTimeout = CommandTimeout;
            if (Transaction != null && Transaction.Connection != null) command.Transaction = Transaction.Inner;
            foreach (OleDbParameter parameter in _parameters)
            {
                command.Parameters.Add(new SqliteParameter { Value = parameter.Value ?? DBNull.Value });
            }
            return command;
        }

        public override int ExecuteNonQuery()
        {
            try
            {
                using (SqliteCommand command = Build()) return command.ExecuteNonQuery();
            }
            catch (SqliteException ex)
            {
                throw new OleDbException(ex);
            }
        }

        public override object ExecuteScalar()
        {
            try
            {
                using (SqliteCommand command = Build()) return command.ExecuteScalar();
            }
            catch (SqliteException ex)
            {
                throw new OleDbException(ex);
            }
        }

        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior)
        {
            try
            {
                using (SqliteCommand command = Build()) return command.ExecuteReader(behavior);
            }
            catch (SqliteException ex)
            {
                throw new OleDbException(ex);
            }
        }
    }
}
