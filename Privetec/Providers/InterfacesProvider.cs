using System;
using System.Data;
using System.Configuration;
using System.Configuration.Provider;
using System.Web;
using System.Web.Caching;

namespace Privetec.Providers {
	/// <summary>
	/// InterfacesProvider is a abstract class implemented by DataAcess data components
    /// providers used by the Interfaces application block.
	/// </summary>
	public abstract class InterfacesProvider : ProviderBase
	{
        /// <summary>
        /// Holds only the most recently loaded provider; Instance overwrites it on every call.
        /// </summary>
        private static InterfacesProvider _instance = null;
        /// <summary>
        /// Created once and shared by all callers of Instance.
        /// </summary>
        private static readonly object padLock = new object();

		/// <summary>
        /// Returns an intasnce of the provider type specified in the config file
		/// </summary>
		public static InterfacesProvider Instance {
            get {
                // All callers lock the same padLock object, so loads do not run concurrently.

                // LoadProvider runs on every access, not just the first; after the first load it
                // normally returns the cached object.
                lock (padLock) {
                    InterfacesProvider oProvider = LoadProvider();
                    _instance = oProvider;
                }
                
                return _instance;
            }
        }

        /// <summary>
        /// Load the initial provider based on configuration
        /// </summary>
        /// <returns></returns>
        private static InterfacesProvider LoadProvider() {
            // The application-wide ASP.NET cache holds the provider, so all requests share one
            // instance per default provider name.
            Cache cache = HttpRuntime.Cache;
            string cacheKey = null;
            InterfacesProvider instance;

            // get configuration
            InterfacesProviderConfiguration config = InterfacesProviderConfiguration.GetConfig();

            // cache for singleton
            cacheKey = "InterfaceProvider::" + config.DefaultProvider;
            // A key built from the provider name lets a change of defaultProvider select a
            // separately cached instance.
            object cachedInstance = cache.Get(cacheKey);

            if (cachedInstance != null)
                instance = (InterfacesProvider) cachedInstance;
            else {
                // Any failure below (unknown name, unresolvable type, missing connection string,
                // Initialize error) is wrapped as "Unable to load provider".
                try {
                    // instantiate the data provider specified in the configuration
                    Provider providerObj = (Provider) config.Providers[config.DefaultProvider];

                    // get instance of provider type
                    Type type = Type.GetType(providerObj.Type);
                    // The type string must be resolvable by Type.GetType, normally
                    // assembly-qualified, and the class needs a public parameterless constructor.
                    instance = (InterfacesProvider) Activator.CreateInstance(type);

                    // get connection string name from attribute
                    string connectionStringName = providerObj.Attributes["connectionStringName"];
                    // Throws NullReferenceException when the named connection string is not
                    // defined in connectionStrings.
                    string connectionString = ConfigurationManager.ConnectionStrings[connectionStringName].ConnectionString;

                    // add the connection string to the provider attributes
                    providerObj.Attributes["connectionString"] = connectionString;

                    // ProviderBase.Initialize throws if called twice on the same object; a new
                    // instance is created on every cache miss, so this runs once per instance.
                    instance.Initialize(providerObj.Name, providerObj.Attributes);

                    // insert instance in cache
                    cache.Insert(cacheKey, instance);
                }
                catch (System.Exception ex) {
                    // The original exception is kept as InnerException for diagnosis.
                    throw new System.Exception("Unable to load provider", ex);
                }
            }

            // Cache.Insert without expiry can still evict the entry under memory pressure, after
            // which the next call builds a fresh instance.
            return instance;
        }

		#region Generated Code


		/// <summary>
		/// Insert a Tasks item.
		/// </summary>
		public abstract void TasksInsert(string mode, string lunchCode, string lunchLabel, string taskCode, string taskLabel, string projectCode, string otherCode, DateTime originalLastUpdate, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);

		/// <summary>
		/// Update a Tasks record.
		/// </summary>
		public abstract void TasksUpdate(string mode, string lunchCode, string lunchLabel, string taskCode, string taskLabel, string projectCode, string otherCode, DateTime originalLastUpdate, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);

		/// <summary>
		/// Delete a Tasks item.
		/// </summary>
		public abstract void TasksDelete(string mode, string lunchCode, string taskCode, string projectCode, string otherCode);

		/// <summary>
		/// Lists a Tasks.
		/// </summary>
		public abstract DataSet TasksList(DataSet ds, string mode, string lunchCode, string taskCode, string projectCode, string otherCode);

		/// <summary>
		/// Get a Tasks item for its ID
		/// </summary>
		public abstract DataSet TasksGet(DataSet ds, string mode, string lunchCode, string taskCode, string projectCode, string otherCode);

		/// <summary>
		/// Performs TaskTreatments.
		/// </summary>
		public abstract void TaskTreatments(string mode, string projectCode, string beginDate, string endDate, string createdBy);

		/// <summary>
		/// Lists a DataErrors.
		/// </summary>
		public abstract DataSet DataErrorsList(DataSet ds, string mode);

		/// <summary>
		/// Performs DataErrorsRefresh.
		/// </summary>
		public abstract void DataErrorsRefresh(string mode, string culture);

		/// <summary>
		/// Insert a Batchs item.
		/// </summary>
		public abstract void BatchsInsert(string mode, string lunchCode, string activityFlagCode, DateTime lastExecution, Int32 taskNumber, string returnCode, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);

		/// <summary>
		/// Update a Batchs record.
		/// </summary>
		public abstract void BatchsUpdate(string mode, string lunchCode, string activityFlagCode, DateTime lastExecution, Int32 taskNumber, string returnCode, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);

		/// <summary>
		/// Delete a Batchs item.
		/// </summary>
		public abstract void BatchsDelete(string mode, string lunchCode);

		/// <summary>
		/// Lists a Batchs.
		/// </summary>
		public abstract DataSet BatchsList(DataSet ds, string mode);

		/// <summary>
		/// Get a Batchs item for its ID
		/// </summary>
		public abstract DataSet BatchsGet(DataSet ds, string mode, string lunchCode);

		/// <summary>
		/// Insert a ReportBatchs item.
		/// </summary>
		public abstract void ReportBatchsInsert(string mode, string lunchCode, string taskCode, string taskTypeCode, string projectCode, string planCode, string otherCode, string operationCode, string operationLabel, Int32 returnCode, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);

		/// <summary>
		/// Update a ReportBatchs record.
		/// </summary>
		public abstract void ReportBatchsUpdate(string mode, string lunchCode, string taskCode, string taskTypeCode, string projectCode, string planCode, string otherCode, string operationCode, string operationLabel, Int32 returnCode, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);

		/// <summary>
		/// Delete a ReportBatchs item.
		/// </summary>
		public abstract void ReportBatchsDelete(string mode, string lunchCode, string taskCode, string operationCode);

		/// <summary>
		/// Lists a ReportBatchs.
		/// </summary>
		public abstract DataSet ReportBatchsList(DataSet ds, string mode, string lunchCode, string taskCode, string taskTypeCode, string projectCode, string planCode, string otherCode, string operationCode);

		/// <summary>
		/// Get a ReportBatchs item for its ID
		/// </summary>
		public abstract DataSet ReportBatchsGet(DataSet ds, string mode, string lunchCode, string taskCode, string operationCode);


		#endregion Generated Code

	} // END: InterfacesProvider
} // END: namespace Privetec.Providers
