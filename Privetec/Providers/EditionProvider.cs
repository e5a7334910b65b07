/*
 * Reads an "EditionsProvider" configuration section into a default provider name and a table of
 * provider settings. It then builds one EditionsProvider from those settings by reflection and
 * keeps it in the ASP.NET runtime cache, keyed by the default provider's name.
 * EditionsProviderConfigurationHandler implements the configuration hook that turns the section
 * XML into EditionsProviderConfiguration. EditionsProvider.Instance calls GetConfig, looks up the
 * default entry, resolves the connection string it names and passes that string to Initialize.
 * SqlEditionsProvider is the SQL Server implementation: each operation packs its arguments into
 * named SqlParameters and runs one stored procedure through SqlHelper, and on a SqlException
 * HandleError rethrows with the procedure name and every parameter value in the message.
 */
using System;
using System.Collections;
using System.Configuration.Provider;
using System.Collections.Generic;
using System.Xml;
using System.Configuration;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Specialized;
using System.Web;
using System.Web.Caching;
using Privetec.ApplicationBlocks.Data;

namespace Privetec.Providers
{
    #region EditionsProviderConfiguration
    /// <summary>
    /// Summary description for EditionsProviderConfiguration
    /// </summary>
    public class EditionsProviderConfiguration
    {
        /// <summary>
        /// Return configuration settings
        /// </summary>
        public static EditionsProviderConfiguration GetConfig()
        {
            // GetSection returns whatever object the section's handler produced for
            // "EditionsProvider". If no such section exists it returns null, and the cast passes
            // the null through, so LoadProvider fails on its first member access instead of here.
            // If the section was built by some other type, the cast throws InvalidCastException.
            return (EditionsProviderConfiguration)ConfigurationManager.GetSection("EditionsProvider");
        }

        /// <summary>
        /// Load the XML node from configuration section
        /// </summary>
        public void LoadValuesFromConfigurationXml(XmlNode node)
        {
            // The node is the section element itself, and its defaultProvider attribute is
            // required. If that attribute is missing, the indexer returns null and reading .Value
            // throws NullReferenceException, which aborts the whole section load.
            XmlAttributeCollection attributes = node.Attributes;

            //Set the default provider
            defaultProvider = attributes["defaultProvider"].Value;

            //Cycle thru each child node
            foreach (XmlNode child in node.ChildNodes)
            {
                // Only child nodes named exactly "providers" are read, and the comparison is
                // case-sensitive, so any other child node is skipped. If several providers
                // elements appear, all of them feed the same table in document order.
                if (child.Name == "providers")
                    GetProviders(child);
            }
        }

        /// <summary>
        /// Get the provider
        /// </summary>
        private void GetProviders(XmlNode node)
        {
            // Child elements are applied strictly in document order, so the result depends on
            // their sequence. For example, "add A, add B, remove A" leaves only B. "add A, clear,
            // add B" also leaves only B.
            foreach (XmlNode child in node.ChildNodes)
            {
                // Any element other than add, remove or clear falls through the switch and is
                // ignored, without an error.
                switch (child.Name)
                {
                    case ("add"):
                        // Hashtable.Add throws ArgumentException when the name is already present.
                        // So the same name declared twice, with no remove or clear between, fails
                        // the section load. An add element without a name attribute throws
                        // NullReferenceException here. Keys are compared case-sensitively, so
                        // "Sql" and "sql" become separate entries.
                        providers.Add(child.Attributes["name"].Value, new Provider(child.Attributes));
                        break;
                    case ("remove"):
                        // Removing a name that is not in the table does nothing, because
                        // Hashtable.Remove does not throw for absent keys.
                        providers.Remove(child.Attributes["name"].Value);
                        break;
                    case ("clear"):
                        // clear drops every entry read so far, including entries added by earlier
                        // providers elements in the same section.
                        providers.Clear();
                        break;
                }
            }
        }

        //Default Provider
        private string defaultProvider;
        /// <summary>
        /// DefaultProvider is the key LoadProvider uses both to pick the entry in Providers and to
        /// build its cache key. It stays null until LoadValuesFromConfigurationXml has run.
        /// </summary>
        public string DefaultProvider
        {
            get { return defaultProvider; }
        }

        //Providers
        private Hashtable providers = new Hashtable();
        /// <summary>
        /// Providers maps provider names to Provider settings objects. The property returns the
        /// live table, so changes made through it stay in it. LoadProvider relies on this when it
        /// writes the connectionString attribute into the chosen entry.
        /// </summary>
        public Hashtable Providers
        {
            get { return providers; }
        }
    }
    #endregion

    #region Provider
    #endregion

    #region EditionsProviderConfigurationHandler
    /// <summary>
    /// The configuration system calls Create with the section's XML, and the object Create returns
    /// is what GetSection later hands back.
    /// </summary>
    public class EditionsProviderConfigurationHandler : System.Configuration.IConfigurationSectionHandler
    {
        /// <summary>
        /// Return the configuration section
        /// </summary>
        public virtual object Create(object parent, object context, XmlNode node)
        {
            EditionsProviderConfiguration config = new EditionsProviderConfiguration();

            // Any exception from a malformed section, such as a missing defaultProvider attribute
            // or a duplicate add, propagates out of Create unchanged.
            config.LoadValuesFromConfigurationXml(node);

            return config;
        }
    }
    #endregion

    #region EditionsProvider
    /// <summary>
    /// Summary description for EditionsProvider
    /// </summary>
    public abstract class EditionsProvider : ProviderBase
    {
        #region EditionsProvider
        /// <summary>
        /// _instance holds the provider returned by the latest Instance access. It is reassigned on
        /// every access, so the provider is actually reused through the HttpRuntime cache, not
        /// through this field.
        /// </summary>
        private static EditionsProvider _instance = null;
        /// <summary>
        /// padLock serializes calls to LoadProvider. When two requests both miss the cache, they
        /// build the provider one after the other, and the second one finds the entry the first
        /// inserted and reuses it.
        /// </summary>
        private static object padLock = new object();
        #endregion

        #region Public Methods

        public abstract void EditSelectionHeadersInsert(string mode, string editionCode, string selectionCode, 
            string selectionTypeCode, string selectionLabel, string startDate, string endDate, 
            DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);

        /// <summary>
        /// Update takes the same values as insert except createdDate, so the creation timestamp is
        /// not part of an update.
        /// </summary>
        public abstract void EditSelectionHeadersUpdate(string mode, string editionCode, string selectionCode, 
            string selectionTypeCode, string selectionLabel, string startDate, string endDate, 
            string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);

        public abstract void EditSelectionHeadersDelete(string mode, string editionCode,
            string selectionCode, string createdBy);

        /// <summary>
        /// The list, get and count operations take a DataSet and return one. In SqlEditionsProvider
        /// the DataSet passed in is not filled but replaced by the one the procedure call produces,
        /// so callers must use the return value.
        /// </summary>
        public abstract DataSet EditSelectionHeadersList(DataSet ds, string mode, string editionCode,
            string selectionTypeCode, string createdBy);

        public abstract DataSet EditSelectionHeadersGet(DataSet ds, string mode, string editionCode,
            string selectionCode, string createdBy);

        public abstract DataSet EditSelectionHeadersCount(DataSet ds, string mode, string editionCode,
            string selectionCode, string selectionLabel, string createdBy);

        /// <summary>
        /// The detail operations work like the header operations, but they carry a selection list
        /// type, a code and a label instead of a selection type, a label and a date range.
        /// </summary>
        public abstract void EditSelectionDetailsInsert(string mode, string editionCode, string selectionCode,
            string selectionListTypeCode, string code, string label,
            DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);

        public abstract void EditSelectionDetailsUpdate(string mode, string editionCode, string selectionCode,
            string selectionListTypeCode, string code, string label,
            DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);

        public abstract void EditSelectionDetailsDelete(string mode, string editionCode,
            string selectionCode, string code, string createdBy);

        public abstract DataSet EditSelectionDetailsList(DataSet ds, string mode, string editionCode,
            string selectionCode, string selectionListTypeCode, string createdBy);

        public abstract DataSet EditSelectionDetailsGet(DataSet ds, string mode, string editionCode,
            string selectionCode, string code, string createdBy);

        public abstract DataSet EditSelectionDetailsCount(DataSet ds, string mode, string editionCode,
            string selectionCode, string code, string createdBy);

        /// <summary>
        /// EditionDataList is the widest query: its fourteen arguments after the DataSet become
        /// fourteen parameters of a single procedure. beginPeriod and endPeriod are passed as
        /// DateTime values, unlike the string dates of the header methods.
        /// </summary>
        public abstract DataSet EditionDataList(DataSet ds, 
            string mode, 
            string editionCode,
            string selectionCode,
            string selectionTypeCode,
            string userName,
            string projectCode,
            string coordinatorKey,
            string educatorKey,
            string eventCode,
            string sourceRoleCode,
            string destinationRoleCode,
            DateTime beginPeriod,
            DateTime endPeriod,
            string culture);

        #endregion

        #region Constructors and Destructors

        /// <summary>
        /// Gets the current InterfaceProvider implementation.
        /// </summary>
        public static EditionsProvider Instance
        {
            // Every read of Instance runs LoadProvider, which re-reads the configuration and
            // checks the cache each time; only construction is skipped on a cache hit. So if the
            // provider is evicted from the cache or defaultProvider names another entry, the next
            // access yields a new instance.
            get
            {
                if (padLock == null)
                    padLock = new object();

                // Holding the lock across the whole load means no two threads construct and
                // Initialize a provider at the same moment.
                lock (padLock)
                {
                    _instance = LoadProvider();
                }
                return _instance;
            }
        }

        /// <summary>
        /// Load the IntefaceProvider instance
        /// </summary>
        private static EditionsProvider LoadProvider()
        {
            //Create a reference to the cache 
            Cache cache = HttpRuntime.Cache;
            // The cache key is "InterfaceProvider::" followed by the default provider name. For
            // example, defaultProvider="SqlEditions" gives "InterfaceProvider::SqlEditions".
            // GetConfig and DefaultProvider are read outside the try, so a missing section throws
            // a plain NullReferenceException rather than the wrapped "Unable to load provider".
            String cacheKey = null;
            EditionsProvider provider = null;

            //Get Configuration Object
            EditionsProviderConfiguration configuration = EditionsProviderConfiguration.GetConfig();

            //Build Cache Key
            cacheKey = "InterfaceProvider::" + configuration.DefaultProvider;

            //Get from cache (if not present will get null)
            object value = cache.Get(cacheKey);

            //Cache check
            if (value != null)
            {
                //Cached provider
                provider = (EditionsProvider)value;
            }
            else
            {
                // The steps must run in this order: the default name selects a Provider entry, and
                // its Type string is resolved with Type.GetType. That string must be
                // assembly-qualified unless the type is in the calling assembly or mscorlib. The
                // instance is then created through its public parameterless constructor. The
                // connectionStringName attribute is looked up in the connectionStrings section,
                // and the result is stored under "connectionString" before Initialize runs,
                // because SqlEditionsProvider.Initialize reads it from there. The provider is
                // cached only after Initialize returns, so a failure leaves nothing cached and the
                // next access retries.
                try
                {
                    //Get the provider configuration object
                    Provider providerSettings = (Provider)configuration.Providers[configuration.DefaultProvider];

                    //Get the provider type
                    Type providerType = Type.GetType(providerSettings.Type);

                    //Create instance of type
                    provider = (EditionsProvider)Activator.CreateInstance(providerType);

                    //Get the name of the connection string
                    string connectionStringName = providerSettings.Attributes["connectionStringName"];

                    //Get the connection string
                    string connectionString = ConfigurationManager.ConnectionStrings[connectionStringName].ConnectionString;

                    //Add the connection string to the provider attributes
                    providerSettings.Attributes["connectionString"] = connectionString;

                    //Call the provider initialize
                    provider.Initialize(providerSettings.Name,
                        providerSettings.Attributes);

                    //Add the provider to the cache
                    cache.Insert(cacheKey, provider);
                }
                catch (System.Exception e)
                {
                    // Every failure inside the try surfaces as this generic Exception, with the
                    // original error as InnerException. Failures include an unknown provider name
                    // (null entry), a type name Type.GetType cannot resolve (null, rejected by
                    // CreateInstance), a type not derived from EditionsProvider
                    // (InvalidCastException) and a connection string name not found.
                    throw new System.Exception("Unable to load provider", e);
                }
            }

            // On a cache hit the cached object is returned without Initialize running again. A
            // connection string changed in configuration is therefore not used until the entry
            // leaves the cache, which the runtime may do at any time, for example under memory
            // pressure.
            return provider;
        }
        #endregion

    }
    #endregion

    #region SqlEditionsProvider
    /// <summary>
    /// Summary description for SqlEditionsProvider
    /// </summary>
    class SqlEditionsProvider : EditionsProvider
    {
        #region SqlEditionsProvider Initialization
        /// <summary>
        /// _cnn is the connection string passed to every SqlHelper call below. It stays empty until
        /// Initialize runs, so Initialize must come before any data method.
        /// </summary>
        private string _cnn = String.Empty;
        private static SqlConnection _sqlcnn = null;

        public override void Initialize(string name, NameValueCollection configValue)
        {
            // This reads the "connectionString" value that LoadProvider put into the attributes.
            // If that value is absent, the indexer returns null and ToString throws
            // NullReferenceException.
            _cnn = configValue["connectionString"].ToString();
        }

        public override string Name
        {
            // Name returns null whatever name was passed to Initialize.
            get { return null; }
        }
        #endregion

        #region Remote DB Methods

        #region EditSelectionHeaders Methods

        /// <summary>
        /// SqlParameter(string, object) infers each SQL type from the value: strings go as NVarChar
        /// and the DateTime arguments as DateTime. startDate and endDate arrive as strings, so any
        /// conversion to a date is left to the procedure. A null string argument leaves Value null,
        /// and SqlClient does not send such a parameter at all, so the procedure falls back to its
        /// default or reports the parameter as missing.
        /// </summary>
        public override void EditSelectionHeadersInsert(string mode, string editionCode, string selectionCode,
            string selectionTypeCode, string selectionLabel, string startDate, string endDate,
            DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            SqlParameter[] paramArray = {
                                            new SqlParameter("@Mode", mode),
                                            new SqlParameter("@EditionCode", editionCode),
                                            new SqlParameter("@SelectionCode", selectionCode),
                                            new SqlParameter("@SelectionTypeCode", selectionTypeCode),
                                            new SqlParameter("@SelectionLabel", selectionLabel),
                                            new SqlParameter("@StartDate", startDate),
                                            new SqlParameter("@EndDate", endDate),
                                            new SqlParameter("@CreatedDate", createdDate),
                                            new SqlParameter("@CreatedBy", createdBy),
                                            new SqlParameter("@ModifiedDate", modifiedDate),
                                            new SqlParameter("@ModifiedBy", modifiedBy),
                                            new SqlParameter("@LastUpdate", lastUpdate)
                                        };

            try
            {
                // The row count returned by ExecuteNonQuery is discarded, so the caller cannot
                // tell whether any row was inserted.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_EditSelectionHeadersInsert", paramArray);
            }
            catch (SqlException x)
            {
                // Only SqlException is translated here; any other exception from SqlHelper, such
                // as a malformed connection string, propagates unchanged.
                HandleError(paramArray, x, "BELVONIA_EditSelectionHeadersInsert");
            }
        }

        public override void EditSelectionHeadersUpdate(string mode, string editionCode, string selectionCode,
            string selectionTypeCode, string selectionLabel, string startDate, string endDate,
            string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            SqlParameter[] paramArray = {
                                            new SqlParameter("@Mode", mode),
                                            new SqlParameter("@EditionCode", editionCode),
                                            new SqlParameter("@SelectionCode", selectionCode),
                                            new SqlParameter("@SelectionTypeCode", selectionTypeCode),
                                            new SqlParameter("@SelectionLabel", selectionLabel),
                                            new SqlParameter("@StartDate", startDate),
                                            new SqlParameter("@EndDate", endDate),
                                            new SqlParameter("@CreatedBy", createdBy),
                                            new SqlParameter("@ModifiedDate", modifiedDate),
                                            new SqlParameter("@ModifiedBy", modifiedBy),
                                            new SqlParameter("@LastUpdate", lastUpdate)
                                        };

            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_EditSelectionHeadersUpdate", paramArray);
            }
            catch (SqlException x)
            {
                HandleError(paramArray, x, "BELVONIA_EditSelectionHeadersUpdate");
            }
        }

        public override void EditSelectionHeadersDelete(string mode, string editionCode,
            string selectionCode, string createdBy)
        {
            // The trailing comma in this initializer is legal C# and adds no element, so exactly
            // four parameters are sent.
            SqlParameter[] paramArray = {
                                            new SqlParameter("@Mode", mode),
                                            new SqlParameter("@EditionCode", editionCode),
                                            new SqlParameter("@SelectionCode", selectionCode),
                                            new SqlParameter("@CreatedBy", createdBy),
                                        };

            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_EditSelectionHeadersDelete", paramArray);
            }
            catch (SqlException x)
            {
                HandleError(paramArray, x, "BELVONIA_EditSelectionHeadersDelete");
            }
        }


        /// <summary>
        /// Get selects by selectionCode, while List selects by selectionTypeCode; both follow the
        /// same execute-and-replace pattern.
        /// </summary>
        public override DataSet EditSelectionHeadersGet(DataSet ds, string mode, string editionCode,
            string selectionCode, string createdBy)
        {
            SqlParameter[] paramArray = {
                                            new SqlParameter("@Mode", mode),
                                            new SqlParameter("@EditionCode", editionCode),
                                            new SqlParameter("@SelectionCode", selectionCode),
                                            new SqlParameter("@CreatedBy", createdBy),
                                        };

            try
            {
                // The DataSet from ExecuteDataset replaces ds. The return below is reached only on
                // success, because HandleError always throws.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_EditSelectionHeadersGet", paramArray);
            }
            catch (SqlException x)
            {
                HandleError(paramArray, x, "BELVONIA_EditSelectionHeadersGet");
            }

            return ds;
        }

        public override DataSet EditSelectionHeadersList(DataSet ds, string mode, string editionCode,
            string selectionTypeCode, string createdBy)
        {
            // Only four parameters are sent; a null selectionTypeCode is omitted from the call, as
            // described for the insert.
            SqlParameter[] paramArray = {
                                            new SqlParameter("@Mode", mode),
                                            new SqlParameter("@EditionCode", editionCode),
                                            new SqlParameter("@SelectionTypeCode", selectionTypeCode),
                                            new SqlParameter("@CreatedBy", createdBy),
                                        };

            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_EditSelectionHeadersList", paramArray);
            }
            catch (SqlException x)
            {
                HandleError(paramArray, x, "BELVONIA_EditSelectionHeadersList");
            }

            return ds;
        }

        /// <summary>
        /// Count returns a DataSet, not a number, so the caller has to read any count from the
        /// returned tables.
        /// </summary>
        public override DataSet EditSelectionHeadersCount(DataSet ds, string mode, string editionCode,
            string selectionCode, string selectionLabel, string createdBy)
        {
            SqlParameter[] paramArray = {
                                            new SqlParameter("@Mode", mode),
                                            new SqlParameter("@EditionCode", editionCode),
                                            new SqlParameter("@SelectionCode", selectionCode),
                                            new SqlParameter("@SelectionLabel", selectionLabel),
                                            new SqlParameter("@CreatedBy", createdBy),
                                        };

            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_EditSelectionHeadersCount", paramArray);
            }
            catch (SqlException x)
            {
                HandleError(paramArray, x, "BELVONIA_EditSelectionHeadersCount");
            }

            return ds;
        }
        #endregion

        #region EditSelectionDetails Methods

        public override void EditSelectionDetailsInsert(string mode, string editionCode, string selectionCode,
            string selectionListTypeCode, string code, string label,
            DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            SqlParameter[] paramArray = {
                                            new SqlParameter("@Mode", mode),
                                            new SqlParameter("@EditionCode", editionCode),
                                            new SqlParameter("@SelectionCode", selectionCode),
                                            new SqlParameter("@SelectionListTypeCode", selectionListTypeCode),
                                            new SqlParameter("@Code", code),
                                            new SqlParameter("@Label", label),
                                            new SqlParameter("@CreatedDate", createdDate),
                                            new SqlParameter("@CreatedBy", createdBy),
                                            new SqlParameter("@ModifiedDate", modifiedDate),
                                            new SqlParameter("@ModifiedBy", modifiedBy),
                                            new SqlParameter("@LastUpdate", lastUpdate)
                                        };

            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_EditSelectionDetailsInsert", paramArray);
            }
            catch (SqlException x)
            {
                HandleError(paramArray, x, "BELVONIA_EditSelectionDetailsInsert");
            }
        }

        public override void EditSelectionDetailsUpdate(string mode, string editionCode, string selectionCode,
            string selectionListTypeCode, string code, string label,
            DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            SqlParameter[] paramArray = {
                                            new SqlParameter("@Mode", mode),
                                            new SqlParameter("@EditionCode", editionCode),
                                            new SqlParameter("@SelectionCode", selectionCode),
                                            new SqlParameter("@SelectionListTypeCode", selectionListTypeCode),
                                            new SqlParameter("@Code", code),
                                            new SqlParameter("@Label", label),
                                            new SqlParameter("@CreatedBy", createdBy),
                                            new SqlParameter("@ModifiedDate", modifiedDate),
                                            new SqlParameter("@ModifiedBy", modifiedBy),
                                            new SqlParameter("@LastUpdate", lastUpdate)
                                        };

            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_EditSelectionDetailsUpdate", paramArray);
            }
            catch (SqlException x)
            {
                HandleError(paramArray, x, "BELVONIA_EditSelectionDetailsUpdate");
            }
        }

        public override void EditSelectionDetailsDelete(string mode, string editionCode, string selectionCode,
            string code, string createdBy)
        {
            SqlParameter[] paramArray = {
                                            new SqlParameter("@Mode", mode),
                                            new SqlParameter("@EditionCode", editionCode),
                                            new SqlParameter("@SelectionCode", selectionCode),
                                            new SqlParameter("@Code", code),
                                            new SqlParameter("@CreatedBy", createdBy),
                                        };

            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_EditSelectionDetailsDelete", paramArray);
            }
            catch (SqlException x)
            {
                HandleError(paramArray, x, "BELVONIA_EditSelectionDetailsDelete");
            }
        }

        /// <summary>
        /// Get sends the same four keys as delete and returns the procedure's DataSet in place of
        /// the caller's.
        /// </summary>
        public override DataSet EditSelectionDetailsGet(DataSet ds, string mode, string editionCode,
            string selectionCode, string code, string createdBy)
        {
            SqlParameter[] paramArray = {
                                            new SqlParameter("@Mode", mode),
                                            new SqlParameter("@EditionCode", editionCode),
                                            new SqlParameter("@SelectionCode", selectionCode),
                                            new SqlParameter("@Code", code),
                                            new SqlParameter("@CreatedBy", createdBy),
                                        };

            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_EditSelectionDetailsGet", paramArray);
            }
            catch (SqlException x)
            {
                HandleError(paramArray, x, "BELVONIA_EditSelectionDetailsGet");
            }

            return ds;
        }

        /// <summary>
        /// List filters details by selectionListTypeCode within one selection, in the same way the
        /// header List filters by selection type.
        /// </summary>
        public override DataSet EditSelectionDetailsList(DataSet ds, string mode, 
            string editionCode, string selectionCode, string selectionListTypeCode, string createdBy)
        {
            SqlParameter[] paramArray = {
                                            new SqlParameter("@Mode", mode),
                                            new SqlParameter("@EditionCode", editionCode),
                                            new SqlParameter("@SelectionCode", selectionCode),
                                            new SqlParameter("@SelectionListTypeCode", selectionListTypeCode),
                                            new SqlParameter("@CreatedBy", createdBy),
                                        };

            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_EditSelectionDetailsList", paramArray);
            }
            catch (SqlException x)
            {
                HandleError(paramArray, x, "BELVONIA_EditSelectionDetailsList");
            }

            return ds;
        }

        /// <summary>
        /// Like the header Count, this returns a DataSet whose tables the caller must inspect.
        /// </summary>
        public override DataSet EditSelectionDetailsCount(DataSet ds, string mode, 
            string editionCode, string selectionCode, string code, string createdBy)
        {
            SqlParameter[] paramArray = {
                                            new SqlParameter("@Mode", mode),
                                            new SqlParameter("@EditionCode", editionCode),
                                            new SqlParameter("@SelectionCode", selectionCode),
                                            new SqlParameter("@Code", code),
                                            new SqlParameter("@CreatedBy", createdBy),
                                        };

            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_EditSelectionDetailsCount", paramArray);
            }
            catch (SqlException x)
            {
                HandleError(paramArray, x, "BELVONIA_EditSelectionDetailsCount");
            }

            return ds;
        }
        #endregion

        #region EditionData Methods
        public override DataSet EditionDataList(DataSet ds, 
            string mode, 
            string editionCode,
            string selectionCode,
            string selectionTypeCode,
            string userName,
            string projectCode,
            string coordinatorKey,
            string educatorKey,
            string eventCode,
            string sourceRoleCode,
            string destinationRoleCode,
            DateTime beginPeriod,
            DateTime endPeriod,
            string culture)
        {
            // The fourteen parameters are named to match the procedure. Because SqlParameter
            // infers the type, beginPeriod and endPeriod are sent as DateTime, and culture is sent
            // as a plain string.
            SqlParameter[] paramArray = {
                                            new SqlParameter("@Mode", mode),
                                            new SqlParameter("@EditionCode", editionCode),
                                            new SqlParameter("@SelectionCode", selectionCode),
                                            new SqlParameter("@SelectionTypeCode", selectionTypeCode),
                                            new SqlParameter("@UserName", userName),
                                            new SqlParameter("@ProjectCode", projectCode),
                                            new SqlParameter("@CoordinatorKey", coordinatorKey),
                                            new SqlParameter("@EducatorKey", educatorKey),
                                            new SqlParameter("@EventCode", eventCode),
                                            new SqlParameter("@SourceRoleCode", sourceRoleCode),
                                            new SqlParameter("@DestinationRoleCode", destinationRoleCode),
                                            new SqlParameter("@BeginPeriod", beginPeriod),
                                            new SqlParameter("@EndPeriod", endPeriod),
                                            new SqlParameter("@Culture", culture)
                                        };

            try
            {
                // The whole result of the procedure becomes the returned DataSet; on a
                // SqlException, HandleError's message lists all fourteen values.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_Editions", paramArray);
            }
            catch (SqlException x)
            {
                HandleError(paramArray, x, "BELVONIA_Editions");
            }

            return ds;
        }
        #endregion

        #region Error Handler
        /// <summary>
        /// Turns a SqlException into a plain Exception whose message names the stored procedure and
        /// lists every parameter, with the SqlException kept as the inner exception. Example:
        /// "Error Executing BELVONIA_Editions: &lt;message&gt; \r\n@Mode=L\r\n@EditionCode=E1\r\n...".
        /// A parameter whose Value is null appears as "name=" with nothing after it. This method
        /// always throws, so callers never reach their return after it runs.
        /// </summary>
        private void HandleError(SqlParameter[] paramArray, SqlException x, string sprocName)
        {
            string strError = "Error Executing " + sprocName + ": " + x.Message + " \r\n";

            // DateTime values are turned into text with the current culture's ToString when
            // concatenated, so the same call can produce differently formatted messages on
            // different servers.
            foreach (SqlParameter sp in paramArray)
                strError += sp.ParameterName + "=" + sp.Value + "\r\n";

            // Callers receive a System.Exception, not a SqlException, so a catch for SqlException
            // around these methods will not catch it. The SQL error number and details remain
            // available through InnerException.
            throw new System.Exception(strError, x);
        }
        #endregion

        #endregion
    }
    #endregion
}
