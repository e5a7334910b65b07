/*
 * Converts rows from the project provider into business objects and sends follow-up edits back to
 * it, sitting between callers and Providers.ProjectProvider.Instance. The write methods pass their
 * arguments, or the columns of a DataRow, to the provider unchanged, apart from parsing dates and
 * numbers. Most Visibility readers come in pairs. A DataTable overload asks the provider for a
 * filtered row set limited by top and referencementFlag. A list overload takes that table, merges
 * it into a DataSet with reference tables from CommunManager, links them by relations on code
 * columns and copies each enriched row into a typed object. Each DataSet is built for one call and
 * is cleared and disposed before the list is returned, so no state is shared between calls.
 */
using System;
using System.Data;
using System.Linq;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Data.SqlClient;
using Providers = Privetec.Providers;
using System.Collections.Generic;
using System.Net.Security;
using System.Net.Mail;
/// <summary>
/// Description résumée de ProjectManager
/// </summary>

namespace BLL
{
    public partial class ProjectManager
  {

    /// <summary>
    /// Sends one follow-up, held as a DataRow, to the provider's FollowUpsUpdate together with
    /// mode. Every listed column must exist in the row's table, or the indexer throws. Text columns
    /// are passed through ToString, so a DBNull value arrives as an empty string. The date columns
    /// are parsed with Convert.ToDateTime, so FollowupDate, InitialFollowupDate, FollowupDeadLine,
    /// CreatedDate, ModifiedDate and LastUpdate must each hold a parseable date. A DBNull gives an
    /// empty string, which throws before the provider is reached.
    /// </summary>
    public static void FollowUpUpdateRow(string mode, DataRow objFollowUp)
    {

      // RetardNumber is the only numeric column that may be empty; it then falls back to 0. For
      // example, DBNull gives "" and keeps 0, while "3" gives 3.
      int retardNumber = 0;
      if (!string.IsNullOrEmpty(objFollowUp["RetardNumber"].ToString()))
      {
        // A non-empty value that is not an integer still throws a FormatException here.
        retardNumber = Convert.ToInt32(objFollowUp["RetardNumber"].ToString());
      }

     // The arguments are positional, so their order must match the provider's FollowUpsUpdate
     // signature. Swapping two string columns would still compile but would store values in the
     // wrong fields.
     Providers.ProjectProvider.Instance.FollowUpsUpdate(mode,
                                                          objFollowUp["ProjectCode"].ToString(),
                                                          objFollowUp["FollowupLabel"].ToString(),
                                                          objFollowUp["ActionCode"].ToString(),
                                                          objFollowUp["SourceRoleCode"].ToString(),
                                                          objFollowUp["SourceRole_FR"].ToString(),
                                                          objFollowUp["SourceRole_EN"].ToString(),
                                                          objFollowUp["SourceKey"].ToString(),
                                                          objFollowUp["SourceInformation"].ToString(),
                                                          objFollowUp["InitialSourceRoleCode"].ToString(),
                                                          objFollowUp["InitialSourceRole_FR"].ToString(),
                                                          objFollowUp["InitialSourceRole_EN"].ToString(),
                                                          objFollowUp["InitialSourceKey"].ToString(),
                                                          objFollowUp["InitialSourceInformation"].ToString(),
                                                          objFollowUp["DestinationRoleCode"].ToString(),
                                                          objFollowUp["DestinationRole_FR"].ToString(),
                                                          objFollowUp["DestinationRole_EN"].ToString(),
                                                          objFollowUp["DestinationKey"].ToString(),
                                                          objFollowUp["DestinationInformation"].ToString(),
                                                          objFollowUp["PatientCode"].ToString(),
                                                          objFollowUp["PatientInformation"].ToString(),
                                                          objFollowUp["GeographicalSectorCode"].ToString(),
                                                          objFollowUp["GeographicalSector"].ToString(),
                                                          Convert.ToDateTime(objFollowUp["FollowupDate"].ToString()),
                                                          Convert.ToDateTime(objFollowUp["InitialFollowupDate"].ToString()),
                                                          Convert.ToDateTime(objFollowUp["FollowupDeadLine"].ToString()),
                                                          objFollowUp["FollowupTypeCode"].ToString(),
                                                          objFollowUp["FollowupType_FR"].ToString(),
                                                          objFollowUp["FollowupType_EN"].ToString(),
                                                          objFollowUp["FollowupStatusCode"].ToString(),
                                                          objFollowUp["FollowupStatus_FR"].ToString(),
                                                          objFollowUp["FollowupStatus_EN"].ToString(),
                                                          objFollowUp["FormCode"].ToString(),
                                                          objFollowUp["QuestionCode"].ToString(),
                                                          objFollowUp["ChoiceCode"].ToString(),
                                                          retardNumber,
                                                          objFollowUp["AssociateTreatmentCode"].ToString(),
                                                          objFollowUp["EchantillonFlagCode"].ToString(),
                                                          objFollowUp["CreatedBy"].ToString(),
                                                          Convert.ToDateTime(objFollowUp["CreatedDate"].ToString()),
                                                          objFollowUp["ModifiedBy"].ToString(),
                                                          Convert.ToDateTime(objFollowUp["ModifiedDate"].ToString()),
                                                          Convert.ToDateTime(objFollowUp["LastUpdate"].ToString()));



    }

    /// <summary>
    /// Sets echantillonFlagCode on the follow-ups of one project and action and records modifiedBy;
    /// mode selects the provider's variant and every argument passes through unchanged.
    /// </summary>
    public static void FollowUpsUpdateEchantillon(string mode, string projectCode, string actionCode,
                        string echantillonFlagCode, string modifiedBy)
    {
      Providers.ProjectProvider.Instance.FollowUpsUpdateEchantillon(mode, projectCode, actionCode, echantillonFlagCode, modifiedBy);

    }

    /// <summary>
    /// Deletes the follow-up identified by the object's project, action, patient and follow-up type
    /// codes; it reaches the same provider call as the string overload below.
    /// </summary>
    public static void FollowUpDelete(string mode, Objects.Projects.FollowUp objFollowUp)
    {
      Providers.ProjectProvider.Instance.FollowUpsDelete(mode, objFollowUp.ProjectCode, objFollowUp.ActionCode, objFollowUp.PatientCode, objFollowUp.FollowupTypeCode);
    }

    /// <summary>
    /// Key-based delete for callers that hold the four codes but no FollowUp object.
    /// </summary>
    public static void FollowUpDelete(string mode, string projectCode, string actionCode, string patientCode, string followupTypeCode)
    {
      Providers.ProjectProvider.Instance.FollowUpsDelete(mode, projectCode, actionCode, patientCode, followupTypeCode);
    }


    /// <summary>
    /// Removes a patient's follow-ups in a project between the responsibility's BeginDate and
    /// EndDate; the provider decides whether the bounds are inclusive.
    /// </summary>
    public static void FollowUpsDeleteBetweenBeginEndDate(string mode, Objects.Projects.PatientResponsibilitie objPatientResponsibilitie)
    {
      Providers.ProjectProvider.Instance.FollowUpsDeleteBetweenBeginEndDate(mode, objPatientResponsibilitie.ProjectCode,
                                                                             objPatientResponsibilitie.PatientCode,
                                                                             objPatientResponsibilitie.BeginDate,
                                                                             objPatientResponsibilitie.EndDate);
    }

    /// <summary>
    /// Runs the follow-up operation named by mode for one project, action and patient. It then
    /// recomputes end-of-program state for the whole project, using the "UpdateEndOfProgram" mode
    /// with empty action and patient codes. Returns true only when both calls finish without an
    /// exception.
    /// </summary>
    public static bool FollowUpsManagment(string mode, string projectCode, string actionCode, string patientCode)
    {
      try
      {
        Providers.ProjectProvider.Instance.FollowUpsManagment(mode, projectCode, actionCode, patientCode);
        // This step runs after the first so that it sees the first call's changes. It applies to
        // the whole project, not only the given patient.
        Providers.ProjectProvider.Instance.FollowUpsManagment("UpdateEndOfProgram", projectCode, "", "");

        return true;
      }
      catch
      {
        // Any exception from either provider call is swallowed and reported as false, so the
        // caller cannot tell which step failed. When the first call succeeded and the second
        // threw, the first call's changes are not undone here.
        return false;
      }
    }

    /// <summary>
    /// Reports whether the provider counts at least one follow-up for the patient in the project
    /// between beginDate and endDate, as filtered by mode.
    /// </summary>
    public static bool FollowUpsCount(string mode, string projectCode, string patientCode, DateTime beginDate, DateTime endDate)
    {
      System.Data.DataSet FollowUpsDataset = new System.Data.DataSet();

      bool resultatComptage = false;

      // The provider receives the empty DataSet and returns the one to read, which replaces the
      // local reference.
      FollowUpsDataset = Providers.ProjectProvider.Instance.FollowUpsCount(mode, FollowUpsDataset, projectCode, patientCode, beginDate, endDate);

      // With no table returned the result stays false. A returned table must hold at least one
      // row, because Rows[0] throws on an empty table.
      if (FollowUpsDataset.Tables.Count != 0)
      {
        DataRow row = FollowUpsDataset.Tables[0].Rows[0];
        // The test compares the text of the Count column. Only "0" means no follow-ups; any other
        // text, including an empty string from DBNull, gives true. For example, a Count of 4
        // becomes "4" and returns true.
        if (row["Count"].ToString() == "0")
        {
          resultatComptage = false;
        }
        else
        {
          resultatComptage = true;
        }
      }

      return resultatComptage;
    }

    /// <summary>
    /// Fetches the intervening rows visible for the given project, key, role, sector and structure,
    /// limited by top and referencementFlag, and returns them as a standalone DataTable.
    /// </summary>
    public static System.Data.DataTable VisibilityIntervenings(string mode, string referencementFlag, int top,
                                                               string projectCode, string interveningKey,
                                                               string interveningRole, string sectorCode, string structCode)
    {
      DataSet dataSet = new DataSet();
      DataTable dataTable = new DataTable();
      dataSet = Providers.ProjectProvider.Instance.VisibilityIntervenings(mode, dataSet, referencementFlag, top, projectCode,
                                                                             interveningKey, interveningRole, sectorCode, structCode);
      // Only the first result table is used; when the provider returns none, the caller gets an
      // empty table with no columns.
      if (dataSet.Tables.Count > 0)
        dataTable.Merge(dataSet.Tables[0]);

      return dataTable;
    }

    /// <summary>
    /// Builds Intervening objects with readable labels from the rows of the DataTable overload. It
    /// loads reference data for all codes: intervening types in langue, function and speciality
    /// referenciels, and intervening addresses. These are merged with the rows into one DataSet and
    /// linked by relations from the intervening codes to each lookup. Every call reloads all of
    /// these lookups, so the cost grows with the size of the lookup tables as well as with top.
    /// </summary>
    public static List<Objects.Commun.Intervening> VisibilityIntervenings(string mode, string referencementFlag, int top,
                                                              string projectCode, string interveningKey,
                                                              string interveningRole, string sectorCode,
                                                              string structCode, string langue)
    {
      DataSet dataSet = new DataSet();
      List<Objects.Commun.Intervening> resultList = new List<Objects.Commun.Intervening>();
      DataRow[] rows; //Notation Uniforme

      //Chargement Refrenciels dont on a besoin (TYPE DE CONTACT)
      DataTable typeContactTable = new DataTable();
      // Type labels come in both languages in one table; the loop further down picks LabelFr or
      // LabelEn.
      typeContactTable = BLL.CommunManager.ReferencesList("AllKey", langue, "INTERVENINGTYPE");
      // The merge places tables by TableName, and the "IntType" relation looks this table up as
      // "References", so the name must be set before merging.
      typeContactTable.TableName = "References"; //Type de Contact

      //Chargement Refrenciels dont on a besoin (Fonction Spécialité et Fonction Spécialité)
      DataTable referencielsTable = new DataTable();
      referencielsTable = BLL.CommunManager.ReferencielsList("FUNCTIONSPECIALITY");
      referencielsTable.TableName = "Referenciels";
      // Two filtered views split the single FUNCTIONSPECIALITY list by KeyWord. ToTable later
      // makes each one its own table, "Function" and "Speciality", so a function code and a
      // speciality code with the same value cannot match each other's label.
      DataView functionDataView = new DataView(referencielsTable);
      functionDataView.RowFilter = " KeyWord='FUNCTION'";
      DataView specialityDataView = new DataView(referencielsTable);
      specialityDataView.RowFilter = " KeyWord='SPECIALITY'";

      DataTable intervenings = new DataTable();
      // Calls the DataTable overload above with the same filters; the rename is needed because the
      // relations below refer to "Intervening".
      intervenings = VisibilityIntervenings(mode, referencementFlag, top, projectCode, interveningKey, interveningRole, sectorCode, structCode);
      intervenings.TableName = "Intervening";

      //Chargement Adresses
      DataTable addresses = new DataTable();
      // Loads INTERVENING addresses with empty filters; they are paired with interveners where
      // FieldCode equals InterveningKey.
      addresses = BLL.CommunManager.AddressesList("FieldName", "", "INTERVENING", "");
      addresses.TableName = "Addresses";

      // Each merged table is found later by its TableName; two tables merged under the same name
      // would combine their rows.
      dataSet.Merge(intervenings);
      dataSet.Merge(addresses);
      dataSet.Merge(typeContactTable);
      dataSet.Merge(functionDataView.ToTable("Function"));
      dataSet.Merge(specialityDataView.ToTable("Speciality"));

      // The four label columns are untyped and added after the merge, so they start as DBNull on
      // every row.
      dataSet.Tables["Intervening"].Columns.Add("InterveningTypeLabel");
      dataSet.Tables["Intervening"].Columns.Add("SpecialityLabel");
      dataSet.Tables["Intervening"].Columns.Add("FunctionLabel");
      dataSet.Tables["Intervening"].Columns.Add("Address");

      // The relations are created with createConstraints false, so the lookup tables need no
      // unique key and unmatched codes are allowed. GetChildRows on an intervening row then
      // returns the matching lookup rows, which here act as children even though they are lookups.
      dataSet.Relations.Add("IntAdr", dataSet.Tables["Intervening"].Columns["InterveningKey"], dataSet.Tables["Addresses"].Columns["FieldCode"], false);
      dataSet.Relations.Add("IntFunction", dataSet.Tables["Intervening"].Columns["FunctionCode"], dataSet.Tables["Function"].Columns["Code"], false);
      dataSet.Relations.Add("IntSpeciality", dataSet.Tables["Intervening"].Columns["SpecialityCode"], dataSet.Tables["Speciality"].Columns["Code"], false);
      dataSet.Relations.Add("IntType", dataSet.Tables["Intervening"].Columns["InterveningTypeCode"], dataSet.Tables["References"].Columns["Code"], false);
      foreach (DataRow myIntervening in dataSet.Tables["Intervening"].Rows)
      {
        //ADRESSES
        rows = myIntervening.GetChildRows("IntAdr");
        // When several addresses share one key, the loop leaves the last one in Address. With no
        // match the column stays DBNull and later reads as an empty string. The function,
        // speciality and type loops below follow the same rule.
        foreach (DataRow myAdresse in rows)
        {
          myIntervening["Address"] = myAdresse["Address"];
        }

        //FUNCTION
        rows = myIntervening.GetChildRows("IntFunction");
        foreach (DataRow myIntFunction in rows)
        {
          myIntervening["FunctionLabel"] = myIntFunction["Label"];
        }

        //SPECIALITY
        rows = myIntervening.GetChildRows("IntSpeciality");
        foreach (DataRow myIntSpeciality in rows)
        {
          myIntervening["SpecialityLabel"] = myIntSpeciality["Label"];
        }

        //TYPE DE CONTACT
        rows = myIntervening.GetChildRows("IntType");
        foreach (DataRow myIntType in rows)
        {
          // Only the exact text "FR" selects LabelFr; any other langue, including "fr" or an empty
          // string, gives the English label.
          if (langue == "FR")
          {
            myIntervening["InterveningTypeLabel"] = myIntType["LabelFr"].ToString();
          }
          else
          {
            myIntervening["InterveningTypeLabel"] = myIntType["LabelEn"].ToString();
          }
        }

        Objects.Commun.Intervening resultIntervening = new Objects.Commun.Intervening();
        resultIntervening.InterveningKey = myIntervening["InterveningKey"].ToString();
        resultIntervening.Name = myIntervening["Name"].ToString();
        resultIntervening.FirstName = myIntervening["FirstName"].ToString();
        resultIntervening.Comment = myIntervening["Comment"].ToString();
        // FullName joins FirstName, a space and Name; for example "A" and "B" give "A B", and an
        // empty first name leaves a leading space.
        resultIntervening.FullName = resultIntervening.FirstName + " " + resultIntervening.Name;
        resultIntervening.Address = myIntervening["Address"].ToString();
        // Email and ReferencementFlagLabel are not read from the row; both are set to empty
        // strings.
        resultIntervening.Email = "";
        resultIntervening.Phone = myIntervening["Phone"].ToString();
        resultIntervening.FunctionCode = myIntervening["FunctionCode"].ToString();
        resultIntervening.SpecialityCode = myIntervening["SpecialityCode"].ToString();
        resultIntervening.InterveningTypeCode = myIntervening["InterveningTypeCode"].ToString();
        resultIntervening.ConfidentialInformation = myIntervening["ConfidentialInformation"].ToString();
        resultIntervening.FunctionLabel = myIntervening["FunctionLabel"].ToString();
        resultIntervening.SpecialityLabel = myIntervening["SpecialityLabel"].ToString();
        resultIntervening.InterveningTypeLabel = myIntervening["InterveningTypeLabel"].ToString();
        resultIntervening.ReferencementFlagLabel = "";

        resultList.Add(resultIntervening);
      }
      // The result objects hold only strings taken with ToString, so clearing and disposing the
      // DataSet leaves the returned list intact.
      dataSet.Clear();
      dataSet.Dispose();


      return resultList;
    }

    /// <summary>
    /// Same shape as the intervening table overload, for medical structures filtered by project,
    /// structure, intervening key and sector.
    /// </summary>
    public static DataTable VisibilityWorkPlaces(string mode, string referencementFlag, int top,
                                                 string projectCode, string structCode, string interveningKey, string sectorCode)
    {
      DataSet dataSet = new DataSet();
      DataTable dataTable = new DataTable();
      dataSet = Providers.ProjectProvider.Instance.VisibilityWorkPlaces(mode, dataSet, referencementFlag, top, projectCode,
                                                                          structCode, interveningKey, sectorCode);
      if (dataSet.Tables.Count > 0)
        dataTable.Merge(dataSet.Tables[0]);

      return dataTable;
    }

    /// <summary>
    /// Builds MedicalStruct objects. The work-place rows are joined to the STRUCTTYPE referenciels
    /// and to all geographical sectors, and the matched labels are copied onto each object.
    /// </summary>
    public static List<Objects.Projects.MedicalStruct> VisibilityWorkPlaces(string mode, string referencementFlag, int top,
                                                                             string projectCode, string structCode, string interveningKey, string sectorCode, string langue)
    {
      DataSet dataSet = new DataSet();
      List<Objects.Projects.MedicalStruct> resultList = new List<Objects.Projects.MedicalStruct>();

      //Chargement dans le DataTable des Etablissements Médicaux......
      DataTable workplaces = new DataTable();
      // The table from the overload above is renamed so that the relations below can find it as
      // "MedicalStructs".
      workplaces = VisibilityWorkPlaces(mode, referencementFlag, top, projectCode, structCode, interveningKey, sectorCode);
      workplaces.TableName = "MedicalStructs";

      //Chargement Refrenciels dont on a besoin (SECTEUR)
      DataTable sectorTypeTable = GeographicalSectorsList("All");
      sectorTypeTable.TableName = "Sector";

      //Chargement Refrenciels dont on a besoin (TYPE DE STRUCTURE)
      DataTable typeStructureTable = new DataTable();
      typeStructureTable = BLL.CommunManager.ReferencielsList("MedicalStructReferenciels");
      typeStructureTable.TableName = "Referenciels";
      DataView structTypeDataView = new DataView(typeStructureTable);
      // Filtering by KeyWord keeps only structure-type entries from MedicalStructReferenciels
      // before the view becomes the "StructType" table.
      structTypeDataView.RowFilter = " KeyWord='STRUCTTYPE'";

      dataSet.Merge(workplaces);
      dataSet.Merge(structTypeDataView.ToTable("StructType"));
      dataSet.Merge(sectorTypeTable);

      dataSet.Tables["MedicalStructs"].Columns.Add("StructTypeLabel");
      dataSet.Tables["MedicalStructs"].Columns.Add("GeographicalSectorLabel");

      // These relations are also created without constraints: a missing code leaves the label
      // empty, and with several matches the last label wins.
      dataSet.Relations.Add("MedicalStructs&StructType", dataSet.Tables["MedicalStructs"].Columns["StructTypeCode"], dataSet.Tables["StructType"].Columns["Code"], false);
      dataSet.Relations.Add("MedicalStructs&Sector", dataSet.Tables["MedicalStructs"].Columns["GeographicalSectorCode"], dataSet.Tables["Sector"].Columns["SectorCode"], false);
      foreach (DataRow myMedicalStructs in dataSet.Tables["MedicalStructs"].Rows)
      {

        //STRUCTURE
        DataRow[] structTypeRows = myMedicalStructs.GetChildRows("MedicalStructs&StructType");
        foreach (DataRow structTypeRow in structTypeRows)
        {
          myMedicalStructs["StructTypeLabel"] = structTypeRow["Label"];
        }

        //SECTEUR
        DataRow[] sectorRows = myMedicalStructs.GetChildRows("MedicalStructs&Sector");
        foreach (DataRow sectorRow in sectorRows)
        {
          myMedicalStructs["GeographicalSectorLabel"] = sectorRow["Label"];
        }

        Objects.Projects.MedicalStruct resultMedicalStruct = new Objects.Projects.MedicalStruct();
        // The structure code is read from the FieldCode column of the work-place rows.
        resultMedicalStruct.StructCode = myMedicalStructs["FieldCode"].ToString();
        resultMedicalStruct.CorporateName = myMedicalStructs["CorporateName"].ToString();
        resultMedicalStruct.StructTypeCode = myMedicalStructs["StructTypeCode"].ToString();
        resultMedicalStruct.StructTypeLabel = myMedicalStructs["StructTypeLabel"].ToString();
        // ConfidentialInformation, Comment and ReferencementFlagLabel are left empty rather than
        // read from the row.
        resultMedicalStruct.ConfidentialInformation = "";
        resultMedicalStruct.AddressComplete = myMedicalStructs["AddressComplete"].ToString();
        resultMedicalStruct.Phone = myMedicalStructs["Phone"].ToString();
        resultMedicalStruct.Comment = "";
        resultMedicalStruct.GeographicalSectorLabel = myMedicalStructs["GeographicalSectorLabel"].ToString();
        resultMedicalStruct.ReferencementFlagLabel = "";

        resultList.Add(resultMedicalStruct);
      }

      dataSet.Clear();
      dataSet.Dispose();

      return resultList;
    }

    /// <summary>
    /// Provider query for visible patients; like the other table overloads, it returns only the
    /// first result table, or an empty one.
    /// </summary>
    public static DataTable VisibilityPatients(string mode, string referencementFlag, int top,
                                                string projectCode, string patientCode, string structCode, string interveningKey, string interveningRole, string sectorCode)
    {
      DataSet dataSet = new DataSet();
      DataTable dataTable = new DataTable();
      dataSet = Providers.ProjectProvider.Instance.VisibilityPatients(mode, dataSet, referencementFlag, top, projectCode, patientCode,
                                                                         structCode, interveningKey, interveningRole, sectorCode);
      if (dataSet.Tables.Count > 0)
        dataTable.Merge(dataSet.Tables[0]);

      return dataTable;
    }

    /// <summary>
    /// Builds Patient objects with labels and computed quantities. The table from the overload is
    /// renamed "Patients" and given label columns, then merged with address, referenciel and
    /// reference lookups. Relations on the code columns fill the labels row by row. For each
    /// patient it also asks FollowUpGet for the next visit, so every row costs one more lookup.
    /// </summary>
    public static List<Objects.Projects.Patient> VisibilityPatients(string mode, string referencementFlag, int top,
                                               string projectCode, string patientCode, string structCode, string interveningKey, string interveningRole, string sectorCode, string langue)
    {
      DataTable resultTable = VisibilityPatients(mode, referencementFlag, top, projectCode, patientCode, structCode, interveningKey, interveningRole, sectorCode);
      int unitCapacity = 0;
      // The project's UnitCapacity is read once and used below to turn each patient's prescribed
      // quantity into whole units.
      unitCapacity = BLL.ProjectManager.ProjectsGet("ProjectCode", projectCode, "", langue).UnitCapacity;

      resultTable.TableName = "Patients";
      // The label columns are added before the merge, so the Patients table in the DataSet already
      // carries them.
      resultTable.Columns.Add("FamilySituationLabel");
      resultTable.Columns.Add("SexeLabel");
      resultTable.Columns.Add("ActivityFlagLabel");
      resultTable.Columns.Add("SignFlagLabel");
      resultTable.Columns.Add("BreakFlagLabel");
      resultTable.Columns.Add("SecurityFlagLabel");
      resultTable.Columns.Add("StopFlagLabel");
      resultTable.Columns.Add("StopLabel");
      resultTable.Columns.Add("AddressComplete");
      resultTable.Columns.Add("StatusLabel");
      resultTable.Columns.Add("EndOfProgrammFlagLabel");

      DataRow[] parent;
      DataTable dtAddresses = new DataTable();
      DataTable dtFamilySituations = new DataTable();
      DataTable dtStopLabel = new DataTable();
      DataTable dtOUINON = new DataTable();
      DataTable dtSexeLabel = new DataTable();
      DataTable dtStatus = new DataTable();
      DataTable dtEndFlagCode = new DataTable();

      //Chargement des données pour les Labels
      dtAddresses = BLL.CommunManager.AddressesList("FieldName", "", "PATIENT", "");
      dtAddresses.TableName = "dtAddresses";

      dtFamilySituations = BLL.CommunManager.ReferencielsList("AllKey", "SITUATION");
      dtFamilySituations.TableName = "dtFamilySituations";

      dtStopLabel = BLL.CommunManager.ReferencielsList("AllKey", "INDESIRABLEEVENT");
      dtStopLabel.TableName = "dtStopLabel";

      // The OUINON reference list serves as the yes/no lookup for several flag columns, each
      // through its own relation.
      dtOUINON = BLL.CommunManager.ReferencesList("AllKey", langue, "OUINON");
      dtOUINON.TableName = "dtOUINON";

      dtSexeLabel = BLL.CommunManager.ReferencesList("AllKey", langue, "SEXE");
      dtSexeLabel.TableName = "dtSexeLabel";

      dtStatus = BLL.CommunManager.ReferencesList("AllKey", langue, "STATUSPATIENT");
      dtStatus.TableName = "dtStatus";

      // The same OUINON list is loaded again under its own table name, so both copies can sit in
      // one DataSet.
      dtEndFlagCode = BLL.CommunManager.ReferencesList("AllKey", langue, "OUINON");
      dtEndFlagCode.TableName = "dtEndFlagCode";

      DataSet dataSet = new DataSet();
      dataSet.Merge(resultTable);
      dataSet.Merge(dtFamilySituations);
      dataSet.Merge(dtStopLabel);
      dataSet.Merge(dtOUINON);
      dataSet.Merge(dtSexeLabel);
      dataSet.Merge(dtAddresses);
      dataSet.Merge(dtStatus);
      dataSet.Merge(dtEndFlagCode);

      // Each relation maps one code column of Patients to Code in a lookup table, or to FieldCode
      // for addresses. No constraints are created, so an unmatched code leaves its label DBNull.
      dataSet.Relations.Add("dtPatients&dtFamilySituation", dataSet.Tables["Patients"].Columns["FamilySituationCode"], dataSet.Tables["dtFamilySituations"].Columns["Code"], false);
      dataSet.Relations.Add("dtPatient&dtStopLabel", dataSet.Tables["Patients"].Columns["StopCode"], dataSet.Tables["dtStopLabel"].Columns["Code"], false);
      dataSet.Relations.Add("dtPatient&dtSexeLabel", dataSet.Tables["Patients"].Columns["SexCode"], dataSet.Tables["dtSexeLabel"].Columns["Code"], false);
      dataSet.Relations.Add("dtPatient&dtActivityFlagCode", dataSet.Tables["Patients"].Columns["ActivityFlagCode"], dataSet.Tables["dtOUINON"].Columns["Code"], false);
      dataSet.Relations.Add("dtPatient&dtSignFlagCode", dataSet.Tables["Patients"].Columns["SignFlagCode"], dataSet.Tables["dtOUINON"].Columns["Code"], false);
      dataSet.Relations.Add("dtPatient&dtBreakFlagCode", dataSet.Tables["Patients"].Columns["BreakFlagCode"], dataSet.Tables["dtOUINON"].Columns["Code"], false);
      dataSet.Relations.Add("dtPatient&dtStopFlagCode", dataSet.Tables["Patients"].Columns["StopFlagCode"], dataSet.Tables["dtOUINON"].Columns["Code"], false);
      dataSet.Relations.Add("dtPatient&dtAddresses", dataSet.Tables["Patients"].Columns["PatientCode"], dataSet.Tables["dtAddresses"].Columns["FieldCode"], false);
      dataSet.Relations.Add("dtPatient&dtSecurityFlag", dataSet.Tables["Patients"].Columns["SecurityFlagCode"], dataSet.Tables["dtOUINON"].Columns["Code"], false);
      dataSet.Relations.Add("dtPatient&dtStatus", dataSet.Tables["Patients"].Columns["StatusCode"], dataSet.Tables["dtStatus"].Columns["Code"], false);
      dataSet.Relations.Add("dtPatient&dtEndFlagCode", dataSet.Tables["Patients"].Columns["EndOfProgrammFlagCode"], dataSet.Tables["dtOUINON"].Columns["Code"], false);

      List<Objects.Projects.Patient> resultList = new List<Objects.Projects.Patient>();

      // For each patient, every label loop leaves the last matching lookup label in the row; the
      // row is then copied into a Patient.
      foreach (DataRow currentPatient in dataSet.Tables["Patients"].Rows)
      {
        // FAMILY SITUATION
        parent = currentPatient.GetChildRows("dtPatients&dtFamilySituation");
        foreach (DataRow familySituationParent in parent)
        {
          currentPatient["FamilySituationLabel"] = familySituationParent["Label"];
        }

        //STOP LABEL
        parent = currentPatient.GetChildRows("dtPatient&dtStopLabel");
        foreach (DataRow stopCodeParent in parent)
        {
          currentPatient["StopLabel"] = stopCodeParent["Label"];
        }

        //SEXE LABEL
        parent = currentPatient.GetChildRows("dtPatient&dtSexeLabel");
        foreach (DataRow sexLabelParent in parent)
        {
          currentPatient["SexeLabel"] = sexLabelParent["Label"];
        }

        //Oui/NON
        parent = currentPatient.GetChildRows("dtPatient&dtActivityFlagCode");
        foreach (DataRow OuiNon in parent)
        {
          currentPatient["ActivityFlagLabel"] = OuiNon["Label"];
        }

        parent = currentPatient.GetChildRows("dtPatient&dtSignFlagCode");
        foreach (DataRow OuiNon in parent)
        {
          currentPatient["SignFlagLabel"] = OuiNon["Label"];
        }

        parent = currentPatient.GetChildRows("dtPatient&dtBreakFlagCode");
        foreach (DataRow OuiNon in parent)
        {
          currentPatient["BreakFlagLabel"] = OuiNon["Label"];
        }

        parent = currentPatient.GetChildRows("dtPatient&dtStopFlagCode");
        foreach (DataRow OuiNon in parent)
        {
          currentPatient["StopFlagLabel"] = OuiNon["Label"];
        }

        parent = currentPatient.GetChildRows("dtPatient&dtAddresses");
        foreach (DataRow adressesOfPatient in parent)
        {
          currentPatient["AddressComplete"] = adressesOfPatient["AddressComplete"];
        }

        parent = currentPatient.GetChildRows("dtPatient&dtSecurityFlag");
        foreach (DataRow OuiNon in parent)
        {
          currentPatient["SecurityFlaglabel"] = OuiNon["Label"];
        }

        parent = currentPatient.GetChildRows("dtPatient&dtStatus");
        foreach (DataRow statutPatient in parent)
        {
          currentPatient["StatusLabel"] = statutPatient["Label"];
        }

        parent = currentPatient.GetChildRows("dtPatient&dtEndFlagCode");
        foreach (DataRow statutPatient in parent)
        {
          currentPatient["EndOfProgrammFlagLabel"] = statutPatient["Label"];
        }

        Objects.Projects.Patient resultPatient = new Objects.Projects.Patient();
        resultPatient.ProjectCode = currentPatient["ProjectCode"].ToString();
        resultPatient.PatientCode = currentPatient["PatientCode"].ToString();
        resultPatient.Name = currentPatient["Name"].ToString();
        resultPatient.FirstName = currentPatient["FirstName"].ToString();
        // The next visit comes from FollowUpGet in NextVisite mode and is stored as a short date
        // string in the current culture.
        resultPatient.NextFollowUpDate = FollowUpGet("NextVisite", resultPatient.ProjectCode, "", resultPatient.PatientCode, "00", langue).FollowupDate.ToShortDateString();
        // A date printed with year 0001, as DateTime.MinValue is, is treated as no next visit and
        // shown as an empty string.
        if (resultPatient.NextFollowUpDate.Contains("0001"))
        { resultPatient.NextFollowUpDate = ""; }

        // BirthDate, InscriptionDate and BeginTreatementDate are parsed with no empty check, so
        // these columns must hold dates for every returned patient.
        resultPatient.BirthDate = Convert.ToDateTime(currentPatient["BirthDate"].ToString());
        resultPatient.FamilySituationCode = currentPatient["FamilySituationCode"].ToString();
        resultPatient.FamilySituationLabel = currentPatient["FamilySituationLabel"].ToString();
        resultPatient.SexCode = currentPatient["SexCode"].ToString();
        resultPatient.SexLabel = currentPatient["SexeLabel"].ToString();
        resultPatient.ActivityFlagCode = currentPatient["ActivityFlagCode"].ToString();
        resultPatient.ActivityFlagLabel = currentPatient["ActivityFlagLabel"].ToString();
        resultPatient.ConfidentialData = currentPatient["ConfidentialData"].ToString();
        resultPatient.InscriptionDate = Convert.ToDateTime(currentPatient["InscriptionDate"].ToString());
        resultPatient.SignFlagCode = currentPatient["SignFlagCode"].ToString();
        resultPatient.SignFlagLabel = currentPatient["SignFlagLabel"].ToString();
        resultPatient.BreakFlagCode = currentPatient["BreakFlagCode"].ToString();
        resultPatient.BreakFlagLabel = currentPatient["BreakFlagLabel"].ToString();
        // Break date and subject are read only when BreakFlagCode is "1"; otherwise they keep the
        // Patient's defaults, and the columns may be empty.
        if (resultPatient.BreakFlagCode == "1")
        {
          resultPatient.BreakDate = Convert.ToDateTime(currentPatient["BreakDate"].ToString());
          resultPatient.BreakSubject = currentPatient["BreakSubject"].ToString();
        }
        resultPatient.AddressComplete = currentPatient["AddressComplete"].ToString();
        resultPatient.BeginTreatementDate = Convert.ToDateTime(currentPatient["BeginTreatementDate"].ToString());
        resultPatient.SecurityFlagCode = currentPatient["SecurityFlagCode"].ToString();
        resultPatient.SecurityFlagLabel = currentPatient["SecurityFlagLabel"].ToString();
        resultPatient.StopFlagCode = currentPatient["StopFlagCode"].ToString();
        resultPatient.StopFlagLabel = currentPatient["StopFlagLabel"].ToString();
        // Likewise, stop date, code and label are read only when StopFlagCode is "1".
        if (resultPatient.StopFlagCode == "1")
        {
          resultPatient.StopDate = Convert.ToDateTime(currentPatient["StopDate"].ToString());
          resultPatient.StopCode = currentPatient["StopCode"].ToString();
          resultPatient.StopLabel = currentPatient["StopLabel"].ToString();

        }
        resultPatient.StatusCode = currentPatient["StatusCode"].ToString();
        resultPatient.StatusLabel = currentPatient["StatusLabel"].ToString();
        // DateEndOfProgramm is optional: an empty or DBNull value leaves the Patient's default.
        if (!string.IsNullOrEmpty(currentPatient["DateEndOfProgramm"].ToString()))
          resultPatient.DateEndOfProgramm = Convert.ToDateTime(currentPatient["DateEndOfProgramm"].ToString());
        resultPatient.EndOfProgrammFlagCode = currentPatient["EndOfProgrammFlagCode"].ToString();
        resultPatient.EndOfProgrammFlagLabel = currentPatient["EndOfProgrammFlagLabel"].ToString();

        resultPatient.LastValidateFormCode = currentPatient["LastValidateFormCode"].ToString();
        // Each quantity column is parsed with Convert.ToInt32, so it must hold an integer; an
        // empty value throws a FormatException.
        resultPatient.LastPrescriptionQuantity = Convert.ToInt32(currentPatient["LastPrescriptionQuantity"].ToString());
        resultPatient.TotalPrescriptionQuantity = Convert.ToInt32(currentPatient["TotalPrescriptionQuantity"].ToString());
        resultPatient.TotalOfferedQuantity = Convert.ToInt32(currentPatient["TotalOfferedQuantity"].ToString());
        resultPatient.NextOfferedQuantity = Convert.ToInt32(currentPatient["NextOfferedQuantity"].ToString());
        resultPatient.NeededOfferedQuantity = Convert.ToInt32(currentPatient["NeededOfferedQuantity"].ToString());
        // BayedQuantity is the number of whole units covered by the total prescription, minus the
        // quantity already offered. For example, with TotalPrescriptionQuantity 95, unitCapacity
        // 30 and TotalOfferedQuantity 1, integer division gives 95 / 30 = 3, and 3 - 1 gives 2.
        // When unitCapacity is 0 or less the division is skipped, which avoids a
        // DivideByZeroException, and the subtraction applies to the value the new Patient starts
        // with.
        if (unitCapacity > 0)
        {
          resultPatient.BayedQuantity = (Convert.ToInt32(currentPatient["TotalPrescriptionQuantity"].ToString()) / unitCapacity);
        }
        resultPatient.BayedQuantity = resultPatient.BayedQuantity - resultPatient.TotalOfferedQuantity;

        resultList.Add(resultPatient);
      }

      dataSet.Clear();
      dataSet.Dispose();

      return resultList;
    }

    /// <summary>
    /// Reads the form headers visible for a project, patient and form code, copying four columns
    /// per row; when no table is returned the list is empty.
    /// </summary>
    public static List<Objects.Projects.FormHeader> VisibilityForms(string mode, string referencementFlag, int top,
                                           string projectCode, string patientCode, string formCode)
    {
      DataSet dataSet = new DataSet();
      dataSet = Providers.ProjectProvider.Instance.VisibilityForms(mode, dataSet, referencementFlag, top, projectCode, patientCode, formCode);

      List<Objects.Projects.FormHeader> resultList = new List<Objects.Projects.FormHeader>();
      if (dataSet.Tables.Count > 0)
      {
        foreach (DataRow rowForm in dataSet.Tables[0].Rows)
        {
          Objects.Projects.FormHeader resultForm = new Objects.Projects.FormHeader();
          resultForm.ProjectCode = rowForm["ProjectCode"].ToString();
          resultForm.FormCode = rowForm["FormCode"].ToString();
          resultForm.FormLabel = rowForm["FormLabel"].ToString();
          resultForm.ReducedLabel = rowForm["ReducedLabel"].ToString();
          resultList.Add(resultForm);
        }
      }

      // The headers hold only strings, so the DataSet can be released before returning.
      dataSet.Clear();
      dataSet.Dispose();

      return resultList;
    }

    /// <summary>
    /// Returns visible follow-up rows. culture is appended to mode, so the provider receives one
    /// combined string; for example, mode "X" and culture "FR" give "XFR".
    /// </summary>
    public static DataTable VisibilityFollowUps(string mode, string referencementFlag, int top,
                                               string projectCode, string patientCode, string interveningKey, string interveningRole, string actionCode, string culture)
    {
      DataSet dataSet = new DataSet();
      DataTable dataTable = new DataTable();
      dataSet = Providers.ProjectProvider.Instance.VisibilityFollowUps(mode + culture, dataSet, referencementFlag, top, projectCode, patientCode,
                                                                          interveningKey, interveningRole, actionCode);
      if (dataSet.Tables.Count > 0)
        dataTable.Merge(dataSet.Tables[0]);

      return dataTable;
    }

    /// <summary>
    /// Builds Event objects whose labels and names are resolved one row at a time through
    /// CommunManager and ProjectManager lookups. Each event therefore costs several calls beyond
    /// the single provider query.
    /// </summary>
    public static List<Objects.Projects.Event> VisibilityEvents(string mode, string referencementFlag, int top,
                                                          string projectCode, string patientCode,
                                                          string interveningKey, string interveningRole, string followUpCode, string culture)
    {
      DataSet dataSet = new DataSet();
      dataSet = Providers.ProjectProvider.Instance.VisibilityEvents(mode, dataSet, referencementFlag, top, projectCode, patientCode,
                                                                       interveningKey, interveningRole, followUpCode);

      List<Objects.Projects.Event> resultList = new List<Objects.Projects.Event>();
      if (dataSet.Tables.Count > 0)
      {
        foreach (DataRow rowEvent in dataSet.Tables[0].Rows)
        {
          Objects.Projects.Event resultEvent = new Objects.Projects.Event();
          resultEvent.ProjectCode = rowEvent["ProjectCode"].ToString();
          resultEvent.EventCode = rowEvent["EventCode"].ToString();
          resultEvent.EventModeCode = rowEvent["EventModeCode"].ToString();
          resultEvent.CategoryCode = rowEvent["CategoryCode"].ToString();
          resultEvent.Comment = rowEvent["Comment"].ToString();
          resultEvent.DataLink = rowEvent["DataLink"].ToString();
          resultEvent.EventModeLabel = BLL.CommunManager.ReferencesGetLabel("KeyCode", resultEvent.EventModeCode, "EVENTMODE", culture);
          resultEvent.CategoryLabel = BLL.CommunManager.ReferencesGetLabel("KeyCode", resultEvent.CategoryCode, "CATEGORY", culture);

          // Events in AUTO mode take their label from the References list in the given culture;
          // any other mode uses Referenciels, which take no culture.
          if (resultEvent.EventModeCode == "AUTO")
          {
            resultEvent.EventLabel = BLL.CommunManager.ReferencesGetLabel("KeyCode", resultEvent.EventCode, "EVENT", culture);
          }
          else
          {
            resultEvent.EventLabel = BLL.CommunManager.ReferencielsGetLabel("KeyCode", resultEvent.EventCode, "EVENT");
          }

          resultEvent.CallingRoleCode = rowEvent["CallingRoleCode"].ToString();
          resultEvent.CallingKey = rowEvent["CallingKey"].ToString();
          resultEvent.CallingRoleLabel = BLL.CommunManager.ReferencesGetLabel("KeyCode", resultEvent.CallingRoleCode, "ROLE", culture);
          // The calling key is resolved by role. Code "6" looks up a medical structure's corporate
          // name, and "5" looks up a patient, whose PatientCode is used as the name. Any other
          // code looks up an intervening's full name. The concerning side below follows the same
          // rule.
          if (resultEvent.CallingRoleCode == "6")
          {
            resultEvent.CallingName = BLL.ProjectManager.MedicalStructsGet("StructCode", resultEvent.CallingKey, culture).CorporateName;
          }
          else if (resultEvent.CallingRoleCode == "5")
          {
            resultEvent.CallingName = BLL.ProjectManager.PatientGet("PatientCode", resultEvent.ProjectCode, resultEvent.CallingKey, culture).PatientCode;
          }
          else
          {
            resultEvent.CallingName = BLL.CommunManager.InterveningGet("Code", resultEvent.CallingKey, culture).FullName;
          }

          resultEvent.ConcerningRoleCode = rowEvent["ConcerningRoleCode"].ToString();
          resultEvent.ConcerningKey = rowEvent["ConcerningKey"].ToString();
          resultEvent.ConcerningRoleLabel = BLL.CommunManager.ReferencesGetLabel("KeyCode", resultEvent.ConcerningRoleCode, "ROLE", culture);
          if (resultEvent.ConcerningRoleCode == "6")
          {
            resultEvent.ConcerningName = BLL.ProjectManager.MedicalStructsGet("StructCode", resultEvent.ConcerningKey, culture).CorporateName;
          }
          else if (resultEvent.ConcerningRoleCode == "5")
          {
            resultEvent.ConcerningName = BLL.ProjectManager.PatientGet("PatientCode", resultEvent.ProjectCode, resultEvent.ConcerningKey, culture).PatientCode;
          }
          else
          {
            resultEvent.ConcerningName = BLL.CommunManager.InterveningGet("Code", resultEvent.ConcerningKey, culture).FullName;
          }
          // EventDate is optional; a DBNull value leaves the Event's default date.
          if (rowEvent["EventDate"] != System.DBNull.Value)
            resultEvent.EventDate = Convert.ToDateTime(rowEvent["EventDate"]);

          resultList.Add(resultEvent);
        }
      }
      dataSet.Clear();
      dataSet.Dispose();

      return resultList;
    }


    /// <summary>
    /// Lists the geographical sectors visible for the project, intervening and sector filters,
    /// copying the code, label, IMS and ETMS columns as text. When no table is returned the list is
    /// empty.
    /// </summary>
    public static List<Objects.Projects.GeographicalSector> VisibilityGeographicalSectors(string mode, string referencementFlag, int top,
                                                          string projectCode,
                                                          string interveningKey, string interveningRole, string sectorCode, string culture)
    {
      DataSet dataSet = new DataSet();
      dataSet = Providers.ProjectProvider.Instance.VisibilitySectors(mode, dataSet, referencementFlag, top, projectCode,
                                                                        interveningKey, interveningRole, sectorCode);

      List<Objects.Projects.GeographicalSector> resultList = new List<Objects.Projects.GeographicalSector>();

      if (dataSet.Tables.Count > 0)
      {
        foreach (DataRow rowSector in dataSet.Tables[0].Rows)
        {
          Objects.Projects.GeographicalSector resultsector = new Objects.Projects.GeographicalSector();
          resultsector.SectorCode = rowSector["SectorCode"].ToString();
          resultsector.Label = rowSector["Label"].ToString();
          resultsector.IMS = rowSector["IMS"].ToString();
          resultsector.ETMS = rowSector["ETMS"].ToString();

          resultList.Add(resultsector);
        }
      }

      dataSet.Clear();
      dataSet.Dispose();

      return resultList;
    }


  }
}
