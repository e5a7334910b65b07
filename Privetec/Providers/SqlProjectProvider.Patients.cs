#region Usings

using System;
using System.Web;
using System.Web.Security;
using System.Data;
using System.Data.SqlClient;
using Privetec.ApplicationBlocks.Data;

#endregion

namespace Privetec.Providers
{
    /// <summary>
    /// The SQL Server provider implementation for project data
    /// </summary>
    public partial class SqlProjectProvider : ProjectProvider
    {
        #region Overided Base Members

        /// <summary>
        /// Deletes the project actor.
        /// </summary>
        /// <param name="mode">The mode.</param>
        /// <param name="projectCode">The project code.</param>
        /// <param name="actor">The actor.</param>
        /// <param name="role">The role.</param>
        public override void ProjectActorsDelete(string mode, string projectCode, string actor, string role)
        {
            //Create the sql params for the sproc
            SqlParameter[] parameters = new SqlParameter[] 
            { 
                new SqlParameter("@Mode", mode), 
                new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                new SqlParameter("@ProjectCode ", projectCode), 
                new SqlParameter("@actor", actor), 
                new SqlParameter("@Role", role)
              };

            // Only SqlException is caught. Connection-string, timeout-wrapping or argument errors
            // of other types propagate to the caller without going through HandleError.
            try
            {
                //execute the sproc
                SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_ProjectActorsDelete", parameters);

            }
            catch (SqlException ex)
            {
                //The sproc failed so log the error and throw a more friendly exception
                HandleError(parameters, ex, "BELVONIA_ProjectActorsDelete");
            }

        }

        /// <summary>
        /// Projects the actors get.
        /// </summary>
        /// <param name="ds">The ds.</param>
        /// <param name="mode">The mode.</param>
        /// <param name="projectCode">The project code.</param>
        /// <param name="actor">The actor.</param>
        /// <param name="role">The role.</param>
        /// <returns></returns>
        public override DataSet ProjectActorsGet(DataSet ds, string mode, string projectCode, string actor, string role)
        {
            
            // The parameter array is built before the try block, so a missing HttpContext (a call
            // made outside a web request) or a null "InterveningKey" profile value throws at the
            // ToString call. That exception is not a SqlException, so it reaches the caller
            // directly and HandleError never sees it.
            SqlParameter[] parameters = new SqlParameter[] 
            { 
                new SqlParameter("@Mode", mode), 
                new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                new SqlParameter("@ProjectCode ", projectCode), 
                new SqlParameter("@actor", actor), 
                new SqlParameter("@Role", role)
              };
            // Only SqlException is handled. Any other exception from ExecuteDataset propagates
            // unchanged.
            try
            {
                // The DataSet passed in is not filled. It is replaced by the one ExecuteDataset
                // builds, so anything the caller put in it beforehand is not part of the result.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_ProjectActorsGet", parameters);

            }
            catch (SqlException ex)
            {
                //The sproc failed so log the error and throw a more friendly exception
                HandleError(parameters, ex, "BELVONIA_ProjectActorsGet");
            }
            // If HandleError returns instead of throwing, the caller gets back the DataSet it
            // passed in, which may be null. Callers should not read a non-null result as proof
            // that the procedure ran.
            return ds;
        }

        /// <summary>
        /// Projects the actors list.
        /// </summary>
        /// <param name="ds">The ds.</param>
        /// <param name="mode">The mode.</param>
        /// <param name="projectCode">The project code.</param>
        /// <param name="actor">The actor.</param>
        /// <param name="role">The role.</param>
        /// <returns></returns>
        public override DataSet ProjectActorsList(DataSet ds, string mode, string projectCode, string actor, string role)
        {

            // Same parameter set as ProjectActorsGet, including the "@ProjectCode " name spelled
            // exactly as in the other actor calls. The list and get procedures receive identically
            // named parameters.
            SqlParameter[] parameters = new SqlParameter[] 
            { 
                new SqlParameter("@Mode", mode), 
                new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                new SqlParameter("@ProjectCode ", projectCode), 
                new SqlParameter("@actor", actor), 
                new SqlParameter("@Role", role)
              };
            // Only SqlException is routed to HandleError.
            try
            {
                // The result replaces the caller's DataSet.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_ProjectActorsList", parameters);

            }
            catch (SqlException ex)
            {
                //The sproc failed so log the error and throw a more friendly exception
                HandleError(parameters, ex, "BELVONIA_ProjectActorsList");
            }
            // If HandleError returns, the DataSet passed in is what comes back.
            return ds;
        }

        /// <summary>
        /// Patients the insert.
        /// </summary>
        /// <param name="mode">The mode.</param>
        /// <param name="projectCode">The project code.</param>
        /// <param name="patientCode">The patient code.</param>
        /// <param name="name">The name.</param>
        /// <param name="firstName">Name of the first.</param>
        /// <param name="birthDate">The birth date.</param>
        /// <param name="familySituationCode">The family situation code.</param>
        /// <param name="sexCode">The sex code.</param>
        /// <param name="hospitalizationDate">The hospitalization date.</param>
        /// <param name="deseaseDate">The desease date.</param>
        /// <param name="activityFlagCode">The activity flag code.</param>
        /// <param name="confidentialData">The confidential data.</param>
        /// <param name="inscriptionDate">The inscription date.</param>
        /// <param name="signFlagCode">The sign flag code.</param>
        /// <param name="breakFlagCode">The break flag code.</param>
        /// <param name="breakDate">The break date.</param>
        /// <param name="breakSubject">The break subject.</param>
        /// <param name="beginTreatementDate">The begin treatement date.</param>
        /// <param name="securityFlagCode">The security flag code.</param>
        /// <param name="stopFlagCode">The stop flag code.</param>
        /// <param name="stopDate">The stop date.</param>
        /// <param name="stopCode">The stop code.</param>
        /// <param name="lastValidateFormCode">The last validate form code.</param>
        /// <param name="lastPrescriptionQuantity">The last prescription quantity.</param>
        /// <param name="totalPrescriptionQuantity">The total prescription quantity.</param>
        /// <param name="totalOfferedQuantity">The total offered quantity.</param>
        /// <param name="nextOfferedQuantity">The next offered quantity.</param>
        /// <param name="neededOfferedQuantity">The needed offered quantity.</param>
        /// <param name="returnDate">The return date.</param>
        /// <param name="statusCode">The status code.</param>
        /// <param name="dateEndOfProgramm">The date end of programm.</param>
        /// <param name="endOfProgrammFlagCode">The end of programm flag code.</param>
        /// <param name="createdDate">The created date.</param>
        /// <param name="createdBy">The created by.</param>
        /// <param name="modifiedDate">The modified date.</param>
        /// <param name="modifiedBy">The modified by.</param>
        /// <param name="lastUpdate">The last update.</param>
        public override void PatientsInsert(string mode, string projectCode, string patientCode, string name, string firstName, DateTime birthDate, string familySituationCode, string sexCode, DateTime hospitalizationDate, DateTime deseaseDate, string activityFlagCode, string confidentialData, DateTime inscriptionDate, string signFlagCode, string breakFlagCode, DateTime breakDate, string breakSubject, DateTime beginTreatementDate, string securityFlagCode, string stopFlagCode, DateTime stopDate, string stopCode, string lastValidateFormCode, int lastPrescriptionQuantity, int totalPrescriptionQuantity, int totalOfferedQuantity, int nextOfferedQuantity, int neededOfferedQuantity, DateTime returnDate, string statusCode, DateTime dateEndOfProgramm, string endOfProgrammFlagCode, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            //Create the sql params for the sproc
            SqlParameter[] parameters = new SqlParameter[] 
            { 
                new SqlParameter("@Mode", mode), 
                new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                new SqlParameter("@ProjectCode", projectCode), 
                new SqlParameter("@PatientCode", patientCode), 
                new SqlParameter("@Name", name), 
                new SqlParameter("@FirstName", firstName), 
                new SqlParameter("@BirthDate", birthDate), 
                new SqlParameter("@FamilySituationCode", familySituationCode), 
                new SqlParameter("@SexCode", sexCode), 
                new SqlParameter("@HospitalizationDate", hospitalizationDate), 
                new SqlParameter("@DeseaseDate", deseaseDate), 
                new SqlParameter("@ActivityFlagCode", activityFlagCode), 
                new SqlParameter("@ConfidentialData", confidentialData), 
                new SqlParameter("@InscriptionDate", inscriptionDate), 
                new SqlParameter("@SignFlagCode", signFlagCode), 
                new SqlParameter("@BreakFlagCode", breakFlagCode), 
                new SqlParameter("@BreakDate", breakDate), 
                new SqlParameter("@BreakSubject", breakSubject), 
                new SqlParameter("@BeginTreatementDate", beginTreatementDate), 
                new SqlParameter("@SecurityFlagCode", securityFlagCode), 
                new SqlParameter("@StopFlagCode", stopFlagCode), 
                new SqlParameter("@StopDate", stopDate), 
                new SqlParameter("@StopCode", stopCode), 
                new SqlParameter("@LastValidateFormCode", lastValidateFormCode), 
                new SqlParameter("@LastPrescriptionQuantity", lastPrescriptionQuantity), 
                new SqlParameter("@TotalPrescriptionQuantity", totalPrescriptionQuantity), 
                new SqlParameter("@TotalOfferedQuantity", totalOfferedQuantity), 
                new SqlParameter("@NextOfferedQuantity", nextOfferedQuantity), 
                new SqlParameter("@NeededOfferedQuantity", neededOfferedQuantity), 
                new SqlParameter("@ReturnDate", returnDate), 
                new SqlParameter("@StatusCode", statusCode), 
                new SqlParameter("@DateEndOfProgramm", dateEndOfProgramm), 
                new SqlParameter("@EndOfProgrammFlagCode", endOfProgrammFlagCode), 
                new SqlParameter("@CreatedDate", createdDate), 
                new SqlParameter("@CreatedBy", createdBy), 
                new SqlParameter("@ModifiedDate", modifiedDate), 
                new SqlParameter("@ModifiedBy", modifiedBy), 
                new SqlParameter("@LastUpdate", lastUpdate), 
                new SqlParameter("@TmpDate", DateTime.MaxValue.ToShortDateString())
              };

            // Every one of the 37 method arguments is sent, plus the InterveningKey and @TmpDate.
            // DateTime arguments are passed as they are, so DateTime.MinValue for an unset date
            // reaches SqlClient unchanged.
            try
            {
                //execute the sproc
                SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_PatientsInsert", parameters);

            }
            catch (SqlException ex)
            {
                //The sproc failed so log the error and throw a more friendly exception
                HandleError(parameters, ex, "BELVONIA_PatientsInsert");
            }

        }

        /// <summary>
        /// Patients the update.
        /// </summary>
        /// <param name="mode">The mode.</param>
        /// <param name="projectCode">The project code.</param>
        /// <param name="patientCode">The patient code.</param>
        /// <param name="name">The name.</param>
        /// <param name="firstName">Name of the first.</param>
        /// <param name="birthDate">The birth date.</param>
        /// <param name="familySituationCode">The family situation code.</param>
        /// <param name="sexCode">The sex code.</param>
        /// <param name="hospitalizationDate">The hospitalization date.</param>
        /// <param name="deseaseDate">The desease date.</param>
        /// <param name="activityFlagCode">The activity flag code.</param>
        /// <param name="confidentialData">The confidential data.</param>
        /// <param name="inscriptionDate">The inscription date.</param>
        /// <param name="signFlagCode">The sign flag code.</param>
        /// <param name="breakFlagCode">The break flag code.</param>
        /// <param name="breakDate">The break date.</param>
        /// <param name="breakSubject">The break subject.</param>
        /// <param name="beginTreatementDate">The begin treatement date.</param>
        /// <param name="securityFlagCode">The security flag code.</param>
        /// <param name="stopFlagCode">The stop flag code.</param>
        /// <param name="stopDate">The stop date.</param>
        /// <param name="stopCode">The stop code.</param>
        /// <param name="lastValidateFormCode">The last validate form code.</param>
        /// <param name="lastPrescriptionQuantity">The last prescription quantity.</param>
        /// <param name="totalPrescriptionQuantity">The total prescription quantity.</param>
        /// <param name="totalOfferedQuantity">The total offered quantity.</param>
        /// <param name="nextOfferedQuantity">The next offered quantity.</param>
        /// <param name="neededOfferedQuantity">The needed offered quantity.</param>
        /// <param name="returnDate">The return date.</param>
        /// <param name="statusCode">The status code.</param>
        /// <param name="dateEndOfProgramm">The date end of programm.</param>
        /// <param name="endOfProgrammFlagCode">The end of programm flag code.</param>
        /// <param name="createdDate">The created date.</param>
        /// <param name="createdBy">The created by.</param>
        /// <param name="modifiedDate">The modified date.</param>
        /// <param name="modifiedBy">The modified by.</param>
        /// <param name="lastUpdate">The last update.</param>
        public override void PatientsUpdate(string mode, string projectCode, string patientCode, string name, string firstName, DateTime birthDate, string familySituationCode, string sexCode, DateTime hospitalizationDate, DateTime deseaseDate, string activityFlagCode, string confidentialData, DateTime inscriptionDate, string signFlagCode, string breakFlagCode, DateTime breakDate, string breakSubject, DateTime beginTreatementDate, string securityFlagCode, string stopFlagCode, DateTime stopDate, string stopCode, string lastValidateFormCode, int lastPrescriptionQuantity, int totalPrescriptionQuantity, int totalOfferedQuantity, int nextOfferedQuantity, int neededOfferedQuantity, DateTime returnDate, string statusCode, DateTime dateEndOfProgramm, string endOfProgrammFlagCode, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            //Create the sql params for the sproc
            SqlParameter[] parameters = new SqlParameter[] 
            { 
                new SqlParameter("@Mode", mode), 
                new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                new SqlParameter("@ProjectCode", projectCode), 
                new SqlParameter("@PatientCode", patientCode), 
                new SqlParameter("@Name", name), 
                new SqlParameter("@FirstName", firstName), 
                new SqlParameter("@BirthDate", birthDate), 
                new SqlParameter("@FamilySituationCode", familySituationCode), 
                new SqlParameter("@SexCode", sexCode), 
                new SqlParameter("@HospitalizationDate", hospitalizationDate), 
                new SqlParameter("@DeseaseDate", deseaseDate), 
                new SqlParameter("@ActivityFlagCode", activityFlagCode), 
                new SqlParameter("@ConfidentialData", confidentialData), 
                new SqlParameter("@InscriptionDate", inscriptionDate), 
                new SqlParameter("@SignFlagCode", signFlagCode), 
                new SqlParameter("@BreakFlagCode", breakFlagCode), 
                new SqlParameter("@BreakDate", breakDate), 
                new SqlParameter("@BreakSubject", breakSubject), 
                new SqlParameter("@BeginTreatementDate", beginTreatementDate), 
                new SqlParameter("@SecurityFlagCode", securityFlagCode), 
                new SqlParameter("@StopFlagCode", stopFlagCode), 
                new SqlParameter("@StopDate", stopDate), 
                new SqlParameter("@StopCode", stopCode), 
                new SqlParameter("@LastValidateFormCode", lastValidateFormCode), 
                new SqlParameter("@LastPrescriptionQuantity", lastPrescriptionQuantity), 
                new SqlParameter("@TotalPrescriptionQuantity", totalPrescriptionQuantity), 
                new SqlParameter("@TotalOfferedQuantity", totalOfferedQuantity), 
                new SqlParameter("@NextOfferedQuantity", nextOfferedQuantity), 
                new SqlParameter("@NeededOfferedQuantity", neededOfferedQuantity), 
                new SqlParameter("@ReturnDate", returnDate), 
                new SqlParameter("@StatusCode", statusCode), 
                new SqlParameter("@DateEndOfProgramm", dateEndOfProgramm), 
                new SqlParameter("@EndOfProgrammFlagCode", endOfProgrammFlagCode), 
                new SqlParameter("@ModifiedDate", modifiedDate), 
                new SqlParameter("@ModifiedBy", modifiedBy), 
                new SqlParameter("@LastUpdate", lastUpdate),
                new SqlParameter("@TmpDate", DateTime.MaxValue.ToShortDateString())                
              };

            // The update sends no @CreatedDate or @CreatedBy even though the method accepts them.
            // Values passed for createdDate and createdBy never reach the database, and the
            // creation audit fields stay whatever the procedure leaves in place.
            try
            {
                //execute the sproc
                SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_PatientsUpdate", parameters);

            }
            catch (SqlException ex)
            {
                //The sproc failed so log the error and throw a more friendly exception
                HandleError(parameters, ex, "BELVONIA_PatientsUpdate");
            }

        }

        /// <summary>
        /// Patients the delete.
        /// </summary>
        /// <param name="mode">The mode.</param>
        /// <param name="projectCode">The project code.</param>
        /// <param name="patientCode">The patient code.</param>
        public override void PatientsDelete(string mode, string projectCode, string patientCode)
        {
            //Create the sql params for the sproc
            SqlParameter[] parameters = new SqlParameter[] 
            { 
                new SqlParameter("@Mode", mode), 
                new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                new SqlParameter("@ProjectCode", projectCode), 
                new SqlParameter("@PatientCode", patientCode)
              };

            // Deletion is keyed on project, patient and the signed-in user's InterveningKey. The
            // mode string is forwarded as is, with no check in this method.
            try
            {
                //execute the sproc
                SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_PatientsDelete", parameters);

            }
            catch (SqlException ex)
            {
                //The sproc failed so log the error and throw a more friendly exception
                HandleError(parameters, ex, "BELVONIA_PatientsDelete");
            }

        }

        /// <summary>
        /// Patients the get.
        /// </summary>
        /// <param name="ds">The ds.</param>
        /// <param name="mode">The mode.</param>
        /// <param name="projectCode">The project code.</param>
        /// <param name="patientCode">The patient code.</param>
        /// <returns></returns>
        public override DataSet PatientsGet(DataSet ds, string mode, string projectCode, string patientCode)
        {
            
            // @TmpDate is sent as a string, not a DateTime. DateTime.MaxValue.ToShortDateString()
            // follows the current thread culture, giving "12/31/9999" under en-US and "31/12/9999"
            // under fr-FR. The procedure therefore receives a different text depending on the
            // culture of the request thread.
            SqlParameter[] parameters = new SqlParameter[] 
            { 
                new SqlParameter("@Mode", mode), 
                new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                new SqlParameter("@ProjectCode", projectCode), 
                new SqlParameter("@PatientCode", patientCode),
                new SqlParameter("@TmpDate", DateTime.MaxValue.ToShortDateString())                
              };
            // Only SqlException is routed to HandleError. Exceptions of other types escape to the
            // caller.
            try
            {
                // The procedure receives the same culture-dependent @TmpDate string as
                // PatientsList, PatientsInsert and PatientsUpdate. Changing how this value is
                // formatted in one place and not the others would make these procedures see
                // different sentinel text.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_PatientsGet", parameters);

            }
            catch (SqlException ex)
            {
                //The sproc failed so log the error and throw a more friendly exception
                HandleError(parameters, ex, "BELVONIA_PatientsGet");
            }
            // If HandleError returns instead of throwing, the caller's own DataSet comes back
            // unchanged.
            return ds;
        }

        /// <summary>
        /// Patients the list.
        /// </summary>
        /// <param name="ds">The ds.</param>
        /// <param name="mode">The mode.</param>
        /// <param name="projectCode">The project code.</param>
        /// <returns></returns>
        public override DataSet PatientsList(DataSet ds, string mode, string projectCode)
        {
            
            // @TmpDate is culture-formatted text built from DateTime.MaxValue, matching the value
            // the get, insert and update calls send.
            SqlParameter[] parameters = new SqlParameter[] 
            { 
                new SqlParameter("@Mode", mode), 
                new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                new SqlParameter("@ProjectCode", projectCode),
                new SqlParameter("@TmpDate", DateTime.MaxValue.ToShortDateString()) 
              };
            // Only SqlException is handled here.
            try
            {
                // The result replaces the caller's DataSet. The rows returned depend on both the
                // project code and the signed-in user's InterveningKey.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_PatientsList", parameters);

            }
            catch (SqlException ex)
            {
                //The sproc failed so log the error and throw a more friendly exception
                HandleError(parameters, ex, "BELVONIA_PatientsList");
            }
            // On a handled SqlException, the DataSet passed in is returned as it was.
            return ds;
        }

        /// <summary>
        /// Patients the alloc code.
        /// </summary>
        /// <param name="mode">The mode.</param>
        /// <param name="ds">The ds.</param>
        /// <param name="projectCode">The project code.</param>
        /// <param name="patientCode">The patient code.</param>
        /// <returns></returns>
        public override DataSet PatientsAllocCode(string mode, DataSet ds, string projectCode, string patientCode)
        {
            
            // This is the only call in the class that sends no @InterveningKey. It does not read
            // the profile, so it works without a signed-in user, and the procedure cannot scope
            // its result to one.
            SqlParameter[] parameters = new SqlParameter[] 
            { 
                new SqlParameter("@Mode", mode),  
                new SqlParameter("@ProjectCode", projectCode), 
                new SqlParameter("@PatientCode", patientCode)
              };
            // Only SqlException is handled here.
            try
            {
                // Like the other read methods, the caller's DataSet is swapped for a new one
                // rather than filled.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_PatientsAllocCode", parameters);

            }
            catch (SqlException ex)
            {
                //The sproc failed so log the error and throw a more friendly exception
                HandleError(parameters, ex, "BELVONIA_PatientsAllocCode");
            }
            // On a handled SqlException, the original ds argument is returned unchanged.
            return ds;
        }

        /// <summary>
        /// Patients the count.
        /// </summary>
        /// <param name="mode">The mode.</param>
        /// <param name="ds">The ds.</param>
        /// <param name="projectCode">The project code.</param>
        /// <param name="patientCode">The patient code.</param>
        /// <param name="name">The name.</param>
        /// <param name="firstName">Name of the first.</param>
        /// <returns></returns>
        public override DataSet PatientsCount(string mode, DataSet ds, string projectCode, string patientCode, string name, string firstName)
        {
            
            // Name and first name are sent alongside the patient code, so the count the procedure
            // returns can be narrowed by any of them. Null strings are handed to SqlParameter
            // unchanged.
            SqlParameter[] parameters = new SqlParameter[] 
            { 
                new SqlParameter("@Mode", mode), 
                new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                new SqlParameter("@ProjectCode", projectCode), 
                new SqlParameter("@PatientCode", patientCode), 
                new SqlParameter("@Name", name), 
                new SqlParameter("@FirstName", firstName)
              };
            // Only SqlException is handled here.
            try
            {
                // The count comes back as a DataSet rather than an int, so callers must read the
                // value out of the first table themselves.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_PatientsCount", parameters);

            }
            catch (SqlException ex)
            {
                //The sproc failed so log the error and throw a more friendly exception
                HandleError(parameters, ex, "BELVONIA_PatientsCount");
            }
            // If HandleError returns, the caller's original DataSet is returned, not a count.
            return ds;
        }

        /// <summary>
        /// Patients the responsibilities insert.
        /// </summary>
        /// <param name="mode">The mode.</param>
        /// <param name="projectCode">The project code.</param>
        /// <param name="patientCode">The patient code.</param>
        /// <param name="responsibilitieKey">The responsibilitie key.</param>
        /// <param name="activityFlagCode">The activity flag code.</param>
        /// <param name="doctorKey">The doctor key.</param>
        /// <param name="structCode">The struct code.</param>
        /// <param name="educatorKey">The educator key.</param>
        /// <param name="coordinatorKey">The coordinator key.</param>
        /// <param name="beginDate">The begin date.</param>
        /// <param name="endDate">The end date.</param>
        /// <param name="createdDate">The created date.</param>
        /// <param name="createdBy">The created by.</param>
        /// <param name="modifiedDate">The modified date.</param>
        /// <param name="modifiedBy">The modified by.</param>
        /// <param name="lastUpdate">The last update.</param>
        public override void PatientResponsibilitiesInsert(string mode, string projectCode, string patientCode, string responsibilitieKey, string activityFlagCode, string doctorKey, string structCode, string educatorKey, string coordinatorKey, DateTime beginDate, DateTime endDate, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            //Create the sql params for the sproc
            SqlParameter[] parameters = new SqlParameter[] 
            { 
                new SqlParameter("@Mode", mode), 
                new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                new SqlParameter("@ProjectCode", projectCode), 
                new SqlParameter("@PatientCode", patientCode), 
                new SqlParameter("@ResponsibilitieKey", responsibilitieKey), 
                new SqlParameter("@ActivityFlagCode", activityFlagCode), 
                new SqlParameter("@DoctorKey", doctorKey), 
                new SqlParameter("@StructCode", structCode), 
                new SqlParameter("@EducatorKey", educatorKey), 
                new SqlParameter("@CoordinatorKey", coordinatorKey), 
                new SqlParameter("@BeginDate", beginDate), 
                new SqlParameter("@EndDate", endDate), 
                new SqlParameter("@CreatedDate", createdDate), 
                new SqlParameter("@CreatedBy", createdBy), 
                new SqlParameter("@ModifiedDate", modifiedDate), 
                new SqlParameter("@ModifiedBy", modifiedBy), 
                new SqlParameter("@LastUpdate", lastUpdate)
              };

            // The insert carries the full audit set: created and modified date and user plus
            // lastUpdate. The InterveningKey is taken from the profile, not from the createdBy
            // argument.
            try
            {
                //execute the sproc
                SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_PatientResponsibilitiesInsert", parameters);

            }
            catch (SqlException ex)
            {
                //The sproc failed so log the error and throw a more friendly exception
                HandleError(parameters, ex, "BELVONIA_PatientResponsibilitiesInsert");
            }

        }

        /// <summary>
        /// Patients the responsibilities update.
        /// </summary>
        /// <param name="mode">The mode.</param>
        /// <param name="projectCode">The project code.</param>
        /// <param name="patientCode">The patient code.</param>
        /// <param name="responsibilitieKey">The responsibilitie key.</param>
        /// <param name="activityFlagCode">The activity flag code.</param>
        /// <param name="doctorKey">The doctor key.</param>
        /// <param name="structCode">The struct code.</param>
        /// <param name="educatorKey">The educator key.</param>
        /// <param name="coordinatorKey">The coordinator key.</param>
        /// <param name="beginDate">The begin date.</param>
        /// <param name="endDate">The end date.</param>
        /// <param name="createdDate">The created date.</param>
        /// <param name="createdBy">The created by.</param>
        /// <param name="modifiedDate">The modified date.</param>
        /// <param name="modifiedBy">The modified by.</param>
        /// <param name="lastUpdate">The last update.</param>
        public override void PatientResponsibilitiesUpdate(string mode, string projectCode, string patientCode, string responsibilitieKey, string activityFlagCode, string doctorKey, string structCode, string educatorKey, string coordinatorKey, DateTime beginDate, DateTime endDate, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            //Create the sql params for the sproc
            SqlParameter[] parameters = new SqlParameter[] 
            { 
                new SqlParameter("@Mode", mode), 
                new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                new SqlParameter("@ProjectCode", projectCode), 
                new SqlParameter("@PatientCode", patientCode), 
                new SqlParameter("@ResponsibilitieKey", responsibilitieKey), 
                new SqlParameter("@ActivityFlagCode", activityFlagCode), 
                new SqlParameter("@DoctorKey", doctorKey), 
                new SqlParameter("@StructCode", structCode), 
                new SqlParameter("@EducatorKey", educatorKey), 
                new SqlParameter("@CoordinatorKey", coordinatorKey), 
                new SqlParameter("@BeginDate", beginDate), 
                new SqlParameter("@EndDate", endDate), 
                new SqlParameter("@ModifiedDate", modifiedDate), 
                new SqlParameter("@ModifiedBy", modifiedBy), 
                new SqlParameter("@LastUpdate", lastUpdate)
              };

            // Same call shape as the insert, except that @CreatedDate and @CreatedBy are not sent.
            // The createdDate and createdBy arguments are ignored here.
            try
            {
                //execute the sproc
                SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_PatientResponsibilitiesUpdate", parameters);

            }
            catch (SqlException ex)
            {
                //The sproc failed so log the error and throw a more friendly exception
                HandleError(parameters, ex, "BELVONIA_PatientResponsibilitiesUpdate");
            }

        }

        /// <summary>
        /// Patients the responsibilities delete.
        /// </summary>
        /// <param name="mode">The mode.</param>
        /// <param name="projectCode">The project code.</param>
        /// <param name="patientCode">The patient code.</param>
        /// <param name="responsibilitieKey">The responsibilitie key.</param>
        /// <param name="beginDate">The begin date.</param>
        public override void PatientResponsibilitiesDelete(string mode, string projectCode, string patientCode, string responsibilitieKey, DateTime beginDate)
        {
            //Create the sql params for the sproc
            SqlParameter[] parameters = new SqlParameter[] 
            { 
                new SqlParameter("@Mode", mode), 
                new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                new SqlParameter("@ProjectCode", projectCode), 
                new SqlParameter("@PatientCode", patientCode), 
                new SqlParameter("@ResponsibilitieKey", responsibilitieKey), 
                new SqlParameter("@BeginDate", beginDate)
              };

            // A responsibility row is identified by project, patient, responsibility key and begin
            // date together. Passing the wrong beginDate targets a different row, or no row.
            try
            {
                //execute the sproc
                SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_PatientResponsibilitiesDelete", parameters);

            }
            catch (SqlException ex)
            {
                //The sproc failed so log the error and throw a more friendly exception
                HandleError(parameters, ex, "BELVONIA_PatientResponsibilitiesDelete");
            }

        }

        /// <summary>
        /// Patients the responsibilities get.
        /// </summary>
        /// <param name="ds">The ds.</param>
        /// <param name="mode">The mode.</param>
        /// <param name="projectCode">The project code.</param>
        /// <param name="patientCode">The patient code.</param>
        /// <param name="responsibilitieKey">The responsibilitie key.</param>
        /// <param name="beginDate">The begin date.</param>
        /// <returns></returns>
        public override DataSet PatientResponsibilitiesGet(DataSet ds, string mode, string projectCode, string patientCode, string responsibilitieKey, DateTime beginDate)
        {
            
            // Lookup uses the same four-part identity as the delete: project, patient,
            // responsibility key and begin date.
            SqlParameter[] parameters = new SqlParameter[] 
            { 
                new SqlParameter("@Mode", mode), 
                new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                new SqlParameter("@ProjectCode", projectCode), 
                new SqlParameter("@PatientCode", patientCode), 
                new SqlParameter("@ResponsibilitieKey", responsibilitieKey), 
                new SqlParameter("@BeginDate", beginDate)
              };
            // Only SqlException is handled here.
            try
            {
                // The caller's DataSet is replaced by the procedure's result.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_PatientResponsibilitiesGet", parameters);

            }
            catch (SqlException ex)
            {
                //The sproc failed so log the error and throw a more friendly exception
                HandleError(parameters, ex, "BELVONIA_PatientResponsibilitiesGet");
            }
            // On a handled SqlException, the original ds argument is returned.
            return ds;
        }

        /// <summary>
        /// Patients the responsibilities list.
        /// </summary>
        /// <param name="ds">The ds.</param>
        /// <param name="mode">The mode.</param>
        /// <param name="projectCode">The project code.</param>
        /// <param name="patientCode">The patient code.</param>
        /// <param name="doctorKey">The doctor key.</param>
        /// <param name="structCode">The struct code.</param>
        /// <param name="educatorKey">The educator key.</param>
        /// <param name="coordinatorKey">The coordinator key.</param>
        /// <returns></returns>
        public override DataSet PatientResponsibilitiesList(DataSet ds, string mode, string projectCode, string patientCode, string doctorKey, string structCode, string educatorKey, string coordinatorKey)
        {
            
            // Doctor, structure, educator and coordinator keys are all forwarded as filters.
            // Whether null or empty means "any" is decided by the procedure, not here.
            SqlParameter[] parameters = new SqlParameter[] 
            { 
                new SqlParameter("@Mode", mode), 
                new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                new SqlParameter("@ProjectCode", projectCode), 
                new SqlParameter("@PatientCode", patientCode), 
                new SqlParameter("@DoctorKey", doctorKey), 
                new SqlParameter("@StructCode", structCode), 
                new SqlParameter("@EducatorKey", educatorKey), 
                new SqlParameter("@CoordinatorKey", coordinatorKey)
              };
            // Only SqlException is handled here.
            try
            {
                // The result replaces the caller's DataSet.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_PatientResponsibilitiesList", parameters);

            }
            catch (SqlException ex)
            {
                //The sproc failed so log the error and throw a more friendly exception
                HandleError(parameters, ex, "BELVONIA_PatientResponsibilitiesList");
            }
            // If HandleError returns instead of throwing, the caller's DataSet comes back as
            // passed.
            return ds;
        }

        /// <summary>
        /// Patients the responsibilities count.
        /// </summary>
        /// <param name="mode">The mode.</param>
        /// <param name="ds">The ds.</param>
        /// <param name="projectCode">The project code.</param>
        /// <param name="patientCode">The patient code.</param>
        /// <returns></returns>
        public override DataSet PatientResponsibilitiesCount(string mode, DataSet ds, string projectCode, string patientCode)
        {
            
            // Only project and patient scope this count, besides the signed-in user's
            // InterveningKey.
            SqlParameter[] parameters = new SqlParameter[] 
            { 
                new SqlParameter("@Mode", mode), 
                new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                new SqlParameter("@ProjectCode", projectCode), 
                new SqlParameter("@PatientCode", patientCode)
              };
            // Only SqlException is handled here.
            try
            {
                // The count arrives as a DataSet, so callers read the value from its first table.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_PatientResponsibilitiesCount", parameters);

            }
            catch (SqlException ex)
            {
                //The sproc failed so log the error and throw a more friendly exception
                HandleError(parameters, ex, "BELVONIA_PatientResponsibilitiesCount");
            }
            // On a handled SqlException, the DataSet passed in is returned unchanged.
            return ds;
        }

        #endregion

    }
}
