// Stand-in for the SQL Server plumbing of ASP.NET's SQL membership and profile providers:
// finds the connection string named by a provider's connectionStringName attribute and hashes
// passwords the way Database/05_membership.sql seeds them (SHA-256 of salt + password, hex).
using System;
using System.Collections.Specialized;
using System.Configuration;
using System.Configuration.Provider;
using System.Security.Cryptography;
using System.Text;
using MySqlConnector;

namespace SignIn
{
    internal static class MariaDb
    {
        /// <summary>Reads and removes the connectionStringName attribute, returns its connection string.</summary>
        internal static string ConnectionString(NameValueCollection config)
        {
            string name = config["connectionStringName"];
            if (string.IsNullOrEmpty(name))
                throw new ProviderException("The attribute 'connectionStringName' is missing or empty.");
            config.Remove("connectionStringName");
            ConnectionStringSettings settings = ConfigurationManager.ConnectionStrings[name];
            if (settings == null || string.IsNullOrEmpty(settings.ConnectionString))
                throw new ProviderException("The connection string '" + name + "' was not found.");
            return settings.ConnectionString;
        }

        /// <summary>Opens a connection and builds a command whose parameters are given as name, value pairs.</summary>
        internal static MySqlCommand Command(string connectionString, string sql, params object[] parameters)
        {
            MySqlConnection connection = new MySqlConnection(connectionString);
            connection.Open();
            MySqlCommand command = new MySqlCommand(sql, connection);
            for (int i = 0; i < parameters.Length; i += 2)
                command.Parameters.AddWithValue((string)parameters[i], parameters[i + 1] ?? DBNull.Value);
            return command;
        }

        internal static string NewSalt()
        {
            byte[] bytes = new byte[16];
            using (RandomNumberGenerator random = RandomNumberGenerator.Create())
                random.GetBytes(bytes);
            return Hex(bytes);
        }

        /// <summary>Same value as MariaDB's SHA2(CONCAT(salt, password), 256).</summary>
        internal static string Hash(string salt, string password)
        {
            using (SHA256 sha = SHA256.Create())
                return Hex(sha.ComputeHash(Encoding.UTF8.GetBytes(salt + password)));
        }

        private static string Hex(byte[] bytes)
        {
            StringBuilder text = new StringBuilder(bytes.Length * 2);
            foreach (byte b in bytes)
                text.Append(b.ToString("x2"));
            return text.ToString();
        }
    }
}
