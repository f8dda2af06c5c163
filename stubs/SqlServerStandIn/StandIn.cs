// Stand-in for SQL Server: keeps the data layer's tables in a SQLite file (Mono.Data.Sqlite over libsqlite3)
// and runs the commands that MyGeneration.dOOdads would send to SQL Server there.
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace SqlServerStandIn
{
    /// <summary>
    /// Runs each command on a SQLite connection. Translate copies the input parameters, then turns
    /// a generated proc_&lt;Table&gt;&lt;Kind&gt; procedure name into its statement or rewrites
    /// text commands. Open loads the embedded schema.sql when the database file is missing or
    /// empty. Readers come back over a DataTable that holds every row.
    /// </summary>
    public static class StandIn
    {
        // "Data Source=/path/file.db;Provider=SqlServerStandIn"
        public static bool IsStandIn(string connectionString)
        {
            return connectionString != null && connectionString.IndexOf("Provider=SqlServerStandIn", StringComparison.OrdinalIgnoreCase) >= 0;
        }

        public static IDbConnection Open(string connectionString)
        {
            var file = (string)new DbConnectionStringBuilder { ConnectionString = connectionString }["Data Source"];
            bool empty = !File.Exists(file) || new FileInfo(file).Length == 0;
            var connection = new SqliteConnection("Data Source=" + file);
            connection.Open();
            if (empty)
                using (var schema = new StreamReader(typeof(StandIn).Assembly.GetManifestResourceStream("schema.sql")))
                using (var cmd = new SqliteCommand(schema.ReadToEnd(), connection))
                    cmd.ExecuteNonQuery();
            return connection;
        }

        public static IDataReader ExecuteReader(IDbCommand command, IDbConnection connection, IDbTransaction transaction)
        {
            var table = new DataTable();
            using (var cmd = Translate(command, connection, transaction))
            using (var reader = cmd.ExecuteReader())
            {
                // SQLite hands integers back as Int64; SQL Server's int columns are Int32.
                for (int i = 0; i < reader.FieldCount; i++)
                {
                    var type = reader.GetFieldType(i);
                    string name = reader.GetName(i);
                    for (int n = 1; table.Columns.Contains(name); n++) name = reader.GetName(i) + n;
                    table.Columns.Add(name, type == typeof(long) ? typeof(int) : type);
                }
                var values = new object[reader.FieldCount];
                while (reader.Read())
                {
                    reader.GetValues(values);
                    table.Rows.Add(values);
                }
            }
            // Every row is read before this returns, unlike SQL Server's SqlDataReader, which
            // streams rows from the server.
            return table.CreateDataReader();
        }

        public static int ExecuteNonQuery(IDbCommand command, IDbConnection connection, IDbTransaction transaction)
        {
            using (var cmd = Translate(command, connection, transaction))
            {
                int count = cmd.ExecuteNonQuery();
                var outputs = command.Parameters.Cast<IDataParameter>().Where(p => p.Direction == ParameterDirection.Output).ToList();
                if (outputs.Count > 0)
                {
                    // The new key (and any other Output column) is read back from the row just written.
                    cmd.CommandText = "SELECT " + string.Join(", ", outputs.Select(p => "[" + Column(p) + "]")) + " FROM [" + Procedure(command).Table + "] WHERE "
                        + (Procedure(command).Kind == "Insert" ? "rowid = last_insert_rowid()" : KeyWhere(command, connection));
                    using (var reader = cmd.ExecuteReader())
                        if (reader.Read())
                            for (int i = 0; i < outputs.Count; i++)
                                outputs[i].Value = reader.GetValue(i) is long n ? (object)(int)n : reader.GetValue(i);
                }
                return count;
            }
        }

        public static object ExecuteScalar(IDbCommand command, IDbConnection connection, IDbTransaction transaction)
        {
            using (var cmd = Translate(command, connection, transaction))
                return cmd.ExecuteScalar();
        }

        static SqliteCommand Translate(IDbCommand command, IDbConnection connection, IDbTransaction transaction)
        {
            var cmd = new SqliteCommand((SqliteConnection)connection) { Transaction = (SqliteTransaction)transaction };
            var inputs = command.Parameters.Cast<IDataParameter>().Where(p => p.Direction != ParameterDirection.Output).ToList();
            foreach (var p in inputs)
                cmd.Parameters.Add(new SqliteParameter(p.ParameterName, p.Value ?? DBNull.Value));
            cmd.CommandText = command.CommandType == CommandType.StoredProcedure ? Statement(command, inputs, connection) : Rewrite(command.CommandText);
            return cmd;
        }

        // The generated procedures proc_<Table>LoadAll, LoadByPrimaryKey, Insert, Update and Delete, as the statement each stands for.
        static string Statement(IDbCommand command, List<IDataParameter> inputs, IDbConnection connection)
        {
            var proc = Procedure(command);
            // SQL Server would run any procedure that exists. Here, a name outside the pattern, or
            // a table without a primary key, throws NotSupportedException.
            if (proc.Table == null || Key(proc.Table, connection).Count == 0)
                throw new NotSupportedException(command.CommandText + " is a SQL Server procedure that the SQL Server stand-in does not hold.");
            string t = "[" + proc.Table + "]";
            Func<IEnumerable<IDataParameter>, string, string> match = (ps, sep) => string.Join(sep, ps.Select(p => "[" + Column(p) + "] = " + p.ParameterName));
            switch (proc.Kind)
            {
                case "LoadAll": return "SELECT * FROM " + t;
                case "LoadByPrimaryKey": return "SELECT * FROM " + t + " WHERE " + match(inputs, " AND ");
                case "Delete": return "DELETE FROM " + t + " WHERE " + match(inputs, " AND ");
                case "Insert":
                    if (inputs.Count == 0) return "INSERT INTO " + t + " DEFAULT VALUES";
                    return "INSERT INTO " + t + " (" + string.Join(", ", inputs.Select(p => "[" + Column(p) + "]")) + ") VALUES ("
                        + string.Join(", ", inputs.Select(p => p.ParameterName)) + ")";
                default:
                    var key = Key(proc.Table, connection);
                    return "UPDATE " + t + " SET " + match(inputs.Where(p => !key.Contains(Column(p), StringComparer.OrdinalIgnoreCase)), ", ")
                        + " WHERE " + KeyWhere(command, connection);
            }
        }

        static (string Table, string Kind) Procedure(IDbCommand command)
        {
            var name = command.CommandText.Replace("[", "").Replace("]", "");
            var m = Regex.Match(name.Substring(name.LastIndexOf('.') + 1), @"^proc_(\w+?)(LoadAll|LoadByPrimaryKey|Insert|Update|Delete)$");
            return m.Success ? (m.Groups[1].Value, m.Groups[2].Value) : (null, null);
        }

        static string KeyWhere(IDbCommand command, IDbConnection connection)
        {
            var key = Key(Procedure(command).Table, connection);
            return string.Join(" AND ", command.Parameters.Cast<IDataParameter>().Where(p => key.Contains(Column(p), StringComparer.OrdinalIgnoreCase))
                .Select(p => "[" + Column(p) + "] = " + p.ParameterName));
        }

        static List<string> Key(string table, IDbConnection connection)
        {
            var key = new List<string>();
            using (var cmd = new SqliteCommand("PRAGMA table_info([" + table + "])", (SqliteConnection)connection))
            using (var reader = cmd.ExecuteReader())
                while (reader.Read())
                    if (Convert.ToInt32(reader["pk"]) > 0)
                        key.Add((string)reader["name"]);
            return key;
        }

        static string Column(IDataParameter p)
        {
            return p.ParameterName.TrimStart('@');
        }

        // Database functions that the data layer's SQL calls, as the SQLite expressions they stand for.
        static readonly Dictionary<string, string> Functions = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase)
        {
            { "HasBidRoomNote", "(SELECT COUNT(*) > 0 FROM BidRoomNote WHERE BidNumber = {0} AND RoomName = {1})" },
            { "HasBidItemPurchaseNote", "(SELECT COUNT(*) > 0 FROM BidItemPurchaseNote WHERE BidItemId = {0})" },
        };

        // A procedure called through EXEC is not held; otherwise only the T-SQL spellings that the project's SQL
        // uses and SQLite writes differently are rewritten.
        static string Rewrite(string sql)
        {
            var exec = Regex.Match(sql, @"^\s*EXEC\s+(\S+)", RegexOptions.IgnoreCase);
            if (exec.Success)
                throw new NotSupportedException(exec.Groups[1].Value + " is a SQL Server procedure that the SQL Server stand-in does not hold.");
            sql = Regex.Replace(sql, @"\[dbo\]\.(\w+)\(([^()]*)\)", m =>
            {
                if (!Functions.TryGetValue(m.Groups[1].Value, out var body))
                    throw new NotSupportedException(m.Groups[1].Value + " is a SQL Server function that the SQL Server stand-in does not hold.");
                return string.Format(body, m.Groups[2].Value.Split(','));
            });
            sql = Regex.Replace(sql, @"\[dbo\]\.", "");
            sql = Regex.Replace(sql, @"\bISNULL\(", "IFNULL(", RegexOptions.IgnoreCase);
            sql = Regex.Replace(sql, @"^\s*DELETE\s+(?!FROM\b)", "DELETE FROM ", RegexOptions.IgnoreCase);
            var top = Regex.Match(sql, @"^\s*SELECT\s+TOP\s+(\d+)\s", RegexOptions.IgnoreCase);
            // For example, "SELECT TOP 5 a FROM t" becomes "SELECT a FROM t LIMIT 5".
            if (top.Success)
                sql = "SELECT " + sql.Substring(top.Length) + " LIMIT " + top.Groups[1].Value;
            return sql;
        }
    }
}
