// Stand-in for Microsoft ActiveX Data Objects (ADODB): runs the report SQL of modFunctions on the pipe-delimited report text file.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace ADODB
{
	public enum CursorLocationEnum
	{
		adUseClient = 3
	}

	public enum CommandTypeEnum
	{
		adCmdText = 1
	}

	public enum DataTypeEnum
	{
		adVarChar = 200
	}

	public enum ParameterDirectionEnum
	{
		adParamInput = 1
	}

	/// <summary>
	/// Holds the data path given by Dbq= or Data Source= : a folder of text tables (Text driver) or one table file.
	/// As the real Access driver, it opens no file that is not an .mdb database.
	/// </summary>
	public class Connection
	{
		private string dataPath;

		public CursorLocationEnum CursorLocation { get; set; }

		/// <summary>
		/// 1 while open, 0 when closed.
		/// </summary>
		public int State { get; private set; }

		public void Open(string ConnectionString)
		{
			foreach (string part in ConnectionString.Split(';'))
			{
				int eq = part.IndexOf('=');
				if (eq < 0) continue;
				string key = part.Substring(0, eq).Trim();
				if (key.Equals("Dbq", StringComparison.OrdinalIgnoreCase) || key.Equals("Data Source", StringComparison.OrdinalIgnoreCase))
					dataPath = part.Substring(eq + 1).Trim();
			}
			if (dataPath == null) throw new ArgumentException("No Dbq or Data Source in the connection string");
			if (ConnectionString.IndexOf("Access Driver", StringComparison.OrdinalIgnoreCase) >= 0 && !dataPath.EndsWith(".mdb", StringComparison.OrdinalIgnoreCase))
				throw new InvalidOperationException("[Microsoft][ODBC Microsoft Access Driver] Unrecognized database format '" + dataPath + "'.");
			State = 1;
		}

		/// <summary>
		/// Closing an already closed connection is accepted here, unlike ADODB, which raises an
		/// error.
		/// </summary>
		public void Close()
		{
			State = 0;
		}

		/// <summary>
		/// The file holding a table: the table's file in the folder, or the data file itself when the path names a file.
		/// </summary>
		internal string TableFile(string table)
		{
			if (State != 1) throw new InvalidOperationException("The connection is closed");
			return Directory.Exists(dataPath) ? Path.Combine(dataPath, table) : dataPath;
		}
	}

	public class Parameter
	{
		public string Name { get; set; }

		public object Value { get; set; }
	}

	public class Parameters
	{
		internal readonly List<Parameter> list = new List<Parameter>();

		public void Append(Parameter Object)
		{
			list.Add(Object);
		}
	}

	/// <summary>
	/// Runs SELECT cols FROM table [WHERE col = ? AND LEFT(col,n) = ? ...] [ORDER BY col [ASC|DESC]] with its ? parameters bound in order.
	/// </summary>
	public class Command
	{
		private static readonly Regex selectSql = new Regex(@"^\s*SELECT\s+(?<cols>.+?)\s+FROM\s+(?<table>\S+)(\s+WHERE\s+(?<where>.+?))?(\s+ORDER\s+BY\s+(?<order>\w+)(\s+(?<dir>ASC|DESC))?)?\s*$", RegexOptions.IgnoreCase | RegexOptions.Singleline);
		private static readonly Regex condition = new Regex(@"^\s*(LEFT\s*\(\s*(?<col>\w+)\s*,\s*(?<len>\d+)\s*\)|(?<col>\w+))\s*=\s*\?\s*$", RegexOptions.IgnoreCase);

		public Connection ActiveConnection { get; set; }

		public string CommandText { get; set; }

		public CommandTypeEnum CommandType { get; set; }

		public Parameters Parameters { get; } = new Parameters();

		public Parameter CreateParameter(string Name, DataTypeEnum Type, ParameterDirectionEnum Direction, int Size, object Value)
		{
			// Type, Direction and Size are dropped here; in ADODB the returned Parameter carries
			// them.
			return new Parameter { Name = Name, Value = Value };
		}

		public Recordset Execute()
		{
			Match sql = selectSql.Match(CommandText);
			if (!sql.Success) throw new NotSupportedException("Unsupported SQL: " + CommandText);
			string[] lines = File.ReadAllLines(ActiveConnection.TableFile(sql.Groups["table"].Value), Encoding.Default);
			string[] header = lines[0].Split('|').Select(h => h.Trim()).ToArray();
			IEnumerable<string[]> rows = lines.Skip(1).Where(l => l.Trim().Length > 0).Select(l => l.Split('|').Select(c => c.Trim()).ToArray());

			if (sql.Groups["where"].Success)
			{
				string[] conditions = Regex.Split(sql.Groups["where"].Value, @"\s+AND\s+", RegexOptions.IgnoreCase);
				if (conditions.Length != Parameters.list.Count) throw new ArgumentException("The SQL needs " + conditions.Length + " parameters");
				for (int i = 0; i < conditions.Length; i++)
				{
					Match c = condition.Match(conditions[i]);
					if (!c.Success) throw new NotSupportedException("Unsupported condition: " + conditions[i]);
					int col = Column(header, c.Groups["col"].Value);
					int len = c.Groups["len"].Success ? int.Parse(c.Groups["len"].Value) : int.MaxValue;
					string wanted = Convert.ToString(Parameters.list[i].Value);
					rows = rows.Where(r => string.Equals(Left(Cell(r, col), len), wanted, StringComparison.OrdinalIgnoreCase)).ToList();
				}
			}
			if (sql.Groups["order"].Success)
			{
				int col = Column(header, sql.Groups["order"].Value);
				rows = sql.Groups["dir"].Value.Equals("DESC", StringComparison.OrdinalIgnoreCase)
					? rows.OrderByDescending(r => Cell(r, col), StringComparer.Ordinal)
					: rows.OrderBy(r => Cell(r, col), StringComparer.Ordinal);
			}

			string cols = sql.Groups["cols"].Value.Trim();
			string[] names = cols == "*" ? header : cols.Split(',').Select(n => n.Trim()).ToArray();
			int[] index = names.Select(n => Column(header, n)).ToArray();
			List<object[]> result = rows.Select(r => index.Select(i => (object)Cell(r, i)).ToArray()).ToList();
			return new Recordset(names, result) { ActiveConnection = ActiveConnection };
		}

		private static int Column(string[] header, string name)
		{
			int i = Array.FindIndex(header, h => h.Equals(name, StringComparison.OrdinalIgnoreCase));
			if (i < 0) throw new ArgumentException("Unknown column: " + name);
			return i;
		}

		private static string Cell(string[] row, int i)
		{
			return i < row.Length ? row[i] : "";
		}

		private static string Left(string s, int len)
		{
			return s.Length > len ? s.Substring(0, len) : s;
		}
	}

	/// <summary>
	/// One column of the current row.
	/// </summary>
	public class Field
	{
		private readonly Recordset rs;
		private readonly int index;

		internal Field(Recordset rs, int index)
		{
			this.rs = rs;
			this.index = index;
		}

		public object Value
		{
			get { return rs.Cell(index); }
		}
	}

	public class Fields
	{
		private readonly Recordset rs;

		internal Fields(Recordset rs)
		{
			this.rs = rs;
		}

		public Field this[int Index]
		{
			get
			{
				if (Index < 0 || Index >= rs.names.Length) throw new IndexOutOfRangeException("No field " + Index);
				return new Field(rs, Index);
			}
		}

		public Field this[string Name]
		{
			get
			{
				int i = Array.FindIndex(rs.names, n => n.Equals(Name, StringComparison.OrdinalIgnoreCase));
				if (i < 0) throw new IndexOutOfRangeException("No field " + Name);
				return new Field(rs, i);
			}
		}
	}

	/// <summary>
	/// The rows of a query, a client-side cursor over them.
	/// </summary>
	public class Recordset
	{
		internal string[] names = new string[0];
		private List<object[]> rows = new List<object[]>();
		private int position = -1;

		public Recordset()
		{
		}

		internal Recordset(string[] names, List<object[]> rows)
		{
			this.names = names;
			this.rows = rows;
			position = 0;
		}

		public Connection ActiveConnection { get; set; }

		public bool BOF
		{
			get { return rows.Count == 0 || position < 0; }
		}

		public bool EOF
		{
			get { return rows.Count == 0 || position >= rows.Count; }
		}

		public int RecordCount
		{
			get { return rows.Count; }
		}

		public Fields Fields
		{
			get { return new Fields(this); }
		}

		public void MoveFirst()
		{
			position = 0;
		}

		/// <summary>
		/// At EOF this stays at EOF in this stub, whereas ADODB raises an error when moving forward
		/// while EOF is already true.
		/// </summary>
		public void MoveNext()
		{
			Move(1);
		}

		public void Move(int NumRecords)
		{
			position = Math.Max(-1, Math.Min(rows.Count, position + NumRecords));
		}

		public void Close()
		{
			rows = new List<object[]>();
			position = -1;
		}

		internal object Cell(int index)
		{
			if (BOF || EOF) throw new InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.");
			return rows[position][index];
		}
	}
}
