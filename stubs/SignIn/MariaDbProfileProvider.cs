// Stand-in for ASP.NET's SQL Server profile provider: keeps each profile property (Culture,
// Theme, ProfileCode, FollowUpFlagCode, InterveningKey) as one row of the MariaDB table
// Profile_Properties (Database/05_membership.sql), keyed by user name; anonymous visitors are
// keyed by their anonymous id the same way.
// On Mono, ProfileBase takes its property list only from <profile><properties> or inherits=, and
// either one makes Mono generate a class ProfileCommon of its own that clashes with the site's;
// so web.config declares none and this provider serves the string properties named in its
// "properties" attribute (allowed for anonymous visitors, whose theme and culture the site sets).
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Configuration;
using System.Web.Profile;
using MySqlConnector;

namespace SignIn
{
    public class MariaDbProfileProvider : ProfileProvider
    {
        private string connectionString;
        private string applicationName;
        private readonly List<SettingsProperty> properties = new List<SettingsProperty>();

        public override void Initialize(string name, NameValueCollection config)
        {
            if (config == null)
                throw new ArgumentNullException("config");
            if (string.IsNullOrEmpty(name))
                name = "MariaDbProfileProvider";
            connectionString = MariaDb.ConnectionString(config);
            // When applicationName is unset this gives "/", whereas SqlProfileProvider takes the
            // application's virtual path. The name is also never used in the queries below, so
            // every application shares the rows of one user name, unlike SqlProfileProvider.
            applicationName = string.IsNullOrEmpty(config["applicationName"]) ? "/" : config["applicationName"];
            foreach (string propertyName in (config["properties"] ?? "").Split(','))
            {
                if (propertyName.Trim().Length == 0)
                    continue;
                SettingsProperty property = new SettingsProperty(propertyName.Trim());
                property.PropertyType = typeof(string);
                property.SerializeAs = SettingsSerializeAs.String;
                property.DefaultValue = string.Empty;
                property.Provider = this;
                property.Attributes["AllowAnonymous"] = true;
                properties.Add(property);
            }
            config.Remove("applicationName");
            config.Remove("properties");
            base.Initialize(name, config);
        }

        public override string ApplicationName
        {
            get { return applicationName; }
            set { applicationName = value; }
        }

        public override SettingsPropertyValueCollection GetPropertyValues(SettingsContext context, SettingsPropertyCollection collection)
        {
            Dictionary<string, string> stored = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            string username = (string)context["UserName"];
            if (!string.IsNullOrEmpty(username))
            {
                using (MySqlCommand command = MariaDb.Command(connectionString,
                    "SELECT PropertyName, PropertyValue FROM Profile_Properties WHERE UserName = @UserName",
                    "@UserName", username))
                using (command.Connection)
                using (MySqlDataReader reader = command.ExecuteReader())
                    while (reader.Read())
                        if (!reader.IsDBNull(1))
                            stored[reader.GetString(0)] = reader.GetString(1);
            }

            SettingsPropertyValueCollection values = new SettingsPropertyValueCollection();
            List<SettingsProperty> requested = new List<SettingsProperty>();
            foreach (SettingsProperty property in collection)
                requested.Add(property);
            // Properties from the "properties" attribute that the caller did not ask for are added
            // to the result too, whereas SqlProfileProvider returns values only for the collection
            // it is given.
            foreach (SettingsProperty property in properties)
                if (collection[property.Name] == null)
                    requested.Add(property);
            foreach (SettingsProperty property in requested)
            {
                SettingsPropertyValue value = new SettingsPropertyValue(property);
                string serialized;
                if (stored.TryGetValue(property.Name, out serialized))
                {
                    value.SerializedValue = serialized;
                    value.Deserialized = false;
                }
                values.Add(value);
            }
            return values;
        }

        public override void SetPropertyValues(SettingsContext context, SettingsPropertyValueCollection collection)
        {
            string username = (string)context["UserName"];
            if (string.IsNullOrEmpty(username))
                return;
            foreach (SettingsPropertyValue value in collection)
            {
                if (!value.IsDirty)
                    continue;
                object serialized = value.SerializedValue;
                // Only text values can be stored: SqlProfileProvider also keeps binary-serialized
                // values, where this stub throws.
                if (serialized != null && !(serialized is string))
                    throw new NotSupportedException("Profile property '" + value.Name + "' is not serialized as text.");
                using (MySqlCommand command = MariaDb.Command(connectionString,
                    "INSERT INTO Profile_Properties (UserName, PropertyName, PropertyValue, LastUpdatedDate) " +
                    "VALUES (@UserName, @PropertyName, @PropertyValue, UTC_TIMESTAMP()) " +
                    "ON DUPLICATE KEY UPDATE PropertyValue = VALUES(PropertyValue), LastUpdatedDate = VALUES(LastUpdatedDate)",
                    "@UserName", username, "@PropertyName", value.Name, "@PropertyValue", serialized))
                using (command.Connection)
                    command.ExecuteNonQuery();
            }
        }

        /// <summary>
        /// Each of these management methods throws here, where SqlProfileProvider deletes, counts
        /// and finds profiles in its database.
        /// </summary>
        public override int DeleteInactiveProfiles(ProfileAuthenticationOption authenticationOption, DateTime userInactiveSinceDate) { throw new NotSupportedException(); }
        public override int DeleteProfiles(string[] usernames) { throw new NotSupportedException(); }
        public override int DeleteProfiles(ProfileInfoCollection profiles) { throw new NotSupportedException(); }
        public override ProfileInfoCollection FindInactiveProfilesByUserName(ProfileAuthenticationOption authenticationOption, string usernameToMatch, DateTime userInactiveSinceDate, int pageIndex, int pageSize, out int totalRecords) { throw new NotSupportedException(); }
        public override ProfileInfoCollection FindProfilesByUserName(ProfileAuthenticationOption authenticationOption, string usernameToMatch, int pageIndex, int pageSize, out int totalRecords) { throw new NotSupportedException(); }
        public override ProfileInfoCollection GetAllInactiveProfiles(ProfileAuthenticationOption authenticationOption, DateTime userInactiveSinceDate, int pageIndex, int pageSize, out int totalRecords) { throw new NotSupportedException(); }
        public override ProfileInfoCollection GetAllProfiles(ProfileAuthenticationOption authenticationOption, int pageIndex, int pageSize, out int totalRecords) { throw new NotSupportedException(); }
        public override int GetNumberOfInactiveProfiles(ProfileAuthenticationOption authenticationOption, DateTime userInactiveSinceDate) { throw new NotSupportedException(); }
    }
}
