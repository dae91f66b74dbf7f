/*
 * Runs SQL through either SqlClient or OleDb, as picked by the constructor flag, and returns a
 * DataSet, a DataTable or one typed value. Each load call opens its own connection, adds the
 * caller's parameters, then fills or executes and disposes everything before returning.
 * CreateParameter, GetConnection and GetAdapter all follow the same flag.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;

namespace DBUtilsMan
{
	public class DBUtils
	{
		private readonly bool m_MSSql;
		private readonly string m_ConString;

		public DBUtils(bool mssql, string constring)
		{
			m_MSSql = mssql;
			m_ConString = constring;
		}

		private IDbConnection GetConnection()
		{
			return m_MSSql ? (IDbConnection)new SqlConnection(m_ConString) : new OleDbConnection(m_ConString);
		}

		public IDataParameter CreateParameter(string name, object value)
		{
			return m_MSSql ? (IDataParameter)new SqlParameter(name, value) : new OleDbParameter(name, value);
		}

		private IDataAdapter GetAdapter(IDbCommand command)
		{
			// The cast holds because the command comes from a GetConnection connection, which
			// follows the same flag.
			return m_MSSql ? (IDataAdapter)new SqlDataAdapter((SqlCommand)command) : new OleDbDataAdapter((OleDbCommand)command);
		}

		public DataSet LoadShapedDataSet(string sql, params IDataParameter[] parameters)
		{
			DataSet ds;
			// Uses OleDb whatever the flag says, unlike LoadDataSet.
			using (var conn = new OleDbConnection(m_ConString))
			{
				conn.Open();
				using (var cmd = conn.CreateCommand())
				{
					cmd.CommandText = sql;
					foreach (var p in parameters)
						cmd.Parameters.Add(p);
					var adapter = new OleDbDataAdapter(cmd);
					ds = new DataSet();
					adapter.Fill(ds);
				}
			}
			return ds;
		}

		public DataSet LoadDataSet(string sql, params IDataParameter[] parameters)
		{
			DataSet ds;
			using (var conn = GetConnection())
			{
				conn.Open();
				using (var cmd = conn.CreateCommand())
				{
					cmd.CommandText = sql;
					foreach (var p in parameters)
						cmd.Parameters.Add(p);
					var adapter = GetAdapter(cmd);
					ds = new DataSet();
					adapter.Fill(ds);
				}
			}
			return ds;
		}

		public DataTable LoadDataTable(string sql, params IDataParameter[] parameters)
		{
			DataTable tbl;
			using (var conn = GetConnection())
			{
				conn.Open();
				using (var cmd = conn.CreateCommand())
				{
					cmd.CommandText = sql;
					foreach (var p in parameters)
						cmd.Parameters.Add(p);
					var adapter = GetAdapter(cmd);
					DataSet ds = new DataSet();
					adapter.Fill(ds);
					// Only the first result set is kept; a statement yielding none leaves the
					// DataSet without tables, so this indexer throws.
					tbl = ds.Tables[0];
				}
			}
			return tbl;
		}

		public T LoadScalar<T>(string sql, params IDataParameter[] parameters)
		{
			T result;
			using (var conn = GetConnection())
			{
				conn.Open();
				using (var cmd = conn.CreateCommand())
				{
					cmd.CommandText = sql;
					foreach (var p in parameters)
						cmd.Parameters.Add(p);
					// ExecuteScalar gives the first column of the first row, or null with no rows,
					// which becomes default(T).
					result = DefaultOrValue<T>(cmd.ExecuteScalar());
				}
			}
			return result;
		}

		public static T DefaultOrValue<T>(object input)
		{
			T result = default(T);
			if (input != null && input != DBNull.Value)
			{
				// result is Int32 only when T is int, so a SMALLINT 5 read as int becomes Int32 5
				// instead of failing to unbox.
				if (input is Int16 && result is Int32)
				{
					input = Convert.ToInt32((Int16)input);
				}
				// Unboxing needs the exact stored type, so any other mismatch throws
				// InvalidCastException.
				result = (T)input;
			}
			return result;
		}
	}
}
