using System;
using System.Configuration;
using System.Configuration.Provider;
using System.Data;
using System.Web;
using System.Web.Caching;

namespace Privetec.Providers {
  /// <summary>
  /// Base class for every data store implementation; callers reach the concrete one only through
  /// Instance, which picks it from the configured default provider.
  /// </summary>
  public abstract class CommunProvider : ProviderBase {
    //Global CommunProvider instance
    private static CommunProvider _instance = null;
    private static object padLock = new object();  

    #region Referenciels
    /// <summary>
    /// Retourner tous les referenciels
    /// </summary>
    /// <param name="mode">Liste uniquement les referenciels</param>
    /// <param name="ds">Le databset</param>
    /// <param name="code">Code du referenciel</param>
    /// <param name="keyWord">Nom du referenciel</param>
    /// <returns>Dataset retourné</returns>
    public abstract DataSet ReferencielsList(string mode, DataSet ds,
      string code,
      string keyWord);

    /// <summary>
    /// Retourner le detail d'un referenciel
    /// </summary>
    /// <param name="mode">Mode</param>
    /// <param name="ds">Le databset</param>
    /// <param name="code">Code du referenciel</param>
    /// <param name="keyWord">Nom du referenciel</param>
    /// <returns>Dataset retourné</returns>
    public abstract DataSet ReferencielsGet(string mode, DataSet ds, 
      string code, string keyWord);

    /// <summary>
    /// Insert d'un referenciel
    /// </summary>
    /// <param name="mode">mode</param>
    /// <param name="keyWord">Type de produit</param>
    /// <param name="code">Code du produit</param>
    /// <param name="label">Libellé du produit</param>
    public abstract void ReferencielsInsert(string mode, string keyWord, string code, 
      string label, 
      DateTime createdDate,
      string createdBy,
      DateTime modifiedDate,
      string modifiedBy,
      DateTime lastUpdate);

    /// <summary>
    /// Update d'un referenciel
    /// </summary>
    /// <param name="mode">mode</param>
    /// <param name="keyWord">Type de produit</param>
    /// <param name="code">Code du produit</param>
    /// <param name="label">Libellé du produit</param>
    public abstract void ReferencielsUpdate(string mode, string keyWord, string code, 
      string label, 
      DateTime createdDate,
      string createdBy,
      DateTime modifiedDate,
      string modifiedBy,
      DateTime lastUpdate);

    /// <summary>
    /// Delete d'un referenciel
    /// </summary>
    /// <param name="mode">mode</param>
    /// <param name="keyWord">Type de produit</param>
    /// <param name="code">Code du produit</param>
    public abstract void ReferencielsDelete(string mode, string keyWord, string code);
    #endregion

    #region References
    /// <summary>
    /// Retourner toutes  les references
    /// </summary>
    /// <param name="mode">mode</param>
    /// <param name="ds">Le dataSet</param>
    /// <param name="code">code</param>
    /// <param name="keyWord">keyWord</param>
    /// <returns>retourne liste des references</returns>
    public abstract DataSet ReferencesList(string mode, DataSet ds,
      string code,
      string keyWord);

    /// <summary>
    /// Retourner details d'une reference
    /// </summary>
    /// <param name="mode">mode</param>
    /// <param name="ds">ds</param>
    /// <param name="code">Code de la reference</param>
    /// <param name="keyWord">Type de la reference</param>
    /// <returns>retourne details de la reference</returns>
    public abstract DataSet ReferencesGet(string mode, DataSet ds, 
      string code, string keyWord);

    /// <summary>
    /// Insert des references
    /// </summary>
    /// <param name="mode">mode</param>
    /// <param name="keyWord">Type de reference</param>
    /// <param name="code">code</param>
    /// <param name="labelFr">Libelle FR</param>
    /// <param name="labelEn">Libelle EN</param>
    public abstract void ReferencesInsert(string mode, string keyWord, string code,
      string labelFr, string labelEn,
      DateTime createdDate,
      string createdBy,
      DateTime modifiedDate,
      string modifiedBy,
      DateTime lastUpdate);

    /// <summary>
    /// Update les references
    /// </summary>
    /// <param name="mode">mode</param>
    /// <param name="keyWord">Type de reference</param>
    /// <param name="code">code</param>
    /// <param name="labelFr">Libelle FR</param>
    /// <param name="labelEn">Libelle EN</param>
    public abstract void ReferencesUpdate(string mode, string keyWord, string code, 
      string labelFr, string labelEn,
      DateTime createdDate,
      string createdBy,
      DateTime modifiedDate,
      string modifiedBy,
      DateTime lastUpdate);

    /// <summary>
    /// Delete des references
    /// </summary>
    /// <param name="mode">mode</param>
    /// <param name="keyWord">Type de reference</param>
    /// <param name="code">code</param>
    public abstract void ReferencesDelete(string mode, string keyWord, string code);
    #endregion

    #region Treatments
    /// <summary>
    /// Select traitement
    /// </summary>
    /// <param name="mode">mode</param>
    /// <param name="ds">DataSet</param>
    /// <param name="Modulecode">Code du module</param>
    /// <returns>retourne traitement</returns>
    public abstract DataSet TreatmentsList(string mode, DataSet ds, string Modulecode);

    /// <summary>
    /// Select traitement
    /// </summary>
    /// <param name="mode">mode</param>
    /// <param name="ds">DataSet</param>
    /// <param name="treatmentCode">Code du traitement</param>
    /// <param name="themeCode">Code du theme</param>
    /// <returns>retourne traitement</returns>
    public abstract DataSet TreatmentsGet(string mode, DataSet ds,
      string treatmentCode, string themeCode);

    /// <summary>
    /// Update traitement
    /// </summary>
    /// <param name="mode">MODE</param>
    /// <param name="moduleCode">Code du module</param>
    /// <param name="treatmentCode">Code du traitement</param>
    /// <param name="themeCode">Code du theme</param>
    /// <param name="image">Image</param>
    /// <param name="defaultViewCode">Code de la vue par defaut</param>
    /// <param name="Sequencetreatment">Sequence du traitement</param>
    /// <param name="barreCode">Code barre</param>
    /// <param name="imageMnuUrl">Url de l'image du menu</param>
    public abstract void TreatmentsUpdate(string mode, string moduleCode, string treatmentCode, string themeCode, byte[] image, int defaultViewCode, int Sequencetreatment,
      string barreCode, string imageMnuUrl,
      string modifiedBy,
      DateTime modifiedDate,
      DateTime lastUpdate);
    #endregion

    #region Countres
    /// <summary>
    /// Read only one count from data store
    /// </summary>
    /// <param name="ds">DataSet</param>
    /// <param name="KeyWord">KeyWord</param>
    public abstract DataSet CountersAllocNum(DataSet ds, string KeyWord);
    #endregion

    #region CMailErrors
    /// <summary>
    /// Error mails live in a family of tables chosen by suffixTable; every operation in this region
    /// takes the suffix so one implementation serves each table.
    /// </summary>
    public abstract void MailErrorsDelete(string suffixTable, string errorCode);

    /// <summary>
    /// Select Mail d'erreurs
    /// </summary>
    /// <param name="ds">DataSet</param>
    /// <param name="mode">mode</param>
    /// <param name="suffixTable">Suffixe de la table des mails</param>
    /// <param name="errorCode">Code de l'erreur</param>
    /// <returns></returns>
    public abstract DataSet MailErrorsGet(DataSet ds, string mode, string suffixTable, string errorCode);

    /// <summary>
    /// Liste des Mails d'erreurs
    /// </summary>
    /// <param name="ds">DataSet</param>
    /// <param name="mode">mode</param>
    /// <param name="suffixTable">Suffixe de la table des mails</param>
    /// <param name="errorCode">Code de l'erreur</param>
    /// <returns></returns>
    public abstract DataSet MailErrorsList(DataSet ds, string mode, string suffixTable, string errorCode);

    /// <summary>
    /// Insert takes both creation and modification stamps plus lastUpdate, while the matching
    /// update takes the same set, so callers must supply all of them.
    /// </summary>
    public abstract void MailErrorsInsert(string suffixTable, string errorCode, string description, string createdBy, DateTime createdDate, string modifiedBy, DateTime modifiedDate, DateTime lastUpdate);
    public abstract void MailErrorsUpdate(string suffixTable, string errorCode, string description, string createdBy, DateTime createdDate, string modifiedBy, DateTime modifiedDate, DateTime lastUpdate);

    #endregion

    #region Addresses
    /// <summary>
    /// Addresses are keyed by the combination of fieldCode, fieldName and adrCode; the same three
    /// values locate a row for get, count, update and delete.
    /// </summary>
    public abstract void AddressesDelete(string mode, string fieldCode, string fieldName, string adrCode);

    /// <summary>
    /// Select Addresses
    /// </summary>
    /// <param name="ds">DataSet</param>
    /// <param name="mode">mode</param>
    /// <param name="fieldCode">fieldCode</param>
    /// <param name="fieldName">fieldName</param>
    /// <param name="adrCode">adrCode</param>
    /// <returns></returns>
    public abstract DataSet AddressesGet(string mode, DataSet ds, string fieldCode, string fieldName, string adrCode);

    /// <summary>
    /// Select Addresses
    /// </summary>
    /// <param name="ds">DataSet</param>
    /// <param name="fieldCode">fieldCode</param>
    /// <param name="fieldName">fieldName</param>
    /// <param name="adrCode">adrCode</param>
    /// <returns></returns>
    public abstract DataSet AddressesList(string mode, DataSet ds, string fieldCode, string fieldName, string adrCode);

    /// <summary>
    /// Insert carries createdDate and createdBy; the update below omits them, so an update cannot
    /// change the creation stamp.
    /// </summary>
    public abstract void AddressesInsert(string mode, string fieldCode, string fieldName, string adrCode, string corporateName, string address, string country, string governorship, string city, string geographicalSectorCode, string postalCode, string phone, string fax, string email, string webSite, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);
    public abstract void AddressesUpdate(string mode, string fieldCode, string fieldName, string adrCode, string corporateName, string address, string country, string governorship, string city, string geographicalSectorCode, string postalCode, string phone, string fax, string email, string webSite, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);

    /// <summary>
    /// Read count of one Address from data store
    /// </summary>
    /// <param name="ds">Dataset</param>
    /// <param name="mode">Mode</param>
    /// <param name="fieldCode">fieldCode</param>
    /// <param name="fieldName">fieldName</param>
    /// <param name="adrCode">adrCode</param>
    /// <returns>DataSet</returns>
    public abstract DataSet AddressesCount(string mode, DataSet ds, string fieldCode, string fieldName, string adrCode);
    #endregion Addresses


    #region Intervening
    /// <summary>
    /// Practitioners are identified by interveningKey alone; list filters instead by function,
    /// speciality and type codes.
    /// </summary>
    public abstract void InterveningDelete(string mode, string interveningKey);

    /// <summary>
    /// Select Intervening
    /// </summary>
    /// <param name="ds">DataSet</param>
    /// <param name="mode">mode</param>
    /// <param name="interveningKey">interveningKey</param>
    /// <returns></returns>
    public abstract DataSet InterveningGet(string mode, DataSet ds, string interveningKey);

    /// <summary>
    /// Select Intervening
    /// </summary>
    /// <param name="ds">DataSet</param>
    /// <param name="functionCode">functionCode</param>
    /// <param name="specialityCode">specialityCode</param>
    /// <param name="interveningTypeCode">interveningTypeCode</param>
    /// <returns></returns>
    public abstract DataSet InterveningList(string mode, DataSet ds, string functionCode, string specialityCode, string interveningTypeCode);

    /// <summary>
    /// Creation stamps are only passed on insert; the update signature leaves them out.
    /// </summary>
    public abstract void InterveningInsert(string mode, string interveningKey, string name, string firstName, 
      string functionCode, string specialityCode, string interveningTypeCode, string confidentialInformation,
      string comment, byte[] image, string phone, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);

    public abstract void InterveningUpdate(string mode, string interveningKey, string name, string firstName, 
      string functionCode, string specialityCode, string interveningTypeCode, string confidentialInformation,
      string comment, byte[] image, string phone, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);

    /// <summary>
    /// Read count of one Intervening from data store
    /// </summary>
    /// <param name="ds">Dataset</param>
    /// <param name="mode">Mode</param>
    /// <param name="InterveningKey">InterveningKey</param>
    /// <returns>DataSet</returns>
    public abstract DataSet InterveningCount(string mode, DataSet ds, string InterveningKey);
    #endregion Intervening

    #region TablesDependency
    /// <summary>
    /// Lists and rewrites rows that depend on a value, taking the old value and its replacement so
    /// references can be moved from one to the other.
    /// </summary>
    public abstract DataSet DependencyList(DataSet ds, string mode, string oldValue, string value);
    public abstract void DependencyUpdate(string mode, string oldValue, string value);
    #endregion TablesDependency

    #region Parameters
    public abstract DataSet ParametersGet(string mode, DataSet ds, string code);
    public abstract DataSet ParametersList(string mode, DataSet ds);
    /// <summary>
    /// As elsewhere, only insert takes creation stamps; update carries modification fields and
    /// lastUpdate.
    /// </summary>
    public abstract void ParametersInsert(string mode, string code, string value, string comment, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);
    public abstract void ParametersUpdate(string mode, string code, string value, string comment, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);
    public abstract void ParametersDelete(string mode, string code);
    #endregion Parameters

    #region Traces
    /// <summary>
    /// Insert is the only trace operation without a mode argument.
    /// </summary>
    public abstract void TracesInsert(string traceCode, string traceNatureCode, string traceTypeCode,
                                    string traceValue, string projectCode, string patientCode, string formCode, string actionCode,
                                    DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);

    public abstract void TracesUpdate(string mode, string traceCode, string traceNatureCode, string traceTypeCode,
                                    string traceValue, string projectCode, string patientCode, string formCode, string actionCode,
                                    DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);

    public abstract void TracesDelete(string mode, string traceCode);
    public abstract DataSet TracesList(DataSet ds, string mode, string traceCode, string traceNatureCode, string traceTypeCode, string traceValue, 
      string projectCode, string patientCode, string formCode, string actionCode);
    public abstract DataSet TracesGet(DataSet ds, string mode, string traceCode);
    /// <summary>
    /// Archiving is a separate operation from delete and takes the same mode and trace code.
    /// </summary>
    public abstract void TracesArchive(string mode, string traceCode);
    #endregion Traces

    #region Instance
    /// <summary>
    /// Double-checked locking: the outer test skips the lock once loaded, the inner test stops a
    /// second thread that waited on the lock from loading again.
    /// </summary>
    public static CommunProvider Instance{
      get{
        // uses lazy initialization to instantiate the provider when the first instance is requested
        if (_instance == null){
          // lock the provider during initalization so only one thread can initialize an instance
          lock (padLock){
            // Without this second check, two threads that both saw null would each call
            // LoadProvider.
            if (_instance == null){
              _instance = LoadProvider();
            }
          }
        }
        // Once set, _instance is never cleared, so later changes to the configuration or cache do
        // not replace the provider for the life of the process.
        return _instance;
      }
    }
    #endregion Instance
    
    /// <summary>
    /// Loads the instance of the CommunProvider class
    /// </summary>
    /// <returns>Provider instance</returns>
    private static CommunProvider LoadProvider() {
      // Cache is a great place to store things that are accessed a lot but dont change all that often
      Cache cache = HttpRuntime.Cache;
      // The key includes the default provider name, so two configurations naming different
      // defaults get separate cache entries.
      string cacheKey = null;

      //Get our strongly typed instance of the CommunProviderConfiguration class
      CommunProviderConfiguration config = CommunProviderConfiguration.GetConfig();
      // GetConfig returns null when the section is not declared, and this line then throws outside
      // the try, so that failure is not wrapped as "Unable to load provider".
      cacheKey = "CommunProvider::" + config.DefaultProvider;

      // See if our provider instance is cached 
      object o = cache.Get(cacheKey);
      // A cached instance returns early and skips configuration reading, so connection string
      // changes have no effect while it stays cached.
      if (o != null)  {
        return (CommunProvider)o;
      }  else  {
        // Any failure below, such as an unknown default provider name, a type that cannot be
        // resolved, or a missing connection string, surfaces as the wrapped exception with the
        // cause as inner exception.
        try  {
          //Get our instance of Provider from our collection of Providers specified by the default provider
          Provider p = (Provider)config.Providers[config.DefaultProvider];

          // Use reflection to get the .Net type specified in the provider's type attribute
          Type t = Type.GetType(p.Type);

          // Create an instance of our Provider
          CommunProvider provider = (CommunProvider)Activator.CreateInstance(t);

          //Load any provider specific attributes from web.config or machine.config    
          string connectionStringName = p.Attributes["connectionStringName"];
          // connectionStringName must name an entry in connectionStrings; otherwise the indexer
          // yields null and reading ConnectionString throws.
          string connectionString = ConfigurationManager.ConnectionStrings[connectionStringName].ConnectionString;

          //Add connection string to provider attributes collection      
          p.Attributes["connectionString"] = connectionString;

          //Initialize the Provider with any optional configuration settings
          //This also allows support for provider-specific configuration
          provider.Initialize(p.Name, p.Attributes);

          // save our provider instance to the cache
          cache.Insert(cacheKey, provider);
          // The instance is only cached once Initialize has succeeded, so a failed load leaves
          // nothing in the cache and the next request retries.
          return provider;
        }
        catch(System.Exception e)  {
          // Wrapping keeps the original error in InnerException; catching here also turns a failed
          // cast to CommunProvider into this same message.
          throw new System.Exception("Unable to load provider",e);
        }
      }
    }
  }
}
