// Stand-in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0): turns the Jet connection strings
// and the Jet SQL that the program sends into their SQLite forms.
using System.Data.Common;
using System.IO;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace Jet.OleDb
{
    internal static class JetSql
    {
        // SELECT [DISTINCT] TOP n ... becomes SELECT [DISTINCT] ... LIMIT n.
        private static readonly Regex Top = new Regex(@"^(\s*SELECT\s+(?:DISTINCT\s+)?)TOP\s+(\d+)\s+(.*?)[\s;]*$",
            RegexOptions.IgnoreCase | RegexOptions.Singleline);

        public static string ToSqlite(string sql)
        {
            if (sql == null) return null;
            Match m = Top.Match(sql);
            if (!m.Success) return sql;
            return m.Groups[1].Value + m.Groups[3].Value + " LIMIT " + m.Groups[2].Value;
        }

        // "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=path;Mode=ReadWrite": the Data Source names
        // the database file; Provider and Mode have no SQLite counterpart. Like Jet, a missing file
        // is an error rather than a new empty database.
        public static string ToSqliteConnectionString(string jet)
        {
            var jetBuilder = new DbConnectionStringBuilder { ConnectionString = jet ?? "" };
            object source;
            string path = jetBuilder.TryGetValue("Data Source", out source) ? source.ToString() : "";
            if (Path.DirectorySeparatorChar == '/') path = path.Replace('\\', '/');
            return new SqliteConnectionStringBuilder { DataSource = path, FailIfMissing = true }.ConnectionString;
        }
    }
}
