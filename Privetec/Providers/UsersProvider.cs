/*
 * Declares the abstract contract for the users data layer and supplies one shared instance of it.
 * Concrete subclasses implement user, treatment-authorization and project-authorization
 * operations, each taking a mode string as its first or second argument, with the read operations
 * returning a DataSet. Callers reach an implementation only through Instance, which on first use
 * calls LoadProvider under a lock. LoadProvider reads the UsersProvider configuration section and
 * picks the entry named by its defaultProvider attribute. It creates that type by reflection,
 * hands it the resolved connection string through Initialize, and keeps it in the ASP.NET runtime
 * cache under a key built from the provider name.
 */
using System;
using System.IO;
using System.Data;
using System.Web;
using System.Web.Caching;
using System.Configuration;
using System.Configuration.Provider;
using Privetec.ApplicationBlocks.Data;


namespace Privetec.Providers
{
    /// <summary>
    /// Summary description for UsersProvider
    /// </summary>
    public abstract class UsersProvider : ProviderBase
    {
        #region Method's proterties

        /// <summary>
        /// Creates a new user in File or DB 
        /// </summary>
        public abstract void UsersInsert(string mode,

                                            string interveningKey,

                                            string userName,

                                            string languageCode,

                                            string themeCode,

                                            string profileCode,

                                            string lastTreatmentCode,

                                            string lastIP,

                                            string comment,

                                            string accesCode,

                                            bool isConnected,

                                            DateTime lastLoginDate,

                                            DateTime lastLogoutDate,

                                            string IP,

                                            string IsActif,

                                            string followUpFlagCode,

                                            string createdBy,

                                            DateTime createdDate,

                                            string modifiedBy,

                                            DateTime modifiedDate,

                                            DateTime lastUpdate

                                            );
        /// <summary>
        /// Deletes all values from the element Users row in the data source associated
        /// with the UserName address.
        /// </summary>
        public abstract void UsersDelete(string mode,

                                            string userName

                                            );


        /// <summary>
        /// Updates the data source with the new provider specific values.
        /// </summary>
        public abstract void UsersUpdate(string mode,

                                            string interveningKey,

                                            string userName,

                                            string languageCode,

                                            string themeCode,

                                            string profileCode,

                                            string lastTreatmentCode,

                                            string lastIP,

                                            string comment,

                                            string accesCode,

                                            bool isConnected,

                                            DateTime lastLoginDate,

                                            DateTime lastLogoutDate,

                                            string IP,

                                            string IsActif,

                                             string followUpFlagCode,

                                            string createdBy,

                                            DateTime createdDate,

                                            string modifiedBy,

                                            DateTime modifiedDate,

                                            DateTime lastUpdate

                                            );

        /// <summary>
        /// Gets a list of the Users from the data source.
        /// </summary>
        public abstract DataSet UsersList(string mode,

                                            DataSet ds,

                                            string userName

                                            );

        /// <summary>
        /// Gets a user from the data source.
        /// </summary>
        public abstract DataSet UsersGet(string mode,

                                            DataSet ds,

                                            string userName
                                            );

        /// <summary>
        /// Remove a row from the Treatment Authorization.
        /// </summary>
        public abstract void TreatmentAuthorizationsDelete(string mode,

                                                        string profileCode,

                                                        string moduleCode,

                                                        string treatmentCode,

                                                        string authorizationCode);

        /// <summary>
        /// Get a row from the Treatment Authorization.
        /// </summary>
        public abstract DataSet TreatmentAuthorizationsGet(DataSet ds,

                                                        string mode,

                                                        string profileCode,

                                                        string moduleCode,

                                                        string treatmentCode,

                                                        string authorizationCode
                                                        );

        /// <summary>
        /// Put a row in the Treatment Authorization.
        /// </summary>
        public abstract void TreatmentAuthorizationsInsert(string mode,

                                                        string profileCode,

                                                        string moduleCode,

                                                        string treatmentCode,

                                                        string authorizationCode,

                                                        string createdBy,

                                                        DateTime createdDate,

                                                        string modifiedBy,

                                                        DateTime modifiedDate,

                                                        DateTime lastUpdate
                                                        );

        /// <summary>
        /// Gets a list of the Treatment Authorization
        /// </summary>
        public abstract DataSet TreatmentAuthorizationsList(DataSet ds,

                                                        string mode,

                                                        string profileCode,

                                                        string moduleCode,

                                                        string treatmentCode,

                                                        string authorizationCode
                                                        );

        /// <summary>
        /// Update a row from the Treatment Authorization.
        /// </summary>
        public abstract void TreatmentAuthorizationsUpdate(string mode,

                                                        string profileCode,

                                                        string moduleCode,

                                                        string treatmentCode,

                                                        string authorizationCode,

                                                        string createdBy,

                                                        DateTime createdDate,

                                                        string modifiedBy,

                                                        DateTime modifiedDate,

                                                        DateTime lastUpdate
                                                        );

        /// <summary>
        /// Returns a DataSet whose contents are defined by the implementing class. Unlike
        /// TreatmentAuthorizationsGet and TreatmentAuthorizationsList, mode comes before the
        /// DataSet here, and the filter arguments stop at treatmentCode, with no authorizationCode.
        /// </summary>
        public abstract DataSet TreatmentAuthorizationsCount(string mode,
                                                        DataSet ds,

                                                        string profileCode,

                                                        string moduleCode,

                                                        string treatmentCode
                                                        );
        
        /***************************************************
         * User Type of Project
         * ***********************************************/

        /// <summary>
        /// Remove a row from the Project Authorization.
        /// </summary>
        public abstract void ProjectAuthorizationsDelete(string mode,

                                                        string userName,

                                                        string projectCode);

        /// <summary>
        /// Get a row from the Project Authorization.
        /// </summary>
        public abstract DataSet ProjectAuthorizationsGet(DataSet ds,

                                                        string mode,

                                                        string userName,

                                                        string projectCode
                                                        );

        /// <summary>
        /// Put a row in the Project Authorization.
        /// </summary>
        public abstract void ProjectAuthorizationsInsert(string mode,

                                                        string userName,

                                                        string projectCode,

                                                        string authorizationCode,

                                                        string createdBy,

                                                        DateTime createdDate,

                                                        string modifiedBy,

                                                        DateTime modifiedDate,

                                                        DateTime lastUpdate
                                                        );

        /// <summary>
        /// Gets a list of the Project Authorization
        /// </summary>
        public abstract DataSet ProjectAuthorizationsList(DataSet ds,

                                                        string mode,

                                                        string userName,

                                                        string projectCode
                                                        );

        /// <summary>
        /// Update a row from the Project Authorization.
        /// </summary>
        public abstract void ProjectAuthorizationsUpdate(string mode,

                                                        string userName,

                                                        string projectCode,

                                                        string authorizationCode,

                                                        string modifiedBy,

                                                        DateTime modifiedDate,

                                                        DateTime lastUpdate
                                                        );

        /// <summary>
        /// Like the treatment count above, mode precedes the DataSet, the reverse of
        /// ProjectAuthorizationsGet and ProjectAuthorizationsList, and the filters are userName and
        /// projectCode only.
        /// </summary>
        public abstract DataSet ProjectAuthorizationsCount(string mode,
                                                        DataSet ds,

                                                        string userName,

                                                        string projectCode
                                                        );
        
        #endregion

        #region Singleton Implementation
        /// <summary>
        /// Holds the loaded provider for the life of the AppDomain once set. It stays null until
        /// LoadProvider returns normally, so a failed load is tried again on the next access to
        /// Instance.
        /// </summary>
        private static UsersProvider _instance = null;
        /// <summary>
        /// Lock object used only by Instance to serialize the first load.
        /// </summary>
        static object padLock = new object();

        /// <summary>
        /// Entry point for all callers. The returned object is the concrete subclass named in
        /// configuration, and it is shared by every thread.
        /// </summary>
        public static UsersProvider Instance
        {

            get
            {
                // This first check lets every call after the provider is set return without taking
                // the lock.
                if (_instance == null)
                {
                    //Prevent data corruption
                    lock (padLock)
                    {
                        // The field is checked again inside the lock. If two threads both saw null
                        // above, the first one loads and assigns it. The second thread enters
                        // after the first releases the lock, finds the field set, and does not
                        // create a second provider.
                        if (_instance == null)
                        {
                            // An exception thrown by LoadProvider leaves the field null and
                            // propagates to the caller of Instance.
                            _instance = LoadProvider();
                        }
                    }
                }

                return _instance;

            }

        }
        #endregion

        #region Provider Specific Code


        /// <summary>
        /// Builds the provider from configuration. When the runtime cache still holds an instance
        /// for the current default name, that instance is reused instead.
        /// </summary>
        private static UsersProvider LoadProvider()
        {
            // HttpRuntime.Cache is the application-wide ASP.NET cache, and it is reachable even
            // outside a request.
            System.Web.Caching.Cache cache = System.Web.HttpRuntime.Cache;
            string cacheKey = null;

            // GetConfig casts the result of reading the UsersProvider section, which the section
            // handler fills with the defaultProvider attribute and the add, remove and clear
            // entries under its providers child. If the section is absent, this yields null and
            // the next line throws outside the try block, so that error is not wrapped.
            UsersProviderConfiguration config = UsersProviderConfiguration.GetConfig();

            // The key includes the provider name. With a default of Main, the key is
            // UserProvider::Main, so configuring a different default name looks up a different
            // entry.
            cacheKey = "UserProvider::" + config.DefaultProvider;

            object objProvider = cache.Get(cacheKey);
            UsersProvider provider;

            // A cache hit skips reflection and Initialize entirely, because the cached object was
            // already initialized before it was inserted.
            if (objProvider != null)
            {
                provider = (UsersProvider)objProvider;
            }
            else
            {
                // Every failure in this block is rethrown as one exception with the original as
                // its inner exception. This includes a default name with no matching add entry,
                // where the Hashtable lookup gives null and the next use of it throws.
                try
                {
                    // create an instance of the configured provider
                    Provider objConfigInfo = (Provider)config.Providers[config.DefaultProvider];
                    // The type string must be resolvable by Type.GetType, which returns null for a
                    // type it cannot find. CreateInstance then throws, and control lands in the
                    // catch.
                    Type objType = Type.GetType(objConfigInfo.Type);
                    // CreateInstance needs a public parameterless constructor, and the cast fails
                    // unless the type derives from UsersProvider.
                    provider = (UsersProvider)Activator.CreateInstance(objType);

                    // The provider entry must carry a connectionStringName attribute that names an
                    // entry in the connectionStrings section. An unknown name makes the lookup
                    // below return null, and the code throws there.
                    string connectionStringName = objConfigInfo.Attributes["connectionStringName"];

                    // The resolved string is written into the entry's attributes as
                    // connectionString before Initialize runs, so the subclass receives the actual
                    // connection string rather than only its name.
                    string connection = ConfigurationManager.ConnectionStrings[connectionStringName].ConnectionString;

                    // add the connectionStringAttribute
                    objConfigInfo.Attributes["connectionString"] = connection;

                    // Initialize the ProviderBase derived type.
                    provider.Initialize(objConfigInfo.Name, objConfigInfo.Attributes);

                    // Insert without expiration arguments keeps the provider until the cache
                    // evicts it or the application restarts.
                    cache.Insert(cacheKey, provider);
                }
                catch (System.Exception e)
                {
                    // Callers see only this general message, and the actual cause is available in
                    // InnerException.
                    throw new System.Exception("Unable to load provider", e);
                }
            }

            return provider;
        }
    #endregion
    }
}
