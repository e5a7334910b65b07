// SqlHelper: the data helper the providers call (ExecuteDataset, ExecuteNonQuery, ExecuteReader,
// ExecuteScalar). It runs each call against MariaDB with MySqlConnector: a stored procedure is
// run as "CALL name(...)", its SqlParameters bound by name to the parameters the procedure
// declares.
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Text;
using MySqlConnector;

namespace Privetec.ApplicationBlocks.Data
{
    /// <summary>
    /// Runs commands for the providers. For CommandType.StoredProcedure the procedure's declared
    /// parameters are read once (information_schema.PARAMETERS) and each is given the value of the
    /// SqlParameter of the same name ('@' dropped, blanks trimmed, case ignored); a declared
    /// parameter no SqlParameter names gets NULL, and a SqlParameter the procedure does not
    /// declare is ignored. CommandType.Text runs the text as given.
    /// </summary>
    public sealed class SqlHelper
    {
        private SqlHelper()
        {
        }

        /// <summary>Declared parameter names of each procedure, in order, keyed by connection string and name.</summary>
        private static readonly ConcurrentDictionary<string, string[]> _procedures =
            new ConcurrentDictionary<string, string[]>(StringComparer.OrdinalIgnoreCase);

        public static DataSet ExecuteDataset(string connectionString, CommandType commandType, string commandText, params SqlParameter[] commandParameters)
        {
            using (MySqlConnection connection = new MySqlConnection(connectionString))
            {
                connection.Open();
                using (MySqlCommand command = PrepareCommand(connection, commandType, commandText, commandParameters))
                using (MySqlDataAdapter adapter = new MySqlDataAdapter(command))
                {
                    DataSet ds = new DataSet();
                    adapter.Fill(ds);
                    return ds;
                }
            }
        }

        public static int ExecuteNonQuery(string connectionString, CommandType commandType, string commandText, params SqlParameter[] commandParameters)
        {
            using (MySqlConnection connection = new MySqlConnection(connectionString))
            {
                connection.Open();
                using (MySqlCommand command = PrepareCommand(connection, commandType, commandText, commandParameters))
                {
                    int rows = command.ExecuteNonQuery();
                    return rows;
                }
            }
        }

        /// <summary>
        /// Returns a reader over the results, read in full first: the providers call this for
        /// inserts and never close the reader, so it must not hold a connection open.
        /// </summary>
        public static IDataReader ExecuteReader(string connectionString, CommandType commandType, string commandText, params SqlParameter[] commandParameters)
        {
            DataSet ds = ExecuteDataset(connectionString, commandType, commandText, commandParameters);
            return ds.Tables.Count > 0 ? ds.CreateDataReader() : new DataTable().CreateDataReader();
        }

        public static object ExecuteScalar(string connectionString, CommandType commandType, string commandText, params SqlParameter[] commandParameters)
        {
            using (MySqlConnection connection = new MySqlConnection(connectionString))
            {
                connection.Open();
                using (MySqlCommand command = PrepareCommand(connection, commandType, commandText, commandParameters))
                {
                    object result = command.ExecuteScalar();
                    return result;
                }
            }
        }

        /// <summary>
        /// Builds the MySqlCommand: "CALL name(@p0, ...)" for a stored procedure, the text itself
        /// otherwise (its SqlParameters passed under their own names).
        /// </summary>
        private static MySqlCommand PrepareCommand(MySqlConnection connection, CommandType commandType, string commandText, SqlParameter[] commandParameters)
        {
            MySqlCommand command = connection.CreateCommand();
            if (commandType != CommandType.StoredProcedure)
            {
                command.CommandText = commandText;
                if (commandParameters != null)
                {
                    foreach (SqlParameter p in commandParameters)
                    {
                        if (p != null)
                            command.Parameters.AddWithValue("@" + NormalizeName(p.ParameterName), ToDbValue(p.Value));
                    }
                }
                return command;
            }

            string procedureName = commandText.Trim();
            string[] declared = GetProcedureParameters(connection, procedureName);
            StringBuilder call = new StringBuilder("CALL ").Append(procedureName).Append('(');
            for (int i = 0; i < declared.Length; i++)
            {
                SqlParameter given = FindParameter(commandParameters, declared[i]);
                string name = "@p" + i;
                if (i > 0)
                    call.Append(", ");
                call.Append(name);
                command.Parameters.AddWithValue(name, given == null ? DBNull.Value : ToDbValue(given.Value));
            }
            call.Append(')');
            command.CommandText = call.ToString();
            return command;
        }

        private static string NormalizeName(string name)
        {
            return (name ?? string.Empty).Trim().TrimStart('@').Trim();
        }

        private static SqlParameter FindParameter(SqlParameter[] commandParameters, string declaredName)
        {
            if (commandParameters == null)
                return null;
            foreach (SqlParameter p in commandParameters)
            {
                if (p != null && string.Equals(NormalizeName(p.ParameterName), declaredName, StringComparison.OrdinalIgnoreCase))
                    return p;
            }
            return null;
        }

        private static object ToDbValue(object value)
        {
            if (value == null || value == DBNull.Value)
                return DBNull.Value;
            System.Data.SqlTypes.INullable nullable = value as System.Data.SqlTypes.INullable;
            if (nullable != null && nullable.IsNull)
                return DBNull.Value;
            return value;
        }

        /// <summary>
        /// The procedure's declared parameters in order, read once per connection string and
        /// procedure.
        /// </summary>
        private static string[] GetProcedureParameters(MySqlConnection connection, string procedureName)
        {
            string key = connection.ConnectionString + "|" + procedureName;
            string[] declared;
            if (_procedures.TryGetValue(key, out declared))
                return declared;

            List<string> list = new List<string>();
            using (MySqlCommand command = connection.CreateCommand())
            {
                command.CommandText = "SELECT PARAMETER_NAME FROM information_schema.PARAMETERS " +
                                      "WHERE SPECIFIC_SCHEMA = DATABASE() AND ROUTINE_TYPE = 'PROCEDURE' " +
                                      "AND LOWER(SPECIFIC_NAME) = LOWER(@name) AND ORDINAL_POSITION > 0 ORDER BY ORDINAL_POSITION";
                command.Parameters.AddWithValue("@name", procedureName);
                using (MySqlDataReader reader = command.ExecuteReader())
                {
                    while (reader.Read())
                        list.Add(reader.GetString(0).Trim());
                }
            }
            declared = list.ToArray();
            _procedures[key] = declared;
            return declared;
        }
    }
}
