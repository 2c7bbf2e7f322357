using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SQLite;

namespace LanraNix.Utilities
{
    /// <summary>
    /// Runs SQL against a SQLite database. Each call opens and closes its own connection.
    /// </summary>
    public static class DbUtils
    {
        /// <summary>
        /// Runs a query and returns its result sets, one table per SELECT.
        /// </summary>
        public static DataSet ExecuteSqLiteDataset(string connectionString, string sql)
        {
            return ExecuteSqLiteDataset(connectionString, sql, null);
        }

        /// <summary>
        /// Runs a parameterized query. Names without a prefix get "@".
        /// </summary>
        public static DataSet ExecuteSqLiteDataset(string connectionString, string sql, IDictionary<string, object> parameters)
        {
            var ds = new DataSet();
            using (var conn = NewConnection(connectionString))
            using (var cmd = CreateCommand(conn, sql, parameters))
            using (var adapter = new SQLiteDataAdapter(cmd))
            {
                adapter.Fill(ds);
            }
            return ds;
        }

        /// <summary>
        /// Runs a statement or a multi-statement script (BEGIN; ...; COMMIT;) and returns the
        /// rows affected. Statements run in order and execution stops at the first error.
        /// </summary>
        public static int ExecuteSqLiteNonQuery(string connectionString, string sql, IDictionary<string, object> parameters = null)
        {
            using (var conn = NewConnection(connectionString))
            using (var cmd = CreateCommand(conn, sql, parameters))
            {
                conn.Open();
                return cmd.ExecuteNonQuery();
            }
        }

        /// <summary>
        /// The database file a connection string names, with |DataDirectory| taken as the
        /// AppDomain's DataDirectory, or the program's folder when that is not set.
        /// </summary>
        public static string GetDataSource(string connectionString)
        {
            var builder = new SQLiteConnectionStringBuilder(connectionString);
            return ExpandDataDirectory(builder.DataSource);
        }

        private static string ExpandDataDirectory(string path)
        {
            var folder = AppDomain.CurrentDomain.GetData("DataDirectory") as string ?? AppDomain.CurrentDomain.BaseDirectory;
            return path.Replace("|DataDirectory|", folder.TrimEnd('/', '\\') + System.IO.Path.DirectorySeparatorChar);
        }

        private static SQLiteConnection NewConnection(string connectionString)
        {
            var builder = new SQLiteConnectionStringBuilder(connectionString);
            builder.DataSource = ExpandDataDirectory(builder.DataSource);
            return new SQLiteConnection(builder.ConnectionString);
        }

        private static SQLiteCommand CreateCommand(SQLiteConnection conn, string sql, IDictionary<string, object> parameters)
        {
            var cmd = new SQLiteCommand(sql, conn);
            if (parameters != null)
            {
                foreach (var p in parameters)
                {
                    var name = p.Key;
                    if (!name.StartsWith("@") && !name.StartsWith(":") && !name.StartsWith("$"))
                    {
                        name = "@" + name;
                    }
                    cmd.Parameters.AddWithValue(name, p.Value ?? System.DBNull.Value);
                }
            }
            return cmd;
        }
    }
}
