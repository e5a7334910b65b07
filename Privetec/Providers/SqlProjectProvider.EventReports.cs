/*
 * Maps each provider operation onto one stored procedure. Every method packs its arguments into a
 * SqlParameter array and runs that array through SqlHelper against the connection held in _cnn. On
 * a SqlException it passes the array, the exception and the procedure name to HandleError. Reading
 * methods return the DataSet from ExecuteDataset, and writing methods return nothing. The
 * visibility and event-report methods also read the signed-in user's key from the ASP.NET profile,
 * so they need a live request with a profile; apart from _cnn, calls share no state and can run in
 * any order.
 */
using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Data.SqlClient;
using Privetec.ApplicationBlocks.Data;

namespace Privetec.Providers 
{   
    public partial class SqlProjectProvider : ProjectProvider 
    {
        /// <summary>
        /// Returns the rows that BELVONIA_VisibilityPatients selects for these filters. The
        /// incoming ds is only a fallback: after a successful call the reference is replaced by the
        /// DataSet that ExecuteDataset returns, so the caller's object is not filled in place and
        /// the return value must be used.
        /// </summary>
        public override DataSet VisibilityPatients( 
					string mode
					,DataSet ds
					,string referencementFlag
					,int top
					,string projectCode
					,string patientCode
					,string structCode
					,string interveningKey
					,string interveningRole
					,string sectorCode) 
    	{
			// @UserKey is always the current user's InterveningKey from the profile and is
			// separate from the @InterveningKey argument, so the procedure receives both keys. The
			// profile is read here, before the try, so a missing HttpContext or a null property
			// value raises a NullReferenceException that the SqlException handler below does not
			// catch.
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  				
				  ,new SqlParameter("@ReferencementFlag", referencementFlag)
				  ,new SqlParameter("@UserKey", HttpContext.Current.Profile.GetPropertyValue("InterveningKey").ToString())
				  ,new SqlParameter("@Top", top)

				  ,new SqlParameter("@ProjectCode", projectCode)
				  ,new SqlParameter("@PatientCode", patientCode)
				  ,new SqlParameter("@StructCode", structCode)
				  ,new SqlParameter("@InterveningKey", interveningKey)
				  ,new SqlParameter("@InterveningRole", interveningRole)
				  ,new SqlParameter("@SectorCode", sectorCode)
				};

			try 
			{
				// With CommandType.StoredProcedure, SqlClient binds parameters by name, so their
				// order in the array does not matter, but each name must match one the procedure
				// declares.
				ds = SqlHelper.ExecuteDataset(this._cnn, CommandType.StoredProcedure, "BELVONIA_VisibilityPatients", sqlParameters);
			}
			catch (SqlException exc) 
			{
				// Only SqlException is handled here. If HandleError returns instead of throwing,
				// control falls through to the return with ds still holding whatever the caller
				// passed, possibly null.
				HandleError(sqlParameters, exc, "BELVONIA_VisibilityPatients");
			}

			return(ds);
		}

        /// <summary>
        /// Uses the same pattern as VisibilityPatients, but narrows by action code instead of
        /// structure and sector codes. It calls BELVONIA_VisibilityFollowUps.
        /// </summary>
        public override DataSet VisibilityFollowUps( 
					string mode
					,DataSet ds
					,string referencementFlag
					,int top
					,string projectCode
					,string patientCode
					,string interveningKey
					,string interveningRole
					,string actionCode) 
    	{
			// As in the other visibility calls, @UserKey comes from the profile while
			// @InterveningKey and @InterveningRole come from the caller. Both sources must be
			// available before the procedure runs.
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  				
				  ,new SqlParameter("@ReferencementFlag", referencementFlag)
				  ,new SqlParameter("@UserKey", HttpContext.Current.Profile.GetPropertyValue("InterveningKey").ToString())
				  ,new SqlParameter("@Top", top)

				  ,new SqlParameter("@ProjectCode", projectCode)
				  ,new SqlParameter("@PatientCode", patientCode)
				  ,new SqlParameter("@InterveningKey", interveningKey)
				  ,new SqlParameter("@InterveningRole", interveningRole)
				  ,new SqlParameter("@ActionCode", actionCode)
				};

			try 
			{
				// Replaces ds only when the procedure completes without a SqlException.
				ds = SqlHelper.ExecuteDataset(this._cnn, CommandType.StoredProcedure, "BELVONIA_VisibilityFollowUps", sqlParameters);
			}
			catch (SqlException exc) 
			{
				HandleError(sqlParameters, exc, "BELVONIA_VisibilityFollowUps");
			}

			return(ds);
		}

        /// <summary>
        /// Uses the third visibility variant, which filters by follow-up code. It shares the
        /// argument order mode, ds, flag, top with the other two, so positional callers must keep
        /// that order.
        /// </summary>
        public override DataSet VisibilityEvents( 
					string mode
					,DataSet ds
					,string referencementFlag
					,int top
					,string projectCode
					,string patientCode
					,string interveningKey
					,string interveningRole
					,string followUpCode) 
    	{
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  				
				  ,new SqlParameter("@ReferencementFlag", referencementFlag)
				  ,new SqlParameter("@UserKey", HttpContext.Current.Profile.GetPropertyValue("InterveningKey").ToString())
				  ,new SqlParameter("@Top", top)

				  ,new SqlParameter("@ProjectCode", projectCode)
				  ,new SqlParameter("@PatientCode", patientCode)
				  ,new SqlParameter("@InterveningKey", interveningKey)
				  ,new SqlParameter("@InterveningRole", interveningRole)
				  ,new SqlParameter("@FollowUpCode", followUpCode)
				};

			try 
			{
				// A SqlException leaves ds untouched, so the caller cannot tell an empty result
				// from a handled failure by the return value alone.
				ds = SqlHelper.ExecuteDataset(this._cnn, CommandType.StoredProcedure, "BELVONIA_VisibilityEvents", sqlParameters);
			}
			catch (SqlException exc) 
			{
				HandleError(sqlParameters, exc, "BELVONIA_VisibilityEvents");
			}

			return(ds);
		}

        /// <summary>
        /// Writes one classification row keyed by the two therapeutic class codes. The caller
        /// supplies all eight values, including both creation and modification stamps, and nothing
        /// is returned, so failures surface only through HandleError.
        /// </summary>
        public override void ClassificationsInsert( 
					string mode
					,string therapeuticClass1Code
					,string therapeuticClass2Code
					,System.DateTime createdDate
					,string createdBy
					,System.DateTime modifiedDate
					,string modifiedBy
					,System.DateTime lastUpdate) 
    	{
			// A DateTime argument left at DateTime.MinValue is outside the SQL Server datetime
			// range. It fails during execution with a SqlTypeException, which the SqlException
			// handler does not catch.
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  ,new SqlParameter("@TherapeuticClass1Code", therapeuticClass1Code)
				  ,new SqlParameter("@TherapeuticClass2Code", therapeuticClass2Code)
				  ,new SqlParameter("@CreatedDate", createdDate)
				  ,new SqlParameter("@CreatedBy", createdBy)
				  ,new SqlParameter("@ModifiedDate", modifiedDate)
				  ,new SqlParameter("@ModifiedBy", modifiedBy)
				  ,new SqlParameter("@LastUpdate", lastUpdate)
				};

			try 
			{
				// ExecuteNonQuery's affected-row count is discarded, so an insert that matches
				// nothing looks the same as success.
				SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_ClassificationsInsert", sqlParameters);
			}
			catch (SqlException exc) 
			{
				HandleError(sqlParameters, exc, "BELVONIA_ClassificationsInsert");
			}

		}

        public override void ClassificationsUpdate( 
					string mode
					,string therapeuticClass1Code
					,string therapeuticClass2Code
					,System.DateTime createdDate
					,string createdBy
					,System.DateTime modifiedDate
					,string modifiedBy
					,System.DateTime lastUpdate) 
    	{
			// The parameter set must stay in step with BELVONIA_ClassificationsUpdate. Adding a name
			// the procedure does not declare fails with a SqlException at execution time.
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  ,new SqlParameter("@TherapeuticClass1Code", therapeuticClass1Code)
				  ,new SqlParameter("@TherapeuticClass2Code", therapeuticClass2Code)
				  ,new SqlParameter("@ModifiedDate", modifiedDate)
				  ,new SqlParameter("@ModifiedBy", modifiedBy)
				  ,new SqlParameter("@LastUpdate", lastUpdate)
				};

			try 
			{
				SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_ClassificationsUpdate", sqlParameters);
			}
			catch (SqlException exc) 
			{
				HandleError(sqlParameters, exc, "BELVONIA_ClassificationsUpdate");
			}

		}

        public override void ClassificationsDelete( 
					string mode
					,string therapeuticClass1Code
					,string therapeuticClass2Code) 
    	{
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  ,new SqlParameter("@TherapeuticClass1Code", therapeuticClass1Code)
				  ,new SqlParameter("@TherapeuticClass2Code", therapeuticClass2Code)
				};

			try 
			{
				SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_ClassificationsDelete", sqlParameters);
			}
			catch (SqlException exc) 
			{
				HandleError(sqlParameters, exc, "BELVONIA_ClassificationsDelete");
			}

		}

        /// <summary>
        /// Here ds comes first and mode second, the reverse of the visibility methods, so
        /// positional callers must keep each signature's own order.
        /// </summary>
        public override DataSet ClassificationsGet( 
					DataSet ds
					,string mode
					,string therapeuticClass1Code
					,string therapeuticClass2Code) 
    	{
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  ,new SqlParameter("@TherapeuticClass1Code", therapeuticClass1Code)
				  ,new SqlParameter("@TherapeuticClass2Code", therapeuticClass2Code)
				};

			try 
			{
				// On success the returned DataSet replaces ds, even if it holds no rows.
				ds = SqlHelper.ExecuteDataset(this._cnn, CommandType.StoredProcedure, "BELVONIA_ClassificationsGet", sqlParameters);
			}
			catch (SqlException exc) 
			{
				HandleError(sqlParameters, exc, "BELVONIA_ClassificationsGet");
			}

			return(ds);
		}

        /// <summary>
        /// Filters by the first class code alone, so the result can span every second class code
        /// under it.
        /// </summary>
        public override DataSet ClassificationsList( 
					DataSet ds
					,string mode
					,string therapeuticClass1Code) 
    	{
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  ,new SqlParameter("@TherapeuticClass1Code", therapeuticClass1Code)
				};

			try 
			{
				// On a handled SqlException the method returns the caller's ds unchanged.
				ds = SqlHelper.ExecuteDataset(this._cnn, CommandType.StoredProcedure, "BELVONIA_ClassificationsList", sqlParameters);
			}
			catch (SqlException exc) 
			{
				HandleError(sqlParameters, exc, "BELVONIA_ClassificationsList");
			}

			return(ds);
		}

        public override void ProductCompositionsInsert( 
					string mode
					,string productCode
					,string chimicalCode
					,System.DateTime createdDate
					,string createdBy
					,System.DateTime modifiedDate
					,string modifiedBy
					,System.DateTime lastUpdate) 
    	{
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  ,new SqlParameter("@ProductCode", productCode)
				  ,new SqlParameter("@ChimicalCode", chimicalCode)
				  ,new SqlParameter("@CreatedDate", createdDate)
				  ,new SqlParameter("@CreatedBy", createdBy)
				  ,new SqlParameter("@ModifiedDate", modifiedDate)
				  ,new SqlParameter("@ModifiedBy", modifiedBy)
				  ,new SqlParameter("@LastUpdate", lastUpdate)
				};

			try 
			{
				// This is the same non-query pattern as the classification insert, with no row
				// count returned to the caller.
				SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_ProductCompositionsInsert", sqlParameters);
			}
			catch (SqlException exc) 
			{
				HandleError(sqlParameters, exc, "BELVONIA_ProductCompositionsInsert");
			}

		}

        /// <summary>
        /// Sends the product and chemical codes with the modification stamps to
        /// BELVONIA_ProductCompositionsUpdate.
        /// </summary>
        public override void ProductCompositionsUpdate( 
					string mode
					,string productCode
					,string chimicalCode
					,System.DateTime createdDate
					,string createdBy
					,System.DateTime modifiedDate
					,string modifiedBy
					,System.DateTime lastUpdate) 
    	{
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  ,new SqlParameter("@ProductCode", productCode)
				  ,new SqlParameter("@ChimicalCode", chimicalCode)
				  ,new SqlParameter("@ModifiedDate", modifiedDate)
				  ,new SqlParameter("@ModifiedBy", modifiedBy)
				  ,new SqlParameter("@LastUpdate", lastUpdate)
				};

			try 
			{
				SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_ProductCompositionsUpdate", sqlParameters);
			}
			catch (SqlException exc) 
			{
				HandleError(sqlParameters, exc, "BELVONIA_ProductCompositionsUpdate");
			}

		}

        /// <summary>
        /// Removes a composition by its code pair under the given mode.
        /// </summary>
        public override void ProductCompositionsDelete( 
					string mode
					,string productCode
					,string chimicalCode) 
    	{
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  ,new SqlParameter("@ProductCode", productCode)
				  ,new SqlParameter("@ChimicalCode", chimicalCode)
				};

			try 
			{
				SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_ProductCompositionsDelete", sqlParameters);
			}
			catch (SqlException exc) 
			{
				HandleError(sqlParameters, exc, "BELVONIA_ProductCompositionsDelete");
			}

		}

        /// <summary>
        /// Fetches one composition by the product and chemical code pair and returns the DataSet
        /// produced by BELVONIA_ProductCompositionsGet.
        /// </summary>
        public override DataSet ProductCompositionsGet( 
					DataSet ds
					,string mode
					,string productCode
					,string chimicalCode) 
    	{
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  ,new SqlParameter("@ProductCode", productCode)
				  ,new SqlParameter("@ChimicalCode", chimicalCode)
				};

			try 
			{
				ds = SqlHelper.ExecuteDataset(this._cnn, CommandType.StoredProcedure, "BELVONIA_ProductCompositionsGet", sqlParameters);
			}
			catch (SqlException exc) 
			{
				HandleError(sqlParameters, exc, "BELVONIA_ProductCompositionsGet");
			}

			return(ds);
		}

        /// <summary>
        /// Takes the same parameters as Get but calls the list procedure. Which rows come back for
        /// null codes is decided by BELVONIA_ProductCompositionsList.
        /// </summary>
        public override DataSet ProductCompositionsList( 
					DataSet ds
					,string mode
					,string productCode
					,string chimicalCode) 
    	{
			// This uses the same three parameters as the Get call, so only the procedure name
			// distinguishes a single lookup from a list.
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  ,new SqlParameter("@ProductCode", productCode)
				  ,new SqlParameter("@ChimicalCode", chimicalCode)
				};

			try 
			{
				ds = SqlHelper.ExecuteDataset(this._cnn, CommandType.StoredProcedure, "BELVONIA_ProductCompositionsList", sqlParameters);
			}
			catch (SqlException exc) 
			{
				HandleError(sqlParameters, exc, "BELVONIA_ProductCompositionsList");
			}

			return(ds);
		}

        public override void EventReportsInsert( 
					string mode
					,string ficheTypeCode
					,string projectCode
					,string reportCode
					,string patientCode
					,string doctorCode
					,System.DateTime callDate
					,string eventCode
					,string description
					,System.DateTime eventBeginDate
					,System.DateTime eventEndDate
					,string productCode
					,System.DateTime productBeginDate
					,System.DateTime productEndDate
					,string graviteFlagCode
					,string statusCode
					,string relatedEffectCode
					,System.DateTime createdDate
					,string createdBy
					,System.DateTime modifiedDate
					,string modifiedBy
					,System.DateTime lastUpdate) 
    	{
			// Every one of the seven DateTime arguments is always sent, because DateTime cannot be
			// null. A value left at DateTime.MinValue fails with a SqlTypeException, not a
			// SqlException.
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  ,new SqlParameter("@InterveningKey", HttpContext.Current.Profile.GetPropertyValue("InterveningKey").ToString())
				  ,new SqlParameter("@FicheTypeCode", ficheTypeCode)
				  ,new SqlParameter("@ProjectCode", projectCode)
				  ,new SqlParameter("@ReportCode", reportCode)
				  ,new SqlParameter("@PatientCode", patientCode)
				  ,new SqlParameter("@DoctorCode", doctorCode)
				  ,new SqlParameter("@CallDate", callDate)
				  ,new SqlParameter("@EventCode", eventCode)
				  ,new SqlParameter("@Description", description)
				  ,new SqlParameter("@EventBeginDate", eventBeginDate)
				  ,new SqlParameter("@EventEndDate", eventEndDate)
				  ,new SqlParameter("@ProductCode", productCode)
				  ,new SqlParameter("@ProductBeginDate", productBeginDate)
				  ,new SqlParameter("@ProductEndDate", productEndDate)
				  ,new SqlParameter("@GraviteFlagCode", graviteFlagCode)
				  ,new SqlParameter("@StatusCode", statusCode)
				  ,new SqlParameter("@RelatedEffectCode", relatedEffectCode)
				  ,new SqlParameter("@CreatedDate", createdDate)
				  ,new SqlParameter("@CreatedBy", createdBy)
				  ,new SqlParameter("@ModifiedDate", modifiedDate)
				  ,new SqlParameter("@ModifiedBy", modifiedBy)
				  ,new SqlParameter("@LastUpdate", lastUpdate)
				};

			try 
			{
				// Any SqlException raised by BELVONIA_EventReportsInsert, including one for a
				// parameter name it does not declare, goes to HandleError with the full array for
				// context.
				SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_EventReportsInsert", sqlParameters);
			}
			catch (SqlException exc) 
			{
				HandleError(sqlParameters, exc, "BELVONIA_EventReportsInsert");
			}

		}

        public override void EventReportsUpdate( 
					string mode
					,string ficheTypeCode
					,string projectCode
					,string reportCode
					,string patientCode
					,string doctorCode
					,System.DateTime callDate
					,string eventCode
					,string description
					,System.DateTime eventBeginDate
					,System.DateTime eventEndDate
					,string productCode
					,System.DateTime productBeginDate
					,System.DateTime productEndDate
					,string graviteFlagCode
					,string statusCode
					,string relatedEffectCode
					,System.DateTime createdDate
					,string createdBy
					,System.DateTime modifiedDate
					,string modifiedBy
					,System.DateTime lastUpdate) 
    	{
			// The profile lookup sits outside the try, so calling this outside a web request fails
			// before the database is contacted.
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  ,new SqlParameter("@InterveningKey", HttpContext.Current.Profile.GetPropertyValue("InterveningKey").ToString())
				  ,new SqlParameter("@FicheTypeCode", ficheTypeCode)
				  ,new SqlParameter("@ProjectCode", projectCode)
				  ,new SqlParameter("@ReportCode", reportCode)
				  ,new SqlParameter("@PatientCode", patientCode)
				  ,new SqlParameter("@DoctorCode", doctorCode)
				  ,new SqlParameter("@CallDate", callDate)
				  ,new SqlParameter("@EventCode", eventCode)
				  ,new SqlParameter("@Description", description)
				  ,new SqlParameter("@EventBeginDate", eventBeginDate)
				  ,new SqlParameter("@EventEndDate", eventEndDate)
				  ,new SqlParameter("@ProductCode", productCode)
				  ,new SqlParameter("@ProductBeginDate", productBeginDate)
				  ,new SqlParameter("@ProductEndDate", productEndDate)
				  ,new SqlParameter("@GraviteFlagCode", graviteFlagCode)
				  ,new SqlParameter("@StatusCode", statusCode)
				  ,new SqlParameter("@RelatedEffectCode", relatedEffectCode)
				  ,new SqlParameter("@ModifiedDate", modifiedDate)
				  ,new SqlParameter("@ModifiedBy", modifiedBy)
				  ,new SqlParameter("@LastUpdate", lastUpdate)
				};

			try 
			{
				SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_EventReportsUpdate", sqlParameters);
			}
			catch (SqlException exc) 
			{
				HandleError(sqlParameters, exc, "BELVONIA_EventReportsUpdate");
			}

		}

        /// <summary>
        /// Here ficheTypeCode comes last, after projectCode and reportCode, whereas Insert takes it
        /// before them. Positional callers must follow each method's own order.
        /// </summary>
        public override void EventReportsDelete( 
					string mode
					,string projectCode
					,string reportCode
					,string ficheTypeCode) 
    	{
			// Deletion is keyed by project, report and fiche type codes plus the current user's
			// key from the profile.
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  ,new SqlParameter("@InterveningKey", HttpContext.Current.Profile.GetPropertyValue("InterveningKey").ToString())
				  ,new SqlParameter("@ProjectCode", projectCode)
				  ,new SqlParameter("@ReportCode", reportCode)
				  ,new SqlParameter("@FicheTypeCode", ficheTypeCode)
				};

			try 
			{
				SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_EventReportsDelete", sqlParameters);
			}
			catch (SqlException exc) 
			{
				HandleError(sqlParameters, exc, "BELVONIA_EventReportsDelete");
			}

		}

        /// <summary>
        /// Looks up a report by project, report, fiche type and event codes plus callDate. Because
        /// callDate is a DateTime, a value is always sent, and DateTime.MinValue fails with
        /// SqlTypeException.
        /// </summary>
        public override DataSet EventReportsGet( 
					DataSet ds
					,string mode
					,string projectCode
					,string reportCode
					,string ficheTypeCode
					,string eventCode
					,System.DateTime callDate) 
    	{
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  ,new SqlParameter("@InterveningKey", HttpContext.Current.Profile.GetPropertyValue("InterveningKey").ToString())
				  ,new SqlParameter("@ProjectCode", projectCode)
				  ,new SqlParameter("@ReportCode", reportCode)
				  ,new SqlParameter("@FicheTypeCode", ficheTypeCode)
				  ,new SqlParameter("@EventCode", eventCode)
				  ,new SqlParameter("@CallDate", callDate)
				};

			try 
			{
				// On success ds is replaced by the procedure's result; on a handled SqlException
				// the caller's ds is returned.
				ds = SqlHelper.ExecuteDataset(this._cnn, CommandType.StoredProcedure, "BELVONIA_EventReportsGet", sqlParameters);
			}
			catch (SqlException exc) 
			{
				HandleError(sqlParameters, exc, "BELVONIA_EventReportsGet");
			}

			return(ds);
		}

        /// <summary>
        /// Lists reports for one project and fiche type, passing the current user's key so
        /// BELVONIA_EventReportsList receives it with every call.
        /// </summary>
        public override DataSet EventReportsList( 
					DataSet ds
					,string mode
					,string projectCode
					,string ficheTypeCode) 
    	{
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  ,new SqlParameter("@InterveningKey", HttpContext.Current.Profile.GetPropertyValue("InterveningKey").ToString())
				  ,new SqlParameter("@ProjectCode", projectCode)
				  ,new SqlParameter("@FicheTypeCode", ficheTypeCode)
				};

			try 
			{
				// The list is returned as a new DataSet reference, not merged into the caller's
				// ds.
				ds = SqlHelper.ExecuteDataset(this._cnn, CommandType.StoredProcedure, "BELVONIA_EventReportsList", sqlParameters);
			}
			catch (SqlException exc) 
			{
				HandleError(sqlParameters, exc, "BELVONIA_EventReportsList");
			}

			return(ds);
		}

        /// <summary>
        /// Adds one detail line to a report, keyed by project, report and patient codes with a
        /// keyword, field code and date range. The user's key comes from the profile.
        /// </summary>
        public override void EventReportsDetailsInsert( 
					string mode
					,string projectCode
					,string reportCode
					,string patientCode
					,string keyWord
					,string fieldCode
					,System.DateTime beginDate
					,System.DateTime endDate
					,System.DateTime createdDate
					,string createdBy
					,System.DateTime modifiedDate
					,string modifiedBy
					,System.DateTime lastUpdate) 
    	{
			// The keyword parameter is spelled @keyWord here and in the update below; the name
			// passed must match what the procedure declares.
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  ,new SqlParameter("@InterveningKey", HttpContext.Current.Profile.GetPropertyValue("InterveningKey").ToString())
				  ,new SqlParameter("@ProjectCode", projectCode)
				  ,new SqlParameter("@ReportCode", reportCode)
				  ,new SqlParameter("@PatientCode", patientCode)
				  ,new SqlParameter("@keyWord", keyWord)
				  ,new SqlParameter("@FieldCode", fieldCode)
				  ,new SqlParameter("@BeginDate", beginDate)
				  ,new SqlParameter("@EndDate", endDate)
				  ,new SqlParameter("@CreatedDate", createdDate)
				  ,new SqlParameter("@CreatedBy", createdBy)
				  ,new SqlParameter("@ModifiedDate", modifiedDate)
				  ,new SqlParameter("@ModifiedBy", modifiedBy)
				  ,new SqlParameter("@LastUpdate", lastUpdate)
				};

			try 
			{
				// Like the other writes, it discards the affected-row count, and failure reaches
				// the caller only through HandleError.
				SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_EventReportsDetailsInsert", sqlParameters);
			}
			catch (SqlException exc) 
			{
				HandleError(sqlParameters, exc, "BELVONIA_EventReportsDetailsInsert");
			}

		}

        public override void EventReportsDetailsUpdate( 
					string mode
					,string projectCode
					,string reportCode
					,string patientCode
					,string keyWord
					,string fieldCode
					,System.DateTime beginDate
					,System.DateTime endDate
					,System.DateTime createdDate
					,string createdBy
					,System.DateTime modifiedDate
					,string modifiedBy
					,System.DateTime lastUpdate) 
    	{
			// Both dates and both stamps are always transmitted, so DateTime.MinValue in any of
			// them fails with SqlTypeException.
			SqlParameter[] sqlParameters = new SqlParameter[] 
				{ 
				  new SqlParameter("@Mode", mode)
				  ,new SqlParameter("@InterveningKey", HttpContext.Current.Profile.GetPropertyValue("InterveningKey").ToString())
				  ,new SqlParameter("@ProjectCode", projectCode)
				  ,new SqlParameter("@ReportCode", reportCode)
				  ,new SqlParameter("@PatientCode", patientCode)
				  ,new SqlParameter("@keyWord", keyWord)
				  ,new SqlParameter("@FieldCode", fieldCode)
				  ,new SqlParameter("@BeginDate", beginDate)
				  ,new SqlParameter("@EndDate", endDate)
				  ,new SqlParameter("@ModifiedDate", modifiedDate)
				  ,new SqlParameter("@ModifiedBy", modifiedBy)
				  ,new SqlParameter("@LastUpdate", lastUpdate)
				};

			try 
			{
				SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_EventReportsDetailsUpdate", sqlParameters);
			}
			catch (SqlException exc) 
			{
				// This is the same handling as every other method: only SqlException is routed to
				// HandleError, tagged with BELVONIA_EventReportsDetailsUpdate.
				HandleError(sqlParameters, exc, "BELVONIA_EventReportsDetailsUpdate");
			}

		}

	}
}
