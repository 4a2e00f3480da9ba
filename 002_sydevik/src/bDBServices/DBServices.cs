using System;
using System.Data;
using System.Data.SqlClient;
using System.Text.RegularExpressions;

namespace sydevik.bDBServices
{
	public class DBServices
	{
		protected string m_onlineDB;
		protected string m_onlineComputer;
		protected string m_onlineUserName;
		protected string m_onlineUserPassword;
		protected string m_conStr;
		protected int m_commandTimeout;
		private enum dbType
		{
			ONLINE = 0
		}

		public DBServices()
		{
			// Nastavit hodnotu timeoutu prikazu na default - bez zmeny
			m_commandTimeout = -1;
		}

		// Pokud timeout neni pro prikaz nastaveny, pouziva se timeout z prikazu VBServices.commandTimeout
		public int commandTimeout
		{
			get
			{
				return m_commandTimeout;
			}
			set
			{
				m_commandTimeout = value;
			}
		}

		public void setOnline(string _computer, string _user, string _psw, string _database)
		{
			m_onlineDB = _database;
			m_onlineComputer = _computer;
			m_onlineUserName = _user;
			m_onlineUserPassword = _psw;
			m_conStr = "server=" + m_onlineComputer + ";uid=" + m_onlineUserName + ";pwd=" + m_onlineUserPassword + ";database=" + m_onlineDB + " ;";
		}

		public string getOnlineComputerName()
		{
			return m_onlineComputer;
		}
		public string getOnlineDB()
		{
			return m_onlineDB;
		}

		protected SqlConnection newConnection()
		{
			SqlConnection conn = new SqlConnection(m_conStr);
			conn.Open();
			return conn;
		}

		private SqlCommand getCommand(dbType _dbType, string _sql, int _commandTimeout = -1, SqlParameter[] myParamArray = null)
		{
			SqlConnection con = null;
			switch (_dbType)
			{
				case dbType.ONLINE:
					con = newConnection();
					break;
			}
			SqlCommand command = new SqlCommand(cleanSQL(_sql), con);
			if (_commandTimeout > -1)
			{
				// pokud neni timeout zadany primo pro prikaz, musi se pouzit globalni hodnota timeoutu
				command.CommandTimeout = _commandTimeout;
			}
			else if (m_commandTimeout > -1)
			{
				// hodnota timeoutu se zmenila pres vlastnost commandTimeout, je treba ji zohlednit
				command.CommandTimeout = m_commandTimeout;
			}
			if (myParamArray != null)
			{
				foreach (SqlParameter myParam in myParamArray)
				{
					command.Parameters.Add(myParam);
				}
			}
			return command;
		}

		public DataSet getDataSet(string _sql, string tableName = "myTable", SqlParameter[] _myParamArray = null, int _timeout = -1)
		{
			SqlCommand command = getCommand(dbType.ONLINE, _sql, _timeout, _myParamArray);
			try
			{
				SqlDataAdapter myAdapter = new SqlDataAdapter(command);
				DataSet ds = new DataSet();
				myAdapter.Fill(ds, tableName);
				return ds;
			}
			finally
			{
				command.Connection.Close();
			}
		}

		public DataTable getDataTable(string _sql, SqlParameter[] _myParamArray = null, int _timeout = -1)
		{
			SqlCommand command = getCommand(dbType.ONLINE, _sql, _timeout, _myParamArray);
			try
			{
				SqlDataAdapter myAdapter = new SqlDataAdapter(command);
				DataTable dt = new DataTable();
				myAdapter.Fill(dt);
				return dt;
			}
			finally
			{
				command.Connection.Close();
			}
		}

		public int runSQL(string _sql, SqlParameter[] _myParamArray = null, int _timeout = -1)
		{
			SqlCommand command = getCommand(dbType.ONLINE, _sql, _timeout, _myParamArray);
			try
			{
				return command.ExecuteNonQuery();
			}
			finally
			{
				command.Connection.Close();
			}
		}

		public object getOneValue(string _sql, int _timeout = -1, SqlParameter[] _myParamArray = null)
		{
			SqlCommand command = getCommand(dbType.ONLINE, _sql, _timeout, _myParamArray);
			try
			{
				return command.ExecuteScalar();
			}
			finally
			{
				command.Connection.Close();
			}
		}

		public int updateTable(string _sql, ref DataTable dt, int _timeout = -1, SqlParameter[] _myParamArray = null)
		{
			SqlCommand command = getCommand(dbType.ONLINE, _sql, _timeout, _myParamArray);
			try
			{
				SqlDataAdapter myAdapter = new SqlDataAdapter(command);
				SqlCommandBuilder builder = new SqlCommandBuilder(myAdapter);
				return myAdapter.Update(dt);
			}
			finally
			{
				command.Connection.Close();
			}
		}

		//prida do datable_indexu_1 hodnotu indexu - slouzi pro Update, kdy je potreba najit v zdroji radek pres jeho identifikator 
		public static void fixIndexInTable(DataTable dt)
		{
			int index = 0;
			foreach (DataRow r in dt.Rows)
			{
				r["index1"] = index;
				index++;
			}
		}

		public static string cleanSQL(string sql)
		{
			// Takhe vzor se nahrazuje retezcem: ${left}''${right} => zde se uci zdvojnasobi keli jednoducha uvozovka
			//a to konkretne mezi "left" a "right". Tzn nejdrive se najde vzor '  [text bez ']  '  [text bez ']  '
			//a pak se najde apostrof s left na sudem misti a right view na licheho. Tzn jsou odstraneny prebytecne mezery z nalezeneho retezce (spojeni left+right), ktery vrati metoda Replace

			//Need to be synchronized
			lock (cleanSQLRegexLock)
			{
				if (cleanSQLRegex == null)
				{
					cleanSQLRegex = new Regex("(?<left>'[\\w\\d-_ ]*)'(?<right>[\\w\\d-_ ]*')");
				}
			}
			return cleanSQLRegex.Replace(sql, "${left}''${right}");
		}

		public static int booleanToInteger(bool boolVal)
		{
			if (boolVal == true)
			{
				return 1;
			}
			else
			{
				return 0;
			}
		}

		public static bool integerToBoolean(int intVal)
		{
			if (intVal == 0)
			{
				return false;
			}
			else
			{
				return true;
			}
		}
		private static Regex cleanSQLRegex;
		private static readonly object cleanSQLRegexLock = new object();

	}
}
