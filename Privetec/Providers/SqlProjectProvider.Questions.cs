/*
 * Maps project actions, questions, question choices and form headers onto BELVONIA_ stored
 * procedures, with one ProjectProvider override per procedure. Every method follows the same path:
 * it builds a SqlParameter array from its arguments, runs the procedure on the shared _cnn through
 * SqlHelper, and on a SqlException passes that same array, the exception and a name to
 * HandleError. Delete, Duplicate, Insert and Update return nothing. Get, List and Count return the
 * DataSet produced by ExecuteDataset, or the DataSet passed in if the call fails and HandleError
 * returns. Action and form header calls also send the signed-in user's InterveningKey from
 * HttpContext.Current.Profile, so they need a live request with a profile; question and choice
 * calls never read it.
 */
using System;
using System.Data;
using System.Web;

using System.Data.SqlTypes;

using System.Data.SqlClient;

using Privetec.ApplicationBlocks.Data;

namespace Privetec.Providers
{
    public partial class SqlProjectProvider:ProjectProvider
    {
        /// <summary>
        /// The InterveningKey is read while the array is built, before the try. If
        /// HttpContext.Current is null, or the profile holds no InterveningKey value, the read or
        /// the ToString call throws NullReferenceException, and that exception goes straight to the
        /// caller without reaching HandleError.
        /// </summary>
        public override void ActionsDelete(string mode, string projectCode, string actionCode)
        {
            // Deletes one action of a project through BELVONIA_ActionsDelete, sending the signed-in
            // user's InterveningKey with the project and action codes. The parameters are built
            // outside the try block so the same array can go to HandleError.
            SqlParameter[] parameters = {                                         
                                        new SqlParameter("@Mode", mode),
                                        new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
                                        new SqlParameter("@ProjectCode", projectCode),
                                        new SqlParameter("@ActionCode", actionCode)
                                        };


            try
            {
                // Only the side effect matters here, so whatever ExecuteNonQuery gives back is
                // dropped. The caller therefore cannot tell whether any action row was actually
                // removed; a code that matches nothing looks the same as a successful delete.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_ActionsDelete", parameters);
            }
            catch (SqlException ex)
            {

                // Only SqlException is caught, so any other exception type leaves the method
                // untouched. Whether a database failure stops the caller depends entirely on what
                // HandleError does with it.
                this.HandleError(parameters, ex, "BELVONIA_ActionsDelete");
            }
        }

        /// <summary>
        /// Reads one action identified by project and action code. The ds argument is never read or
        /// filled; it only serves as the value returned when the query fails and HandleError
        /// returns normally.
        /// </summary>
        public override DataSet ActionsGet(string mode, DataSet ds, string projectCode, string actionCode)
        {
            // These are the same four parameters as ActionsDelete. SqlClient binds stored
            // procedure parameters by name, so each @ name must match the procedure's declared
            // parameter exactly, while their order in the array does not matter.
            SqlParameter[] parameters = {                                         
                                        new SqlParameter("@Mode", mode),
                                        new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
                                        new SqlParameter("@ProjectCode", projectCode),
                                        new SqlParameter("@ActionCode", actionCode)
                                        };


            try
            {
                // Assigning the result replaces the local reference instead of loading rows into
                // the caller's object. A caller that ignores the return value therefore keeps its
                // own DataSet unchanged.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_ActionsGet", parameters);

            }
            catch (SqlException ex)
            {

                this.HandleError(parameters, ex, "BELVONIA_ActionsGet");
            }

            // Returns the procedure's DataSet on success. After a handled SqlException it returns
            // the caller's ds, which is null if null was passed in.
            return ds;
        }

        /// <summary>
        /// Lists a project's actions, narrowed by a timing frequency code rather than an action
        /// code. What an empty frequency code selects is decided by BELVONIA_ActionsList.
        /// </summary>
        public override DataSet ActionsList(string mode, DataSet ds, string projectCode, string timingFrequencyCode)
        {
            String tableName = "";

            // A null string argument becomes a parameter whose Value is null, and SqlClient does
            // not send such a parameter. The procedure then falls back on its own default, or
            // raises a SqlException if it has none; only DBNull.Value sends SQL NULL.
            SqlParameter[] parameters = {                                         
                                        new SqlParameter("@Mode", mode),
                                        new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
                                        new SqlParameter("@ProjectCode", projectCode),
                                        new SqlParameter("@TimingFrequencyCode", timingFrequencyCode)
                                        };


            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_ActionsList", parameters);

                tableName = "BELVONIA_ActionsList";
            }
            catch (SqlException ex)
            {
                this.HandleError(parameters, ex, tableName);
            }

            // As in ActionsGet, a handled failure returns the ds that came in, untouched.
            return ds;
        }

        /// <summary>
        /// Creates an action through BELVONIA_ActionsInsert. Created, modified and last-update values
        /// are all supplied by the caller, and nothing here fills in the current time. Every
        /// argument is forwarded as given, so any checking of these values is left to the
        /// procedure.
        /// </summary>
        public override void ActionsInsert(string mode, string projectCode, string actionCode, string actionLabel, int sequenceAction
            , string comment, string formCode, string timingModeCode, int timingDeadLineCode, string roleSourceCode, string roleDestinationCode
            , string generationTypeCode, string timingFrequencyCode, string activityFlagCode, string echantillonFlagCode, DateTime createdDate
            , string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            // There are twenty-one parameters, and all except @InterveningKey come straight from
            // arguments. SqlParameter infers SqlDbType.DateTime from a DateTime value, and that
            // type's range starts well after DateTime.MinValue. Passing default(DateTime)
            // therefore fails with SqlTypeException, which the SqlException catch below does not
            // handle.
            SqlParameter[] parameters = {                
                                    new SqlParameter("@Mode", mode),
                                    new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
                                    new SqlParameter("@ProjectCode", projectCode),
                                    new SqlParameter("@ActionCode", actionCode),
                                    new SqlParameter("@ActionLabel", actionLabel),
                                    new SqlParameter("@SequenceAction", sequenceAction),
                                    new SqlParameter("@Comment", comment),
                                    new SqlParameter("@FormCode", formCode),
                                    new SqlParameter("@TimingModeCode", timingModeCode),
                                    new SqlParameter("@TimingDeadLineCode", timingDeadLineCode),
                                    new SqlParameter("@RoleSourceCode", roleSourceCode),
                                    new SqlParameter("@RoleDestinationCode", roleDestinationCode),
                                    new SqlParameter("@GenerationTypeCode", generationTypeCode),
                                    new SqlParameter("@TimingFrequencyCode", timingFrequencyCode),
                                    new SqlParameter("@ActivityFlagCode", activityFlagCode),
                                    new SqlParameter("@EchantillonFlagCode", echantillonFlagCode),
                                    new SqlParameter("@CreatedDate", createdDate),
                                    new SqlParameter("@CreatedBy", createdBy),
                                    new SqlParameter("@ModifiedDate", modifiedDate),
                                    new SqlParameter("@ModifiedBy", modifiedBy),
                                    new SqlParameter("@LastUpdate", lastUpdate)
                                    };
            try
            {
                // The reader is closed at once and none of its rows are read. Anything
                // BELVONIA_ActionsInsert selects back, such as a generated value, never reaches
                // the caller.
                SqlHelper.ExecuteReader(_cnn, CommandType.StoredProcedure, "BELVONIA_ActionsInsert", parameters).Close();

            }
            catch (SqlException ex)
            {
                // The procedure name given here is the same literal used in the call above, so
                // keep the two in step if the procedure is renamed.
                this.HandleError(parameters, ex, "BELVONIA_ActionsInsert");
            }
        }

        public override void ActionsUpdate(string mode, string projectCode, string actionCode, string actionLabel, int sequenceAction
            , string comment, string formCode, string timingModeCode, int timingDeadLineCode, string roleSourceCode, string roleDestinationCode
            , string generationTypeCode, string timingFrequencyCode, string activityFlagCode, string echantillonFlagCode
            , DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            // @ModifiedDate and @LastUpdate are two separate caller-supplied values, and nothing
            // here derives one from the other or from the clock. A caller that wants them equal
            // must pass the same DateTime twice.
            SqlParameter[] parameters = {                
                                    new SqlParameter("@Mode", mode),
                                    new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
                                    new SqlParameter("@ProjectCode", projectCode),
                                    new SqlParameter("@ActionCode", actionCode),
                                    new SqlParameter("@ActionLabel", actionLabel),
                                    new SqlParameter("@SequenceAction", sequenceAction),
                                    new SqlParameter("@Comment", comment),
                                    new SqlParameter("@FormCode", formCode),
                                    new SqlParameter("@TimingModeCode", timingModeCode),
                                    new SqlParameter("@TimingDeadLineCode", timingDeadLineCode),
                                    new SqlParameter("@RoleSourceCode", roleSourceCode),
                                    new SqlParameter("@RoleDestinationCode", roleDestinationCode),
                                    new SqlParameter("@GenerationTypeCode", generationTypeCode),
                                    new SqlParameter("@TimingFrequencyCode", timingFrequencyCode),
                                    new SqlParameter("@ActivityFlagCode", activityFlagCode),
                                    new SqlParameter("@EchantillonFlagCode", echantillonFlagCode),                                    
                                    new SqlParameter("@ModifiedDate", modifiedDate),
                                    new SqlParameter("@ModifiedBy", modifiedBy),
                                    new SqlParameter("@LastUpdate", lastUpdate)
                                    };
            try
            {
                // The update runs through ExecuteNonQuery, while ActionsInsert uses a reader it
                // closes at once. Either way, no result comes back to the caller.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_ActionsUpdate", parameters);
            }
            catch (SqlException ex)
            {
                // Same error path as the other action calls: the full parameter array, including
                // the InterveningKey, goes to HandleError together with the procedure name.
                this.HandleError(parameters, ex, "BELVONIA_ActionsUpdate");
            }
        }

        /// <summary>
        /// Passes the action code and the label to BELVONIA_ActionsCount, together with the user key
        /// and project code. What is counted, and how the result is shaped, is decided by the
        /// procedure. The caller reads the figure from the returned DataSet.
        /// </summary>
        public override DataSet ActionsCount(string mode, DataSet ds, string projectCode, string actionCode, string actionLabel)
        {
            // A null actionCode or actionLabel is not sent at all, as described at ActionsList. In
            // that case the call relies on a default declared in BELVONIA_ActionsCount.
            SqlParameter[] parameters = {                                         
                                        new SqlParameter("@Mode", mode),
                                        new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
                                        new SqlParameter("@ProjectCode", projectCode),
                                        new SqlParameter("@ActionCode", actionCode),
                                        new SqlParameter("@ActionLabel", actionLabel)
                                        };


            try
            {

                // On success, the returned DataSet is whatever the procedure selects. Nothing here
                // checks that it holds a table or a row before the caller reads the count from it.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_ActionsCount", parameters);

            }
            catch (SqlException ex)
            {

                this.HandleError(parameters, ex, "BELVONIA_ActionsCount");
            }

            // After a handled SqlException, the caller gets back its own ds, so it cannot tell an
            // empty result from a failed count unless it passed null.
            return ds;
        }


        /// <summary>
        /// Copies one question under a new code through BELVONIA_QuestionsDuplicate. The acting
        /// user comes from the userName argument rather than the profile, so no request profile is
        /// read.
        /// </summary>
        public override void QuestionsDuplicate(string mode, string questionCode, string newQuestionCode, string copyLabel, string userName)
        {
            // The five values are forwarded as given. This method does not check that
            // newQuestionCode differs from questionCode or is still unused.
            SqlParameter[] parameters = {                                         
                                        new SqlParameter("@Mode", mode),
                                        new SqlParameter("@QuestionCode", questionCode),
                                        new SqlParameter("@NewQuestionCode", newQuestionCode),
                                        new SqlParameter("@CopyLabel", copyLabel),
                                        new SqlParameter("@UserName", userName)
                                        };


            try
            {
                // Nothing is returned. A clash with an existing code reaches the caller only as a
                // SqlException, and only if the procedure raises one.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_QuestionsDuplicate", parameters);
            }
            catch (SqlException ex)
            {

                this.HandleError(parameters, ex, "BELVONIA_QuestionsDuplicate");
            }
        }

        public override void QuestionsDelete(string mode, string questionCode)
        {
            SqlParameter[] parameters = {                                         
                                        new SqlParameter("@Mode", mode),                                        
                                        new SqlParameter("@QuestionCode", questionCode)
                                        };


            try
            {
                // The same ExecuteNonQuery pattern as ActionsDelete is used, so a question code
                // that matches no row is not reported back.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_QuestionsDelete", parameters);
            }
            catch (SqlException ex)
            {

                this.HandleError(parameters, ex, "BELVONIA_QuestionsDelete");
            }
        }

        /// <summary>
        /// Fetches one question by code alone. It returns the procedure's DataSet, or the ds
        /// argument unchanged after a handled SqlException.
        /// </summary>
        public override DataSet QuestionsGet(string mode, DataSet ds, string questionCode)
        {
            SqlParameter[] parameters = {                                         
                                        new SqlParameter("@Mode", mode),                                        
                                        new SqlParameter("@QuestionCode", questionCode)
                                        };


            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_QuestionsGet", parameters);
                
            }
            catch (SqlException ex)
            {

                this.HandleError(parameters, ex, "BELVONIA_QuestionsGet");
            }

            return ds;
        }

        public override DataSet QuestionsList(string mode, DataSet ds, string projectCode)
        {
            String tableName = "";

            SqlParameter[] parameters = {                                         
                                        new SqlParameter("@Mode", mode),
                                        new SqlParameter("@ProjectCode", projectCode)
                                        };


            try
            {
                // Replaces ds with the procedure's result. The project code is the only value that
                // narrows what comes back.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_QuestionsList", parameters);

                tableName = "BELVONIA_QuestionsList";
            }
            catch (SqlException ex)
            {
                this.HandleError(parameters, ex, tableName);
            }

            return ds;
        }


        /// <summary>
        /// Inserts questions from a single request string passed whole to BELVONIA_QuestionsInsert. Its
        /// format is defined by the procedure, not here, and this method does no parsing or
        /// checking of it.
        /// </summary>
        public override void QuestionsInsert(string mode, string request, string userName)
        {
            // @Request carries the whole payload as a single string value. SqlParameter infers an
            // nvarchar type and takes the size from the string's length, so long requests are not
            // cut off here.
            SqlParameter[] parameters = {                
                                    new SqlParameter("@Mode", mode),                                    
                                    new SqlParameter("@Request", request),
                                    new SqlParameter("@UserName", userName)
                                    };
            try
            {
                // The reader is closed unread, as in ActionsInsert, so any rows
                // BELVONIA_QuestionsInsert returns are dropped.
                SqlHelper.ExecuteReader(_cnn, CommandType.StoredProcedure, "BELVONIA_QuestionsInsert", parameters).Close();

            }
            catch (SqlException ex)
            {
                this.HandleError(parameters, ex, "BELVONIA_QuestionsInsert");
            }
        }

        public override void QuestionsUpdate(string mode, string projectCode, string questionCode, string questionLabel
            , string questionRequest, string responseTypeCode, string questionNatureCode, string selectedCode, string defaultSelectedCode
            , string questionDispositionCode, int displayedResponseNumber, string questionTypeCode, string associatedTreatmentCode
            , string requiredResponseCode
            , DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            // displayedResponseNumber is the only int here. Like the DateTime values, it is a
            // value type and cannot be null, so a caller with nothing to set must still pass a
            // number such as 0.
            SqlParameter[] parameters = {                
                                    new SqlParameter("@Mode", mode),
                                    new SqlParameter("@ProjectCode", projectCode),
                                    new SqlParameter("@QuestionCode", questionCode),
                                    new SqlParameter("@QuestionLabel", questionLabel),
                                    new SqlParameter("@QuestionRequest", questionRequest),
                                    new SqlParameter("@ResponseTypeCode", responseTypeCode),
                                    new SqlParameter("@QuestionNatureCode", questionNatureCode),
                                    new SqlParameter("@SelectedCode", selectedCode),
                                    new SqlParameter("@DefaultSelectedCode", defaultSelectedCode),
                                    new SqlParameter("@QuestionDispositionCode", questionDispositionCode),
                                    new SqlParameter("@DisplayedResponseNumber", displayedResponseNumber),
                                    new SqlParameter("@QuestionTypeCode", questionTypeCode),
                                    new SqlParameter("@AssociatedTreatmentCode", associatedTreatmentCode),                                    
                                    new SqlParameter("@RequiredResponseCode", requiredResponseCode),                                    
                                    new SqlParameter("@ModifiedDate", modifiedDate),
                                    new SqlParameter("@ModifiedBy", modifiedBy),
                                    new SqlParameter("@LastUpdate", lastUpdate)
                                    };
            try
            {
                // ExecuteNonQuery discards any result, so an update that matches no question is
                // indistinguishable from a successful one.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_QuestionsUpdate", parameters);
            }
            catch (SqlException ex)
            {
                this.HandleError(parameters, ex, "BELVONIA_QuestionsUpdate");
            }
        }

        /// <summary>
        /// Passes both the code and the label to BELVONIA_QuestionsCount. How the two are used for
        /// counting is left to the procedure.
        /// </summary>
        public override DataSet QuestionsCount(string mode, DataSet ds, string questionCode, string questionLabel)
        {
            // Code and label travel together. A null for either is omitted from the call, leaving
            // the procedure to fall back on its default.
            SqlParameter[] parameters = {                                         
                                        new SqlParameter("@Mode", mode),                                        
                                        new SqlParameter("@QuestionCode", questionCode),
                                        new SqlParameter("@QuestionLabel", questionLabel)
                                        };


            try
            {
                // The count comes back inside the DataSet rather than as a scalar, so the caller
                // has to know which table and column the procedure fills.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_QuestionsCount", parameters);
                
            }
            catch (SqlException ex)
            {

                this.HandleError(parameters, ex, "BELVONIA_QuestionsCount");
            }

            return ds;
        }

        /// <summary>
        /// A choice is addressed by the pair of question code and choice code. Neither value is
        /// sent alone, and no user key is included.
        /// </summary>
        public override void QuestionChoicesDelete(string mode, string questionCode, string choiceCode)
        {
            SqlParameter[] parameters = {                                         
                                        new SqlParameter("@Mode", mode),                                        
                                        new SqlParameter("@QuestionCode", questionCode),
                                        new SqlParameter("@ChoiceCode", choiceCode)
                                        };


            try
            {
                // Like the question delete, the result of ExecuteNonQuery is dropped, so removing
                // a choice that does not exist raises nothing here.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_QuestionChoicesDelete", parameters);
            }
            catch (SqlException ex)
            {

                this.HandleError(parameters, ex, "BELVONIA_QuestionChoicesDelete");
            }
        }

        /// <summary>
        /// Fetches one choice by the same code pair used to delete it, returning the caller's ds if
        /// a handled failure occurs.
        /// </summary>
        public override DataSet QuestionChoicesGet(string mode, DataSet ds, string questionCode, string choiceCode)
        {
            SqlParameter[] parameters = {                                         
                                        new SqlParameter("@Mode", mode),                                        
                                        new SqlParameter("@QuestionCode", questionCode),
                                        new SqlParameter("@ChoiceCode", choiceCode)
                                        };


            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_QuestionChoicesGet", parameters);
                
            }
            catch (SqlException ex)
            {

                this.HandleError(parameters, ex, "BELVONIA_QuestionChoicesGet");
            }

            return ds;
        }

        /// <summary>
        /// Lists every choice the procedure returns for one question. Any ordering of the rows is
        /// set by BELVONIA_QuestionChoicesList.
        /// </summary>
        public override DataSet QuestionChoicesList(string mode, DataSet ds, string questionCode)
        {
            String tableName = "";

            SqlParameter[] parameters = {                                         
                                        new SqlParameter("@Mode", mode),
                                        new SqlParameter("@QuestionCode", questionCode)
                                        };


            try
            {
                // On success, ds refers to the procedure's result, and the caller's original
                // DataSet is no longer returned.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_QuestionChoicesList", parameters);

                tableName = "BELVONIA_QuestionChoicesList";
            }
            catch (SqlException ex)
            {
                this.HandleError(parameters, ex, tableName);
            }

            return ds;
        }


        /// <summary>
        /// Sixteen parameters, all taken from arguments. With no InterveningKey, this insert runs
        /// without reading the request profile. The DateTime range rule from ActionsInsert applies
        /// to the three date values.
        /// </summary>
        public override void QuestionChoicesInsert(string mode, string questionCode, int sequenceChoice, string choiceCode, string choiceLabel
            , string precisionFlagCode, string precisionLabel, string defaultValue, string defaultPrecisionValue
            , string analysisLinksCode, string userAnalysisCode
            , DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            // @SequenceChoice is an int and is always sent. The text values @DefaultValue and
            // @DefaultPrecisionValue are omitted when null, as described at ActionsList.
            SqlParameter[] parameters = {                
                                    new SqlParameter("@Mode", mode),
                                    new SqlParameter("@QuestionCode", questionCode),
                                    new SqlParameter("@SequenceChoice", sequenceChoice),
                                    new SqlParameter("@ChoiceCode", choiceCode),
                                    new SqlParameter("@ChoiceLabel", choiceLabel),
                                    new SqlParameter("@PrecisionFlagCode", precisionFlagCode),
                                    new SqlParameter("@PrecisionLabel", precisionLabel),
                                    new SqlParameter("@DefaultValue", defaultValue),
                                    new SqlParameter("@DefaultPrecisionValue", defaultPrecisionValue),
                                    new SqlParameter("@AnalysisLinksCode", analysisLinksCode),
                                    new SqlParameter("@UserAnalysisCode", userAnalysisCode),
                                    new SqlParameter("@CreatedDate", createdDate),
                                    new SqlParameter("@CreatedBy", createdBy),
                                    new SqlParameter("@ModifiedDate", modifiedDate),
                                    new SqlParameter("@ModifiedBy", modifiedBy),
                                    new SqlParameter("@LastUpdate", lastUpdate)
                                    };
            try
            {
                // The reader is closed without reading it, so nothing the insert procedure returns
                // is seen by the caller.
                SqlHelper.ExecuteReader(_cnn, CommandType.StoredProcedure, "BELVONIA_QuestionChoicesInsert", parameters).Close();

            }
            catch (SqlException ex)
            {
                this.HandleError(parameters, ex, "BELVONIA_QuestionChoicesInsert");
            }
        }

        public override void QuestionChoicesUpdate(string mode, string questionCode, int sequenceChoice, string choiceCode, string choiceLabel
            , string precisionFlagCode, string precisionLabel, string defaultValue, string defaultPrecisionValue
            , string analysisLinksCode, string userAnalysisCode
            , DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            SqlParameter[] parameters = {                
                                    new SqlParameter("@Mode", mode),
                                    new SqlParameter("@QuestionCode", questionCode),
                                    new SqlParameter("@SequenceChoice", sequenceChoice),
                                    new SqlParameter("@ChoiceCode", choiceCode),
                                    new SqlParameter("@ChoiceLabel", choiceLabel),
                                    new SqlParameter("@PrecisionFlagCode", precisionFlagCode),
                                    new SqlParameter("@PrecisionLabel", precisionLabel),
                                    new SqlParameter("@DefaultValue", defaultValue),
                                    new SqlParameter("@DefaultPrecisionValue", defaultPrecisionValue),
                                    new SqlParameter("@AnalysisLinksCode", analysisLinksCode),
                                    new SqlParameter("@UserAnalysisCode", userAnalysisCode),                                    
                                    new SqlParameter("@ModifiedDate", modifiedDate),
                                    new SqlParameter("@ModifiedBy", modifiedBy),
                                    new SqlParameter("@LastUpdate", lastUpdate)
                                    };
            try
            {
                // ExecuteNonQuery is used and its result ignored, so a missing choice does not
                // surface unless the procedure raises an error.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_QuestionChoicesUpdate", parameters);
            }
            catch (SqlException ex)
            {
                this.HandleError(parameters, ex, "BELVONIA_QuestionChoicesUpdate");
            }
        }

        /// <summary>
        /// Sends the same question code and choice code pair as the Get and Delete calls, so it can
        /// serve as an existence check before either.
        /// </summary>
        public override DataSet QuestionChoicesCount(string mode, DataSet ds, string questionCode, string choiceCode)
        {
            SqlParameter[] parameters = {                                         
                                        new SqlParameter("@Mode", mode),                                        
                                        new SqlParameter("@QuestionCode", questionCode),
                                        new SqlParameter("@ChoiceCode", choiceCode)
                                        };


            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_QuestionChoicesCount", parameters);
                
            }
            catch (SqlException ex)
            {

                this.HandleError(parameters, ex, "BELVONIA_QuestionChoicesCount");
            }

            return ds;
        }

        /// <summary>
        /// Form header calls send the InterveningKey again, so, like the action calls, they need
        /// HttpContext.Current and a profile holding that key.
        /// </summary>
        public override void FormHeadersDelete(string mode, string projectCode, string formCode)
        {
            SqlParameter[] parameters = {                                         
                                        new SqlParameter("@Mode", mode),
                                        new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
                                        new SqlParameter("@ProjectCode", projectCode),
                                        new SqlParameter("@FormCode", formCode)
                                        };


            try
            {
                // No result is read, so deleting a form code that matches nothing passes silently
                // unless the procedure raises an error.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_FormHeadersDelete", parameters);
            }
            catch (SqlException ex)
            {

                this.HandleError(parameters, ex, "BELVONIA_FormHeadersDelete");
            }
        }

        /// <summary>
        /// Reads one form header by project and form code, with the same four parameters and
        /// fallback return as ActionsGet.
        /// </summary>
        public override DataSet FormHeadersGet(string mode, DataSet ds, string projectCode, string formCode)
        {
            SqlParameter[] parameters = {                                         
                                        new SqlParameter("@Mode", mode),
                                        new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
                                        new SqlParameter("@ProjectCode", projectCode),
                                        new SqlParameter("@FormCode", formCode)
                                        };


            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FormHeadersGet", parameters);

            }
            catch (SqlException ex)
            {

                this.HandleError(parameters, ex, "BELVONIA_FormHeadersGet");
            }

            return ds;
        }

        public override DataSet FormHeadersList(string mode, DataSet ds, string projectCode, string formCode)
        {
            String tableName = "";

            SqlParameter[] parameters = {                                         
                                        new SqlParameter("@Mode", mode),
                                        new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
                                        new SqlParameter("@ProjectCode", projectCode),
                                        new SqlParameter("@FormCode", formCode)
                                        };


            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FormHeadersList", parameters);

                tableName = "BELVONIA_FormHeadersList";
            }
            catch (SqlException ex)
            {
                this.HandleError(parameters, ex, tableName);
            }

            // As with the other List methods, the caller's ds comes back unchanged after a handled
            // SqlException.
            return ds;
        }
    }
}
