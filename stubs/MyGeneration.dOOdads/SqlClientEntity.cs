// Working replacement of the MyGeneration dOOdads runtime, written from the project's call sites:
// loads and Save through System.Data.SqlClient, or through the SQL Server stand-in when the
// configured connection string points at it.
using System;
using System.Collections;
using System.Collections.Specialized;
using System.Configuration;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Text.RegularExpressions;
using SqlServerStandIn;

namespace MyGeneration.dOOdads
{
    public abstract class SqlClientEntity : BusinessEntity
    {
        public bool LoadFromSql(string sp) { return LoadFromSql(sp, null, CommandType.StoredProcedure); }
        public bool LoadFromSql(string sp, ListDictionary parameters) { return LoadFromSql(sp, parameters, CommandType.StoredProcedure); }
        public bool LoadFromSql(string sp, ListDictionary parameters, CommandType commandType) { return Load(Command(sp, parameters, commandType)); }

        public object LoadFromSqlScalar(string sql, ListDictionary parameters, CommandType commandType, int timeout)
        {
            var cmd = Command(sql, parameters, commandType);
            if (timeout >= 0) cmd.CommandTimeout = timeout;
            return Db.Run((c, t) => Db.Scalar(cmd, c, t));
        }

        public int LoadFromSqlNoExec(string sp, ListDictionary parameters)
        {
            var cmd = Command(sp, parameters, CommandType.StoredProcedure);
            return Db.Run((c, t) => Db.NonQuery(cmd, c, t));
        }

        // {0}, {1}... become the parameters @p0, @p1... holding the args.
        public bool LoadFromRawSql(string sql, params object[] args)
        {
            var cmd = new SqlCommand(Regex.Replace(sql, @"\{(\d+)\}", "@p$1"));
            for (int i = 0; i < args.Length; i++) cmd.Parameters.AddWithValue("@p" + i, args[i] ?? DBNull.Value);
            return Load(cmd);
        }

        private static SqlCommand Command(string text, ListDictionary parameters, CommandType commandType)
        {
            var cmd = new SqlCommand(text) { CommandType = commandType };
            if (parameters != null)
                foreach (DictionaryEntry e in parameters)
                {
                    var p = (SqlParameter)e.Key;
                    p.Value = e.Value ?? DBNull.Value;
                    cmd.Parameters.Add(p);
                }
            return cmd;
        }

        private bool Load(SqlCommand cmd)
        {
            DataTable = Db.Run((c, t) =>
            {
                using (var reader = Db.Reader(cmd, c, t)) return Fill(reader);
            });
            return RowCount > 0;
        }

        private System.Data.DataTable Fill(IDataReader reader)
        {
            var table = new System.Data.DataTable(MappingName);
            for (int i = 0; i < reader.FieldCount; i++)
            {
                string name = reader.GetName(i);
                for (int n = 1; name != "" && table.Columns.Contains(name); n++) name = reader.GetName(i) + n;
                table.Columns.Add(name, reader.GetFieldType(i) ?? typeof(object));
            }
            var values = new object[reader.FieldCount];
            table.BeginLoadData();
            while (reader.Read())
            {
                reader.GetValues(values);
                table.LoadDataRow(values, true);
            }
            table.EndLoadData();
            return table;
        }

        // Added rows go through the insert command, changed rows through the update command and
        // deleted rows through the delete command; Output values (the new key) go back into the row.
        public override void Save()
        {
            var table = DataTable;
            if (table == null || table.GetChanges() == null) return;
            Db.Run((c, t) =>
            {
                foreach (var row in table.Rows.Cast<DataRow>().ToList())
                {
                    IDbCommand cmd;
                    if (row.RowState == DataRowState.Added) cmd = GetInsertCommand();
                    else if (row.RowState == DataRowState.Modified) cmd = GetUpdateCommand();
                    else if (row.RowState == DataRowState.Deleted) cmd = GetDeleteCommand();
                    else continue;
                    var version = row.RowState == DataRowState.Deleted ? DataRowVersion.Original : DataRowVersion.Current;
                    foreach (SqlParameter p in cmd.Parameters)
                        if (p.SourceColumn != "")
                            p.Value = table.Columns.Contains(p.SourceColumn) ? row[p.SourceColumn, version] : DBNull.Value;
                    Db.NonQuery((SqlCommand)cmd, c, t);
                    foreach (SqlParameter p in cmd.Parameters)
                        if (p.SourceColumn != "" && p.Direction != ParameterDirection.Input && row.RowState != DataRowState.Deleted)
                        {
                            if (!table.Columns.Contains(p.SourceColumn)) table.Columns.Add(p.SourceColumn, p.Value is DBNull ? typeof(object) : p.Value.GetType());
                            row[p.SourceColumn] = p.Value;
                        }
                }
                return 0;
            });
            table.AcceptChanges();
        }
    }

    // The one place that opens a connection and runs a command: SQL Server, or the stand-in.
    internal static class Db
    {
        internal static IDbConnection Open()
        {
            string cs = ConfigurationManager.AppSettings["dbConnection"];
            if (StandIn.IsStandIn(cs)) return StandIn.Open(cs);
            var connection = new SqlConnection(cs);
            connection.Open();
            return connection;
        }

        // Runs on this thread's transaction when one is open, else on a connection of its own.
        internal static T Run<T>(Func<IDbConnection, IDbTransaction, T> work)
        {
            var mgr = TransactionMgr.Active;
            if (mgr != null) return work(mgr.Connection, mgr.Transaction);
            using (var connection = Open()) return work(connection, null);
        }

        private static SqlCommand On(SqlCommand cmd, IDbConnection c, IDbTransaction t)
        {
            cmd.Connection = (SqlConnection)c;
            cmd.Transaction = (SqlTransaction)t;
            return cmd;
        }

        internal static IDataReader Reader(SqlCommand cmd, IDbConnection c, IDbTransaction t)
        {
            return c is SqlConnection ? On(cmd, c, t).ExecuteReader() : StandIn.ExecuteReader(cmd, c, t);
        }

        internal static int NonQuery(SqlCommand cmd, IDbConnection c, IDbTransaction t)
        {
            return c is SqlConnection ? On(cmd, c, t).ExecuteNonQuery() : StandIn.ExecuteNonQuery(cmd, c, t);
        }

        internal static object Scalar(SqlCommand cmd, IDbConnection c, IDbTransaction t)
        {
            return c is SqlConnection ? On(cmd, c, t).ExecuteScalar() : StandIn.ExecuteScalar(cmd, c, t);
        }
    }
}
