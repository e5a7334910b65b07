/*
 * Maps task, batch, report-batch and data-error rows from the interfaces data provider into
 * business objects, and forwards create, update, delete and processing calls to that provider.
 * Each read method hands an empty DataSet to the `InterfacesProvider.Instance` singleton, copies
 * the first table's columns into objects, then clears and disposes the DataSet. The batch and
 * report-batch readers also resolve display labels per row through `CommunManager` reference
 * lookups and `ProjectManager`, in the requested culture. The data-error reader builds image paths
 * from the current HTTP session and profile, so it needs a live request. The write methods pass
 * object fields positionally to the provider.
 */
using System;
using System.Data;
using System.Configuration;
using System.Collections.Generic;
using System.Web;
using System.Web.UI.WebControls;
using System.Data.SqlClient;

using Privetec.Providers;

namespace BLL
{
    /// <summary>
    /// Stateless static facade with no fields: every call reaches the provider singleton directly,
    /// so methods can be called in any order.
    /// </summary>
    public class InterfaceManager
    {
        #region TASKS


        /// <summary>
        /// Obtenir un task
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="lunchCode"></param>
        /// <param name="taskCode"></param>
        /// <param name="projectCode"></param>
        /// <param name="otherCode"></param>
        /// <param name="culture"></param>
        /// <returns>Objects.Interfaces.Task</returns>
        public static Objects.Interfaces.Task TaskGet(String mode, String lunchCode, String taskCode, String projectCode, String otherCode, String culture)
        {
            // The result object exists before the query runs, so an empty result returns a `Task`
            // with default field values, never null.
            Objects.Interfaces.Task getTask = new Objects.Interfaces.Task();

            DataSet dsGetTask = new DataSet();
            // The provider fills the DataSet passed in and returns it. The five filter arguments
            // go through unchanged, and reassigning the variable keeps the returned instance.
            dsGetTask = InterfacesProvider.Instance.TasksGet(dsGetTask, mode, lunchCode, taskCode, projectCode, otherCode);
            
            // With no table at all, the default-filled object from above is returned.
            if (dsGetTask.Tables.Count > 0)
            {
                // Every row overwrites the same object, so when several rows match, the values of
                // the last row remain.
                foreach (DataRow dr in dsGetTask.Tables[0].Rows)
                {
                    getTask.LunchCode = dr["LunchCode"].ToString();
                    getTask.LunchLabel = dr["LunchLabel"].ToString();
                    getTask.TaskCode = dr["TaskCode"].ToString();
                    getTask.TaskLabel = dr["TaskLabel"].ToString();
                    getTask.ProjectCode = dr["ProjectCode"].ToString();
                    getTask.OtherCode = dr["OtherCode"].ToString();
                    // Dates go through `ToString` and `Convert.ToDateTime`. A DBNull becomes an
                    // empty string and raises `FormatException`, and the text is parsed with the
                    // current thread culture, so these columns must be non-null.
                    getTask.OriginalLastUpdate = Convert.ToDateTime(dr["OriginalLastUpdate"].ToString());
                    getTask.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    getTask.CreatedBy = dr["CreatedBy"].ToString();
                    getTask.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    getTask.ModifiedBy = dr["ModifiedBy"].ToString();
                    getTask.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());
                }
            }

            // The DataSet is emptied and released only after every value has been copied. The
            // strings and dates already assigned to the object are not affected.
            dsGetTask.Clear();
            dsGetTask.Dispose();

            return getTask;
        }


        /// <summary>
        /// Obtenir la liste des tasks (datatable)
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="lunchCode"></param>
        /// <param name="taskCode"></param>
        /// <param name="projectCode"></param>
        /// <param name="otherCode"></param>
        /// <returns>DataTable</returns>
        public static DataTable TaskList(String mode, String lunchCode, String taskCode, String projectCode, String otherCode)
        {
            DataSet dsListTask = new DataSet();
            // Returns the provider's first table directly. The provider must return at least one
            // table, otherwise indexing `Tables[0]` throws. The DataSet is not disposed here
            // because the returned table belongs to it.
            return InterfacesProvider.Instance.TasksList(dsListTask, mode, lunchCode, taskCode, projectCode, otherCode).Tables[0];
        }


        /// <summary>
        /// Obtenir la liste des tasks (liste)
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="lunchCode"></param>
        /// <param name="taskCode"></param>
        /// <param name="projectCode"></param>
        /// <param name="otherCode"></param>
        /// <param name="culture"></param>
        /// <returns>List<Objects.Interfaces.Task></returns>
        public static List<Objects.Interfaces.Task> TaskList(String mode, String lunchCode, String taskCode, String projectCode, String otherCode, String culture)
        {
            DataSet dsListTask = new DataSet();
            // This list overload differs from the `DataTable` one only by the extra `culture`
            // argument. The provider query and its arguments are the same.
            dsListTask = InterfacesProvider.Instance.TasksList(dsListTask, mode, lunchCode, taskCode, projectCode, otherCode);

            // Created before the table check, so the caller receives an empty list, not null, when
            // the provider returns no table or no rows.
            List<Objects.Interfaces.Task> listTask = new List<Objects.Interfaces.Task>();

            if (dsListTask.Tables.Count > 0)
            {
                Objects.Interfaces.Task getTask;

                // A new `Task` per row keeps the entries independent. The list order is the row
                // order the provider returned.
                foreach (DataRow dr in dsListTask.Tables[0].Rows)
                {
                    getTask = new Objects.Interfaces.Task();

                    getTask.LunchCode = dr["LunchCode"].ToString();
                    getTask.LunchLabel = dr["LunchLabel"].ToString();
                    getTask.TaskCode = dr["TaskCode"].ToString();
                    getTask.TaskLabel = dr["TaskLabel"].ToString();
                    getTask.ProjectCode = dr["ProjectCode"].ToString();
                    getTask.OtherCode = dr["OtherCode"].ToString();
                    // The same non-null date rule as in `TaskGet` applies: one null date in any
                    // row aborts the whole list with `FormatException`.
                    getTask.OriginalLastUpdate = Convert.ToDateTime(dr["OriginalLastUpdate"].ToString());
                    getTask.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    getTask.CreatedBy = dr["CreatedBy"].ToString();
                    getTask.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    getTask.ModifiedBy = dr["ModifiedBy"].ToString();
                    getTask.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());

                    listTask.Add(getTask);
                }
            }

            // Clearing happens after the loop, once every row has been turned into a `Task`.
            dsListTask.Clear();
            dsListTask.Dispose();

            return listTask;
        }


        /// <summary>
        /// Crée un task
        /// </summary>
        /// <param name="objTask"></param>
        public static void TaskInsert(Objects.Interfaces.Task objTask)
        {
            // The mode is fixed to "Insert" here, while update and delete take it from the caller.
            // The twelve fields are passed by position, so their order must match the provider's
            // parameter order.
            InterfacesProvider.Instance.TasksInsert("Insert", objTask.LunchCode, objTask.LunchLabel, objTask.TaskCode, objTask.TaskLabel, objTask.ProjectCode, objTask.OtherCode, objTask.OriginalLastUpdate, objTask.CreatedDate, objTask.CreatedBy, objTask.ModifiedDate, objTask.ModifiedBy, objTask.LastUpdate);
        }

        /// <summary>
        /// Met à jour un task
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objTask"></param>
        public static void TaskUpdate(String mode, Objects.Interfaces.Task objTask)
        {
            // Sends every field, audit dates included, so the caller must set `ModifiedDate`,
            // `ModifiedBy` and `LastUpdate` before calling.
            InterfacesProvider.Instance.TasksUpdate(mode, objTask.LunchCode, objTask.LunchLabel, objTask.TaskCode, objTask.TaskLabel, objTask.ProjectCode, objTask.OtherCode, objTask.OriginalLastUpdate, objTask.CreatedDate, objTask.CreatedBy, objTask.ModifiedDate, objTask.ModifiedBy, objTask.LastUpdate);
        }


        /// <summary>
        /// Supprime un task
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objTask"></param>
        public static void TaskDelete(String mode, Objects.Interfaces.Task objTask)
        {
            // Only the four key fields identify the row. Labels and dates on `objTask` are
            // ignored.
            InterfacesProvider.Instance.TasksDelete(mode, objTask.LunchCode, objTask.TaskCode, objTask.ProjectCode, objTask.OtherCode);
        }

        // Supprime un task
        public static void TaskDelete(String mode, String lunchCode, String taskCode, String projectCode, String otherCode)
        {
            // Same deletion as the overload above, for callers that hold only the keys and not a
            // `Task` object.
            InterfacesProvider.Instance.TasksDelete(mode, lunchCode, taskCode, projectCode, otherCode);
        }

        /// <summary>
        /// Lance le traitement des tasks
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="projectCode"></param>
        /// <param name="beginDate"></param>
        /// <param name="enDate"></param>
        /// <param name="createdBy"></param>
        public static void TaskTreatments(String mode, String projectCode, String beginDate, String enDate, String createdBy)
        {
            // The begin and end dates stay as strings and are not parsed here. Their format must
            // be one the provider accepts.
            InterfacesProvider.Instance.TaskTreatments(mode, projectCode, beginDate, enDate, createdBy);
        }



        #endregion

        #region BATCH


        /// <summary>
        /// Obtenir un batch
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="lunchCode"></param>
        /// <param name="lunchmode"></param>
        /// <param name="culture"></param>
        /// <returns>Objects.Interfaces.Batch</returns>
        public static Objects.Interfaces.Batch BatchGet(String mode, String lunchCode, String lunchmode, String culture)
        {
            // Same pattern as `TaskGet`: a default `Batch` is returned when nothing matches, and
            // the last row wins when several do.
            Objects.Interfaces.Batch getBatch = new Objects.Interfaces.Batch();

            DataSet dsGetBatch = new DataSet();
            // Only `mode` and `lunchCode` reach the provider.
            dsGetBatch = InterfacesProvider.Instance.BatchsGet(dsGetBatch, mode, lunchCode);
            
            if (dsGetBatch.Tables.Count > 0)
            {
                foreach (DataRow dr in dsGetBatch.Tables[0].Rows)
                {
                    getBatch.LunchCode = dr["LunchCode"].ToString();
                    // Labels are not read from the row. Each code is resolved against a reference
                    // category ("LUNCHMODE", "OUINON", "LUNCHRETURN") in the given culture, so the
                    // language of the labels follows `culture`.
                    getBatch.LunchLabel = CommunManager.ReferencesGetLabel("KeyCode", getBatch.LunchCode.ToString(), "LUNCHMODE", culture);
                    getBatch.ActivityFlagCode = dr["ActivityFlagCode"].ToString();
                    getBatch.ActivityFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", getBatch.ActivityFlagCode.ToString(), "OUINON", culture);
                    // Both `LastExecution` and the audit dates must be non-null, because an empty
                    // string fails `Convert.ToDateTime`.
                    getBatch.LastExecution = Convert.ToDateTime(dr["LastExecution"].ToString());
                    // `TaskNumber` is parsed as Int32. Text that is empty or non-numeric throws
                    // `FormatException`.
                    getBatch.TaskNumber = Convert.ToInt32(dr["TaskNumber"].ToString());
                    getBatch.ReturnCode = dr["ReturnCode"].ToString();
                    getBatch.ReturnLabel = CommunManager.ReferencesGetLabel("KeyCode", getBatch.ReturnCode.ToString(), "LUNCHRETURN", culture);
                    getBatch.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    getBatch.CreatedBy = dr["CreatedBy"].ToString();
                    getBatch.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    getBatch.ModifiedBy = dr["ModifiedBy"].ToString();
                    getBatch.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());
                }
            }

            // Runs after any label lookups, which only read the codes already copied into
            // `getBatch`.
            dsGetBatch.Clear();
            dsGetBatch.Dispose();

            return getBatch;
        }

        /// <summary>
        /// Obtenir la liste des batchs
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="lunchmode"></param>
        /// <param name="culture"></param>
        /// <returns>List<Objects.Interfaces.Batch></returns>
        public static List<Objects.Interfaces.Batch> BatchList(String mode, String lunchmode, String culture)
        {
            DataSet dsListBatch = new DataSet();
            // Only `mode` filters the list, so every batch the provider returns for that mode is
            // mapped.
            dsListBatch = InterfacesProvider.Instance.BatchsList(dsListBatch, mode);

            List<Objects.Interfaces.Batch> listBatch = new List<Objects.Interfaces.Batch>();

            if (dsListBatch.Tables.Count > 0)
            {
                Objects.Interfaces.Batch getBatch;

                foreach (DataRow dr in dsListBatch.Tables[0].Rows)
                {
                    // A fresh object per row, so the labels resolved for one batch never leak into
                    // the next.
                    getBatch = new Objects.Interfaces.Batch();

                    getBatch.LunchCode = dr["LunchCode"].ToString();
                    // Three reference lookups run per row. For example, 10 batches cost 10 × 3 =
                    // 30 label lookups after the single list query.
                    getBatch.LunchLabel = CommunManager.ReferencesGetLabel("KeyCode", getBatch.LunchCode.ToString(), "LUNCHMODE", culture);
                    getBatch.ActivityFlagCode = dr["ActivityFlagCode"].ToString();
                    getBatch.ActivityFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", getBatch.ActivityFlagCode.ToString(), "OUINON", culture);
                    getBatch.LastExecution = Convert.ToDateTime(dr["LastExecution"].ToString());
                    getBatch.TaskNumber = Convert.ToInt32(dr["TaskNumber"].ToString());
                    // The return code stays a string here, unlike `ReportBatch`, where it is
                    // parsed to Int16.
                    getBatch.ReturnCode = dr["ReturnCode"].ToString();
                    getBatch.ReturnLabel = CommunManager.ReferencesGetLabel("KeyCode", getBatch.ReturnCode.ToString(), "LUNCHRETURN", culture);
                    getBatch.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    getBatch.CreatedBy = dr["CreatedBy"].ToString();
                    getBatch.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    getBatch.ModifiedBy = dr["ModifiedBy"].ToString();
                    getBatch.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());

                    listBatch.Add(getBatch);
                }
            }

            dsListBatch.Clear();
            dsListBatch.Dispose();

            return listBatch;
        }


        /// <summary>
        /// Crée un batch
        /// </summary>
        /// <param name="objBatch"></param>
        public static void BatchInsert(Objects.Interfaces.Batch objBatch)
        {
            // The mode is fixed to "Insert". Label fields are not sent, because only codes are
            // stored and labels are rebuilt on read.
            InterfacesProvider.Instance.BatchsInsert("Insert", objBatch.LunchCode, objBatch.ActivityFlagCode, objBatch.LastExecution, objBatch.TaskNumber, objBatch.ReturnCode, objBatch.CreatedDate, objBatch.CreatedBy, objBatch.ModifiedDate, objBatch.ModifiedBy, objBatch.LastUpdate);
        }

        /// <summary>
        /// Met à jour un batch
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objBatch"></param>
        public static void BatchUpdate(String mode, Objects.Interfaces.Batch objBatch)
        {
            // The caller-supplied mode and every stored field are passed, including
            // `LastExecution` and `TaskNumber`.
            InterfacesProvider.Instance.BatchsUpdate(mode, objBatch.LunchCode, objBatch.ActivityFlagCode, objBatch.LastExecution, objBatch.TaskNumber, objBatch.ReturnCode, objBatch.CreatedDate, objBatch.CreatedBy, objBatch.ModifiedDate, objBatch.ModifiedBy, objBatch.LastUpdate);
        }


        /// <summary>
        /// Supprime un batch
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objBatch"></param>
        public static void BatchDelete(String mode, Objects.Interfaces.Batch objBatch)
        {
            // Only `LunchCode` identifies the batch to delete.
            InterfacesProvider.Instance.BatchsDelete(mode, objBatch.LunchCode);
        }



        #endregion

        #region REPORTBATCH


        /// <summary>
        /// Obtenir un reportBatch
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="lunchCode"></param>
        /// <param name="taskCode"></param>
        /// <param name="operationCode"></param>
        /// <param name="culture"></param>
        /// <returns>Objects.Interfaces.ReportBatch</returns>
        public static Objects.Interfaces.ReportBatch ReportBatchGet(String mode, String lunchCode, String taskCode, String operationCode, String culture)
        {
            // Same single-object pattern: a default `ReportBatch` is returned on an empty result,
            // and the last row wins on several.
            Objects.Interfaces.ReportBatch getReportBatch = new Objects.Interfaces.ReportBatch();

            DataSet dsGetReportBatch = new DataSet();
            // The filter is `mode` plus the three key codes.
            dsGetReportBatch = InterfacesProvider.Instance.ReportBatchsGet(dsGetReportBatch, mode, lunchCode, taskCode, operationCode);
            
            if (dsGetReportBatch.Tables.Count > 0)
            {
                foreach (DataRow dr in dsGetReportBatch.Tables[0].Rows)
                {
                    getReportBatch.LunchCode = dr["LunchCode"].ToString();
                    getReportBatch.TaskCode = dr["TaskCode"].ToString();
                    getReportBatch.TaskTypeCode = dr["TaskTypeCode"].ToString();
                    // The task type label comes from the "TASKTYPE" reference category, not from
                    // the row.
                    getReportBatch.TaskTypeLabel = CommunManager.ReferencesGetLabel("KeyCode", getReportBatch.TaskTypeCode.ToString(), "TASKTYPE", culture);
                    getReportBatch.ProjectCode = dr["ProjectCode"].ToString();
                    // A full project lookup runs per row, and only its `ProjectLabel` is kept. The
                    // call's result is dereferenced directly, so it must not return null for the
                    // stored project code.
                    getReportBatch.ProjectLabel = ProjectManager.ProjectsGet("ProjectCode", getReportBatch.ProjectCode, "", culture).ProjectLabel;
                    getReportBatch.PlanCode = dr["PlanCode"].ToString();
                    getReportBatch.OtherCode = dr["OtherCode"].ToString();
                    // `OtherLabel` depends on the task type: "01" and "02" give an empty label,
                    // "03" reuses `OtherCode`, "04" gives a fixed text, and "05" resolves
                    // `OtherCode` as an event key to its label. Any other code leaves `OtherLabel`
                    // at its default.
                    if (getReportBatch.TaskTypeCode == "01") { getReportBatch.OtherLabel = ""; }
                    else if (getReportBatch.TaskTypeCode == "02") { getReportBatch.OtherLabel = ""; }
                    else if (getReportBatch.TaskTypeCode == "03") { getReportBatch.OtherLabel = getReportBatch.OtherCode; }
                    else if (getReportBatch.TaskTypeCode == "04") { getReportBatch.OtherLabel = "Probléme téchnique"; }
                    else if (getReportBatch.TaskTypeCode == "05") { getReportBatch.OtherLabel = ProjectManager.EventsGet("EventKey", "", getReportBatch.OtherCode, "", culture).EventLabel; }
                    // The operation label is resolved from the "OPERATION" reference category in
                    // the given culture.
                    getReportBatch.OperationCode = dr["OperationCode"].ToString();
                    getReportBatch.OperationLabel = CommunManager.ReferencesGetLabel("KeyCode", getReportBatch.OperationCode.ToString(), "OPERATION", culture);
                    // `ReturnCode` is parsed as Int16. Values outside -32768..32767 throw
                    // `OverflowException`, and empty text throws `FormatException`.
                    getReportBatch.ReturnCode = Convert.ToInt16(dr["ReturnCode"].ToString());
                    getReportBatch.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    getReportBatch.CreatedBy = dr["CreatedBy"].ToString();
                    getReportBatch.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    getReportBatch.ModifiedBy = dr["ModifiedBy"].ToString();
                    getReportBatch.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());
                }
            }

            // Runs after every lookup for the row, which only read values already copied into the
            // object.
            dsGetReportBatch.Clear();
            dsGetReportBatch.Dispose();

            return getReportBatch;
        }


        /// <summary>
        /// Obtenir la liste des reportBatchs
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="lunchCode"></param>
        /// <param name="taskCode"></param>
        /// <param name="taskTypeCode"></param>
        /// <param name="projectCode"></param>
        /// <param name="planCode"></param>
        /// <param name="otherCode"></param>
        /// <param name="operationCode"></param>
        /// <param name="culture"></param>
        /// <returns>List<Objects.Interfaces.ReportBatch></returns>
        public static List<Objects.Interfaces.ReportBatch> ReportBatchList(String mode, String lunchCode, String taskCode, String taskTypeCode, String projectCode, String planCode, String otherCode, String operationCode, String culture)
        {
            DataSet dsListReportBatch = new DataSet();
            // The list can be filtered on all seven codes, more than `ReportBatchGet` accepts.
            dsListReportBatch = InterfacesProvider.Instance.ReportBatchsList(dsListReportBatch, mode, lunchCode, taskCode, taskTypeCode, projectCode, planCode, otherCode, operationCode);

            List<Objects.Interfaces.ReportBatch> listReportBatch = new List<Objects.Interfaces.ReportBatch>();

            if (dsListReportBatch.Tables.Count > 0)
            {
                Objects.Interfaces.ReportBatch getReportBatch;

                foreach (DataRow dr in dsListReportBatch.Tables[0].Rows)
                {
                    // Each row gets its own object, so per-type values of `OtherLabel` never carry
                    // over between rows.
                    getReportBatch = new Objects.Interfaces.ReportBatch();

                    getReportBatch.LunchCode = dr["LunchCode"].ToString();
                    getReportBatch.TaskCode = dr["TaskCode"].ToString();
                    getReportBatch.TaskTypeCode = dr["TaskTypeCode"].ToString();
                    getReportBatch.TaskTypeLabel = CommunManager.ReferencesGetLabel("KeyCode", getReportBatch.TaskTypeCode.ToString(), "TASKTYPE", culture);
                    getReportBatch.ProjectCode = dr["ProjectCode"].ToString();
                    // Per row, this method can run up to four extra lookups. For example, a type
                    // "05" row costs task type + project + event + operation = 4 calls, and 20
                    // such rows add 80 calls.
                    getReportBatch.ProjectLabel = ProjectManager.ProjectsGet("ProjectCode", getReportBatch.ProjectCode, "", culture).ProjectLabel;
                    getReportBatch.PlanCode = dr["PlanCode"].ToString();
                    getReportBatch.OtherCode = dr["OtherCode"].ToString();
                    // Same task-type rule as in `ReportBatchGet`: types "01"–"05" set
                    // `OtherLabel`, and other types leave it at its default.
                    if (getReportBatch.TaskTypeCode == "01") { getReportBatch.OtherLabel = ""; }
                    else if (getReportBatch.TaskTypeCode == "02") { getReportBatch.OtherLabel = ""; }
                    else if (getReportBatch.TaskTypeCode == "03") { getReportBatch.OtherLabel = getReportBatch.OtherCode; }
                    else if (getReportBatch.TaskTypeCode == "04") { getReportBatch.OtherLabel = "Probléme téchnique"; }
                    else if (getReportBatch.TaskTypeCode == "05") { getReportBatch.OtherLabel = ProjectManager.EventsGet("EventKey", "", getReportBatch.OtherCode, "", culture).EventLabel; }
                    getReportBatch.OperationCode = dr["OperationCode"].ToString();
                    getReportBatch.OperationLabel = CommunManager.ReferencesGetLabel("KeyCode", getReportBatch.OperationCode.ToString(), "OPERATION", culture);
                    // The same Int16 range rule applies, and one bad row aborts the whole list.
                    getReportBatch.ReturnCode = Convert.ToInt16(dr["ReturnCode"].ToString());
                    getReportBatch.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    getReportBatch.CreatedBy = dr["CreatedBy"].ToString();
                    getReportBatch.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    getReportBatch.ModifiedBy = dr["ModifiedBy"].ToString();
                    // Every date column must be non-null in every row for the list to be built.
                    getReportBatch.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());

                    listReportBatch.Add(getReportBatch);
                }
            }

            // Released only after every row has been mapped.
            dsListReportBatch.Clear();
            dsListReportBatch.Dispose();

            return listReportBatch;
        }


        /// <summary>
        /// Crée un reportBatch
        /// </summary>
        /// <param name="objReportBatch"></param>
        public static void ReportBatchInsert(Objects.Interfaces.ReportBatch objReportBatch)
        {
            // Unlike the other label fields, `OperationLabel` is sent along with the codes, so the
            // caller must fill it before inserting. The mode is fixed to "Insert".
            InterfacesProvider.Instance.ReportBatchsInsert("Insert", objReportBatch.LunchCode, objReportBatch.TaskCode, objReportBatch.TaskTypeCode, objReportBatch.ProjectCode, objReportBatch.PlanCode, objReportBatch.OtherCode, objReportBatch.OperationCode, objReportBatch.OperationLabel, objReportBatch.ReturnCode, objReportBatch.CreatedDate, objReportBatch.CreatedBy, objReportBatch.ModifiedDate, objReportBatch.ModifiedBy, objReportBatch.LastUpdate);
        }


        /// <summary>
        /// Met à jour un reportBatch
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objReportBatch"></param>
        public static void ReportBatchUpdate(String mode, Objects.Interfaces.ReportBatch objReportBatch)
        {
            // Same field order as the insert, with the mode chosen by the caller.
            InterfacesProvider.Instance.ReportBatchsUpdate(mode, objReportBatch.LunchCode, objReportBatch.TaskCode, objReportBatch.TaskTypeCode, objReportBatch.ProjectCode, objReportBatch.PlanCode, objReportBatch.OtherCode, objReportBatch.OperationCode, objReportBatch.OperationLabel, objReportBatch.ReturnCode, objReportBatch.CreatedDate, objReportBatch.CreatedBy, objReportBatch.ModifiedDate, objReportBatch.ModifiedBy, objReportBatch.LastUpdate);
        }


        /// <summary>
        /// Supprime un reportBatch
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objReportBatch"></param>
        public static void ReportBatchDelete(String mode, Objects.Interfaces.ReportBatch objReportBatch)
        {
            // Lunch, task and operation codes together identify the row to delete.
            InterfacesProvider.Instance.ReportBatchsDelete(mode, objReportBatch.LunchCode, objReportBatch.TaskCode, objReportBatch.OperationCode);
        }

        /// <summary>
        /// Supprime un reportBatch
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="lunchCode"></param>
        /// <param name="taskCode"></param>
        /// <param name="operationCode"></param>
        public static void ReportBatchDelete(String mode, String lunchCode, String taskCode, String operationCode)
        {
            // Key-only overload for callers without a `ReportBatch` object.
            InterfacesProvider.Instance.ReportBatchsDelete(mode, lunchCode, taskCode, operationCode);
        }

        #endregion




        #region DATAERRORS

        /// <summary>
        /// Obtenir la liste des dataerrors (datatable)
        /// </summary>
        /// <param name="mode"></param>
        /// <returns>DataTable</returns>
        public static DataTable DataErrorsList(String mode)
        {
            DataSet dsListDataError = new DataSet();
            // Returns the first table directly, so the provider must return at least one table.
            return InterfacesProvider.Instance.DataErrorsList(dsListDataError, mode).Tables[0];
        }


        /// <summary>
        /// Mettre à jour la liste des dataerrors
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="culture"></param>
        public static void DataErrorsRefresh(String mode, String culture)
        {
            // Hands `mode` and `culture` to the provider and returns nothing. Any new error data
            // is only seen through a later list call.
            InterfacesProvider.Instance.DataErrorsRefresh(mode, culture);
        }

        /// <summary>
        /// Obtenir la liste des dataerrors (liste)
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="culture"></param>
        /// <returns>List<Objects.Interfaces.DataError></returns>
        public static List<Objects.Interfaces.DataError> DataErrorsList(String mode, String culture)
        {
            DataSet dsListDataError = new DataSet();
            // The same provider query as the `DataTable` overload. Only the mapping below differs.
            dsListDataError = InterfacesProvider.Instance.DataErrorsList(dsListDataError, mode);

            List<Objects.Interfaces.DataError> listDataError = new List<Objects.Interfaces.DataError>();

            if (dsListDataError.Tables.Count > 0)
            {
                Objects.Interfaces.DataError getDataError;

                foreach (DataRow dr in dsListDataError.Tables[0].Rows)
                {
                    // One `DataError` per row, in provider order. An empty or missing table yields
                    // an empty list.
                    getDataError = new Objects.Interfaces.DataError();

                    // `Request` is kept as text. `DataErrorsListDetail` takes that kind of text
                    // and runs it as a command.
                    getDataError.ErrorLabel = dr["ErrorLabel"].ToString();
                    getDataError.Request = dr["Request"].ToString();
                    getDataError.ErrorCount = Convert.ToInt32(dr["ErrorCount"].ToString());
                    // An `ErrorFlag` of 1 selects the error image. Every other value, 0 included,
                    // selects the second image.
                    getDataError.ErrorFlag = Convert.ToInt32(dr["ErrorFlag"].ToString());
                    // The path needs `HttpContext.Current`, a "SitePath" session entry and a
                    // "Theme" profile value; if any is missing, a `NullReferenceException` is
                    // thrown. Example: SitePath "app", theme "Blue", culture "fr" gives
                    // "/app/App_Themes/Blue_fr/Images/ImgCommun/img_mn_Error_grid.gif".
                    if (getDataError.ErrorFlag == 1) { getDataError.ErrorImageURL = "/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + HttpContext.Current.Profile.GetPropertyValue("Theme").ToString() + "_" + culture + "/Images/ImgCommun/img_mn_Error_grid.gif"; }
                    else { getDataError.ErrorImageURL = "/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + HttpContext.Current.Profile.GetPropertyValue("Theme").ToString() + "_" + culture + "/Images/ImgCommun/img_mn_worning_grid.gif"; }
                    // All audit dates must be non-null, as in the other mappers.
                    getDataError.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    getDataError.CreatedBy = dr["CreatedBy"].ToString();
                    getDataError.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    getDataError.ModifiedBy = dr["ModifiedBy"].ToString();
                    getDataError.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());

                    listDataError.Add(getDataError);
                }
            }

            // Released once every row has been copied, since the list holds only the copied
            // values.
            dsListDataError.Clear();
            dsListDataError.Dispose();

            return listDataError;
        }


        /// <summary>
        /// Obtenir le détail de la liste des dataerrors (datatable)
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="request"></param>
        /// <returns>DataTable</returns>
        public static DataTable DataErrorsListDetail(String mode, String request)
        {
            // The connection string is read by name from configuration. If the entry is missing,
            // the lookup yields null and `ToString` throws `NullReferenceException`.
            String connectionString = ConfigurationManager.ConnectionStrings["BELVONIAConnection"].ToString();
            // `request` is executed as-is with `CommandType.Text`, bypassing the provider, so its
            // SQL text alone decides what runs.
            DataSet dsListDataErrorDetail = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(connectionString, CommandType.Text, request);

            // The first result table is returned, so the request must produce at least one result
            // set.
            return dsListDataErrorDetail.Tables[0];
        }



        #endregion


    }
}
