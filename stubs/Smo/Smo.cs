// Stand-in for the SQL Server Management Objects members that MiraZo calls (frmConnection lists a
// server's databases; frmConnectionBackup creates a database and transfers a schema). The served
// package needs a native client that does not load under Mono, so this small replacement does the
// same work through System.Data.SqlClient against the server named (the SQL Server stand-in here):
// the catalog is read from sys.databases and INFORMATION_SCHEMA, and a schema is copied as CREATE TABLE
// (types from the columns' result metadata).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using Microsoft.SqlServer.Management.Common;

namespace Microsoft.SqlServer.Management.Common
{
    public class ServerConnection
    {
        public bool LoginSecure { get; set; } = true;
        public string ServerInstance { get; set; } = "";
        public string Login { get; set; } = "";
        public string Password { get; set; } = "";

        public ServerConnection() { }
        public ServerConnection(string serverInstance) { ServerInstance = serverInstance; }

        // Windows logins can't be had here; the SQL Server stand-in takes any SQL login.
        internal string ConnectionString(string database = "master") =>
            $"server={ServerInstance};database={database};uid={(LoginSecure ? "sa" : Login)};pwd={(LoginSecure ? "" : Password)};Connect Timeout=10";

        /// <summary>
        /// Opens a connection only to check that the server answers and closes it again at once,
        /// whereas SMO's Connect leaves the connection open until Disconnect.
        /// </summary>
        public void Connect()
        {
            using (var c = new SqlConnection(ConnectionString())) c.Open();
        }
    }
}

namespace Microsoft.SqlServer.Management.Smo
{
    public class Server
    {
        public ServerConnection ConnectionContext { get; }
        public Server(string name) { ConnectionContext = new ServerConnection(name); }
        public Server(ServerConnection connection) { ConnectionContext = connection; }
        public string Name => ConnectionContext.ServerInstance;
        /// <summary>
        /// Each access builds a new collection that queries sys.databases again on every
        /// enumeration and lookup, unlike SMO, which keeps one cached collection on the Server.
        /// </summary>
        public DatabaseCollection Databases => new DatabaseCollection(this);

        internal List<string> Column(string database, string sql, params (string, object)[] args)
        {
            var list = new List<string>();
            using (var c = new SqlConnection(ConnectionContext.ConnectionString(database)))
            {
                c.Open();
                using (var cmd = new SqlCommand(sql, c))
                {
                    foreach (var a in args) cmd.Parameters.AddWithValue(a.Item1, a.Item2);
                    using (var r = cmd.ExecuteReader())
                        while (r.Read()) list.Add(Convert.ToString(r.GetValue(0)));
                }
            }
            return list;
        }

        internal void Execute(string database, string sql)
        {
            using (var c = new SqlConnection(ConnectionContext.ConnectionString(database)))
            {
                c.Open();
                using (var cmd = new SqlCommand(sql, c)) cmd.ExecuteNonQuery();
            }
        }
    }

    public class DatabaseCollection : IEnumerable<Database>
    {
        readonly Server server;
        internal DatabaseCollection(Server server) { this.server = server; }
        List<Database> Load() => server.Column("master", "SELECT name FROM sys.databases ORDER BY name").Select(n => new Database(server, n)).ToList();
        public Database this[string name] => Load().FirstOrDefault(d => string.Equals(d.Name, name, StringComparison.OrdinalIgnoreCase));
        public IEnumerator<Database> GetEnumerator() => Load().GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class Database
    {
        public Server Parent { get; }
        public string Name { get; }
        public Database(Server server, string name) { Parent = server; Name = name; }
        public void Create() => Parent.Execute("master", "CREATE DATABASE [" + Name.Replace("]", "]]") + "]");
        /// <summary>
        /// Lists every row of INFORMATION_SCHEMA.TABLES, views included, as bare names, where SMO's
        /// Tables holds only tables, each with its full definition.
        /// </summary>
        public IEnumerable<Table> Tables =>
            Parent.Column(Name, "SELECT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES ORDER BY TABLE_NAME").Select(t => new Table(this, t)).ToList();

        /// <summary>CREATE TABLE of one table: each column's type with its length or precision and IDENTITY as the
        /// columns' result metadata gives them, NULL / NOT NULL and (with defaults) DEFAULT from INFORMATION_SCHEMA.</summary>
        internal string CreateScript(string table, bool defaults)
        {
            var cols = new List<string>();
            using (var c = new SqlConnection(Parent.ConnectionContext.ConnectionString(Name)))
            {
                c.Open();
                DataTable meta;
                using (var r = new SqlCommand("SELECT * FROM [" + table.Replace("]", "]]") + "] WHERE 1 = 0", c).ExecuteReader()) meta = r.GetSchemaTable();
                using (var cmd = new SqlCommand("SELECT COLUMN_NAME, DATA_TYPE, IS_NULLABLE, COLUMN_DEFAULT FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = @t ORDER BY ORDINAL_POSITION", c))
                {
                    cmd.Parameters.AddWithValue("@t", table);
                    using (var r = cmd.ExecuteReader())
                        while (r.Read())
                        {
                            string name = Convert.ToString(r.GetValue(0)), type = Convert.ToString(r.GetValue(1)).ToLowerInvariant();
                            DataRow m = meta.Rows.Cast<DataRow>().First(x => string.Equals((string)x["ColumnName"], name, StringComparison.OrdinalIgnoreCase));
                            // the SQL Server stand-in shows an identity column as SQLite's integer key
                            bool identity = m["IsIdentity"] is bool b && b || type == "integer";
                            if (type == "integer") type = "int";
                            if (type == "decimal" || type == "numeric") type += "(" + m["NumericPrecision"] + ", " + m["NumericScale"] + ")";
                            else if (type.EndsWith("char") || type.EndsWith("binary")) { int len = Convert.ToInt32(m["ColumnSize"]); type += "(" + (len > 8000 ? "max" : len.ToString()) + ")"; }
                            string col = "[" + name.Replace("]", "]]") + "] " + type + (identity ? " IDENTITY(1,1)" : "") + (identity || Convert.ToString(r.GetValue(2)) == "NO" ? " NOT NULL" : " NULL");
                            if (defaults && !r.IsDBNull(3)) col += " DEFAULT " + r.GetValue(3);
                            cols.Add(col);
                        }
                }
            }
            return "CREATE TABLE [" + table.Replace("]", "]]") + "] (" + string.Join(", ", cols) + ")";
        }
    }

    public class Table
    {
        public Database Parent { get; }
        public string Name { get; }
        internal Table(Database db, string name) { Parent = db; Name = name; }
    }

    public class ScriptingOptions
    {
        public bool DriDefaults { get; set; }
        public bool DriIndexes { get; set; }
        public bool WithDependencies { get; set; }
        public bool ContinueScriptingOnError { get; set; }
    }

    public class Transfer
    {
        readonly Database source;
        public Transfer(Database database) { source = database; }
        public bool CopyAllTables { get; set; }
        public bool CopyAllObjects { get; set; }
        public bool CopyAllDefaults { get; set; }
        public bool CopyAllDatabaseTriggers { get; set; }
        public bool CopySchema { get; set; } = true;
        public bool CopyData { get; set; } = true;
        public ScriptingOptions Options { get; } = new ScriptingOptions();
        public string DestinationDatabase { get; set; }
        public string DestinationServer { get; set; }
        public bool DestinationLoginSecure { get; set; } = true;
        public string DestinationLogin { get; set; }
        public string DestinationPassword { get; set; }

        /// <summary>Creates each table of the source in the destination database, then copies the rows when CopyData is set.</summary>
        public void TransferData()
        {
            // Of the Copy and Options flags this stub reads only CopySchema, CopyData, DriDefaults
            // and ContinueScriptingOnError, and it creates each table from its columns alone, with
            // no keys, indexes, views, triggers or dependencies, which SMO's TransferData adds
            // when CopyAllObjects, DriIndexes and the like ask for them.
            var target = new Server(new ServerConnection(DestinationServer) { LoginSecure = DestinationLoginSecure, Login = DestinationLogin, Password = DestinationPassword });
            foreach (var t in source.Tables)
            {
                try
                {
                    if (CopySchema) target.Execute(DestinationDatabase, source.CreateScript(t.Name, Options.DriDefaults));
                    if (CopyData)
                        using (var src = new SqlConnection(source.Parent.ConnectionContext.ConnectionString(source.Name)))
                        {
                            src.Open();
                            using (var r = new SqlCommand("SELECT * FROM [" + t.Name + "]", src).ExecuteReader())
                            using (var bulk = new SqlBulkCopy(target.ConnectionContext.ConnectionString(DestinationDatabase)) { DestinationTableName = t.Name })
                                bulk.WriteToServer(r);
                        }
                }
                catch (Exception) when (Options.ContinueScriptingOnError) { }
            }
        }
    }
}
