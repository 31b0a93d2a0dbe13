// Stand-in for ADO Extensions for DDL and Security (ADOX; COM, not to be had here): only the members
// that Lab100's code calls (003 modDatabase.vb). Catalog.Create makes the database file that the
// connection string names; Tables.Append writes the table into it with CREATE TABLE, run through the
// ADODB stand-in's connection (an SQLite file).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.CompilerServices;

namespace ADOX
{
    public enum DataTypeEnum
    {
        adInteger = 3,
        adVarWChar = 202
    }

    public class Catalog
    {
        private ADODB.Connection connection;

        /// <summary>An open ADODB connection, or a connection string that one is opened on.</summary>
        public object ActiveConnection
        {
            get { return connection; }
            set
            {
                string s = value as string;
                if (s != null)
                {
                    connection = new ADODB.Connection { ConnectionString = s };
                    connection.Open();
                }
                else
                    connection = (ADODB.Connection)value;
                Tables = new Tables(this);
            }
        }

        public Tables Tables { get; private set; }

        /// <summary>Creates the database file (it must not exist yet) and connects to it.</summary>
        public object Create(string ConnectString)
        {
            string file = ADODB.Connection.DataSource(ConnectString);
            if (File.Exists(file)) throw new IOException("Database already exists: " + file);
            // An empty file is an empty SQLite database.
            File.WriteAllBytes(file, new byte[0]);
            ActiveConnection = ConnectString;
            return connection;
        }

        internal void Execute(string sql)
        {
            if (connection == null) throw new InvalidOperationException("The catalog has no active connection.");
            new ADODB.Command { ActiveConnection = connection, CommandType = ADODB.CommandTypeEnum.adCmdText, CommandText = sql }.Execute();
        }
    }

    public class Tables
    {
        private readonly Catalog catalog;

        internal Tables(Catalog catalog)
        {
            this.catalog = catalog;
        }

        /// <summary>Writes the table with its columns into the catalog's database.</summary>
        public void Append(object Item)
        {
            var table = (Table)Item;
            string columns = string.Join(", ", table.Columns.items.Select(c => Quote(c.Name) + " " + c.SqlType()));
            catalog.Execute("CREATE TABLE " + Quote(table.Name) + " (" + columns + ")");
        }

        private static string Quote(string name)
        {
            return "\"" + name.Replace("\"", "\"\"") + "\"";
        }
    }

    public class Table
    {
        public string Name { get; set; }
        public Columns Columns { get; } = new Columns();
    }

    public class Columns
    {
        internal readonly List<Column> items = new List<Column>();

        /// <summary>Appends a Column object, or a new column of the given name and type.</summary>
        public void Append(object Item, DataTypeEnum Type = DataTypeEnum.adVarWChar, int DefinedSize = 0)
        {
            var column = Item as Column ?? new Column { Name = Convert.ToString(Item), Type = Type };
            items.Add(column);
        }
    }

    public class Column
    {
        public string Name { get; set; }
        public DataTypeEnum Type { get; set; } = DataTypeEnum.adVarWChar;
        public Catalog ParentCatalog { get; set; }
        public Properties Properties { get; } = new Properties();

        internal string SqlType()
        {
            switch (Type)
            {
                case DataTypeEnum.adInteger:
                    object auto = Properties.Value("Autoincrement");
                    return auto != null && Convert.ToBoolean(auto) ? "INTEGER PRIMARY KEY AUTOINCREMENT" : "INTEGER";
                default:
                    return "TEXT";
            }
        }
    }

    /// <summary>A column's provider properties (Autoincrement, Description), by name.</summary>
    public class Properties
    {
        private readonly Dictionary<string, Property> items = new Dictionary<string, Property>(StringComparer.OrdinalIgnoreCase);

        [IndexerName("Item")]
        public Property this[object Item]
        {
            get
            {
                string name = Convert.ToString(Item);
                Property p;
                if (!items.TryGetValue(name, out p)) items[name] = p = new Property();
                return p;
            }
        }

        internal object Value(string name)
        {
            Property p;
            return items.TryGetValue(name, out p) ? p.Value : null;
        }
    }

    public class Property
    {
        public object Value { get; set; }
    }
}
