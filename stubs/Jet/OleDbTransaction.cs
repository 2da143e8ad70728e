// Stand-in for System.Data.OleDb.OleDbTransaction: a SQLite transaction. Once committed or rolled
// back it has no connection, and a command that still carries it runs outside any transaction, as
// with Jet.
using System.Data;
using System.Data.Common;
using Mono.Data.Sqlite;

namespace Jet.OleDb
{
    public sealed class OleDbTransaction : DbTransaction
    {
        private OleDbConnection _connection;
        internal readonly SqliteTransaction Inner;
        private readonly IsolationLevel _isolationLevel;

        internal OleDbTransaction(OleDbConnection connection, SqliteTransaction inner)
        {
            _connection = connection;
            Inner = inner;
            _isolationLevel = inner.IsolationLevel;
        }

        public new OleDbConnection Connection { get { return _connection; } }
        protected override DbConnection DbConnection { get { return _connection; } }
        public override IsolationLevel IsolationLevel { get { return _isolationLevel; } }

        /// <summary>
        /// Commit does not itself check whether the transaction has already finished, whereas
        /// System.Data.OleDb throws InvalidOperationException for a committed or rolled-back
        /// transaction.
        /// </summary>
        public override void Commit()
        {
            try
            {
                Inner.Commit();
            }
            catch (SqliteException ex)
            {
                throw new OleDbException(ex);
            }
            _connection = null;
        }

        public override void Rollback()
        {
            try
            {
                Inner.Rollback();
            }
            catch (SqliteException ex)
            {
                throw new OleDbException(ex);
            }
            _connection = null;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && _connection != null) Inner.Dispose();
            _connection = null;
            base.Dispose(disposing);
        }
    }
}
