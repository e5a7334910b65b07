// Stand-in for ASP.NET's SQL Server membership provider: keeps the site's sign-in accounts in
// the MariaDB table Membership_Users (Database/05_membership.sql). Used by the Login and
// ChangePassword controls and by Membership.* calls (create, get, reset, delete a user).
using System;
using System.Collections.Specialized;
using System.Configuration.Provider;
using System.Web.Security;
using MySqlConnector;

namespace SignIn
{
    /// <summary>
    /// Checks and changes sign-in accounts in one MariaDB table through parameterized commands,
    /// each on its own connection opened by MariaDb.Command and closed by the using blocks. Unlike
    /// ASP.NET's SqlMembershipProvider, it counts no failed sign-ins and locks no one out. It also
    /// leaves ApplicationName out of its queries, so every application shares the same users, and
    /// it uses the user name rather than a Guid as the provider user key.
    /// </summary>
    public class MariaDbMembershipProvider : MembershipProvider
    {
        private const int GeneratedPasswordLength = 10;

        private string connectionString;
        private string applicationName;
        private int minRequiredPasswordLength;
        private int minRequiredNonAlphanumericCharacters;
        private bool enablePasswordReset;

        public override void Initialize(string name, NameValueCollection config)
        {
            if (config == null)
                throw new ArgumentNullException("config");
            if (string.IsNullOrEmpty(name))
                name = "MariaDbMembershipProvider";
            connectionString = MariaDb.ConnectionString(config);
            applicationName = string.IsNullOrEmpty(config["applicationName"]) ? "/" : config["applicationName"];
            // The defaults here are a length of 1 and no non-alphanumeric characters, looser than
            // SqlMembershipProvider's 7 and 1. passwordStrengthRegularExpression is not read, so
            // setting it has no effect.
            minRequiredPasswordLength = Convert.ToInt32(config["minRequiredPasswordLength"] ?? "1");
            minRequiredNonAlphanumericCharacters = Convert.ToInt32(config["minRequiredNonalphanumericCharacters"] ?? "0");
            enablePasswordReset = Convert.ToBoolean(config["enablePasswordReset"] ?? "true");
            config.Remove("applicationName");
            config.Remove("minRequiredPasswordLength");
            config.Remove("minRequiredNonalphanumericCharacters");
            config.Remove("enablePasswordReset");
            base.Initialize(name, config);
        }

        public override string ApplicationName
        {
            get { return applicationName; }
            set { applicationName = value; }
        }

        public override bool EnablePasswordReset { get { return enablePasswordReset; } }
        public override bool EnablePasswordRetrieval { get { return false; } }
        /// <summary>
        /// These are fixed at false. SqlMembershipProvider reads both from configuration and
        /// defaults them to true.
        /// </summary>
        public override bool RequiresQuestionAndAnswer { get { return false; } }
        public override bool RequiresUniqueEmail { get { return false; } }
        public override MembershipPasswordFormat PasswordFormat { get { return MembershipPasswordFormat.Hashed; } }
        public override int MinRequiredPasswordLength { get { return minRequiredPasswordLength; } }
        public override int MinRequiredNonAlphanumericCharacters { get { return minRequiredNonAlphanumericCharacters; } }
        public override string PasswordStrengthRegularExpression { get { return string.Empty; } }
        public override int MaxInvalidPasswordAttempts { get { throw new NotSupportedException(); } }
        public override int PasswordAttemptWindow { get { throw new NotSupportedException(); } }

        public override bool ValidateUser(string username, string password)
        {
            if (!CheckPassword(username, password, true))
                return false;
            using (MySqlCommand command = MariaDb.Command(connectionString,
                "UPDATE Membership_Users SET LastLoginDate = UTC_TIMESTAMP() WHERE UserName = @UserName",
                "@UserName", username))
            using (command.Connection)
                command.ExecuteNonQuery();
            return true;
        }

        public override bool ChangePassword(string username, string oldPassword, string newPassword)
        {
            if (!CheckPassword(username, oldPassword, false) || !IsStrongEnough(newPassword))
                return false;
            return SetPassword(username, newPassword);
        }

        public override string ResetPassword(string username, string answer)
        {
            if (!enablePasswordReset)
                throw new NotSupportedException("Password reset is not enabled.");
            // As ASP.NET's generator does, and Mono's does not: no text the sign-in form's request
            // validation refuses ('<' before a letter, '!', '/' or '?', and "&#").
            string password;
            do password = Membership.GeneratePassword(Math.Max(GeneratedPasswordLength, minRequiredPasswordLength), minRequiredNonAlphanumericCharacters);
            while (System.Text.RegularExpressions.Regex.IsMatch(password, "<[a-zA-Z!/?]|&#"));
            if (!SetPassword(username, password))
                throw new ProviderException("The user '" + username + "' was not found.");
            return password;
        }

        public override MembershipUser CreateUser(string username, string password, string email, string passwordQuestion,
            string passwordAnswer, bool isApproved, object providerUserKey, out MembershipCreateStatus status)
        {
            if (string.IsNullOrEmpty(username) || username.Length > 256)
            {
                status = MembershipCreateStatus.InvalidUserName;
                return null;
            }
            if (!IsStrongEnough(password))
            {
                status = MembershipCreateStatus.InvalidPassword;
                return null;
            }
            if (GetUser(username, false) != null)
            {
                status = MembershipCreateStatus.DuplicateUserName;
                return null;
            }
            string salt = MariaDb.NewSalt();
            using (MySqlCommand command = MariaDb.Command(connectionString,
                "INSERT INTO Membership_Users (UserName, Email, PasswordSalt, PasswordHash, IsApproved, CreationDate, LastPasswordChangedDate) " +
                "VALUES (@UserName, @Email, @PasswordSalt, @PasswordHash, @IsApproved, UTC_TIMESTAMP(), UTC_TIMESTAMP())",
                "@UserName", username, "@Email", email, "@PasswordSalt", salt,
                "@PasswordHash", MariaDb.Hash(salt, password), "@IsApproved", isApproved))
            using (command.Connection)
                command.ExecuteNonQuery();
            status = MembershipCreateStatus.Success;
            return GetUser(username, false);
        }

        /// <summary>
        /// userIsOnline is ignored. Unlike SqlMembershipProvider, no activity date is recorded, and
        /// the returned user never shows as locked out.
        /// </summary>
        public override MembershipUser GetUser(string username, bool userIsOnline)
        {
            using (MySqlCommand command = MariaDb.Command(connectionString,
                "SELECT UserName, Email, IsApproved, CreationDate, LastLoginDate, LastPasswordChangedDate " +
                "FROM Membership_Users WHERE UserName = @UserName",
                "@UserName", username))
            using (command.Connection)
            using (MySqlDataReader reader = command.ExecuteReader())
            {
                if (!reader.Read())
                    return null;
                DateTime created = Utc(reader["CreationDate"]);
                DateTime lastLogin = reader.IsDBNull(4) ? created : Utc(reader["LastLoginDate"]);
                DateTime lastPasswordChanged = reader.IsDBNull(5) ? created : Utc(reader["LastPasswordChangedDate"]);
                return new MembershipUser(Name, reader.GetString(0), reader.GetString(0),
                    reader.IsDBNull(1) ? null : reader.GetString(1), null, null, reader.GetBoolean(2), false,
                    created, lastLogin, lastLogin, lastPasswordChanged, DateTime.MinValue);
            }
        }

        /// <summary>The provider user key is the user name.</summary>
        public override MembershipUser GetUser(object providerUserKey, bool userIsOnline)
        {
            return GetUser((string)providerUserKey, userIsOnline);
        }

        /// <summary>
        /// Here related data means only the Profile_Properties rows. SqlMembershipProvider also
        /// removes the user's role memberships and other per-user application data.
        /// </summary>
        public override bool DeleteUser(string username, bool deleteAllRelatedData)
        {
            int deleted;
            using (MySqlCommand command = MariaDb.Command(connectionString,
                "DELETE FROM Membership_Users WHERE UserName = @UserName", "@UserName", username))
            using (command.Connection)
            {
                deleted = command.ExecuteNonQuery();
                if (deleteAllRelatedData)
                {
                    command.CommandText = "DELETE FROM Profile_Properties WHERE UserName = @UserName";
                    command.ExecuteNonQuery();
                }
            }
            return deleted > 0;
        }

        private bool CheckPassword(string username, string password, bool mustBeApproved)
        {
            if (string.IsNullOrEmpty(username) || password == null)
                return false;
            using (MySqlCommand command = MariaDb.Command(connectionString,
                "SELECT PasswordSalt, PasswordHash, IsApproved FROM Membership_Users WHERE UserName = @UserName",
                "@UserName", username))
            using (command.Connection)
            using (MySqlDataReader reader = command.ExecuteReader())
            {
                if (!reader.Read() || (mustBeApproved && !reader.GetBoolean(2)))
                    return false;
                return MariaDb.Hash(reader.GetString(0), password) == reader.GetString(1);
            }
        }

        private bool SetPassword(string username, string password)
        {
            string salt = MariaDb.NewSalt();
            using (MySqlCommand command = MariaDb.Command(connectionString,
                "UPDATE Membership_Users SET PasswordSalt = @PasswordSalt, PasswordHash = @PasswordHash, " +
                "LastPasswordChangedDate = UTC_TIMESTAMP() WHERE UserName = @UserName",
                "@PasswordSalt", salt, "@PasswordHash", MariaDb.Hash(salt, password), "@UserName", username))
            using (command.Connection)
                return command.ExecuteNonQuery() > 0;
        }

        private bool IsStrongEnough(string password)
        {
            if (password == null || password.Length < minRequiredPasswordLength)
                return false;
            int nonAlphanumeric = 0;
            foreach (char c in password)
                if (!char.IsLetterOrDigit(c))
                    nonAlphanumeric++;
            return nonAlphanumeric >= minRequiredNonAlphanumericCharacters;
        }

        private static DateTime Utc(object value)
        {
            return DateTime.SpecifyKind((DateTime)value, DateTimeKind.Utc);
        }

        public override bool ChangePasswordQuestionAndAnswer(string username, string password, string newPasswordQuestion, string newPasswordAnswer) { throw new NotSupportedException(); }
        public override MembershipUserCollection FindUsersByEmail(string emailToMatch, int pageIndex, int pageSize, out int totalRecords) { throw new NotSupportedException(); }
        public override MembershipUserCollection FindUsersByName(string usernameToMatch, int pageIndex, int pageSize, out int totalRecords) { throw new NotSupportedException(); }
        public override MembershipUserCollection GetAllUsers(int pageIndex, int pageSize, out int totalRecords) { throw new NotSupportedException(); }
        public override int GetNumberOfUsersOnline() { throw new NotSupportedException(); }
        public override string GetPassword(string username, string answer) { throw new NotSupportedException(); }
        public override string GetUserNameByEmail(string email) { throw new NotSupportedException(); }
        public override bool UnlockUser(string userName) { throw new NotSupportedException(); }
        public override void UpdateUser(MembershipUser user) { throw new NotSupportedException(); }
    }
}
