/*
 * Maps the project provider's follow-up and visibility operations onto SQL Server stored
 * procedures, one procedure per method. Each method packs its arguments into a SqlParameter array
 * and runs one procedure through SqlHelper against the class's _cnn. Every method except
 * FollowUpsUpdateEchantillon also adds the signed-in user's key from the ASP.NET profile. Write
 * operations use ExecuteNonQuery and return nothing. Read operations use ExecuteDataset and return
 * the resulting DataSet. A SqlException is handed to HandleError together with the parameters and
 * the procedure name. The methods share only _cnn and the current request's profile, and they need
 * no particular call order.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Security.Permissions;
using System.Web;
using System.Xml.Serialization;
using Privetec.ApplicationBlocks.Data;

namespace Privetec.Providers
{
  public partial class SqlProjectProvider : ProjectProvider
  {
    //*********************************************************************
    //
    // CRUD an SQL database 
    //
    //*********************************************************************

    /// <summary>
    /// User actions monitoring
    /// </summary>
    public override void FollowUpsInsert(
      string mode,
      string projectCode,
      string followupLabel,
      string actionCode,
      string sourceRoleCode,
      string sourceRole_FR,
      string sourceRole_EN,
      string sourceKey,
      string sourceInformation,
      string initialSourceRoleCode,
      string initialSourceRole_FR,
      string initialSourceRole_EN,
      string initialSourceKey,
      string initialSourceInformation,
      string destinationRoleCode,
      string destinationRole_FR,
      string destinationRole_EN,
      string destinationKey,
      string destinationInformation,
      string patientCode,
      string patientInformation,
      string geographicalSectorCode,
      string geographicalSector,
      DateTime followupDate,
      DateTime initialFollowupDate,
      DateTime followupDeadLine,
      string followupTypeCode,
      string followupType_FR,
      string followupType_EN,
      string followupStatusCode,
      string followupStatus_FR,
      string followupStatus_EN,
      string formCode,
      string questionCode,
      string choiceCode,
      int retardNumber,
      string associateTreatmentCode,
      string echantillonFlagCode,
      string createdBy,
      DateTime createdDate,
      string modifiedBy,
      DateTime modifiedDate,
      DateTime lastUpdate)
    {
    
      // Parameters are matched to the procedure by name, so their order here does not matter, but
      // every name must exist in BELVONIA_FollowUpsInsert. The signed-in user's key is read from the
      // ASP.NET profile rather than taken as an argument, so this method only works inside a web
      // request with a profile that has InterveningKey set; a missing HttpContext or profile value
      // throws before the database is reached.
      SqlParameter[] parameters = 
		  { new SqlParameter("@Mode", mode),		
			new SqlParameter("@InterveningKey", HttpContext.Current.Profile ["InterveningKey"].ToString ()),
			new SqlParameter("@ProjectCode", projectCode),
			new SqlParameter("@FollowupLabel", followupLabel),
			new SqlParameter("@ActionCode", actionCode),
			new SqlParameter("@SourceRoleCode", sourceRoleCode),
			new SqlParameter("@SourceRole_FR", sourceRole_FR),
			new SqlParameter("@SourceRole_EN", sourceRole_EN),
			new SqlParameter("@SourceKey", sourceKey),
			new SqlParameter("@SourceInformation", sourceInformation),
			new SqlParameter("@InitialSourceRoleCode", initialSourceRoleCode),
			new SqlParameter("@InitialSourceRole_FR", initialSourceRole_FR),
			new SqlParameter("@InitialSourceRole_EN", initialSourceRole_EN),
			new SqlParameter("@InitialSourceKey", initialSourceKey),
			new SqlParameter("@InitialSourceInformation", initialSourceInformation),
			new SqlParameter("@DestinationRoleCode", destinationRoleCode),
			new SqlParameter("@DestinationRole_FR", destinationRole_FR),
			new SqlParameter("@DestinationRole_EN", destinationRole_EN),
			new SqlParameter("@DestinationKey", destinationKey),
			new SqlParameter("@DestinationInformation", destinationInformation),
			new SqlParameter("@PatientCode", patientCode),
			new SqlParameter("@PatientInformation", patientInformation),
			new SqlParameter("@GeographicalSectorCode", geographicalSectorCode),
			new SqlParameter("@GeographicalSector", geographicalSector),
			new SqlParameter("@FollowupDate", followupDate),
			new SqlParameter("@InitialFollowupDate", initialFollowupDate),
			new SqlParameter("@FollowupDeadLine", followupDeadLine),
			new SqlParameter("@FollowupTypeCode", followupTypeCode),
			new SqlParameter("@FollowupType_FR", followupType_FR),
			new SqlParameter("@FollowupType_EN", followupType_EN),
			new SqlParameter("@FollowupStatusCode", followupStatusCode),
			new SqlParameter("@FollowupStatus_FR", followupStatus_FR),
			new SqlParameter("@FollowupStatus_EN", followupStatus_EN),
			new SqlParameter("@FormCode", formCode),
			new SqlParameter("@QuestionCode", questionCode),
			new SqlParameter("@ChoiceCode", choiceCode),
			new SqlParameter("@RetardNumber", retardNumber),
			new SqlParameter("@AssociateTreatmentCode", associateTreatmentCode),
			new SqlParameter("@EchantillonFlagCode", echantillonFlagCode),
			new SqlParameter("@CreatedBy", createdBy),
			new SqlParameter("@CreatedDate", createdDate),
			new SqlParameter("@ModifiedBy", modifiedBy),
			new SqlParameter("@ModifiedDate", modifiedDate),
			new SqlParameter("@LastUpdate", lastUpdate)};

			

			// Only SqlException is caught here. The profile read above runs before this try, so
			// its failure is never passed to HandleError. A DateTime value makes its parameter
			// SqlDbType.DateTime, so a date before 1753, such as default(DateTime) in year 1,
			// fails with SqlTypeException, which this catch also lets through.
			try
			{
				// A string argument that is null leaves its parameter without a value, and
				// SqlClient then sends it as not supplied. The procedure uses its own default, or
				// fails with SqlException if it has none. Pass DBNull.Value to store a SQL NULL.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_FollowUpsInsert" , parameters);
			}
			catch (SqlException sqlError)
			{
				// HandleError gets the same parameter array and the procedure name. Nothing
				// follows the catch, so whether the caller sees an exception depends entirely on
				// HandleError.
				HandleError(parameters, sqlError, "BELVONIA_FollowUpsInsert");
			}
		}

		/// <summary>
		/// User actions monitoring
		/// </summary>
		public override void FollowUpsUpdate(
      string mode,
      string projectCode,
      string followupLabel,
      string actionCode,
      string sourceRoleCode,
      string sourceRole_FR,
      string sourceRole_EN,
      string sourceKey,
      string sourceInformation,
      string initialSourceRoleCode,
      string initialSourceRole_FR,
      string initialSourceRole_EN,
      string initialSourceKey,
      string initialSourceInformation,
      string destinationRoleCode,
      string destinationRole_FR,
      string destinationRole_EN,
      string destinationKey,
      string destinationInformation,
      string patientCode,
      string patientInformation,
      string geographicalSectorCode,
      string geographicalSector,
      DateTime followupDate,
      DateTime initialFollowupDate,
      DateTime followupDeadLine,
      string followupTypeCode,
      string followupType_FR,
      string followupType_EN,
      string followupStatusCode,
      string followupStatus_FR,
      string followupStatus_EN,
      string formCode,
      string questionCode,
      string choiceCode,
      int retardNumber,
      string associateTreatmentCode,
      string echantillonFlagCode,
      string createdBy,
      DateTime createdDate,
      string modifiedBy,
      DateTime modifiedDate,
      DateTime lastUpdate)
    {
    
      // Carries the same names as FollowUpsInsert except @CreatedBy and @CreatedDate, so
      // BELVONIA_FollowUpsUpdate must declare each name in this list. Reading InterveningKey has
      // the same web-request requirement as in the insert.
      SqlParameter[] parameters = 
       { new SqlParameter("@Mode", mode),		
			  new SqlParameter("@InterveningKey", HttpContext.Current.Profile ["InterveningKey"].ToString ()),
			  new SqlParameter("@ProjectCode", projectCode),
			  new SqlParameter("@FollowupLabel", followupLabel),
			  new SqlParameter("@ActionCode", actionCode),
			  new SqlParameter("@SourceRoleCode", sourceRoleCode),
			  new SqlParameter("@SourceRole_FR", sourceRole_FR),
			  new SqlParameter("@SourceRole_EN", sourceRole_EN),
			  new SqlParameter("@SourceKey", sourceKey),
			  new SqlParameter("@SourceInformation", sourceInformation),
			  new SqlParameter("@InitialSourceRoleCode", initialSourceRoleCode),
			  new SqlParameter("@InitialSourceRole_FR", initialSourceRole_FR),
			  new SqlParameter("@InitialSourceRole_EN", initialSourceRole_EN),
			  new SqlParameter("@InitialSourceKey", initialSourceKey),
			  new SqlParameter("@InitialSourceInformation", initialSourceInformation),
			  new SqlParameter("@DestinationRoleCode", destinationRoleCode),
			  new SqlParameter("@DestinationRole_FR", destinationRole_FR),
			  new SqlParameter("@DestinationRole_EN", destinationRole_EN),
			  new SqlParameter("@DestinationKey", destinationKey),
			  new SqlParameter("@DestinationInformation", destinationInformation),
			  new SqlParameter("@PatientCode", patientCode),
			  new SqlParameter("@PatientInformation", patientInformation),
			  new SqlParameter("@GeographicalSectorCode", geographicalSectorCode),
			  new SqlParameter("@GeographicalSector", geographicalSector),
			  new SqlParameter("@FollowupDate", followupDate),
			  new SqlParameter("@InitialFollowupDate", initialFollowupDate),
			  new SqlParameter("@FollowupDeadLine", followupDeadLine),
			  new SqlParameter("@FollowupTypeCode", followupTypeCode),
			  new SqlParameter("@FollowupType_FR", followupType_FR),
			  new SqlParameter("@FollowupType_EN", followupType_EN),
			  new SqlParameter("@FollowupStatusCode", followupStatusCode),
			  new SqlParameter("@FollowupStatus_FR", followupStatus_FR),
			  new SqlParameter("@FollowupStatus_EN", followupStatus_EN),
			  new SqlParameter("@FormCode", formCode),
			  new SqlParameter("@QuestionCode", questionCode),
			  new SqlParameter("@ChoiceCode", choiceCode),
			  new SqlParameter("@RetardNumber", retardNumber),
			  new SqlParameter("@AssociateTreatmentCode", associateTreatmentCode),
			  new SqlParameter("@EchantillonFlagCode", echantillonFlagCode),
			  new SqlParameter("@ModifiedBy", modifiedBy),
			  new SqlParameter("@ModifiedDate", modifiedDate),
			  new SqlParameter("@LastUpdate", lastUpdate)};

			

			// As in the insert, only SqlException is routed to HandleError. Profile or date-range
			// failures propagate unchanged.
			try
			{
				// The procedure alone decides which row these values update. This method does not
				// look at the outcome, so an update that matches no row still returns normally.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_FollowUpsUpdate" , parameters);
			}
			catch (SqlException sqlError)
			{
				// Passes the parameter array so that HandleError can report the values that were
				// sent with the failed call.
				HandleError(parameters, sqlError, "BELVONIA_FollowUpsUpdate");
			}
		}

		/// <summary>
		/// User actions monitoring
		/// </summary>
		public override void FollowUpsDelete(
      string mode,
      string projectCode,
      string actionCode,
      string patientCode,
      string followupTypeCode)
    {
    
      // Sends four identifying codes, the mode and the user's key, with no audit fields. A null
      // code is sent as not supplied, so the procedure's default for that parameter applies.
      SqlParameter[] parameters = 
       { new SqlParameter("@Mode", mode),		
			  new SqlParameter("@InterveningKey", HttpContext.Current.Profile ["InterveningKey"].ToString ()),
			  new SqlParameter("@ProjectCode", projectCode),
			  new SqlParameter("@ActionCode", actionCode),
			  new SqlParameter("@PatientCode", patientCode),
			  new SqlParameter("@FollowupTypeCode", followupTypeCode)};

			

			try
			{
				// ExecuteNonQuery's result, if any, is not used, so a delete that removes nothing
				// is not told apart from one that removes rows.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_FollowUpsDelete" , parameters);
			}
			catch (SqlException sqlError)
			{
				// After HandleError returns, the method simply ends, so the caller learns of a
				// failure only if HandleError throws.
				HandleError(parameters, sqlError, "BELVONIA_FollowUpsDelete");
			}
		}

		/// <summary>
		/// User actions monitoring
		/// </summary>
		public override void FollowUpsDeleteBetweenBeginEndDate(
      string mode,
      string projectCode,
      string patientCode,
      DateTime beginDate,
      DateTime endDate)
    {
    
      // Both bounds are sent as given; whether they are inclusive, and what happens when beginDate
      // is after endDate, depends on BELVONIA_FollowUpsDeleteBetweenBeginEndDate.
      SqlParameter[] parameters = 
       { new SqlParameter("@Mode", mode),		
			  new SqlParameter("@InterveningKey", HttpContext.Current.Profile ["InterveningKey"].ToString ()),
			  new SqlParameter("@ProjectCode", projectCode),
			  new SqlParameter("@PatientCode", patientCode),
			  new SqlParameter("@BeginDate", beginDate),
			  new SqlParameter("@EndDate", endDate)};

			

			// Each DateTime bound becomes a SqlDbType.DateTime parameter, valid only from 1753
			// through 9999. An earlier value throws SqlTypeException at execution, which is not a
			// SqlException and is not caught below.
			try
			{
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_FollowUpsDeleteBetweenBeginEndDate" , parameters);
			}
			catch (SqlException sqlError)
			{
				// Hands over both date parameters with the rest, so HandleError sees the exact
				// range that was sent.
				HandleError(parameters, sqlError, "BELVONIA_FollowUpsDeleteBetweenBeginEndDate");
			}
		}

		/// <summary>
		/// User actions monitoring
		/// </summary>
		public override DataSet FollowUpsGet(
      DataSet ds,
      string mode,
      string projectCode,
      string actionCode,
      string patientCode,
      string followupTypeCode)
    {
    
      // Uses the same key set as FollowUpsDelete (mode, user key, project, action, patient,
      // follow-up type), so a given set of values names the same follow-ups for both procedures.
      SqlParameter[] parameters = 
       { new SqlParameter("@Mode", mode),		
			  new SqlParameter("@InterveningKey", HttpContext.Current.Profile ["InterveningKey"].ToString ()),
			  new SqlParameter("@ProjectCode", projectCode),
			  new SqlParameter("@ActionCode", actionCode),
			  new SqlParameter("@PatientCode", patientCode),
			  new SqlParameter("@FollowupTypeCode", followupTypeCode)};

			

			// Only the ExecuteDataset call is guarded. Building the parameters, including the
			// profile read, happens earlier and can throw straight to the caller.
			try
			{
				// The ds reference is replaced by what ExecuteDataset returns. The DataSet the
				// caller passed in is not filled, and the caller must use the return value.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FollowUpsGet", parameters);
			}
			catch (SqlException sqlError)
			{
				// If HandleError returns instead of throwing, ds was never reassigned. It still
				// holds the caller's argument, possibly null, and that is what gets returned.
				HandleError(parameters, sqlError, "BELVONIA_FollowUpsGet");
			}

			// On success this is the procedure's result. After a handled SqlException it is the
			// DataSet the caller supplied.
			return ds;
		}

		/// <summary>
		/// User actions monitoring
		/// </summary>
		public override DataSet FollowUpsList(
      DataSet ds,
      string mode,
      float topPercent,
      string projectCode,
      string followupLabel,
      string actionCode,
      string sourceRoleCode,
      string sourceRole_FR,
      string sourceRole_EN,
      string sourceKey,
      string sourceInformation,
      string destinationRoleCode,
      string destinationRole_FR,
      string destinationRole_EN,
      string destinationKey,
      string destinationInformation,
      string patientCode,
      string patientInformation,
      string geographicalSectorCode,
      string geographicalSector,
      DateTime followupDate,
      DateTime initialFollowupDate,
      DateTime followupDeadLine,
      string followupTypeCode,
      string followupType_FR,
      string followupType_EN,
      string followupStatusCode,
      string followupStatus_FR,
      string followupStatus_EN,
      string formCode,
      string questionCode,
      string choiceCode,
      int retardNumber,
      string associateTreatmentCode,
      string echantillonFlagCode)
    {
    
      // Sends filter values only, with no initial-source or audit fields. topPercent is a float,
      // so @TopPercent is typed SqlDbType.Real. retardNumber is typed Int. The three DateTime
      // filters share the 1753 lower bound.
      SqlParameter[] parameters = 
       { new SqlParameter("@Mode", mode),		
			  new SqlParameter("@InterveningKey", HttpContext.Current.Profile ["InterveningKey"].ToString ()),
			  new SqlParameter("@TopPercent", topPercent),
			  new SqlParameter("@ProjectCode", projectCode),
			  new SqlParameter("@FollowupLabel", followupLabel),
			  new SqlParameter("@ActionCode", actionCode),
			  new SqlParameter("@SourceRoleCode", sourceRoleCode),
			  new SqlParameter("@SourceRole_FR", sourceRole_FR),
			  new SqlParameter("@SourceRole_EN", sourceRole_EN),
			  new SqlParameter("@SourceKey", sourceKey),
			  new SqlParameter("@SourceInformation", sourceInformation),
			  new SqlParameter("@DestinationRoleCode", destinationRoleCode),
			  new SqlParameter("@DestinationRole_FR", destinationRole_FR),
			  new SqlParameter("@DestinationRole_EN", destinationRole_EN),
			  new SqlParameter("@DestinationKey", destinationKey),
			  new SqlParameter("@DestinationInformation", destinationInformation),
			  new SqlParameter("@PatientCode", patientCode),
			  new SqlParameter("@PatientInformation", patientInformation),
			  new SqlParameter("@GeographicalSectorCode", geographicalSectorCode),
			  new SqlParameter("@GeographicalSector", geographicalSector),
			  new SqlParameter("@FollowupDate", followupDate),
			  new SqlParameter("@InitialFollowupDate", initialFollowupDate),
			  new SqlParameter("@FollowupDeadLine", followupDeadLine),
			  new SqlParameter("@FollowupTypeCode", followupTypeCode),
			  new SqlParameter("@FollowupType_FR", followupType_FR),
			  new SqlParameter("@FollowupType_EN", followupType_EN),
			  new SqlParameter("@FollowupStatusCode", followupStatusCode),
			  new SqlParameter("@FollowupStatus_FR", followupStatus_FR),
			  new SqlParameter("@FollowupStatus_EN", followupStatus_EN),
			  new SqlParameter("@FormCode", formCode),
			  new SqlParameter("@QuestionCode", questionCode),
			  new SqlParameter("@ChoiceCode", choiceCode),
			  new SqlParameter("@RetardNumber", retardNumber),
			  new SqlParameter("@AssociateTreatmentCode", associateTreatmentCode),
			  new SqlParameter("@EchantillonFlagCode", echantillonFlagCode)};

			

			// As in FollowUpsGet, only the database call is inside the try, and only SqlException
			// is caught.
			try
			{
				// The result is whatever BELVONIA_FollowUpsList selects for these filters. How
				// each null or empty filter is treated depends on the procedure.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FollowUpsList", parameters);
			}
			catch (SqlException sqlError)
			{
				// The full filter array goes to HandleError, so every criterion of the failed
				// search is available there.
				HandleError(parameters, sqlError, "BELVONIA_FollowUpsList");
			}

			// A handled failure returns the caller's ds unchanged rather than an empty result.
			return ds;
		}

		/// <summary>
		/// User actions monitoring
		/// </summary>
		public override void FollowUpsManagment(
      string mode,
      string projectCode,
      string actionCode,
      string patientCode)
    {
    
      // Sends only the mode, the user key and three codes. What is managed is decided entirely by
      // BELVONIA_FollowUpsManagment for that mode.
      SqlParameter[] parameters = 
       { new SqlParameter("@Mode", mode),		
			  new SqlParameter("@InterveningKey", HttpContext.Current.Profile ["InterveningKey"].ToString ()),
			  new SqlParameter("@ProjectCode", projectCode),
			  new SqlParameter("@ActionCode", actionCode),
			  new SqlParameter("@PatientCode", patientCode)};

			

			try
			{
				// Returns nothing to the caller. Any rows the procedure changes are visible only
				// through later reads such as FollowUpsGet or FollowUpsList.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_FollowUpsManagment" , parameters);
			}
			catch (SqlException sqlError)
			{
				HandleError(parameters, sqlError, "BELVONIA_FollowUpsManagment");
			}
		}

		/// <summary>
		/// User actions monitoring
		/// </summary>
		public override DataSet FollowUpsCount(
      string mode,
      DataSet ds,
      string projectCode,
      string patientCode,
      DateTime beginDate,
      DateTime endDate)
    {
    
      // The argument order here is mode then ds, unlike FollowUpsGet and FollowUpsList, which take
      // ds first. Callers passing arguments by position must follow each signature. The dates have
      // the SqlDbType.DateTime range limit.
      SqlParameter[] parameters = 
       { new SqlParameter("@Mode", mode),		
			  new SqlParameter("@InterveningKey", HttpContext.Current.Profile ["InterveningKey"].ToString ()),
			  new SqlParameter("@ProjectCode", projectCode),
			  new SqlParameter("@PatientCode", patientCode),
			  new SqlParameter("@BeginDate", beginDate),
			  new SqlParameter("@EndDate", endDate)};

			

			try
			{
				// The counts come back as a DataSet rather than a scalar. Whatever the procedure
				// selects replaces the caller's ds.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_FollowUpsCount", parameters);
			}
			catch (SqlException sqlError)
			{
				HandleError(parameters, sqlError, "BELVONIA_FollowUpsCount");
			}

			// After a SqlException that HandleError does not rethrow, the caller receives its own
			// ds argument back.
			return ds;
		}

		/// <summary>
		/// User actions monitoring
		/// </summary>
		public override void FollowUpsUpdateEchantillon(
      string mode,
      string projectCode,
      string actionCode,
      string echantillonFlagCode,
      string modifiedBy)
    {
    
      // This is the only method here that does not read the ASP.NET profile, so it works without
      // an HttpContext. The modifying user is passed explicitly as modifiedBy.
      SqlParameter[] parameters = 
       { new SqlParameter("@Mode", mode),		
			  new SqlParameter("@ProjectCode", projectCode),
			  new SqlParameter("@ActionCode", actionCode),
			  new SqlParameter("@EchantillonFlagCode", echantillonFlagCode),
			  new SqlParameter("@ModifiedBy", modifiedBy)};

			

			try
			{
				// The procedure name is BELVONIA_FollowUpUpdateEchantillon, with singular
				// FollowUp, unlike the other procedures in this file.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_FollowUpUpdateEchantillon" , parameters);
			}
			catch (SqlException sqlError)
			{
				// The array handed over has no user-key entry, unlike the other methods.
				HandleError(parameters, sqlError, "BELVONIA_FollowUpUpdateEchantillon");
			}
		}

		public override DataSet VisibilityIntervenings(
      string mode,
      DataSet ds,
      string referencementFlag,
      int top,
      string projectCode,
      string interveningKey,
      string interveningRole,
      string sectorCode,
      string structCode)
    {
    
      // top is an int, so @Top is typed SqlDbType.Int. referencementFlag and the codes are
      // strings, and a null one is sent as not supplied.
      SqlParameter[] parameters = 
       { new SqlParameter("@Mode", mode),		
			  new SqlParameter("@ReferencementFlag", referencementFlag),
			  new SqlParameter("@UserKey", HttpContext.Current.Profile ["InterveningKey"].ToString ()),
			  new SqlParameter("@Top", top),
			  new SqlParameter("@ProjectCode", projectCode),
			  new SqlParameter("@InterveningKey", interveningKey),
			  new SqlParameter("@InterveningRole", interveningRole),
			  new SqlParameter("@SectorCode", sectorCode),
			  new SqlParameter("@StructCode", structCode)};

			

			try
			{
				// The rows returned depend on the mode, the flag and the signed-in user's key
				// together. The same arguments can yield different rows for different users.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_VisibilityIntervenings", parameters);
			}
			catch (SqlException sqlError)
			{
				HandleError(parameters, sqlError, "BELVONIA_VisibilityIntervenings");
			}

			return ds;
		}

		public override DataSet VisibilityForms(
      string mode,
      DataSet ds,
      string referencementFlag,
      int top,
      string projectCode,
      string patientCode,
      string formCode)
    {
    
      SqlParameter[] parameters = 
       { new SqlParameter("@Mode", mode),		
			  new SqlParameter("@ReferencementFlag", referencementFlag),
			  new SqlParameter("@UserKey", HttpContext.Current.Profile ["InterveningKey"].ToString ()),
			  new SqlParameter("@Top", top),
			  new SqlParameter("@ProjectCode", projectCode),
			  new SqlParameter("@PatientCode", patientCode),
			  new SqlParameter("@FormCode", formCode)};

			

			try
			{
				// Replaces ds with the procedure's DataSet. The caller's argument survives only if
				// HandleError returns after a SqlException.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_VisibilityForms", parameters);
			}
			catch (SqlException sqlError)
			{
				HandleError(parameters, sqlError, "BELVONIA_VisibilityForms");
			}

			return ds;
		}

		public override DataSet VisibilityWorkPlaces(
      string mode,
      DataSet ds,
      string referencementFlag,
      int top,
      string projectCode,
      string structCode,
      string interveningKey,
      string sectorCode)
    {
    
      SqlParameter[] parameters = 
       { new SqlParameter("@Mode", mode),		
			  new SqlParameter("@ReferencementFlag", referencementFlag),
			  new SqlParameter("@UserKey", HttpContext.Current.Profile ["InterveningKey"].ToString ()),
			  new SqlParameter("@Top", top),
			  new SqlParameter("@ProjectCode", projectCode),
			  new SqlParameter("@StructCode", structCode),
			  new SqlParameter("@InterveningKey", interveningKey),
			  new SqlParameter("@SectorCode", sectorCode)};

			

			try
			{
				// Only this call is guarded. The profile read while building parameters can throw
				// before it.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_VisibilityWorkPlaces", parameters);
			}
			catch (SqlException sqlError)
			{
				HandleError(parameters, sqlError, "BELVONIA_VisibilityWorkPlaces");
			}

			return ds;
		}

		public override DataSet VisibilitySectors(
      string mode,
      DataSet ds,
      string referencementFlag,
      int top,
      string projectCode,
      string interveningKey,
      string interveningRole,
      string sectorCode)
    {
    
      SqlParameter[] parameters = 
       { new SqlParameter("@Mode", mode),		
			  new SqlParameter("@ReferencementFlag", referencementFlag),
			  new SqlParameter("@UserKey", HttpContext.Current.Profile ["InterveningKey"].ToString ()),
			  new SqlParameter("@Top", top),
			  new SqlParameter("@ProjectCode", projectCode),
			  new SqlParameter("@InterveningKey", interveningKey),
			  new SqlParameter("@InterveningRole", interveningRole),
			  new SqlParameter("@SectorCode", sectorCode)};

			

			try
			{
				// The result set is whatever BELVONIA_VisibilitySectors returns for the given mode
				// and top value.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_VisibilitySectors", parameters);
			}
			catch (SqlException sqlError)
			{
				HandleError(parameters, sqlError, "BELVONIA_VisibilitySectors");
			}

			// Returns the procedure's DataSet, or the caller's ds after a SqlException that
			// HandleError does not rethrow.
			return ds;
		}
 }
}
