/*
 * Maps each product, project, medical-structure and project-actor operation of the provider base
 * onto one stored procedure in SQL Server. Every data method follows the same path: it builds a
 * SqlParameter array from its arguments, calls a SqlHelper method with the connection string _cnn,
 * and passes any SqlException, together with the parameters and the procedure name, to
 * HandleError. Initialize must run before any data method, because all of them read _cnn. The
 * project and project-actor methods also read InterveningKey from the current request's profile,
 * so they need a live HTTP context. The dataset-returning methods fall back to the dataset the
 * caller passed in when no new one is assigned.
 */
using System;
using System.Collections.Specialized;
using System.Data;
using System.Data.SqlClient;
using System.Configuration.Provider;
using System.Web;
using System.Web.Configuration;
using Privetec.ApplicationBlocks.Data;

namespace Privetec.Providers
{
    public partial class SqlProjectProvider : ProjectProvider
    {
         /// <summary>
         /// Provider setup hook: only the connection string is taken from the configuration values;
         /// other keys in the collection are ignored here.
         /// </summary>
         public override void Initialize(String name, NameValueCollection configValue)

        {
            // The collection must contain a "connectionString" entry. If the key is absent, the
            // indexer returns null and ToString throws NullReferenceException. The stored string
            // is the one every data method below passes to SqlHelper.
            _cnn = configValue["connectionString"].ToString();
        }

        /// <summary>
        /// Overrides the provider name with a getter that returns null; no name from Initialize is
        /// kept.
        /// </summary>
        public override String Name
        {
            get { return null;}
        }

#region ProductsDelete

        /// <summary>
        /// Sends mode and product code to the delete procedure. It returns nothing, so callers
        /// learn of a failure only through what HandleError does with the SqlException.
        /// </summary>
        public override void ProductsDelete(string mode, string productCode)
        {
            // The names "@Mode" and "@ProductCode" must match the stored procedure's parameter
            // names, because SqlHelper is called with CommandType.StoredProcedure. A null argument
            // is passed as a null Value, not as DBNull.
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@ProductCode", productCode)} ;
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_ProductsDelete", _parameters);
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_ProductsDelete");
            }
        }
#endregion

#region ProductsGet

        /// <summary>
        /// The incoming ds is only a fallback. On success it is replaced by the dataset SqlHelper
        /// builds, and its contents are not merged. If a SqlException occurs and HandleError
        /// returns normally, the caller gets back the same object it passed in.
        /// </summary>
        public override DataSet ProductsGet(string mode, DataSet ds, string productCode)
        {
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@ProductCode", productCode)} ;
            try
            {
                // Reassigning the parameter only changes the local reference. The new dataset
                // reaches the caller solely through the return value, so callers must use the
                // result rather than their own ds variable.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_ProductsGet", _parameters);
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_ProductsGet");
            }
            // Returned on both paths: the fetched dataset on success, or the caller's original ds
            // after a handled SqlException.
            return ds;
        }
#endregion

#region ProductsList

        /// <summary>
        /// Lists products for a mode, with no key filter. _method holds the procedure name so that
        /// the catch block reports the same name that was executed.
        /// </summary>
        public override DataSet ProductsList(string mode, DataSet ds)
        {
            // Set before the try so that _method already holds the name if ExecuteDataset throws.
            // The later assignment inside the try stores the same value again.
            string _method = "BELVONIA_ProductsList";
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode)} ;
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_ProductsList", _parameters);
                _method = "BELVONIA_ProductsList";
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, _method);
            }
            return ds;
        }
#endregion

#region ProductsInsert

        /// <summary>
        /// Inserts a product with its audit fields (created, modified and last-update stamps plus
        /// user names) supplied by the caller; none are filled in here. The fourteen arguments map
        /// one to one, in order, onto the fourteen parameters built below.
        /// </summary>
        public override void ProductsInsert(string mode, string productCode, string productLabel, string therapeuticClass1Code, string therapeuticClass2Code, string competitorFlagCode, string chimicalCode, string laboratoryCode, string isNotChoiceFlagCode, 
DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@ProductCode", productCode), new SqlParameter("@ProductLabel", productLabel), new SqlParameter("@TherapeuticClass1Code", therapeuticClass1Code), new SqlParameter("@TherapeuticClass2Code", therapeuticClass2Code), new SqlParameter("@CompetitorFlagCode", competitorFlagCode), new SqlParameter("@chimicalCode", chimicalCode), new SqlParameter("@LaboratoryCode", laboratoryCode), new SqlParameter("@IsNotChoiceFlagCode", isNotChoiceFlagCode), new SqlParameter("@CreatedDate", createdDate), new SqlParameter("@CreatedBy", createdBy), new SqlParameter("@ModifiedDate", modifiedDate), new SqlParameter("@ModifiedBy", modifiedBy), new SqlParameter("@LastUpdate", lastUpdate)} ;
            try
            {
                // Runs through ExecuteReader rather than ExecuteNonQuery. The reader is closed at
                // once so it is not left open, and any rows or values the procedure returns are
                // discarded.
                SqlHelper.ExecuteReader(_cnn, CommandType.StoredProcedure, "BELVONIA_ProductsInsert", _parameters).Close();
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_ProductsInsert");
            }
        }
#endregion

#region ProductsUpdate

        public override void ProductsUpdate(string mode, string productCode, string productLabel, string therapeuticClass1Code, string therapeuticClass2Code, string competitorFlagCode, string chimicalCode, string laboratoryCode, string isNotChoiceFlagCode, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@ProductCode", productCode), new SqlParameter("@ProductLabel", productLabel), new SqlParameter("@TherapeuticClass1Code", therapeuticClass1Code), new SqlParameter("@TherapeuticClass2Code", therapeuticClass2Code), new SqlParameter("@CompetitorFlagCode", competitorFlagCode), new SqlParameter("@chimicalCode", chimicalCode), new SqlParameter("@LaboratoryCode", laboratoryCode), new SqlParameter("@IsNotChoiceFlagCode", isNotChoiceFlagCode), new SqlParameter("@ModifiedDate", modifiedDate), new SqlParameter("@ModifiedBy", modifiedBy), new SqlParameter("@LastUpdate", lastUpdate)} ;
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_ProductsUpdate", _parameters);
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_ProductsUpdate");
            }
        }
#endregion

#region ProductsCount

        /// <summary>
        /// Despite returning a count, the result comes back as a DataSet, so callers read the
        /// number from its tables. The same fallback to the passed-in ds applies if a SqlException
        /// is handled.
        /// </summary>
        public override DataSet ProductsCount(string mode, DataSet ds, string productCode)
        {
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@ProductCode", productCode)} ;
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_ProductsCount", _parameters);
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_ProductsCount");
            }
            return ds;
        }
        #endregion

#region ProductsSearch

       /// <summary>
       /// Sends every search field, including null ones, as a named parameter. How empty or null
       /// fields narrow the search is decided by the stored procedure, not here.
       /// </summary>
       public override DataSet ProductsSearch(string mode, DataSet ds, string productCode, string productLabel, string therapeuticClass1Code, string therapeuticClass2Code, string competitorFlagCode, string chimicalCode, string laboratoryCode, string isNotChoiceFlagCode)
        {
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@ProductCode", productCode), new SqlParameter("@ProductLabel", productLabel), new SqlParameter("@TherapeuticClass1Code", therapeuticClass1Code), new SqlParameter("@TherapeuticClass2Code", therapeuticClass2Code), new SqlParameter("@CompetitorFlagCode", competitorFlagCode), new SqlParameter("@chimicalCode", chimicalCode), new SqlParameter("@LaboratoryCode", laboratoryCode), new SqlParameter("@IsNotChoiceFlagCode", isNotChoiceFlagCode)} ;
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_ProductsSearch", _parameters);
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_ProductsSearch");
            }
            return ds;
        }
#endregion

#region ProjectsDelete

        /// <summary>
        /// Deletes a project row identified by project and product code. The row is scoped by the
        /// InterveningKey read from the caller's profile, not by any argument.
        /// </summary>
        public override void ProjectsDelete(string mode, string projectCode, string productCode)
        {
            // HttpContext.Current must be non-null and its profile must hold an InterveningKey
            // value. Outside a web request, or if the value is null, building this array throws
            // before the try block, so HandleError is not reached.
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), new SqlParameter("@ProjectCode", projectCode), new SqlParameter("@ProductCode", productCode)} ;
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_ProjectsDelete", _parameters);
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_ProjectsDelete");
            }
        }
#endregion

#region ProjectsGet

        /// <summary>
        /// Fetches one project under the current profile's InterveningKey. As with the product
        /// methods, the passed-in ds is only returned if the query fails and HandleError returns.
        /// </summary>
        public override DataSet ProjectsGet(string mode, DataSet ds, string projectCode, string productCode)
        {
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), new SqlParameter("@ProjectCode", projectCode), new SqlParameter("@ProductCode", productCode)} ;
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_ProjectsGet", _parameters);
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_ProjectsGet");
            }
            return ds;
        }
#endregion

#region ProjectsList

        public override DataSet ProjectsList(string mode, DataSet ds, string projectCode, string productCode, string profileCode)
        {
            string _method = "BELVONIA_ProjectsList";
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), new SqlParameter("@ProjectCode", projectCode), new SqlParameter("@ProductCode", productCode), new SqlParameter("@ProfileCode", profileCode)} ;
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_ProjectsList", _parameters);
                _method = "BELVONIA_ProjectsList";
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, _method);
            }
            return ds;
        }
#endregion

#region ProjectsInsert

        /// <summary>
        /// Inserts a project with twenty-one caller-supplied values plus the profile's
        /// InterveningKey, twenty-two parameters in all. The byte[] logo is passed as a single
        /// parameter value.
        /// </summary>
        public override void ProjectsInsert(string mode, string projectCode, string productCode, string projectLabel, string projectManagerCode, string statusCode, string proportioningType, int givenQuantity, int offeredQuantity, 
byte[] logo, DateTime launchDate, string proportioningUnit, string formatProduct, int unitCapacity, string timingFrequencyCode, string mailAPHDeputy, 
DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), new SqlParameter("@ProjectCode", projectCode), new SqlParameter("@ProductCode", productCode), new SqlParameter("@ProjectLabel", projectLabel), new SqlParameter("@ProjectManagerCode", projectManagerCode), new SqlParameter("@StatusCode", statusCode), new SqlParameter("@ProportioningType", proportioningType), new SqlParameter("@GivenQuantity", givenQuantity), new SqlParameter("@OfferedQuantity", offeredQuantity), new SqlParameter("@Logo", logo), new SqlParameter("@LaunchDate", launchDate), new SqlParameter("@ProportioningUnit", proportioningUnit), new SqlParameter("@FormatProduct", formatProduct), new SqlParameter("@UnitCapacity", unitCapacity), new SqlParameter("@TimingFrequencyCode", timingFrequencyCode), new SqlParameter("@MailAPHDeputy", mailAPHDeputy), new SqlParameter("@CreatedDate", createdDate), new SqlParameter("@CreatedBy", createdBy), new SqlParameter("@ModifiedDate", modifiedDate), new SqlParameter("@ModifiedBy", modifiedBy), new SqlParameter("@LastUpdate", lastUpdate)} ;
            try
            {
                // As in ProductsInsert, the reader is opened only to run the procedure and is
                // closed immediately, so any result the procedure produces is not read.
                SqlHelper.ExecuteReader(_cnn, CommandType.StoredProcedure, "BELVONIA_ProjectsInsert", _parameters).Close();
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_ProjectsInsert");
            }
        }
#endregion

#region ProjectsUpdate

        /// <summary>
        /// Mirrors ProjectsInsert without createdDate and createdBy, giving twenty parameters
        /// including InterveningKey. The row to change is located inside the procedure.
        /// </summary>
        public override void ProjectsUpdate(string mode, string projectCode, string productCode, string projectLabel, string projectManagerCode, string statusCode, string proportioningType, int givenQuantity, int offeredQuantity, byte[] logo, DateTime launchDate, string proportioningUnit, string formatProduct, int unitCapacity, string timingFrequencyCode, string mailAPHDeputy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), new SqlParameter("@ProjectCode", projectCode), new SqlParameter("@ProductCode", productCode), new SqlParameter("@ProjectLabel", projectLabel), new SqlParameter("@ProjectManagerCode", projectManagerCode), new SqlParameter("@StatusCode", statusCode), new SqlParameter("@ProportioningType", proportioningType), new SqlParameter("@GivenQuantity", givenQuantity), new SqlParameter("@OfferedQuantity", offeredQuantity), new SqlParameter("@Logo", logo), new SqlParameter("@LaunchDate", launchDate), new SqlParameter("@ProportioningUnit", proportioningUnit), new SqlParameter("@FormatProduct", formatProduct), new SqlParameter("@UnitCapacity", unitCapacity), new SqlParameter("@TimingFrequencyCode", timingFrequencyCode), new SqlParameter("@MailAPHDeputy", mailAPHDeputy), new SqlParameter("@ModifiedDate", modifiedDate), new SqlParameter("@ModifiedBy", modifiedBy), new SqlParameter("@LastUpdate", lastUpdate)} ;
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_ProjectsUpdate", _parameters);
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_ProjectsUpdate");
            }
        }
#endregion

#region ProjectsCount

        /// <summary>
        /// Returns the project count as a DataSet, scoped to the current profile's InterveningKey
        /// and filtered by the given project and product codes.
        /// </summary>
        public override DataSet ProjectsCount(string mode, DataSet ds, string projectCode, string productCode)
        {
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), new SqlParameter("@ProjectCode", projectCode), new SqlParameter("@ProductCode", productCode)} ;
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_ProjectsCount", _parameters);
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_ProjectsCount");
            }
            return ds;
        }
#endregion

#region MedicalStructsInsert

        public override void MedicalStructsInsert(string structCode, string corporateName, string structTypeCode, string confidentialInformation, string phone, string comment, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@StructCode", structCode), new SqlParameter("@CorporateName", corporateName), new SqlParameter("@structTypeCode", structTypeCode), new SqlParameter("@ConfidentialInformation", confidentialInformation), new SqlParameter("@Phone", phone), new SqlParameter("@Comment", comment), new SqlParameter("@CreatedDate", createdDate), new SqlParameter("@CreatedBy", createdBy), new SqlParameter("@ModifiedDate", modifiedDate), new SqlParameter("@ModifiedBy", modifiedBy), new SqlParameter("@LastUpdate", lastUpdate)} ;
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_MedicalStructsInsert", _parameters);
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_MedicalStructsInsert");
            }
        }
#endregion

#region MedicalStructsUpdate

        /// <summary>
        /// Accepts createdDate and createdBy, but leaves them out of the parameter array. The
        /// procedure receives mode, identity, descriptive fields and modification stamps, ten
        /// parameters in all.
        /// </summary>
        public override void MedicalStructsUpdate(string mode, string structCode, string corporateName, string structTypeCode, string confidentialInformation, string phone, string comment, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            // "@structTypeCode" starts with a lowercase letter, unlike its neighbours. It must
            // match the procedure's declared name exactly as written here, like every other entry.
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@StructCode", structCode), new SqlParameter("@CorporateName", corporateName), new SqlParameter("@structTypeCode", structTypeCode), new SqlParameter("@ConfidentialInformation", confidentialInformation), new SqlParameter("@Phone", phone), new SqlParameter("@Comment", comment), new SqlParameter("@ModifiedDate", modifiedDate), new SqlParameter("@ModifiedBy", modifiedBy), new SqlParameter("@LastUpdate", lastUpdate)} ;
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_MedicalStructsUpdate", _parameters);
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_MedicalStructsUpdate");
            }
        }
#endregion

#region MedicalStructsDelete

        /// <summary>
        /// Deletes a medical structure by code under the given mode. Unlike the project deletes, no
        /// profile value is added, so it can run outside a web request.
        /// </summary>
        public override void MedicalStructsDelete(string mode, string structCode)
        {
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@StructCode", structCode)} ;
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_MedicalStructsDelete", _parameters);
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_MedicalStructsDelete");
            }
        }
#endregion

#region MedicalStructsGet

        /// <summary>
        /// The parameter order differs from the product and project getters: ds comes first and
        /// mode second. Callers must follow this signature, since both mode and structCode are
        /// strings and a swap would compile.
        /// </summary>
        public override DataSet MedicalStructsGet(DataSet ds, string mode, string structCode)
        {
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@StructCode", structCode)} ;
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_MedicalStructsGet", _parameters);
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_MedicalStructsGet");
            }
            return ds;
        }
#endregion

#region MedicalStructsList

        /// <summary>
        /// Lists structures filtered by type code rather than by a structure code. It uses the same
        /// ds-first ordering as MedicalStructsGet.
        /// </summary>
        public override DataSet MedicalStructsList(DataSet ds, string mode, string structTypeCode)
        {
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@structTypeCode", structTypeCode)} ;
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_MedicalStructsList", _parameters);
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_MedicalStructsList");
            }
            return ds;
        }
#endregion

#region MedicalStructsCount

        /// <summary>
        /// Filters by code, name and type, then returns the count as a DataSet. Here mode comes
        /// first and ds second, the reverse of the neighbouring MedicalStructs getters.
        /// </summary>
        public override DataSet MedicalStructsCount(string mode, DataSet ds, string structCode, string corporateName, string structTypeCode)
        {
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@StructCode", structCode), new SqlParameter("@CorporateName", corporateName), new SqlParameter("@structTypeCode", structTypeCode)} ;
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_MedicalStructsCount", _parameters);
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_MedicalStructsCount");
            }
            return ds;
        }
#endregion

#region ProjectActorsInsert

        /// <summary>
        /// Links an actor to a project under a role, within the current profile's InterveningKey.
        /// The row is written with ExecuteNonQuery, unlike ProductsInsert and ProjectsInsert, which
        /// use a reader.
        /// </summary>
        public override void ProjectActorsInsert(string mode, string projectCode, string actor, string role, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), new SqlParameter("@ProjectCode", projectCode), new SqlParameter("@actor", actor), new SqlParameter("@Role", role), new SqlParameter("@CreatedDate", createdDate), new SqlParameter("@CreatedBy", createdBy), new SqlParameter("@ModifiedDate", modifiedDate), new SqlParameter("@ModifiedBy", modifiedBy), new SqlParameter("@LastUpdate", lastUpdate)} ;
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_ProjectActorsInsert", _parameters);
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_ProjectActorsInsert");
            }
        }
#endregion

#region ProjectActorsUpdate

        /// <summary>
        /// Takes the same arguments as ProjectActorsInsert, but createdDate and createdBy are not
        /// sent, so the procedure receives eight parameters.
        /// </summary>
        public override void ProjectActorsUpdate(string mode, string projectCode, string actor, string role, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            // The InterveningKey is read from the profile again here, so this update also requires
            // a current HTTP context whose profile holds InterveningKey.
            SqlParameter[] _parameters = new SqlParameter[]{new SqlParameter("@Mode", mode), new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), new SqlParameter("@ProjectCode", projectCode), new SqlParameter("@actor", actor), new SqlParameter("@Role", role), new SqlParameter("@ModifiedDate", modifiedDate), new SqlParameter("@ModifiedBy", modifiedBy), new SqlParameter("@LastUpdate", lastUpdate)} ;
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_ProjectActorsUpdate", _parameters);
            }
            catch (SqlException e)
            {
                this.HandleError(_parameters, e, "BELVONIA_ProjectActorsUpdate");
            }
        }
#endregion

    }
}
