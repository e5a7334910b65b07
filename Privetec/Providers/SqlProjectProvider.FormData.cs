/*
 * Passes form-data and event requests from the provider API to SQL Server stored procedures, one
 * procedure per method. Each method follows the same path. It fills a fixed-size SqlParameter
 * array from its arguments and runs the procedure through SqlHelper on the shared _cnn connection.
 * On a SqlException it hands the parameters, the exception and the procedure name to HandleError.
 * Most methods also send an @InterveningKey read from the current request's ASP.NET profile. The
 * choice methods send none, and FormDataDetailsInsert takes the key from its caller. Query methods
 * return the DataSet the procedure produces, or the caller's own DataSet when the call fails and
 * HandleError returns.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using Privetec.ApplicationBlocks.Data;
using System.Web;

namespace Privetec.Providers
{
    public partial class SqlProjectProvider : ProjectProvider
    {
        /// <summary>
        /// Sends one form header row to BELVONIA_FormDataHeadersInsert. The parameter names must match
        /// the procedure's names, since stored-procedure parameters are bound by name and not by
        /// position.
        /// </summary>
        public override void FormDataHeadersInsert(
            string mode, 
            string projectCode, 
            string patientCode, 
            string formCode, 
            string firstFormFlagCode, 
            DateTime initialFormDate, 
            DateTime formDate,
            string statusCode, 
            string visiteTypeCode, 
            DateTime createdDate, 
            string createdBy, 
            DateTime modifiedDate, 
            string modifiedBy, 
            DateTime lastUpdate)
        {
            // The array has fifteen slots, indexes 0 to 14, and its length must match the
            // assignments below. Adding or removing a procedure argument means changing both the
            // size and the indexes; an unassigned slot stays null.
            SqlParameter[] arParms = new SqlParameter[15];
            arParms[ 0] = new SqlParameter("@Mode", mode);
            // The intervening key comes from the current request's profile, not from an argument.
            // This method therefore needs HttpContext.Current and a profile value named
            // InterveningKey. The read happens before the try block, so an exception here goes
            // straight to the caller instead of through HandleError.
            arParms[ 1] = new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            // A null string leaves the parameter's Value null. SqlClient then sends no value for
            // that argument, so the procedure's default applies, or the call fails with a
            // SqlException if the procedure has none.
            arParms[ 2] = new SqlParameter("@ProjectCode", projectCode);
            arParms[ 3] = new SqlParameter("@PatientCode", patientCode);
            arParms[ 4] = new SqlParameter("@FormCode", formCode);
            arParms[ 5] = new SqlParameter("@FirstFormFlagCode", firstFormFlagCode);
            // A DateTime argument is sent as SQL datetime, which starts in the year 1753.
            // DateTime.MinValue or any earlier date is out of range and is rejected before the
            // procedure runs.
            arParms[ 6] = new SqlParameter("@InitialFormDate", initialFormDate);
            arParms[ 7] = new SqlParameter("@FormDate", formDate);
            arParms[ 8] = new SqlParameter("@StatusCode", statusCode);
            arParms[ 9] = new SqlParameter("@VisiteTypeCode", visiteTypeCode);
            arParms[10] = new SqlParameter("@CreatedDate", createdDate);
            arParms[11] = new SqlParameter("@CreatedBy", createdBy);
            arParms[12] = new SqlParameter("@ModifiedDate", modifiedDate);
            arParms[13] = new SqlParameter("@ModifiedBy", modifiedBy);
            arParms[14] = new SqlParameter("@LastUpdate", lastUpdate);
                
            
            try
            {
                // ExecuteReader is used and the reader is closed at once. Any rows the procedure
                // returns are discarded, so the call matters only for what it changes in the
                // database.
                SqlHelper.ExecuteReader(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDataHeadersInsert", arParms).Close();
            }
            catch (SqlException ex) 
            { 
                // Only SqlException is caught. HandleError gets the same parameter array, so it
                // can report the values that were sent along with the procedure name.
                HandleError(arParms,ex, "BELVONIA_FormDataHeadersInsert"); 
            }
        }

        /// <summary>
        /// Same shape as FormDataHeadersInsert without the created date and creator, so it builds
        /// 13 parameters. It runs through ExecuteNonQuery, which reads no rows.
        /// </summary>
        public override void FormDataHeadersUpdate(
            string mode, 
            string projectCode, 
            string patientCode, 
            string formCode, 
            string firstFormFlagCode, 
            DateTime initialFormDate, 
            DateTime formDate,
            string statusCode, 
            string visiteTypeCode, 
            DateTime modifiedDate, 
            string modifiedBy, 
            DateTime lastUpdate)
        {
            // Thirteen slots for indexes 0 to 12, matching the assignments below.
            SqlParameter[] arParms = new SqlParameter[13];
            arParms[ 0] = new SqlParameter("@Mode", mode);
            arParms[ 1] = new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParms[ 2] = new SqlParameter("@ProjectCode", projectCode);
            arParms[ 3] = new SqlParameter("@PatientCode", patientCode);
            arParms[ 4] = new SqlParameter("@FormCode", formCode);
            arParms[ 5] = new SqlParameter("@FirstFormFlagCode", firstFormFlagCode);
            arParms[ 6] = new SqlParameter("@InitialFormDate", initialFormDate);
            arParms[ 7] = new SqlParameter("@FormDate", formDate);
            arParms[ 8] = new SqlParameter("@StatusCode", statusCode);
            arParms[ 9] = new SqlParameter("@VisiteTypeCode", visiteTypeCode);
            arParms[10] = new SqlParameter("@ModifiedDate", modifiedDate);
            arParms[11] = new SqlParameter("@ModifiedBy", modifiedBy);
            arParms[12] = new SqlParameter("@LastUpdate", lastUpdate);
                
            
            try
            {
                // ExecuteNonQuery returns the affected-row count, but it is not kept, so callers
                // cannot tell whether any header row matched.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDataHeadersUpdate", arParms);
            }
            catch (SqlException ex) 
            { 
                HandleError(arParms,ex, "BELVONIA_FormDataHeadersUpdate"); 
            }
        }

        /// <summary>
        /// Returns the whole DataSet the count procedure produces rather than a number, and callers
        /// read the count from its tables. The ds argument only serves as a fallback result.
        /// </summary>
        public override DataSet FormDataHeadersCount(string mode, DataSet ds, string projectCode, string patientCode, string formCode)
        {
            SqlParameter[] arParms = new SqlParameter[5];
            arParms[ 0] = new SqlParameter("@Mode", mode);
            arParms[ 1] = new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParms[ 2] = new SqlParameter("@ProjectCode", projectCode);
            arParms[ 3] = new SqlParameter("@PatientCode", patientCode);
            arParms[ 4] = new SqlParameter("@FormCode", formCode);
                
            
            try
            {
                // On success ds is replaced by the DataSet that SqlHelper builds. The object
                // passed in is not filled.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDataHeadersCount", arParms);
            }
            catch (SqlException ex) 
            { 
                HandleError(arParms,ex, "BELVONIA_FormDataHeadersCount"); 
            }
            // If a SqlException occurred and HandleError returned without throwing, this is still
            // the caller's original ds, which may be null.
            return (ds);
            
        }

        /// <summary>
        /// Deletes detail data addressed by project, patient, form, sequence area and question,
        /// plus the intervening key. The mode is passed through unchanged for the procedure to
        /// interpret.
        /// </summary>
        public override void FormDataDetailsDelete(
            string mode, 
            string projectCode, 
            string patientCode, 
            string formCode, 
            int sequenceArea, 
            string questionCode)
        {
            SqlParameter[] arParms = new SqlParameter[7];
            arParms[ 0] = new SqlParameter("@Mode", mode);
            arParms[ 1] = new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParms[ 2] = new SqlParameter("@ProjectCode", projectCode);
            arParms[ 3] = new SqlParameter("@PatientCode", patientCode);
            arParms[ 4] = new SqlParameter("@FormCode", formCode);
            // Because sequenceArea is an int variable, the (string, object) constructor is chosen.
            // A literal 0 written here instead would convert to SqlDbType, select the other
            // overload and send no value.
            arParms[ 5] = new SqlParameter("@SequenceArea", sequenceArea);
            arParms[ 6] = new SqlParameter("@QuestionCode", questionCode);
                
            
            try
            {
                // ExecuteNonQuery's row count is discarded, so deleting nothing looks the same to
                // the caller as deleting rows.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDataDetailsDelete", arParms);
            }
            catch (SqlException ex) 
            { 
                HandleError(arParms,ex, "BELVONIA_FormDataDetailsDelete"); 
            }
        }

        /// <summary>
        /// Takes the same seven keys as FormDataDetailsDelete but returns the procedure's result
        /// set. Like the other query methods, it returns the incoming ds only when the call fails
        /// and HandleError returns.
        /// </summary>
        public override DataSet FormDataDetailsGet(
            string mode, 
            DataSet ds, 
            string projectCode, 
            string patientCode, 
            string formCode, 
            int sequenceArea, 
            string questionCode)
        {
            SqlParameter[] arParms = new SqlParameter[7];
            arParms[ 0] = new SqlParameter("@Mode", mode);
            arParms[ 1] = new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParms[ 2] = new SqlParameter("@ProjectCode", projectCode);
            arParms[ 3] = new SqlParameter("@PatientCode", patientCode);
            arParms[ 4] = new SqlParameter("@FormCode", formCode);
            arParms[ 5] = new SqlParameter("@SequenceArea", sequenceArea);
            arParms[ 6] = new SqlParameter("@QuestionCode", questionCode);
                
            
            try
            {
                // A successful call replaces ds entirely. Tables already in the caller's DataSet
                // are not merged into the result.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDataDetailsGet", arParms);
            }
            catch (SqlException ex) 
            { 
                HandleError(arParms,ex, "BELVONIA_FormDataDetailsGet"); 
            }
            return (ds);
            
        }

        /// <summary>
        /// Same parameters as FormDataDetailsGet, sent to the list procedure instead.
        /// </summary>
        public override DataSet FormDataDetailsList(
            string mode, 
            DataSet ds, 
            string projectCode, 
            string patientCode, 
            string formCode, 
            int sequenceArea, 
            string questionCode)
        {
            // pst_MethodeNom starts empty and is set inside the try before the procedure runs. By
            // the time ExecuteDataset can throw, it already holds the name that HandleError
            // receives.
            string pst_MethodeNom = "";
            SqlParameter[] arParms = new SqlParameter[7];
            arParms[ 0] = new SqlParameter("@Mode", mode);
            arParms[ 1] = new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParms[ 2] = new SqlParameter("@ProjectCode", projectCode);
            arParms[ 3] = new SqlParameter("@PatientCode", patientCode);
            arParms[ 4] = new SqlParameter("@FormCode", formCode);
            arParms[ 5] = new SqlParameter("@SequenceArea", sequenceArea);
            arParms[ 6] = new SqlParameter("@QuestionCode", questionCode);
                
            
            try
            {
                pst_MethodeNom = "BELVONIA_FormDataDetailsList";
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDataDetailsList", arParms);
            }
            catch (SqlException ex) 
            { 
                // The procedure name reaches HandleError through the local variable here, while
                // the other methods pass the literal.
                HandleError(arParms,ex, pst_MethodeNom); 
            }
            return (ds);
            
        }

        /// <summary>
        /// Sends only a mode, one request string and a key. The key comes from the userName
        /// argument, so unlike the other detail methods this one never reads HttpContext.
        /// </summary>
        public override void FormDataDetailsInsert(
            string mode, 
            string request, 
            string userName)
        {
            SqlParameter[] arParms = new SqlParameter[3];
            arParms[ 0] = new SqlParameter("@Mode", mode);
            arParms[ 1] = new SqlParameter("@Request", request);
            // The caller's userName is bound to @InterveningKey. Whatever the caller passes is
            // what the procedure receives as the intervening key.
            arParms[ 2] = new SqlParameter("@InterveningKey", userName);
                
            
            try
            {
                // As with the header insert, the reader is opened only to run the procedure and is
                // closed at once, so any returned rows are ignored.
                SqlHelper.ExecuteReader(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDataDetailsInsert", arParms).Close();
            }
            catch (SqlException ex) 
            { 
                HandleError(arParms,ex, "BELVONIA_FormDataDetailsInsert"); 
            }
        }

        /// <summary>
        /// Updates a detail row's evolution flag and visibility code together with the modification
        /// fields. No created date or creator is sent, so only the modification side changes.
        /// </summary>
        public override void FormDataDetailsUpdate(
            string mode, 
            string projectCode, 
            string patientCode, 
            string formCode, 
            int sequenceArea, 
            string questionCode, 
            string evolutionFlagCode,
            string questionVisibilityCode, 
            DateTime modifiedDate, 
            string modifiedBy, 
            DateTime lastUpdate)
        {
            // Twelve slots: mode, key, the five addressing fields, two codes and three
            // modification values.
            SqlParameter[] arParms = new SqlParameter[12];
            arParms[ 0] = new SqlParameter("@Mode", mode);
            arParms[ 1] = new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParms[ 2] = new SqlParameter("@ProjectCode", projectCode);
            arParms[ 3] = new SqlParameter("@PatientCode", patientCode);
            arParms[ 4] = new SqlParameter("@FormCode", formCode);
            arParms[ 5] = new SqlParameter("@SequenceArea", sequenceArea);
            arParms[ 6] = new SqlParameter("@QuestionCode", questionCode);
            arParms[ 7] = new SqlParameter("@EvolutionFlagCode", evolutionFlagCode);
            arParms[ 8] = new SqlParameter("@QuestionVisibilityCode", questionVisibilityCode);
            arParms[ 9] = new SqlParameter("@ModifiedDate", modifiedDate);
            arParms[10] = new SqlParameter("@ModifiedBy", modifiedBy);
            arParms[11] = new SqlParameter("@LastUpdate", lastUpdate);
                
            
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDataDetailsUpdate", arParms);
            }
            catch (SqlException ex) 
            { 
                HandleError(arParms,ex, "BELVONIA_FormDataDetailsUpdate"); 
            }
        }

        /// <summary>
        /// Count procedure for detail rows, keyed like FormDataDetailsGet. It returns a DataSet,
        /// and the incoming ds is handed back only after a failed call that HandleError let
        /// through.
        /// </summary>
        public override DataSet FormDataDetailsCount(string mode, DataSet ds, string projectCode, string patientCode, string formCode, int sequenceArea, string questionCode)
        {
            SqlParameter[] arParms = new SqlParameter[7];
            arParms[ 0] = new SqlParameter("@Mode", mode);
            arParms[ 1] = new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParms[ 2] = new SqlParameter("@ProjectCode", projectCode);
            arParms[ 3] = new SqlParameter("@PatientCode", patientCode);
            arParms[ 4] = new SqlParameter("@FormCode", formCode);
            arParms[ 5] = new SqlParameter("@SequenceArea", sequenceArea);
            arParms[ 6] = new SqlParameter("@QuestionCode", questionCode);
                
            
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDataDetailsCount", arParms);
            }
            catch (SqlException ex) 
            { 
                HandleError(arParms,ex, "BELVONIA_FormDataDetailsCount"); 
            }
            return (ds);
            
        }

        public override void FormDataChoicesDelete(
            string mode, 
            string projectCode, 
            string patientCode, 
            string formCode, 
            int sequenceArea, 
            string questionCode, 
            string choiceCode, 
            string choiceValue, 
            string precisionValue)
        {
            // Nine parameters: the mode, the five form-level keys (project, patient, form,
            // sequence area, question) and the three choice fields.
            SqlParameter[] arParms = new SqlParameter[9];
            arParms[ 0] = new SqlParameter("@Mode", mode);
            arParms[ 1] = new SqlParameter("@ProjectCode", projectCode);
            arParms[ 2] = new SqlParameter("@PatientCode", patientCode);
            arParms[ 3] = new SqlParameter("@FormCode", formCode);
            arParms[ 4] = new SqlParameter("@SequenceArea", sequenceArea);
            arParms[ 5] = new SqlParameter("@QuestionCode", questionCode);
            arParms[ 6] = new SqlParameter("@ChoiceCode", choiceCode);
            arParms[ 7] = new SqlParameter("@ChoiceValue", choiceValue);
            arParms[ 8] = new SqlParameter("@PrecisionValue", precisionValue);
                
            
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDataChoicesDelete", arParms);
            }
            catch (SqlException ex) 
            { 
                HandleError(arParms,ex, "BELVONIA_FormDataChoicesDelete"); 
            }
        }

        /// <summary>
        /// Same nine parameters as FormDataChoicesDelete, returning the procedure's result set
        /// instead of deleting.
        /// </summary>
        public override DataSet FormDataChoicesGet(
            string mode, 
            DataSet ds, 
            string projectCode, 
            string patientCode, 
            string formCode, 
            int sequenceArea, 
            string questionCode, 
            string choiceCode, 
            string choiceValue, 
            string precisionValue)
        {
            SqlParameter[] arParms = new SqlParameter[9];
            arParms[ 0] = new SqlParameter("@Mode", mode);
            arParms[ 1] = new SqlParameter("@ProjectCode", projectCode);
            arParms[ 2] = new SqlParameter("@PatientCode", patientCode);
            arParms[ 3] = new SqlParameter("@FormCode", formCode);
            arParms[ 4] = new SqlParameter("@SequenceArea", sequenceArea);
            arParms[ 5] = new SqlParameter("@QuestionCode", questionCode);
            arParms[ 6] = new SqlParameter("@ChoiceCode", choiceCode);
            arParms[ 7] = new SqlParameter("@ChoiceValue", choiceValue);
            arParms[ 8] = new SqlParameter("@PrecisionValue", precisionValue);
                
            
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDataChoicesGet", arParms);
            }
            catch (SqlException ex) 
            { 
                HandleError(arParms,ex, "BELVONIA_FormDataChoicesGet"); 
            }
            return (ds);
            
        }

        /// <summary>
        /// Keyed like FormDataChoicesGet but calls the list procedure.
        /// </summary>
        public override DataSet FormDataChoicesList(
            string mode, 
            DataSet ds, 
            string projectCode, 
            string patientCode, 
            string formCode, 
            int sequenceArea, 
            string questionCode, 
            string choiceCode, 
            string choiceValue, 
            string precisionValue)
        {
            // Set inside the try before the call, as in FormDataDetailsList, so HandleError gets
            // the procedure name rather than the empty starting value.
            string pst_MethodeNom = "";
            SqlParameter[] arParms = new SqlParameter[9];
            arParms[ 0] = new SqlParameter("@Mode", mode);
            arParms[ 1] = new SqlParameter("@ProjectCode", projectCode);
            arParms[ 2] = new SqlParameter("@PatientCode", patientCode);
            arParms[ 3] = new SqlParameter("@FormCode", formCode);
            arParms[ 4] = new SqlParameter("@SequenceArea", sequenceArea);
            arParms[ 5] = new SqlParameter("@QuestionCode", questionCode);
            arParms[ 6] = new SqlParameter("@ChoiceCode", choiceCode);
            arParms[ 7] = new SqlParameter("@ChoiceValue", choiceValue);
            arParms[ 8] = new SqlParameter("@PrecisionValue", precisionValue);
                
            
            try
            {
                pst_MethodeNom = "BELVONIA_FormDataChoicesList";
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDataChoicesList", arParms);
            }
            catch (SqlException ex) 
            { 
                HandleError(arParms,ex, pst_MethodeNom); 
            }
            return (ds);
            
        }

        public override void FormDataChoicesInsert(
            string mode, 
            string projectCode, 
            string patientCode, 
            string formCode, 
            int sequenceArea, 
            string questionCode, 
            string choiceCode, 
            string choiceValue, 
            string precisionValue, 
            DateTime createdDate, 
            string createdBy, 
            DateTime modifiedDate, 
            string modifiedBy, 
            DateTime lastUpdate)
        {
            SqlParameter[] arParms = new SqlParameter[14];
            arParms[ 0] = new SqlParameter("@Mode", mode);
            arParms[ 1] = new SqlParameter("@ProjectCode", projectCode);
            arParms[ 2] = new SqlParameter("@PatientCode", patientCode);
            arParms[ 3] = new SqlParameter("@FormCode", formCode);
            arParms[ 4] = new SqlParameter("@SequenceArea", sequenceArea);
            arParms[ 5] = new SqlParameter("@QuestionCode", questionCode);
            arParms[ 6] = new SqlParameter("@ChoiceCode", choiceCode);
            arParms[ 7] = new SqlParameter("@ChoiceValue", choiceValue);
            arParms[ 8] = new SqlParameter("@PrecisionValue", precisionValue);
            arParms[ 9] = new SqlParameter("@CreatedDate", createdDate);
            arParms[10] = new SqlParameter("@CreatedBy", createdBy);
            arParms[11] = new SqlParameter("@ModifiedDate", modifiedDate);
            arParms[12] = new SqlParameter("@ModifiedBy", modifiedBy);
            arParms[13] = new SqlParameter("@LastUpdate", lastUpdate);
                
            
            try
            {
                // The reader is closed immediately, so only the database side effect of the insert
                // remains.
                SqlHelper.ExecuteReader(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDataChoicesInsert", arParms).Close();
            }
            catch (SqlException ex) 
            { 
                HandleError(arParms,ex, "BELVONIA_FormDataChoicesInsert"); 
            }
        }

        /// <summary>
        /// Like FormDataChoicesInsert without the created date and creator, giving twelve
        /// parameters at indexes 0 to 11.
        /// </summary>
        public override void FormDataChoicesUpdate(
            string mode, 
            string projectCode, 
            string patientCode, 
            string formCode, 
            int sequenceArea, 
            string questionCode, 
            string choiceCode, 
            string choiceValue, 
            string precisionValue, 
            DateTime modifiedDate, 
            string modifiedBy, 
            DateTime lastUpdate)
        {
            SqlParameter[] arParms = new SqlParameter[12];
            arParms[ 0] = new SqlParameter("@Mode", mode);
            arParms[ 1] = new SqlParameter("@ProjectCode", projectCode);
            arParms[ 2] = new SqlParameter("@PatientCode", patientCode);
            arParms[ 3] = new SqlParameter("@FormCode", formCode);
            arParms[ 4] = new SqlParameter("@SequenceArea", sequenceArea);
            arParms[ 5] = new SqlParameter("@QuestionCode", questionCode);
            arParms[ 6] = new SqlParameter("@ChoiceCode", choiceCode);
            arParms[ 7] = new SqlParameter("@ChoiceValue", choiceValue);
            arParms[ 8] = new SqlParameter("@PrecisionValue", precisionValue);
            arParms[ 9] = new SqlParameter("@ModifiedDate", modifiedDate);
            arParms[10] = new SqlParameter("@ModifiedBy", modifiedBy);
            arParms[11] = new SqlParameter("@LastUpdate", lastUpdate);
                
            
            try
            {
                // Any row count from the update is discarded, as in the other update methods.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDataChoicesUpdate", arParms);
            }
            catch (SqlException ex) 
            { 
                HandleError(arParms,ex, "BELVONIA_FormDataChoicesUpdate"); 
            }
        }

        /// <summary>
        /// Count procedure for choices, taking the same nine parameters as FormDataChoicesGet.
        /// </summary>
        public override DataSet FormDataChoicesCount(
            string mode, 
            DataSet ds, 
            string projectCode, 
            string patientCode, 
            string formCode, 
            int sequenceArea, 
            string questionCode, 
            string choiceCode, 
            string choiceValue, 
            string precisionValue)
        {
            SqlParameter[] arParms = new SqlParameter[9];
            arParms[ 0] = new SqlParameter("@Mode", mode);
            arParms[ 1] = new SqlParameter("@ProjectCode", projectCode);
            arParms[ 2] = new SqlParameter("@PatientCode", patientCode);
            arParms[ 3] = new SqlParameter("@FormCode", formCode);
            arParms[ 4] = new SqlParameter("@SequenceArea", sequenceArea);
            arParms[ 5] = new SqlParameter("@QuestionCode", questionCode);
            arParms[ 6] = new SqlParameter("@ChoiceCode", choiceCode);
            arParms[ 7] = new SqlParameter("@ChoiceValue", choiceValue);
            arParms[ 8] = new SqlParameter("@PrecisionValue", precisionValue);
                
            
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDataChoicesCount", arParms);
            }
            catch (SqlException ex) 
            { 
                HandleError(arParms,ex, "BELVONIA_FormDataChoicesCount"); 
            }
            return (ds);
            
        }

        /// <summary>
        /// Deletes by event key, with the intervening key from the profile. The array has three
        /// slots: mode, intervening key and event key.
        /// </summary>
        public override void EventsDelete(
            string mode, 
            string eventKey)
        {
            SqlParameter[] arParms = new SqlParameter[3];
            arParms[ 0] = new SqlParameter("@Mode", mode);
            arParms[ 1] = new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParms[ 2] = new SqlParameter("@EventKey", eventKey);
                
            
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_EventsDelete", arParms);
            }
            catch (SqlException ex) 
            { 
                HandleError(arParms,ex, "BELVONIA_EventsDelete"); 
            }
        }

        /// <summary>
        /// Fetches events by project, event key and data link, scoped by the profile's intervening
        /// key.
        /// </summary>
        public override DataSet EventsGet(
            string mode, 
            DataSet ds, 
            string projectCode, 
            string eventKey, 
            string dataLink)
        {
            SqlParameter[] arParms = new SqlParameter[5];
            arParms[ 0] = new SqlParameter("@Mode", mode);
            arParms[ 1] = new SqlParameter("@ProjectCode", projectCode);
            // @InterveningKey sits at index 2 here, after @ProjectCode. This array's order need
            // not follow the other methods.
            arParms[ 2] = new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParms[ 3] = new SqlParameter("@EventKey", eventKey);
            arParms[ 4] = new SqlParameter("@DataLink", dataLink);
                
            
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_EventsGet", arParms);
            }
            catch (SqlException ex) 
            { 
                HandleError(arParms,ex, "BELVONIA_EventsGet"); 
            }
            return (ds);
            
        }

        /// <summary>
        /// Sends thirteen filter values to the event list procedure: codes for the event, mode,
        /// roles and category, the calling and concerning keys, a data link, a keyword and a date.
        /// </summary>
        public override DataSet EventsList(
            string mode, 
            DataSet ds, 
            string projectCode, 
            string eventCode,
            string eventModeCode, 
            string callingRoleCode, 
            string callingKey, 
            string concerningRoleCode, 
            string concerningKey,
            DateTime eventDate, 
            string categoryCode, 
            string dataLink, 
            string keyWord)
        {
            string pst_MethodeNom = "";
            SqlParameter[] arParms = new SqlParameter[13];
            arParms[ 0] = new SqlParameter("@Mode", mode);
            arParms[ 1] = new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParms[ 2] = new SqlParameter("@ProjectCode", projectCode);
            arParms[ 3] = new SqlParameter("@EventCode", eventCode);
            arParms[ 4] = new SqlParameter("@EventModeCode", eventModeCode);
            arParms[ 5] = new SqlParameter("@CallingRoleCode", callingRoleCode);
            arParms[ 6] = new SqlParameter("@CallingKey", callingKey);
            arParms[ 7] = new SqlParameter("@ConcerningRoleCode", concerningRoleCode);
            arParms[ 8] = new SqlParameter("@ConcerningKey", concerningKey);
            // A DateTime cannot be null, so unlike the string filters this one is always sent with
            // a value, and that value must fall within the SQL datetime range.
            arParms[ 9] = new SqlParameter("@EventDate", eventDate);
            arParms[10] = new SqlParameter("@CategoryCode", categoryCode);
            arParms[11] = new SqlParameter("@DataLink", dataLink);
            arParms[12] = new SqlParameter("@KeyWord", keyWord);
                
            
            try
            {
                // Holds the procedure name before the call so that HandleError reports it if
                // ExecuteDataset throws a SqlException.
                pst_MethodeNom = "BELVONIA_EventsList";
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_EventsList", arParms);
            }
            catch (SqlException ex) 
            { 
                HandleError(arParms,ex, pst_MethodeNom); 
            }
            // Returns the list DataSet on success. After a failure that HandleError let through,
            // it returns the ds the caller supplied.
            return (ds);
            
        }

    }
}
