/*
 * Maps each task, batch, report batch and data error operation onto one SQL Server stored
 * procedure call through SqlHelper, using the connection string that Initialize stores in _cnn.
 * Each data method packs its arguments into a SqlParameter array and runs the procedure either as
 * a non-query or as a DataSet fetch. On a SqlException it hands the same array to HandleError,
 * which rethrows with the procedure name and parameter values in the message. Initialize has to
 * run before any data call, since _cnn starts empty, and that string is the only state kept
 * between calls.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Web;
using System.Collections.Specialized;
using System.Configuration.Provider;
using Privetec.ApplicationBlocks.Data;

namespace Privetec.Providers
{
    /// <summary>
    /// Each data override runs the stored procedure named BELVONIA_ plus the method's own name:
    /// TasksInsert runs BELVONIA_TasksInsert, and DataErrorsRefresh runs
    /// BELVONIA_DataErrorsRefresh. Changing a method's parameters therefore means changing the
    /// matching procedure's parameter list too.
    /// </summary>
    internal class SqlInterfacesProvider : InterfacesProvider
    {
        /// <summary>
        /// Connection string shared by every data call. It is empty until Initialize sets it, and
        /// each SqlHelper call receives the string itself rather than a connection object.
        /// </summary>
        private string _cnn = string.Empty; 

        /// <summary>
        /// Reads only the connectionString entry, and the name argument and any other keys are
        /// ignored. If the key is absent, the indexer returns null and the ToString call throws
        /// NullReferenceException, so _cnn stays empty.
        /// </summary>
        public override void Initialize(string name, System.Collections.Specialized.NameValueCollection configValue)
        {
            _cnn = configValue["connectionString"].ToString();
        }

        public override string Name
        {
            get { return null; }
        }

        #region Tasks Methods

        #region Tasks Create Methods

        public override void TasksInsert(string mode, string lunchCode, string lunchLabel, string taskCode, string taskLabel, string projectCode, string otherCode,
                DateTime originalLastUpdate, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)

        {
            // SqlParameter types each DateTime value as SQL datetime, whose range starts in 1753.
            // A value such as DateTime.MinValue fails at execution with a SqlTypeException, and
            // that exception is not a SqlException, so the catch below lets it pass unwrapped.
            SqlParameter[] paramArray = new SqlParameter[]{new SqlParameter("@Mode", mode),
													new SqlParameter("@LunchCode", lunchCode),
													new SqlParameter("@LunchLabel", lunchLabel),
													new SqlParameter("@TaskCode", taskCode),
													new SqlParameter("@TaskLabel", taskLabel), 
													new SqlParameter("@ProjectCode", projectCode),
													new SqlParameter("@OtherCode", otherCode),
													new SqlParameter("@CreatedDate", createdDate),
													new SqlParameter("@CreatedBy", createdBy),
													new SqlParameter("@OriginalLastUpdate", originalLastUpdate),
													new SqlParameter("@ModifiedDate", modifiedDate),
													new SqlParameter("@ModifiedBy", modifiedBy),
													new SqlParameter("@LastUpdate", lastUpdate)

													};

            // Only SqlException is caught here. HandleError always throws, so a server error
            // always leaves the method as an exception and is never swallowed.
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_TasksInsert", paramArray);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                HandleError(paramArray, ex, "BELVONIA_TasksInsert");
            }
        }
        #endregion

        #region Tasks Update Methods

        /// <summary>
        /// Takes the same thirteen arguments as TasksInsert but builds only eleven parameters.
        /// createdDate and createdBy are left out, so those two values never reach
        /// BELVONIA_TasksUpdate.
        /// </summary>
        public override void TasksUpdate(string mode, string lunchCode, string lunchLabel, string taskCode, string taskLabel, string projectCode, string otherCode,
                DateTime originalLastUpdate, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)

        {
            SqlParameter[] paramArray = new SqlParameter[]{    
													new SqlParameter("@Mode", mode),
													new SqlParameter("@LunchCode", lunchCode),
													new SqlParameter("@LunchLabel", lunchLabel),
													new SqlParameter("@TaskCode", taskCode),
													new SqlParameter("@TaskLabel", taskLabel), 
													new SqlParameter("@ProjectCode", projectCode),
													new SqlParameter("@OtherCode", otherCode),
													new SqlParameter("@OriginalLastUpdate", originalLastUpdate),
													new SqlParameter("@ModifiedDate", modifiedDate),
													new SqlParameter("@ModifiedBy", modifiedBy),
													new SqlParameter("@LastUpdate", lastUpdate)
													};
            try
            {
                // The affected-row count from ExecuteNonQuery is not read. An update that touches
                // no row therefore returns normally, and only a server error is reported to the
                // caller.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_TasksUpdate", paramArray);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                HandleError(paramArray, ex, "BELVONIA_TasksUpdate");
            }
        }
        #endregion

        #region Tasks Delete Methods

        public override void TasksDelete(string mode, string lunchCode, string taskCode, string projectCode, string otherCode)
        {
            // A delete is keyed by mode, lunch, task, project and other code. Which rows match is
            // decided by BELVONIA_TasksDelete.
            SqlParameter[] paramArray = new SqlParameter[]{
													new SqlParameter("@Mode", mode),
													new SqlParameter("@LunchCode", lunchCode),
													new SqlParameter("@TaskCode", taskCode),
													new SqlParameter("@ProjectCode", projectCode),
													new SqlParameter("@OtherCode", otherCode)};
            try
            {
                // As with updates, deleting zero rows is not an error here; the call simply
                // returns.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_TasksDelete", paramArray);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                HandleError(paramArray, ex, "BELVONIA_TasksDelete");
            }
        }
        #endregion

        #region Tasks Select Methods

        /// <summary>
        /// The incoming ds only fills a return slot. On success it is replaced by the DataSet that
        /// SqlHelper builds, and the passed object itself is never handed to SqlHelper or filled in
        /// place.
        /// </summary>
        public override DataSet TasksGet(DataSet ds, string mode, string lunchCode, string taskCode, string projectCode, string otherCode)
        {
            SqlParameter[] paramArray = new SqlParameter[]{new SqlParameter("@Mode", mode),
													new SqlParameter("@LunchCode", lunchCode),
													new SqlParameter("@TaskCode", taskCode),
													new SqlParameter("@ProjectCode", projectCode),
													new SqlParameter("@OtherCode", otherCode)};
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_TasksGet", paramArray);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                // HandleError throws, so control never falls through to the return below with the
                // caller's original ds.
                HandleError(paramArray, ex, "BELVONIA_TasksGet");
            }
            // Reached only after a successful ExecuteDataset, because the catch path always
            // throws.
            return ds;
        }

        /// <summary>
        /// Sends exactly the same five parameters as TasksGet; only the procedure name differs. Any
        /// difference in the rows returned, one row against many, comes from BELVONIA_TasksList and
        /// not from this code.
        /// </summary>
        public override DataSet TasksList(DataSet ds, string mode, string lunchCode, string taskCode, string projectCode, string otherCode)
        {
            SqlParameter[] paramArray = new SqlParameter[]{new SqlParameter("@Mode", mode),
													new SqlParameter("@LunchCode", lunchCode),
													new SqlParameter("@TaskCode", taskCode),
													new SqlParameter("@ProjectCode", projectCode),
													new SqlParameter("@OtherCode", otherCode)};
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_TasksList", paramArray);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                HandleError(paramArray, ex, "BELVONIA_TasksList");
            }
            return ds;
        }
        #endregion

        #region Tasks Update Methods

        /// <summary>
        /// Runs as a non-query, so any rows or counts the procedure produces are discarded. Callers
        /// learn of a failure only through the exception raised by HandleError.
        /// </summary>
        public override void TaskTreatments(string mode, string projectCode, string beginDate, string endDate, string createdBy)
        {
            // Begin and end dates travel as strings, so they go to the server as character data.
            // Any conversion to a date, and its format rules, happen inside BELVONIA_TaskTreatments.
            SqlParameter[] paramArray = new SqlParameter[]{    
													new SqlParameter("@Mode", mode),
													new SqlParameter("@ProjectCode", projectCode),
													new SqlParameter("@BeginDate", beginDate),
													new SqlParameter("@EndDate", endDate),
													new SqlParameter("@CreatedBy", createdBy)
													};
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_TaskTreatments", paramArray);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                HandleError(paramArray, ex, "BELVONIA_TaskTreatments");
            }
        }
        #endregion

        #endregion

        #region DataErrors Methods

        #region DataErrors Select Methods

        /// <summary>
        /// Filters by mode alone. Whatever result set BELVONIA_DataErrorsList picks for that mode
        /// comes back as a single DataSet, with as many tables as the procedure returns.
        /// </summary>
        public override DataSet DataErrorsList(DataSet ds, string mode)
        {
            SqlParameter[] paramArray = new SqlParameter[]{new SqlParameter("@Mode", mode)};
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_DataErrorsList", paramArray);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                HandleError(paramArray, ex, "BELVONIA_DataErrorsList");
            }
            return ds;
        }

        #endregion


        #region DataErrors Update Methods

        /// <summary>
        /// Passes a culture string alongside the mode. Nothing here checks its format, so any value
        /// the caller supplies goes to BELVONIA_DataErrorsRefresh as it stands.
        /// </summary>
        public override void DataErrorsRefresh(string mode, string culture)
        {
            SqlParameter[] paramArray = new SqlParameter[]{    
													new SqlParameter("@Mode", mode),
													new SqlParameter("@Culture", culture)
													};
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_DataErrorsRefresh", paramArray);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                HandleError(paramArray, ex, "BELVONIA_DataErrorsRefresh");
            }
        }
        #endregion
        #endregion


        #region Batchs Methods

        #region Batchs Create Methods

        /// <summary>
        /// Sends all eleven arguments, creation fields included, to BELVONIA_BatchsInsert. Here
        /// returnCode is a string and taskNumber is the only int, while ReportBatchsInsert takes
        /// its return code as an int.
        /// </summary>
        public override void BatchsInsert(string mode, string lunchCode, string activityFlagCode, DateTime lastExecution, int taskNumber, string returnCode,
                DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)

        {
            SqlParameter[] paramArray = new SqlParameter[]{new SqlParameter("@Mode", mode),
													new SqlParameter("@LunchCode", lunchCode),
													new SqlParameter("@ActivityFlagCode", activityFlagCode),
													new SqlParameter("@LastExecution", lastExecution),
													new SqlParameter("@TaskNumber", taskNumber),
													new SqlParameter("@ReturnCode", returnCode),
													new SqlParameter("@CreatedDate", createdDate),
													new SqlParameter("@CreatedBy", createdBy),
													new SqlParameter("@ModifiedDate", modifiedDate),
													new SqlParameter("@ModifiedBy", modifiedBy),
													new SqlParameter("@LastUpdate", lastUpdate)

													};

            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_BatchsInsert", paramArray);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                HandleError(paramArray, ex, "BELVONIA_BatchsInsert");
            }
        }
        #endregion

        #region Batchs Update Methods

        public override void BatchsUpdate(string mode, string lunchCode, string activityFlagCode, DateTime lastExecution, int taskNumber, string returnCode,
                DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)

        {
            // As with TasksUpdate, the creation fields are accepted but not sent to
            // BELVONIA_BatchsUpdate.
            SqlParameter[] paramArray = new SqlParameter[]{    
													new SqlParameter("@Mode", mode),
													new SqlParameter("@LunchCode", lunchCode),
													new SqlParameter("@ActivityFlagCode", activityFlagCode),
													new SqlParameter("@LastExecution", lastExecution),
													new SqlParameter("@TaskNumber", taskNumber),
													new SqlParameter("@ReturnCode", returnCode),
													new SqlParameter("@ModifiedDate", modifiedDate),
													new SqlParameter("@ModifiedBy", modifiedBy),
													new SqlParameter("@LastUpdate", lastUpdate)
													};
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_BatchsUpdate", paramArray);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                HandleError(paramArray, ex, "BELVONIA_BatchsUpdate");
            }
        }
        #endregion

        #region Batchs Delete Methods

        /// <summary>
        /// Keyed by mode and lunch code only. The rows removed for a given lunch code are whichever
        /// ones BELVONIA_BatchsDelete matches on those two values.
        /// </summary>
        public override void BatchsDelete(string mode, string lunchCode)
        {
            SqlParameter[] paramArray = new SqlParameter[]{
													new SqlParameter("@Mode", mode),
													new SqlParameter("@LunchCode", lunchCode)};
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_BatchsDelete", paramArray);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                HandleError(paramArray, ex, "BELVONIA_BatchsDelete");
            }
        }
        #endregion

        #region Batchs Select Methods

        /// <summary>
        /// Looks up by the same mode and lunch code pair that BatchsDelete takes. The returned
        /// DataSet replaces ds exactly as in TasksGet.
        /// </summary>
        public override DataSet BatchsGet(DataSet ds, string mode, string lunchCode)
        {
            SqlParameter[] paramArray = new SqlParameter[]{new SqlParameter("@Mode", mode),
													new SqlParameter("@LunchCode", lunchCode)};
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_BatchsGet", paramArray);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                HandleError(paramArray, ex, "BELVONIA_BatchsGet");
            }
            return ds;
        }

        /// <summary>
        /// Takes the mode only and applies no lunch code filter, unlike BatchsGet.
        /// </summary>
        public override DataSet BatchsList(DataSet ds, string mode)
        {
            SqlParameter[] paramArray = new SqlParameter[]{new SqlParameter("@Mode", mode)};
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_BatchsList", paramArray);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                HandleError(paramArray, ex, "BELVONIA_BatchsList");
            }
            return ds;
        }
        #endregion

        #endregion

        #region ReportBatchs Methods

        #region ReportBatchs Create Methods

        public override void ReportBatchsInsert(string mode, string lunchCode, string taskCode, string taskTypeCode, string projectCode, string planCode, string otherCode,
                string operationCode, string operationLabel, int returnCode,
                DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)

        {
            SqlParameter[] paramArray = new SqlParameter[]{	new SqlParameter("@Mode", mode),
													new SqlParameter("@LunchCode", lunchCode),
													new SqlParameter("@TaskCode", taskCode),
													new SqlParameter("@TaskTypeCode", taskTypeCode),
													new SqlParameter("@ProjectCode", projectCode),
													new SqlParameter("@PlanCode", planCode),
													new SqlParameter("@OtherCode", otherCode),
													new SqlParameter("@OperationCode", operationCode),
													new SqlParameter("@OperationLabel", operationLabel),
													new SqlParameter("@ReturnCode", returnCode),
													new SqlParameter("@CreatedDate", createdDate),
													new SqlParameter("@CreatedBy", createdBy),
													new SqlParameter("@ModifiedDate", modifiedDate),
													new SqlParameter("@ModifiedBy", modifiedBy),
													new SqlParameter("@LastUpdate", lastUpdate)

													};

            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_ReportBatchsInsert", paramArray);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                HandleError(paramArray, ex, "BELVONIA_ReportBatchsInsert");
            }
        }
        #endregion

        #region ReportBatchs Update Methods

        /// <summary>
        /// Key codes and data fields travel together in one flat list. Which of them identify the
        /// row to change is decided by BELVONIA_ReportBatchsUpdate, not by this method.
        /// </summary>
        public override void ReportBatchsUpdate(string mode, string lunchCode, string taskCode, string taskTypeCode, string projectCode, string planCode, string otherCode,
                string operationCode, string operationLabel, int returnCode,
                DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)

        {
            // The creation fields are dropped here as well, so only modification audit data
            // reaches BELVONIA_ReportBatchsUpdate.
            SqlParameter[] paramArray = new SqlParameter[]{    
													new SqlParameter("@Mode", mode),
													new SqlParameter("@LunchCode", lunchCode),
													new SqlParameter("@TaskCode", taskCode),
													new SqlParameter("@TaskTypeCode", taskTypeCode),
													new SqlParameter("@ProjectCode", projectCode),
													new SqlParameter("@PlanCode", planCode),
													new SqlParameter("@OtherCode", otherCode),
													new SqlParameter("@OperationCode", operationCode),
													new SqlParameter("@OperationLabel", operationLabel),
													new SqlParameter("@ReturnCode", returnCode),
													new SqlParameter("@ModifiedDate", modifiedDate),
													new SqlParameter("@ModifiedBy", modifiedBy),
													new SqlParameter("@LastUpdate", lastUpdate)
													};
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_ReportBatchsUpdate", paramArray);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                HandleError(paramArray, ex, "BELVONIA_ReportBatchsUpdate");
            }
        }
        #endregion

        #region ReportBatchs Delete Methods

        /// <summary>
        /// Keyed by mode, lunch code, task code and operation code, the same four values that
        /// ReportBatchsGet takes.
        /// </summary>
        public override void ReportBatchsDelete(string mode, string lunchCode, string taskCode, string operationCode)
        {
            SqlParameter[] paramArray = new SqlParameter[]{
													new SqlParameter("@Mode", mode),
													new SqlParameter("@LunchCode", lunchCode),
													new SqlParameter("@TaskCode", taskCode),
													new SqlParameter("@OperationCode", operationCode)};
            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_ReportBatchsDelete", paramArray);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                HandleError(paramArray, ex, "BELVONIA_ReportBatchsDelete");
            }
        }
        #endregion

        #region ReportBatchs Select Methods

        /// <summary>
        /// Same lookup keys as ReportBatchsDelete. The returned DataSet replaces ds as in the other
        /// Get methods.
        /// </summary>
        public override DataSet ReportBatchsGet(DataSet ds, string mode, string lunchCode, string taskCode, string operationCode)
        {
            SqlParameter[] paramArray = new SqlParameter[]{new SqlParameter("@Mode", mode),
													new SqlParameter("@LunchCode", lunchCode),
													new SqlParameter("@TaskCode", taskCode),
													new SqlParameter("@OperationCode", operationCode)};
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_ReportBatchsGet", paramArray);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                HandleError(paramArray, ex, "BELVONIA_ReportBatchsGet");
            }
            return ds;
        }

        /// <summary>
        /// Adds taskTypeCode, projectCode, planCode and otherCode to the four values
        /// ReportBatchsGet takes, for eight parameters in all.
        /// </summary>
        public override DataSet ReportBatchsList(DataSet ds, string mode, string lunchCode, string taskCode, 
                string taskTypeCode, string projectCode, string planCode, string otherCode, string operationCode)
        {
            // All eight filters are always sent, even when null. Whether a null filter means "any"
            // is decided by BELVONIA_ReportBatchsList.
            SqlParameter[] paramArray = new SqlParameter[]{new SqlParameter("@Mode", mode),
													new SqlParameter("@LunchCode", lunchCode),
													new SqlParameter("@TaskCode", taskCode),
													new SqlParameter("@TaskTypeCode", taskTypeCode),
													new SqlParameter("@ProjectCode", projectCode),
													new SqlParameter("@PlanCode", planCode),
													new SqlParameter("@OtherCode", otherCode),
													new SqlParameter("@OperationCode", operationCode)};
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_ReportBatchsList", paramArray);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                HandleError(paramArray, ex, "BELVONIA_ReportBatchsList");
            }
            return ds;
        }
        #endregion

        #endregion

        #region Utility Methods

        /// <summary>
        /// Always throws. It wraps the SqlException as the InnerException of a plain
        /// System.Exception, so callers must catch Exception rather than SqlException and read
        /// InnerException to get the server error number.
        /// </summary>
        private void HandleError(SqlParameter[] paramArray, System.Data.SqlClient.SqlException x, string sprocName)
        {
            // The message names the procedure, gives the server text, then one "name=value" line
            // per parameter. For example: "Error Executing BELVONIA_BatchsDelete: <sql text>
            // \r\n@Mode=D\r\n@LunchCode=L1\r\n". A null Value adds nothing after "=", so a missing
            // argument appears as "@LunchCode=".
            string newMessage = "Error Executing " + sprocName + ": " + x.Message + " \r\n";
            foreach (SqlParameter param in paramArray)
            {
                // Each Value goes through string concatenation and is formatted with the current
                // culture. A DateTime in the message can therefore read differently on machines
                // with different regional settings.
                newMessage = newMessage + param.ParameterName + "=" + param.Value + "\r\n";
            }
            // The original stack trace stays on the inner exception x; the trace of the new
            // exception starts in this method.
            throw new System.Exception(newMessage, x);
        }

        #endregion
    }
}
