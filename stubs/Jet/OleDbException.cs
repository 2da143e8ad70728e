// Stand-in for System.Data.OleDb.OleDbException: an error reported by the database engine (SQLite).
using System;
using System.Data.Common;

namespace Jet.OleDb
{
    public sealed class OleDbException : DbException
    {
        internal OleDbException(Exception inner) : base(inner.Message, inner) { }
    }
}
