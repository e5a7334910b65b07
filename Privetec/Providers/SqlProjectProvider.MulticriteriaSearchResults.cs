/*
 * Wraps stored procedures for patient quotas, project helpers and multicriteria search results,
 * one method per procedure. Each method packs its arguments into named SqlParameters and runs the
 * procedure through SqlHelper on the shared _cnn connection string. It then returns nothing or the
 * DataSet the procedure yields. Any SqlException goes to HandleError, which always throws a
 * System.Exception carrying the procedure name, each parameter value and the original error. The
 * methods keep no state of their own between calls, so their call order does not matter.
 */
#region Using Directives


using System;
using System.Data.SqlClient;
using System.Data;
using Privetec.ApplicationBlocks.Data;

#endregion

namespace  Privetec.Providers
{
	public partial class SqlProjectProvider : ProjectProvider
	{
		#region Private Declarations
/// <summary>
/// Connection string handed to every SqlHelper call below; the methods here only read it.
/// </summary>
private string _cnn = string.Empty;


		#endregion	
    #region QuotasPatients

		/// <summary>
		/// With CommandType.StoredProcedure, parameters bind by name, so each '@' name must match
		/// the procedure's own parameter name. Array order only sets the order in which HandleError
		/// lists them.
		/// </summary>
		public override void QuotasPatientsDelete(string mode, string projectCode, string patientCode, string doctorKey, string formCode)
		{
			SqlParameter[] sqlParams = new SqlParameter[] {
			new SqlParameter("@Mode",mode),
			new SqlParameter("@ProjectCode",projectCode),
			new SqlParameter("@PatientCode",patientCode),
			new SqlParameter("@DoctorKey",doctorKey),
			new SqlParameter("@FormCode",formCode)};
			// Only SqlException is caught; other exceptions, such as argument errors raised before
			// the command reaches the server, pass through unchanged.
			try
			{
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_QuotasPatientsDelete", sqlParams);
			}
			catch (SqlException x)
			{
				HandleError(sqlParams, x, "BELVONIA_QuotasPatientsDelete");
			}
		}
		/// <summary>
		/// The caller's ds is never filled. On success it is replaced by the new DataSet that
		/// ExecuteDataset builds; on a SqlException, HandleError throws. So the return is reached
		/// only after a successful call.
		/// </summary>
		public override DataSet QuotasPatientsGet(DataSet ds, string mode, string projectCode, string patientCode, string doctorKey, string formCode, DateTime quotasDate)
		{
			// quotasDate is inferred as a SQL datetime parameter. A value before 1 January 1753,
			// such as DateTime.MinValue, falls outside that range and fails on the client with
			// SqlTypeException, which bypasses HandleError.
			SqlParameter[] sqlParams = new SqlParameter[] {
			new SqlParameter("@Mode",mode),
			new SqlParameter("@ProjectCode",projectCode),
			new SqlParameter("@PatientCode",patientCode),
			new SqlParameter("@DoctorKey",doctorKey),
			new SqlParameter("@FormCode",formCode),
			new SqlParameter("@QuotasDate",quotasDate)};
			try
			{
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_QuotasPatientsGet", sqlParams);
			}
			catch (SqlException x)
			{
				HandleError(sqlParams, x, "BELVONIA_QuotasPatientsGet");
			}
			return ds;
		}
		/// <summary>
		/// Sends four values; unlike Get, no form code or date. If the procedure returns several
		/// result sets, the DataSet holds one table for each.
		/// </summary>
		public override DataSet QuotasPatientsList(DataSet ds, string mode, string projectCode, string patientCode, string doctorKey)
		{
			SqlParameter[] sqlParams = new SqlParameter[] {
			new SqlParameter("@Mode",mode),
			new SqlParameter("@ProjectCode",projectCode),
			new SqlParameter("@PatientCode",patientCode),
			new SqlParameter("@DoctorKey",doctorKey)};
			try
			{
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_QuotasPatientsList", sqlParams);
			}
			catch (SqlException x)
			{
				HandleError(sqlParams, x, "BELVONIA_QuotasPatientsList");
			}
			return ds;
		}
		/// <summary>
		/// The count comes back inside a DataSet, since ExecuteDataset is used rather than a scalar
		/// call, so callers read it from whatever table the procedure returns.
		/// </summary>
		public override DataSet QuotasPatientsCount(DataSet ds, string mode, string projectCode, string patientCode, string doctorKey, string formCode)
		{
			SqlParameter[] sqlParams = new SqlParameter[] {
			new SqlParameter("@Mode",mode),
			new SqlParameter("@ProjectCode",projectCode),
			new SqlParameter("@PatientCode",patientCode),
			new SqlParameter("@DoctorKey",doctorKey),
			new SqlParameter("@FormCode",formCode)};
			try
			{
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_QuotasPatientsCount", sqlParams);
			}
			catch (SqlException x)
			{
				HandleError(sqlParams, x, "BELVONIA_QuotasPatientsCount");
			}
			return ds;
		}
		
		
		
		#endregion
#region ProjectHelpers
/// <summary>
/// Sends all nine values exactly as supplied, creation and modification stamps included; no
/// timestamps are generated here.
/// </summary>
public override void ProjectHelpersInsert(string mode, string projectCode, string interveningKey, string helperKey, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
{
	SqlParameter[] sqlParams = new SqlParameter[] {			
	new SqlParameter("@Mode",mode),			
	new SqlParameter("@ProjectCode",projectCode),			
	new SqlParameter("@InterveningKey",interveningKey),			
	new SqlParameter("@HelperKey",helperKey),			
	new SqlParameter("@CreatedDate",createdDate),			
	new SqlParameter("@CreatedBy",createdBy),			
	new SqlParameter("@ModifiedDate",modifiedDate),			
	new SqlParameter("@ModifiedBy",modifiedBy),
	new SqlParameter("@LastUpdate",lastUpdate)};			
	try
	{
		SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_ProjectHelpersInsert", sqlParams);
	}
	catch(SqlException x)
	{
		HandleError(sqlParams, x, "BELVONIA_ProjectHelpersInsert");
	}
}
/// <summary>
/// The procedure receives seven parameters: the four keys, the modification stamps and LastUpdate.
/// </summary>
public override void ProjectHelpersUpdate(string mode, string projectCode, string interveningKey, string helperKey, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
{
		SqlParameter[] sqlParams = new SqlParameter[] {			
		new SqlParameter("@Mode",mode),			
		new SqlParameter("@ProjectCode",projectCode),			
		new SqlParameter("@InterveningKey",interveningKey),			
		new SqlParameter("@HelperKey",helperKey),				
		new SqlParameter("@ModifiedDate",modifiedDate),			
		new SqlParameter("@ModifiedBy",modifiedBy),
		new SqlParameter("@LastUpdate",lastUpdate)};			
		try
		{
			SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_ProjectHelpersUpdate", sqlParams);
		}
		catch(SqlException x)
		{
			HandleError(sqlParams, x, "BELVONIA_ProjectHelpersUpdate");
		}
}
/// <summary>
/// Nothing is returned, so a delete that matches no rows looks the same to the caller as one that
/// removed rows.
/// </summary>
public override void ProjectHelpersDelete(string mode, string projectCode, string interveningKey, string helperKey)
{
		SqlParameter[] sqlParams = new SqlParameter[] {
		new SqlParameter("@Mode",mode),			
		new SqlParameter("@ProjectCode",projectCode),			
		new SqlParameter("@InterveningKey",interveningKey),			
		new SqlParameter("@HelperKey",helperKey)
		};
		try
		{
			SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_ProjectHelpersDelete", sqlParams);
		}
		catch(SqlException x)
		{
			HandleError(sqlParams, x, "BELVONIA_ProjectHelpersDelete");
		}
}
/// <summary>
/// Takes the same four values as List and Count; the three differ only in the procedure they call.
/// </summary>
public override DataSet ProjectHelpersGet(DataSet ds, string mode, string projectCode, string interveningKey, string helperKey)
{
	SqlParameter[] sqlParams = new SqlParameter[] {						
	new SqlParameter("@Mode",mode),			
	new SqlParameter("@ProjectCode",projectCode),			
	new SqlParameter("@InterveningKey",interveningKey),			
	new SqlParameter("@HelperKey",helperKey)
	};			
	try
	{
		ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_ProjectHelpersGet", sqlParams);
	}
	catch(SqlException x)
	{
		HandleError(sqlParams, x, "BELVONIA_ProjectHelpersGet");
	}
	return ds;
}
public override DataSet ProjectHelpersList(DataSet ds, string mode, string projectCode, string interveningKey, string helperKey)
{
	SqlParameter[] sqlParams = new SqlParameter[] {						
	new SqlParameter("@Mode",mode),			
	new SqlParameter("@ProjectCode",projectCode),			
	new SqlParameter("@InterveningKey",interveningKey),			
	new SqlParameter("@HelperKey",helperKey)
	};			
	try
	{
		ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_ProjectHelpersList", sqlParams);
	}
	catch(SqlException x)
	{
		HandleError(sqlParams, x, "BELVONIA_ProjectHelpersList");
	}
	return ds;
}
/// <summary>
/// Same four parameters as Get and List; the count arrives as table content in the returned
/// DataSet.
/// </summary>
public override DataSet ProjectHelpersCount(DataSet ds, string mode, string projectCode, string interveningKey, string helperKey)
{
	SqlParameter[] sqlParams = new SqlParameter[] {						
	new SqlParameter("@Mode",mode),			
	new SqlParameter("@ProjectCode",projectCode),			
	new SqlParameter("@InterveningKey",interveningKey),			
	new SqlParameter("@HelperKey",helperKey)
	};			
	try
	{
		ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_ProjectHelpersCount", sqlParams);
	}
	catch(SqlException x)
	{
		HandleError(sqlParams, x, "BELVONIA_ProjectHelpersCount");
	}
	return ds;
}
#endregion

#region MulticriteriaSearchResults
/// <summary>
/// Inserts with all twelve values as supplied, from mode through LastUpdate, stamps included.
/// </summary>
public override void MulticriteriaSearchResultsInsert(string mode, string projectCode, string patientCode, string questionCode, string resultCode, string resultLabel, string retainedFlagCode, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
{
	SqlParameter[] sqlParams = new SqlParameter[] {			
	new SqlParameter("@Mode",mode),			
	new SqlParameter("@ProjectCode",projectCode),			
	new SqlParameter("@PatientCode",patientCode),			
	new SqlParameter("@QuestionCode",questionCode),			
	new SqlParameter("@ResultCode",resultCode),			
	new SqlParameter("@ResultLabel",resultLabel),			
	new SqlParameter("@RetainedFlagCode",retainedFlagCode),			
	new SqlParameter("@CreatedDate",createdDate),			
	new SqlParameter("@CreatedBy",createdBy),			
	new SqlParameter("@ModifiedDate",modifiedDate),			
	new SqlParameter("@ModifiedBy",modifiedBy),
	new SqlParameter("@LastUpdate",lastUpdate)};			
	try
	{
		SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_MulticriteriaSearchResultsInsert", sqlParams);
	}
	catch(SqlException x)
	{
		HandleError(sqlParams, x, "BELVONIA_MulticriteriaSearchResultsInsert");
	}
}
/// <summary>
/// Sends ten parameters: the seven mode, key and result fields, the modification stamps and
/// LastUpdate.
/// </summary>
public override void MulticriteriaSearchResultsUpdate(string mode, string projectCode, string patientCode, string questionCode, string resultCode, string resultLabel, string retainedFlagCode, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
{
		SqlParameter[] sqlParams = new SqlParameter[] {			
		new SqlParameter("@Mode",mode),			
		new SqlParameter("@ProjectCode",projectCode),			
		new SqlParameter("@PatientCode",patientCode),			
		new SqlParameter("@QuestionCode",questionCode),			
		new SqlParameter("@ResultCode",resultCode),			
		new SqlParameter("@ResultLabel",resultLabel),			
		new SqlParameter("@RetainedFlagCode",retainedFlagCode),					
		new SqlParameter("@ModifiedDate",modifiedDate),			
		new SqlParameter("@ModifiedBy",modifiedBy),
		new SqlParameter("@LastUpdate",lastUpdate)};			
		try
		{
			SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_MulticriteriaSearchResultsUpdate", sqlParams);
		}
		catch(SqlException x)
		{
			HandleError(sqlParams, x, "BELVONIA_MulticriteriaSearchResultsUpdate");
		}
}
/// <summary>
/// The six values sent exclude ResultLabel and every stamp.
/// </summary>
public override void MulticriteriaSearchResultsDelete(string mode, string projectCode, string patientCode, string questionCode, string resultCode, string retainedFlagCode)
{
		SqlParameter[] sqlParams = new SqlParameter[] {
		new SqlParameter("@Mode",mode),			
		new SqlParameter("@ProjectCode",projectCode),			
		new SqlParameter("@PatientCode",patientCode),			
		new SqlParameter("@QuestionCode",questionCode),			
		new SqlParameter("@ResultCode",resultCode),			
		new SqlParameter("@RetainedFlagCode",retainedFlagCode)
		};
		try
		{
			SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_MulticriteriaSearchResultsDelete", sqlParams);
		}
		catch(SqlException x)
		{
			HandleError(sqlParams, x, "BELVONIA_MulticriteriaSearchResultsDelete");
		}
}
/// <summary>
/// Sends the same six values as the delete, and returns the DataSet built by ExecuteDataset.
/// </summary>
public override DataSet MulticriteriaSearchResultsGet(DataSet ds, string mode, string projectCode, string patientCode, string questionCode, string resultCode, string retainedFlagCode)
{
	SqlParameter[] sqlParams = new SqlParameter[] {						
	new SqlParameter("@Mode",mode),			
	new SqlParameter("@ProjectCode",projectCode),			
	new SqlParameter("@PatientCode",patientCode),			
	new SqlParameter("@QuestionCode",questionCode),			
	new SqlParameter("@ResultCode",resultCode),			
	new SqlParameter("@RetainedFlagCode",retainedFlagCode)
	};			
	try
	{
		ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_MulticriteriaSearchResultsGet", sqlParams);
	}
	catch(SqlException x)
	{
		HandleError(sqlParams, x, "BELVONIA_MulticriteriaSearchResultsGet");
	}
	return ds;
}
/// <summary>
/// Sends five values: no result code and no result label.
/// </summary>
public override DataSet MulticriteriaSearchResultsList(DataSet ds, string mode, string projectCode, string patientCode, string questionCode, string retainedFlagCode)
{
	SqlParameter[] sqlParams = new SqlParameter[] {						
	new SqlParameter("@Mode",mode),			
	new SqlParameter("@ProjectCode",projectCode),			
	new SqlParameter("@PatientCode",patientCode),			
	new SqlParameter("@QuestionCode",questionCode),			
	new SqlParameter("@RetainedFlagCode",retainedFlagCode)
	};			
	try
	{
		ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_MulticriteriaSearchResultsList", sqlParams);
	}
	catch(SqlException x)
	{
		HandleError(sqlParams, x, "BELVONIA_MulticriteriaSearchResultsList");
	}
	return ds;
}
/// <summary>
/// Unlike Get and List, this also sends ResultLabel, seven values in all.
/// </summary>
public override DataSet MulticriteriaSearchResultsCount(DataSet ds, string mode, string projectCode, string patientCode, string questionCode, string resultCode, string resultLabel, string retainedFlagCode)
{
	SqlParameter[] sqlParams = new SqlParameter[] {						
	new SqlParameter("@Mode",mode),			
	new SqlParameter("@ProjectCode",projectCode),			
	new SqlParameter("@PatientCode",patientCode),			
	new SqlParameter("@QuestionCode",questionCode),			
	new SqlParameter("@ResultCode",resultCode),			
	new SqlParameter("@ResultLabel",resultLabel),			
	new SqlParameter("@RetainedFlagCode",retainedFlagCode)
	};			
	try
	{
		ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_MulticriteriaSearchResultsCount", sqlParams);
	}
	catch(SqlException x)
	{
		HandleError(sqlParams, x, "BELVONIA_MulticriteriaSearchResultsCount");
	}
	return ds;
}
#endregion


		#region Private Methods
		/// <summary>
		/// Builds a message naming the procedure and every parameter value, then rethrows with the
		/// SqlException as inner exception so its details stay reachable. Example: "Error Executing
		/// BELVONIA_ProjectHelpersGet: ... \r\n@Mode=...\r\n".
		/// </summary>
		private void HandleError(SqlParameter[] paramArray,SqlException x,string sprocName)
		{			
			string errMessage = "Error Executing " + sprocName + ": " + x.Message + " \r\n";	
			foreach(SqlParameter p in paramArray)
			{
				// String concatenation turns a null Value into empty text, so a line such as
				// '@ResultLabel=' with nothing after it marks a null argument.
				errMessage += p.ParameterName + "=" + p.Value + "\r\n";
			}
			// The thrown type is plain System.Exception, so a caller catching SqlException will
			// not see it. Such a caller must catch Exception and read InnerException to reach the
			// server error.
			throw new System.Exception(errMessage,x);
		}
		#endregion
	}
}
