// Stand-in for ActiveX Data Objects (ADODB; COM, not to be had here): only the members that Lab100's
// code calls (003 modDatabase.vb). The database named by "Data Source=" in the connection string is an
// SQLite file, worked through Mono.Data.Sqlite; the provider named in the string is not used. Text
// commands run as written, their "?" placeholders taking the appended parameters in order.
using System;
using System.Collections.Generic;
using System.IO;
using Mono.Data.Sqlite;

[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("ADOX")]

namespace ADODB
{
    public enum CommandTypeEnum
    {
        adCmdText = 1
    }

    public enum DataTypeEnum
    {
        adVarWChar = 202
    }

    public enum ParameterDirectionEnum
    {
        adParamInput = 1
    }

    public class Connection
    {
        private SqliteConnection db;

        public string ConnectionString { get; set; }

        /// <summary>Opens the database file that the connection string names; the file must exist.</summary>
        public void Open()
        {
            if (db != null) throw new InvalidOperationException("Operation is not allowed when the object is open.");
            string file = DataSource(ConnectionString);
            if (!File.Exists(file)) throw new FileNotFoundException("Could not find file '" + file + "'.", file);
            var c = new SqliteConnection("Data Source=" + file + ";Version=3");
            c.Open();
            db = c;
        }

        public void Close()
        {
            if (db == null) throw new InvalidOperationException("Operation is not allowed when the object is closed.");
            db.Dispose();
            db = null;
        }

        internal SqliteConnection Db
        {
            get
            {
                if (db == null) throw new InvalidOperationException("Operation is not allowed when the object is closed.");
                return db;
            }
        }

        /// <summary>The file of "Data Source=" in a connection string, in this system's path form.</summary>
        internal static string DataSource(string connectionString)
        {
            foreach (string part in (connectionString ?? "").Split(';'))
            {
                int eq = part.IndexOf('=');
                if (eq < 0) continue;
                if (!part.Substring(0, eq).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase)) continue;
                string value = part.Substring(eq + 1).Trim().Trim('"', '\'');
                return Path.DirectorySeparatorChar == '/' ? value.Replace('\\', '/') : value;
            }
            throw new ArgumentException("The connection string names no Data Source.");
        }
    }

    public class Parameter
    {
        public string Name { get; set; }
        public DataTypeEnum Type { get; set; }
        public ParameterDirectionEnum Direction { get; set; }
        public int Size { get; set; }
        public object Value { get; set; }
    }

    public class Parameters
    {
        internal readonly List<Parameter> items = new List<Parameter>();

        public void Append(object Object)
        {
            items.Add((Parameter)Object);
        }
    }

    public class Command
    {
        private Connection connection;

        public CommandTypeEnum CommandType { get; set; }
        public string CommandText { get; set; }
        public Parameters Parameters { get; } = new Parameters();

        /// <summary>An open Connection, or a connection string that a new connection is opened on.</summary>
        public object ActiveConnection
        {
            get { return connection; }
            set
            {
                string s = value as string;
                if (s != null)
                {
                    connection = new Connection { ConnectionString = s };
                    connection.Open();
                }
                else
                    connection = (Connection)value;
            }
        }

        public Parameter CreateParameter(string Name = "", DataTypeEnum Type = DataTypeEnum.adVarWChar,
            ParameterDirectionEnum Direction = ParameterDirectionEnum.adParamInput, int Size = 0, object Value = null)
        {
            return new Parameter { Name = Name, Type = Type, Direction = Direction, Size = Size, Value = Value };
        }

        /// <summary>Runs the command text on the active connection with the parameters in order.</summary>
        public void Execute()
        {
            if (connection == null) throw new InvalidOperationException("The connection cannot be used to perform this operation.");
            if (CommandType != CommandTypeEnum.adCmdText) throw new NotSupportedException("Only text commands are supported.");
            using (var cmd = connection.Db.CreateCommand())
            {
                cmd.CommandText = CommandText;
                foreach (Parameter p in Parameters.items)
                    cmd.Parameters.Add(new SqliteParameter { Value = p.Value ?? DBNull.Value });
                cmd.ExecuteNonQuery();
            }
        }
    }
}
