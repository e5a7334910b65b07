/*
 * Wraps a family of stored procedures for form headers, form areas, form details and per-patient
 * form data headers, and every call follows the same path. Each method builds a parameter array
 * that starts with the caller's mode and an InterveningKey read from the current request's
 * profile. It passes that array, with the shared _cnn value, to SqlHelper for exactly one stored
 * procedure. Writes either open and close a reader at once or run a non-query, and reads return
 * the DataSet that SqlHelper produces. A SqlException goes to HandleError with the parameters and
 * procedure name, and any other exception reaches the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Web;
using System.Web.Configuration;
using Privetec.ApplicationBlocks.Data;

namespace Privetec.Providers
{
  /// <summary>
  /// There is the SQL implementation of the project provider
  /// </summary>
  public partial class SqlProjectProvider : ProjectProvider
  {
    /// <summary>
    /// Sends a full header record, creation and modification stamps included, to the insert
    /// procedure. The InterveningKey is read while the array is built, outside the try. A missing
    /// HttpContext, a missing profile or a null key value therefore throws before the procedure is
    /// reached, and that exception never passes through HandleError.
    /// </summary>
    public override void FormHeadersInsert(string mode,  string projectCode , string formCode , string formLabel , string reducedLabel , DateTime createdDate , string createdBy , DateTime modifiedDate , string modifiedBy , DateTime lastUpdate )
    {
      // The initial value only satisfies definite assignment. The variable is overwritten with the
      // procedure name before any statement in the try runs, so HandleError always receives the
      // real name when a SqlException is caught.
      string methodName = "0";
      // SqlClient infers each parameter type from its .NET value: strings go as nvarchar and
      // DateTime values as SQL datetime. A DateTime.MinValue passed for createdDate, modifiedDate
      // or lastUpdate is out of that range. SqlClient rejects it with an overflow exception that
      // is not a SqlException, so it passes the catch below.
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@FormCode", formCode),
					new SqlParameter("@FormLabel", formLabel),
					new SqlParameter("@ReducedLabel", reducedLabel),
					new SqlParameter("@CreatedDate", createdDate),
					new SqlParameter("@CreatedBy", createdBy),
					new SqlParameter("@ModifiedDate", modifiedDate),
					new SqlParameter("@ModifiedBy", modifiedBy),
					new SqlParameter("@LastUpdate", lastUpdate),
				};
      try
      {
        methodName = "BELVONIA_FormHeadersInsert";
        // The procedure runs through a data reader that is closed straight away. Any rows it
        // returns are discarded, and closing releases the reader rather than leaving it open after
        // the call returns.
        SqlHelper.ExecuteReader(_cnn, CommandType.StoredProcedure, "BELVONIA_FormHeadersInsert", paramsArray).Close();
      }
      catch(SqlException err) 
      {
        // Receives the exact array sent to the procedure, so every value of the failed call is
        // available to it. Nothing is rethrown here, so whether the failure reaches the caller
        // depends on HandleError.
        HandleError(paramsArray, err, methodName);
      }
    }    

      
      
   



    /// <summary>
    /// Has the same shape as FormHeadersInsert without the creation fields. It runs through
    /// ExecuteNonQuery, so no reader is opened and the affected-row count that call returns is
    /// ignored; an update that matches no rows looks the same as one that succeeds.
    /// </summary>
    public override void FormHeadersUpdate(string mode,  string projectCode , string formCode , string formLabel , string reducedLabel , DateTime modifiedDate , string modifiedBy , DateTime lastUpdate )
    {
      string methodName = "0";
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@FormCode", formCode),
					new SqlParameter("@FormLabel", formLabel),
					new SqlParameter("@ReducedLabel", reducedLabel),
					new SqlParameter("@ModifiedDate", modifiedDate),
					new SqlParameter("@ModifiedBy", modifiedBy),
					new SqlParameter("@LastUpdate", lastUpdate),
				};
      try
      {
        methodName = "BELVONIA_FormHeadersUpdate";
        SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_FormHeadersUpdate", paramsArray);
      }
      catch(SqlException err) 
      {
        HandleError(paramsArray, err, methodName);
      }
    }    

      
      
   





    /// <summary>
    /// Returns whatever the count procedure yields for a project and form, wrapped in a DataSet;
    /// the ds argument serves only as a fallback. For example, a caller passes its own empty
    /// DataSet and gets a new one from SqlHelper on success. After a SqlException that HandleError
    /// does not rethrow, it gets its own DataSet back untouched.
    /// </summary>
    public override DataSet FormHeadersCount(string mode, DataSet ds, string projectCode , string formCode  )
    {
      string methodName = "0";
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@FormCode", formCode),
				};
      try
      {
        methodName = "BELVONIA_FormHeadersCount";
        // Only the local reference is replaced; the caller's DataSet object is not filled. Callers
        // must use the return value, not the object they passed in.
        ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FormHeadersCount", paramsArray);
      }
      catch(SqlException err) 
      {
        HandleError(paramsArray, err, methodName);
      }
      // Reached on success or after HandleError returns. If the caller passed null and the
      // procedure failed, null is returned.
      return ds;
    }

      
      
   



    /// <summary>
    /// Deletes by project, form and area sequence. sequenceArea is an int variable, not a literal
    /// zero, so the SqlParameter(string, object) overload is chosen and the value is sent as int.
    /// </summary>
    public override void FormAreasDelete(string mode,  string projectCode , string formCode , int sequenceArea )
    {
      string methodName = "0";
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@FormCode", formCode),
					new SqlParameter("@SequenceArea", sequenceArea),
				};
      try
      {
        methodName = "BELVONIA_FormAreasDelete";
        SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_FormAreasDelete", paramsArray);
      }
      catch(SqlException err) 
      {
        HandleError(paramsArray, err, methodName);
      }
    }    

      
      
   





    /// <summary>
    /// Reads one area keyed by project, form and sequence. The result comes only from the procedure
    /// and follows the same fallback rule as FormHeadersCount.
    /// </summary>
    public override DataSet FormAreasGet(string mode, DataSet ds, string projectCode , string formCode , int sequenceArea  )
    {
      string methodName = "0";
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@FormCode", formCode),
					new SqlParameter("@SequenceArea", sequenceArea),
				};
      try
      {
        methodName = "BELVONIA_FormAreasGet";
        ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FormAreasGet", paramsArray);
      }
      catch(SqlException err) 
      {
        HandleError(paramsArray, err, methodName);
      }
      return ds;
    }

      
      
   





    /// <summary>
    /// Lists the areas of a form using only the project and form keys. Its name variable starts
    /// empty instead of "0". That makes no difference, because it is set before the call that can
    /// fail.
    /// </summary>
    public override DataSet FormAreasList(string mode, DataSet ds, string projectCode , string formCode  )
    {
      string method = "";
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@FormCode", formCode),
				};
      try
      {
        method = "BELVONIA_FormAreasList";
        ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FormAreasList", paramsArray);
      }
      catch(SqlException err) 
      {
        HandleError(paramsArray, err, method);
      }
      return ds;
    }
    
    
    /// <summary>
    /// Sends role, category and rank alongside the label and sequence number, plus the full set of
    /// audit stamps. As with the other inserts, the reader is closed immediately and any rows are
    /// dropped.
    /// </summary>
    public override void FormAreasInsert(string mode, string projectCode, string formCode, string areaLabel, int sequenceArea, string roleCode, string categoryCode, int areaRank, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
    {
      string methodName = "0";
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@FormCode", formCode),
					new SqlParameter("@AreaLabel", areaLabel),
					new SqlParameter("@SequenceArea", sequenceArea),
					new SqlParameter("@RoleCode", roleCode),
					new SqlParameter("@CategoryCode", categoryCode),
					new SqlParameter("@AreaRank", areaRank),
					new SqlParameter("@CreatedDate", createdDate),
					new SqlParameter("@CreatedBy", createdBy),
					new SqlParameter("@ModifiedDate", modifiedDate),
					new SqlParameter("@ModifiedBy", modifiedBy),
					new SqlParameter("@LastUpdate", lastUpdate),
				};
      try
      {
        methodName = "BELVONIA_FormAreasInsert";
        SqlHelper.ExecuteReader(_cnn, CommandType.StoredProcedure, "BELVONIA_FormAreasInsert", paramsArray).Close();
      }
      catch(SqlException err) 
      {
        HandleError(paramsArray, err, methodName);
      }
    }    

      
      
   



    /// <summary>
    /// Sends the same area fields as FormAreasInsert minus the creation stamps. sequenceArea
    /// travels with the other values, so whether it acts as the row key or as a new value is
    /// decided inside the procedure.
    /// </summary>
    public override void FormAreasUpdate(string mode, string projectCode, string formCode, string areaLabel, int sequenceArea, string roleCode, string categoryCode, int areaRank, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
    {
      string methodName = "0";
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@FormCode", formCode),
					new SqlParameter("@AreaLabel", areaLabel),
					new SqlParameter("@SequenceArea", sequenceArea),
					new SqlParameter("@RoleCode", roleCode),
					new SqlParameter("@CategoryCode", categoryCode),
					new SqlParameter("@AreaRank", areaRank),
					new SqlParameter("@ModifiedDate", modifiedDate),
					new SqlParameter("@ModifiedBy", modifiedBy),
					new SqlParameter("@LastUpdate", lastUpdate),
				};
      try
      {
        methodName = "BELVONIA_FormAreasUpdate";
        SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_FormAreasUpdate", paramsArray);
      }
      catch(SqlException err) 
      {
        HandleError(paramsArray, err, methodName);
      }
    }    

      
      
   





    /// <summary>
    /// Takes the same key set as FormAreasGet, including the area sequence. It returns the
    /// procedure's DataSet on success, or the caller's ds after a handled SqlException.
    /// </summary>
    public override DataSet FormAreasCount(string mode, DataSet ds, string projectCode , string formCode , int sequenceArea  )
    {
      string methodName = "0";
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@FormCode", formCode),
					new SqlParameter("@SequenceArea", sequenceArea),
				};
      try
      {
        methodName = "BELVONIA_FormAreasCount";
        ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FormAreasCount", paramsArray);
      }
      catch(SqlException err) 
      {
        HandleError(paramsArray, err, methodName);
      }
      return ds;
    }

      
      
   




    /// <summary>
    /// Sends the source (old) and target (new) form code and area sequence as separate parameters,
    /// with one areaRank and a single set of audit stamps. Which rows get copied is decided by the
    /// procedure. Nothing here compares or checks the pairs, so swapped arguments are sent under
    /// each other's names.
    /// </summary>
    public override void FormDetailsCopy(string mode, string projectCode, string newFormCode, string oldFormCode, int newSequenceArea, int oldSequenceArea, 
    int areaRank, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate )
    {
      string methodName = "0";
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@NewFormCode", newFormCode),
					new SqlParameter("@OldFormCode", oldFormCode),
					new SqlParameter("@NewSequenceArea", newSequenceArea),
					new SqlParameter("@OldSequenceArea", oldSequenceArea),
					new SqlParameter("@AreaRank", areaRank),
					new SqlParameter("@CreatedDate", createdDate),
					new SqlParameter("@CreatedBy", createdBy),
					new SqlParameter("@ModifiedDate", modifiedDate),
					new SqlParameter("@ModifiedBy", modifiedBy),
					new SqlParameter("@LastUpdate", lastUpdate),
				};
      try
      {
        methodName = "BELVONIA_FormDetailsCopy";
        // Runs through a reader that is closed at once, as the inserts do, so any rows the copy
        // procedure returns are discarded.
        SqlHelper.ExecuteReader(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDetailsCopy", paramsArray).Close();
      }
      catch(SqlException err) 
      {
        HandleError(paramsArray, err, methodName);
      }
    }
      
      
      
   



    /// <summary>
    /// Narrows the delete to one question inside one area by adding questionCode to the project,
    /// form and sequence keys. The row count from ExecuteNonQuery is ignored, so deleting nothing
    /// raises no error here.
    /// </summary>
    public override void FormDetailsDelete(string mode, string projectCode, string formCode, int sequenceArea, string questionCode)
    {
      string methodName = "0";
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@FormCode", formCode),
					new SqlParameter("@SequenceArea", sequenceArea),
					new SqlParameter("@QuestionCode", questionCode),
				};
      try
      {
        methodName = "BELVONIA_FormDetailsDelete";
        SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDetailsDelete", paramsArray);
      }
      catch(SqlException err) 
      {
        HandleError(paramsArray, err, methodName);
      }
    }    

      
      
   





    /// <summary>
    /// Fetches a single question entry using all four keys. As elsewhere, the ds argument comes
    /// back only when a SqlException is handled without rethrowing.
    /// </summary>
    public override DataSet FormDetailsGet(string mode, DataSet ds, string projectCode , string formCode , int sequenceArea , string questionCode )
    {
      string methodName = "0";
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@FormCode", formCode),
					new SqlParameter("@SequenceArea", sequenceArea),
					new SqlParameter("@QuestionCode", questionCode),
				};
      try
      {
        methodName = "BELVONIA_FormDetailsGet";
        ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDetailsGet", paramsArray);
      }
      catch(SqlException err) 
      {
        HandleError(paramsArray, err, methodName);
      }
      return ds;
    }

      
      
   





    /// <summary>
    /// Takes the same four keys as FormDetailsGet. How the list procedure uses sequenceArea and
    /// questionCode to filter is not decided in this method.
    /// </summary>
    public override DataSet FormDetailsList(string mode, DataSet ds, string projectCode , string formCode , int sequenceArea , string questionCode )
    {
      string method = "";
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@FormCode", formCode),
					new SqlParameter("@SequenceArea", sequenceArea),
					new SqlParameter("@QuestionCode", questionCode),
				};
      try
      {
        method = "BELVONIA_FormDetailsList";
        ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDetailsList", paramsArray);
      }
      catch(SqlException err) 
      {
        HandleError(paramsArray, err, method);
      }
      return ds;
    }
    
    
    
    /// <summary>
    /// questionVisibilityDate is a string, unlike the DateTime audit fields. It is sent as nvarchar
    /// text in whatever format the caller built, and any date conversion happens in the procedure.
    /// </summary>
    public override void FormDetailsInsert(string mode, string projectCode, string formCode, int sequenceArea, string questionCode, int sequenceQuestion, string orientationCode, 
    string visibilityCode, string questionVisibilityCode, string questionVisibilityDate, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
    {
      string methodName = "0";
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@FormCode", formCode),
					new SqlParameter("@SequenceArea", sequenceArea),
					new SqlParameter("@QuestionCode", questionCode),
					new SqlParameter("@SequenceQuestion", sequenceQuestion),
					new SqlParameter("@OrientationCode", orientationCode),
					new SqlParameter("@VisibilityCode", visibilityCode),
					new SqlParameter("@QuestionVisibilityCode", questionVisibilityCode),
					new SqlParameter("@QuestionVisibilityDate", questionVisibilityDate),
					new SqlParameter("@CreatedDate", createdDate),
					new SqlParameter("@CreatedBy", createdBy),
					new SqlParameter("@ModifiedDate", modifiedDate),
					new SqlParameter("@ModifiedBy", modifiedBy),
					new SqlParameter("@LastUpdate", lastUpdate),
				};
      try
      {
        methodName = "BELVONIA_FormDetailsInsert";
        SqlHelper.ExecuteReader(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDetailsInsert", paramsArray).Close();
      }
      catch(SqlException err) 
      {
        HandleError(paramsArray, err, methodName);
      }
    }    

      
      
   



    /// <summary>
    /// Sends the insert's question fields without the creation stamps, again through
    /// ExecuteNonQuery with the affected-row count ignored. questionVisibilityDate is still passed
    /// as text.
    /// </summary>
    public override void FormDetailsUpdate(string mode, string projectCode, string formCode, int sequenceArea, string questionCode, int sequenceQuestion, string orientationCode, 
    string visibilityCode, string questionVisibilityCode, string questionVisibilityDate, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
    {
      string methodName = "0";
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@FormCode", formCode),
					new SqlParameter("@SequenceArea", sequenceArea),
					new SqlParameter("@QuestionCode", questionCode),
					new SqlParameter("@SequenceQuestion", sequenceQuestion),
					new SqlParameter("@OrientationCode", orientationCode),
					new SqlParameter("@VisibilityCode", visibilityCode),
					new SqlParameter("@QuestionVisibilityCode", questionVisibilityCode),
					new SqlParameter("@QuestionVisibilityDate", questionVisibilityDate),
					new SqlParameter("@ModifiedDate", modifiedDate),
					new SqlParameter("@ModifiedBy", modifiedBy),
					new SqlParameter("@LastUpdate", lastUpdate),
				};
      try
      {
        methodName = "BELVONIA_FormDetailsUpdate";
        SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDetailsUpdate", paramsArray);
      }
      catch(SqlException err) 
      {
        HandleError(paramsArray, err, methodName);
      }
    }    

      
      
   





    /// <summary>
    /// Counts question entries by the same four keys as FormDetailsGet. The DataSet comes straight
    /// from the procedure, with the usual fallback to the caller's ds when a SqlException is
    /// handled.
    /// </summary>
    public override DataSet FormDetailsCount(string mode, DataSet ds, string projectCode , string formCode , int sequenceArea , string questionCode )
    {
      string methodName = "0";
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@FormCode", formCode),
					new SqlParameter("@SequenceArea", sequenceArea),
					new SqlParameter("@QuestionCode", questionCode),
				};
      try
      {
        methodName = "BELVONIA_FormDetailsCount";
        ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDetailsCount", paramsArray);
      }
      catch(SqlException err) 
      {
        HandleError(paramsArray, err, methodName);
      }
      return ds;
    }

      
      
   



    /// <summary>
    /// Works on per-patient form data, with patientCode placed between project and form in the key.
    /// The order of entries in the array is free, because SqlClient binds stored-procedure
    /// parameters by name, not by position.
    /// </summary>
    public override void FormDataHeadersDelete(string mode, string projectCode, string patientCode, string formCode)
    {
      string methodName = "0";
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@PatientCode", patientCode),
					new SqlParameter("@FormCode", formCode),
				};
      try
      {
        methodName = "BELVONIA_FormDataHeadersDelete";
        SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDataHeadersDelete", paramsArray);
      }
      catch(SqlException err) 
      {
        HandleError(paramsArray, err, methodName);
      }
    }    

      
      
   





    /// <summary>
    /// Reads one data header for a project, patient and form. On success a new DataSet replaces the
    /// one passed in, and after a handled failure the caller's ds is returned.
    /// </summary>
    public override DataSet FormDataHeadersGet(string mode, DataSet ds, string projectCode , string patientCode , string formCode  )
    {
      string methodName = "0";
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@PatientCode", patientCode),
					new SqlParameter("@FormCode", formCode),
				};
      try
      {
        methodName = "BELVONIA_FormDataHeadersGet";
        ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDataHeadersGet", paramsArray);
      }
      catch(SqlException err) 
      {
        HandleError(paramsArray, err, methodName);
      }
      return ds;
    }

      
      
   





    /// <summary>
    /// Lists data headers with the same three keys as FormDataHeadersGet. Like the other list
    /// methods, it starts its name variable empty, and that value is replaced before the procedure
    /// runs.
    /// </summary>
    public override DataSet FormDataHeadersList(string mode, DataSet ds, string projectCode , string patientCode , string formCode  )
    {
      string method = "";
      SqlParameter[] paramsArray = new SqlParameter[]
      {
					new SqlParameter("@Mode", mode),
					new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
					new SqlParameter("@ProjectCode", projectCode),
					new SqlParameter("@PatientCode", patientCode),
					new SqlParameter("@FormCode", formCode),
				};
      try
      {
        method = "BELVONIA_FormDataHeadersList";
        ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FormDataHeadersList", paramsArray);
      }
      catch(SqlException err) 
      {
        HandleError(paramsArray, err, method);
      }
      return ds;
    }
  }
}
