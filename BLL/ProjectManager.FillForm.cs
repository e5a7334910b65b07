/*
 * Turns the DataSets that ProjectProvider fills into project objects, and passes object fields
 * back to it for inserts, updates and deletes. Each read creates an empty DataSet and hands it to
 * the provider. It then copies the rows of the first table, or of the named tables, into new
 * objects, and clears and disposes the DataSet before returning. The count methods reduce one
 * "Count" cell to a bool. FillForm builds a nested form: the header fields first, then the areas,
 * the details in each area, each detail's question definition and that definition's choices,
 * joined through DataRelations on shared key columns. Codes become labels through CommunManager
 * reference lookups in the caller's culture.
 */
using System;
using System.Collections.Generic;

using System.Data;

using Privetec.Providers;
using Objects;
using Objects.Editions;
using Objects.Projects;

namespace BLL
{
    public partial class ProjectManager
    {

        /// <summary>
        /// Get all the records of ProjectHelpers
        /// </summary>
        public static List<ProjectHelper> ProjectHelperList(string mode, string projectCode,
                                                          string interveningKey,string helperKey,string culture)
        {
            // The provider fills the DataSet it is given and returns it; the returned one is the
            // one used.
            DataSet ds = new DataSet();
            ds = ProjectProvider.Instance.ProjectHelpersList(ds, mode,projectCode, interveningKey, helperKey);

            // The list is created before the table check, so a provider result with no tables
            // gives the caller an empty list rather than null.
            List<ProjectHelper> pharlist = new List<ProjectHelper>();
            if (ds.Tables.Count > 0)
            {
                // One variable is reused, but a new ProjectHelper is created on every pass, so
                // each list entry is its own object and later rows never overwrite earlier ones.
                ProjectHelper phar;
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    phar = new ProjectHelper();
                    // ToString turns a DBNull key into an empty string, so a missing code does not
                    // throw here; it reaches the name lookups below as "".
                    phar.ProjectCode = dr["ProjectCode"].ToString();
                    phar.InterveningKey = dr["InterveningKey"].ToString();
                    phar.HelperKey = dr["HelperKey"].ToString();
                    // Names are looked up by key for each row, so a list of n rows makes 2n
                    // lookups here and another 2n below. The repeated lookups give the same
                    // values.
                    phar.InterveningName = CommunManager.InterveningGet("Code", phar.InterveningKey, culture).FullName;
                    // FullName is read straight off each lookup result, so if InterveningGet
                    // returns null for a key, the NullReferenceException ends the whole call and
                    // no partial list comes back.
                    phar.HelperName = CommunManager.InterveningGet("Code", phar.HelperKey, culture).FullName;
                    phar.InterveningName = CommunManager.InterveningGet("Code", phar.InterveningKey, culture).FullName;
                    phar.HelperName = CommunManager.InterveningGet("Code", phar.HelperKey, culture).FullName;
                    // Goes through ToString, so a DBNull date becomes an empty string and
                    // Convert.ToDateTime throws on it. These columns must never be null.
                    phar.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    // User names are copied as plain text, so a DBNull here becomes an empty
                    // string rather than an error, unlike the dates around it.
                    phar.CreatedBy = dr["CreatedBy"].ToString();
                    // A DateTime cell passed through ToString is written in the current culture's
                    // general format, which has no fractional seconds, and Convert.ToDateTime
                    // parses it back in the same culture; for example, 10:15:30.750 in the table
                    // arrives on the object as 10:15:30.
                    phar.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    phar.ModifiedBy = dr["ModifiedBy"].ToString();
                    phar.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());
                    // Rows are appended in the order the provider's first table holds them;
                    // nothing here sorts them.
                    pharlist.Add(phar);
                }
            }
            // The rows have already been copied into objects, so clearing and disposing the
            // DataSet does not affect the list that is returned.
            ds.Clear();
            ds.Dispose();
            // The caller gets an empty list both when the provider returned no tables and when it
            // returned a table with no rows.
            return pharlist;
        }

        /// <summary>
        /// Insert of ProjectHelpers
        /// </summary>
        public static void ProjectHelperInsert(string mode, ProjectHelper objProjectHelper)
        {
            // Every field of the object goes to the provider as it is, including the four audit
            // values; nothing here fills in dates or user names, so whatever the caller left in
            // them is what gets written.
            ProjectProvider.Instance.ProjectHelpersInsert(
                mode,
                objProjectHelper.ProjectCode,
                objProjectHelper.InterveningKey,
                objProjectHelper.HelperKey,
                objProjectHelper.CreatedDate,
                objProjectHelper.CreatedBy,
                objProjectHelper.ModifiedDate,
                objProjectHelper.ModifiedBy,
                objProjectHelper.LastUpdate);
        }

        /// <summary>
        /// Update of ProjectHelpers
        /// </summary>
        public static void ProjectHelperUpdate(string mode, ProjectHelper objProjectHelper)
        {
            // Sends the same nine values as the insert, in the same order; which of them select
            // the row to change is decided inside the provider.
            ProjectProvider.Instance.ProjectHelpersUpdate(
                mode,
                objProjectHelper.ProjectCode,
                objProjectHelper.InterveningKey,
                objProjectHelper.HelperKey,
                objProjectHelper.CreatedDate,
                objProjectHelper.CreatedBy,
                objProjectHelper.ModifiedDate,
                objProjectHelper.ModifiedBy,
                objProjectHelper.LastUpdate);
        }

        /// <summary>
        /// Delete of ProjectHelpers
        /// </summary>
        public static void ProjectHelperDelete(string mode, ProjectHelper objProjectHelper)
        {
           // Only the three codes are taken from the object; its names, dates and user fields play
           // no part in the delete.
           ProjectProvider.Instance.ProjectHelpersDelete(mode, objProjectHelper.ProjectCode, objProjectHelper.InterveningKey, objProjectHelper.HelperKey);
        }

        /// <summary>
        /// Delete of ProjectHelpers
        /// </summary>
        public static void ProjectHelperDelete(string mode, string projectCode,string interveningKey,string helperKey)
        {
            // Reaches the same provider call as the object overload, for callers that hold the
            // three codes but no ProjectHelper.
            ProjectProvider.Instance.ProjectHelpersDelete(mode, projectCode,interveningKey,helperKey);
        }

        /// <summary>
        /// Count of ProjectHelpers
        /// </summary>
        public static bool ProjectHelperCount(string mode, string projectCode, string interveningKey, string helperKey)
        {
            DataSet ds = new DataSet();
            // Starts false, so a provider result with no tables is reported as no matching record.
            bool ret = false;
            ds = ProjectProvider.Instance.ProjectHelpersCount(ds, mode,projectCode, interveningKey, helperKey);
            if (ds.Tables.Count != 0)
            {
                // Assumes the count query always returns one row.
                DataRow dr = ds.Tables[0].Rows[0];
                // The test is on text, not on a number: a Count of 0 gives "0" and false, a Count
                // of 3 gives "3" and true, and a DBNull Count gives "" and therefore true.
                if (dr["Count"].ToString() == "0")
                {
                    ret = false;
                }
                else
                {
                    ret = true;
                }
            }
            return ret;
        }

        /// <summary>
        /// Get the MulticriteriaSearchResult 
        /// </summary>
        public static MulticriteriaSearchResult MulticriteriaSearchResultGet(string mode,
                                                string projectCode, string patientCode, string questionCode,
                                                string resultCode, string retainedFlagCode, string culture)
        {
            // The result object is created before the query, so with no tables or no rows the
            // caller receives an object holding default values rather than null.
            MulticriteriaSearchResult multicriteriaSearchResult = new MulticriteriaSearchResult();
            DataSet ds = new DataSet();
            // Unlike MulticriteriaSearchResultList, this read also passes resultCode to the
            // provider.
            ds = ProjectProvider.Instance.MulticriteriaSearchResultsGet(ds, mode, projectCode, patientCode, questionCode, resultCode, retainedFlagCode);
            if (ds.Tables.Count > 0)
            {
                // Every row writes into the same object, so with several rows the last one wins;
                // three matching rows return the values of the third.
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    multicriteriaSearchResult.ProjectCode = dr["ProjectCode"].ToString();
                    multicriteriaSearchResult.PatientCode = dr["PatientCode"].ToString();
                    multicriteriaSearchResult.QuestionCode = dr["QuestionCode"].ToString();
                    multicriteriaSearchResult.ResultCode = dr["ResultCode"].ToString();
                    multicriteriaSearchResult.ResultLabel = dr["ResultLabel"].ToString();
                    multicriteriaSearchResult.RetainedFlagCode = dr["RetainedFlagCode"].ToString();
                    // The retained flag label is read from the OUINON reference set in the
                    // caller's culture.
                    multicriteriaSearchResult.RetainedFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", multicriteriaSearchResult.RetainedFlagCode, "OUINON", culture);
                    // Dates go through their text form here too, so a DBNull date cell ends the
                    // call with a format exception.
                    multicriteriaSearchResult.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    multicriteriaSearchResult.CreatedBy = dr["CreatedBy"].ToString();
                    multicriteriaSearchResult.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    multicriteriaSearchResult.ModifiedBy = dr["ModifiedBy"].ToString();
                    multicriteriaSearchResult.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());
                }
            }
            ds.Clear();
            ds.Dispose();
            return multicriteriaSearchResult;
        }

        /// <summary>
        /// Get all the records of MulticriteriaSearchResults
        /// </summary>
        public static List<MulticriteriaSearchResult> MulticriteriaSearchResultList(string mode,
                               string projectCode, string patientCode, string questionCode,
                                              string retainedFlagCode, string culture)
        {
            DataSet ds = new DataSet();
            // Five filters are passed and resultCode is not among them, unlike the single-record
            // Get above.
            ds = ProjectProvider.Instance.MulticriteriaSearchResultsList(ds, mode, projectCode, patientCode, questionCode, retainedFlagCode);

            // Empty list rather than null when the provider returns no tables.
            List<MulticriteriaSearchResult> multilist = new List<MulticriteriaSearchResult>();
            if (ds.Tables.Count > 0)
            {
                MulticriteriaSearchResult multi;
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    // A fresh object per row keeps each list entry independent of the others.
                    multi = new MulticriteriaSearchResult();
                    multi.ProjectCode = dr["ProjectCode"].ToString();
                    multi.PatientCode = dr["PatientCode"].ToString();
                    multi.QuestionCode = dr["QuestionCode"].ToString();
                    multi.ResultCode = dr["ResultCode"].ToString();
                    multi.ResultLabel = dr["ResultLabel"].ToString();
                    multi.RetainedFlagCode = dr["RetainedFlagCode"].ToString();
                    // Each row makes its own label lookup, so n rows give n reference calls.
                    multi.RetainedFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", multi.RetainedFlagCode, "OUINON", culture);
                    // A DBNull date cell becomes "" through ToString, and Convert.ToDateTime then
                    // throws, so one bad row stops the whole list.
                    multi.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    multi.CreatedBy = dr["CreatedBy"].ToString();
                    multi.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    multi.ModifiedBy = dr["ModifiedBy"].ToString();
                    multi.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());
                    multilist.Add(multi);
                }
            }
            ds.Clear();
            ds.Dispose();
            // Empty when the first table had no rows; otherwise one entry per row, in table order.
            return multilist;
        }

        /// <summary>
        /// Insert of MulticriteriaSearchResults
        /// </summary>
        public static void MulticriteriaSearchResultInsert(string mode, MulticriteriaSearchResult objMulticriteriaSearchResult)
        {
            // ResultLabel is sent with the codes and audit values, while RetainedFlagLabel is not,
            // since the read methods fill it from the OUINON reference set.
            ProjectProvider.Instance.MulticriteriaSearchResultsInsert(
                mode,
                objMulticriteriaSearchResult.ProjectCode,
                objMulticriteriaSearchResult.PatientCode,
                objMulticriteriaSearchResult.QuestionCode,
                objMulticriteriaSearchResult.ResultCode,
                objMulticriteriaSearchResult.ResultLabel,
                objMulticriteriaSearchResult.RetainedFlagCode,
                objMulticriteriaSearchResult.CreatedDate,
                objMulticriteriaSearchResult.CreatedBy,
                objMulticriteriaSearchResult.ModifiedDate,
                objMulticriteriaSearchResult.ModifiedBy,
                objMulticriteriaSearchResult.LastUpdate);
        }

        /// <summary>
        /// Update of MulticriteriaSearchResults
        /// </summary>
        public static void MulticriteriaSearchResultUpdate(string mode, MulticriteriaSearchResult objMulticriteriaSearchResult)
        {
            // Sends the same twelve values as the insert, in the same order; the provider decides
            // which of them select the row to change.
            ProjectProvider.Instance.MulticriteriaSearchResultsUpdate(
                mode,
                objMulticriteriaSearchResult.ProjectCode,
                objMulticriteriaSearchResult.PatientCode,
                objMulticriteriaSearchResult.QuestionCode,
                objMulticriteriaSearchResult.ResultCode,
                objMulticriteriaSearchResult.ResultLabel,
                objMulticriteriaSearchResult.RetainedFlagCode,
                objMulticriteriaSearchResult.CreatedDate,
                objMulticriteriaSearchResult.CreatedBy,
                objMulticriteriaSearchResult.ModifiedDate,
                objMulticriteriaSearchResult.ModifiedBy,
                objMulticriteriaSearchResult.LastUpdate);
        }

        /// <summary>
        /// Delete of MulticriteriaSearchResults
        /// </summary>
        public static void MulticriteriaSearchResultDelete(string mode, MulticriteriaSearchResult objMulticriteriaSearchResult)
        {
           // The key passed to delete is every code but ResultLabel, while the count below also
           // filters on ResultLabel.
           ProjectProvider.Instance.MulticriteriaSearchResultsDelete(
                mode,
                objMulticriteriaSearchResult.ProjectCode,
                objMulticriteriaSearchResult.PatientCode,
                objMulticriteriaSearchResult.QuestionCode,
                objMulticriteriaSearchResult.ResultCode,
                objMulticriteriaSearchResult.RetainedFlagCode);
        }

        /// <summary>
        /// Delete of MulticriteriaSearchResults
        /// </summary>
        public static void MulticriteriaSearchResultDelete(
                         string mode, string projectCode,string patientCode,string questionCode,
                                                string resultCode,string retainedFlagCode)
        {
            // For callers that hold the five codes without a MulticriteriaSearchResult object; it
            // reaches the same provider call as the object overload.
            ProjectProvider.Instance.MulticriteriaSearchResultsDelete(
                mode, projectCode, patientCode, questionCode, resultCode, retainedFlagCode); 
        }

        /// <summary>
        /// Count of MulticriteriaSearchResults
        /// </summary>
        public static bool MulticriteriaSearchResultCount(
                string mode, string projectCode, string patientCode, string questionCode, string resultCode,string resultLabel,
                                                          string retainedFlagCode)
        {
            DataSet ds = new DataSet();
            // Starts false, so no table from the provider means no match.
            bool ret = false;
            // The DataSet comes first in this call, while the form and question reads below pass
            // mode before it.
            ds = ProjectProvider.Instance.MulticriteriaSearchResultsCount(
                ds, mode, projectCode, patientCode, questionCode, resultCode,resultLabel,retainedFlagCode);
            if (ds.Tables.Count != 0)
            {
                // Same single-row rule as ProjectHelperCount: Count "0" gives false, any other
                // text gives true.
                DataRow dr = ds.Tables[0].Rows[0];
                // The check is on text: "0" gives false, "1" or "12" gives true, and a DBNull
                // Count, which becomes "", also gives true.
                if (dr["Count"].ToString() == "0")
                {
                    ret = false;
                }
                else
                {
                    ret = true;
                }
            }
            // False when the provider gave back no table; otherwise the value of the check above.
            return ret;
        }

        /// <summary>
		/// Recupere les information du form et des questions dans un DataSet
        /// formCode contient la valeur 'all' pour recuperer tous les formulaires de la base
        /// projectCode prend en parametre le code du projet
		/// </summary>
		public static FormHeader FillForm(string mode, string projectCode, string formCode, string culture)
		{
            // Created before the table check, so when the provider does not return exactly five
            // tables the caller still gets a header, with default values and no areas.
            FormHeader formHeader = new FormHeader();

            //DataProvider
            DataSet ds = new DataSet();
            // The argument order differs from the list methods above: mode comes before the
            // DataSet here.
            ds = ProjectProvider.Instance.FormHeadersGet(mode, ds, projectCode, formCode);

            //on nomme les tables du data set
			if (ds.Tables.Count == 5)
			{
				// The relations below look the tables up by these names, so the provider must
				// return them in this order: headers, areas, details, questions, choices.
				ds.Tables[0].TableName = "BELVONIA_FormHeaders";
				ds.Tables[1].TableName = "BELVONIA_FormAreas";
				ds.Tables[2].TableName = "BELVONIA_FormDetails";
				ds.Tables[3].TableName = "BELVONIA_Questions";
				ds.Tables[4].TableName = "BELVONIA_QuestionChoices";

                // The relations are created with constraints off (false), so a child row whose key
                // has no parent row is kept and is simply never reached through GetChildRows,
                // instead of making Relations.Add throw.
                ds.Relations.Add("Question_Data", ds.Tables["BELVONIA_FormAreas"].Columns["SequenceArea"],
                                ds.Tables["BELVONIA_FormDetails"].Columns["SequenceArea"], false);

                // Links each placed question to its definition row by QuestionCode. A detail
                // normally has zero or one definition; if there are several, the later rows
                // overwrite the same detail object.
                ds.Relations.Add("Question_Meta", ds.Tables["BELVONIA_FormDetails"].Columns["QuestionCode"],
                                ds.Tables["BELVONIA_Questions"].Columns["QuestionCode"], false);

                // Links each question definition to its answer choices by QuestionCode.
                ds.Relations.Add("Choice", ds.Tables["BELVONIA_Questions"].Columns["QuestionCode"],
                                ds.Tables["BELVONIA_QuestionChoices"].Columns["QuestionCode"], false);

                // These arrays are reused for every parent row; each holds only the child rows of
                // the row being handled at that moment.
                DataRow[] mdr;
                DataRow[] qdr;
                DataRow[] cdr;
				//init du form header avec les question dessus
                foreach (DataRow dr in ds.Tables["BELVONIA_FormHeaders"].Rows)
				{
					//on met a jour l'en tete du formulaire
                    formHeader.ProjectCode = dr["ProjectCode"].ToString();
                    // All header rows write into the one formHeader, so with several header rows
                    // the last one wins; with none, the header keeps its defaults and the areas
                    // below copy those defaults.
                    formHeader.FormCode = dr["FormCode"].ToString();
                    formHeader.FormLabel = dr["FormLabel"].ToString();
                    formHeader.ReducedLabel = dr["ReducedLabel"].ToString();

                    // Here the cell is checked for DBNull and converted from the value itself, not
                    // from its text, so a missing date leaves the property at its default instead
                    // of throwing.
                    if (dr["CreatedDate"] != System.DBNull.Value)
                        formHeader.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);

                    if (dr["ModifiedDate"] != System.DBNull.Value)
                        formHeader.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);

                    if (dr["LastUpdate"] != System.DBNull.Value)
                        formHeader.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);

                    // User names come over as text; DBNull becomes an empty string.
                    formHeader.CreatedBy = dr["CreatedBy"].ToString();
                    formHeader.ModifiedBy = dr["ModifiedBy"].ToString();
                }

                    // Areas take ProjectCode and FormCode from the header, so the header loop must
                    // run first.
                    foreach (DataRow dr0 in ds.Tables["BELVONIA_FormAreas"].Rows)
					{
						// A new area per area row; it is added to the header only after all its
						// details are built.
						FormArea area = new FormArea();

                        area.ProjectCode = formHeader.ProjectCode;
                        area.FormCode = formHeader.FormCode;

                        // The label is copied as text; DBNull becomes an empty string.
                        area.AreaLabel = dr0["AreaLabel"].ToString();

						// The value is tested through ToString, so both DBNull and an empty string
						// leave SequenceArea at its default. A non-numeric or out-of-range value
						// makes Convert.ToInt16 throw.
						if (!string.IsNullOrEmpty(dr0["SequenceArea"].ToString()))
                            area.SequenceArea = Convert.ToInt16(dr0["SequenceArea"].ToString());

                        // Int16 rule: "12" gives 12, while "40000" is beyond 32767 and makes
                        // Convert.ToInt16 throw an OverflowException.
                        if (!string.IsNullOrEmpty(dr0["AreaRank"].ToString()))
                            area.AreaRank = Convert.ToInt16(dr0["AreaRank"].ToString());

                        // Both codes are kept as text and each is then resolved to a label in its
                        // own reference set, CATEGORY for the category and ROLE for the role, in
                        // the caller's culture.
                        area.RoleCode = dr0["RoleCode"].ToString();
                        area.CategoryCode = dr0["CategoryCode"].ToString();

                        area.CategoryLabel = CommunManager.ReferencesGetLabel("KeyCode", area.CategoryCode,
                                                                              "CATEGORY", culture);

                        area.RoleLabel = CommunManager.ReferencesGetLabel("KeyCode", area.RoleCode,
                                                                          "ROLE", culture);

                        // A null date leaves the property untouched here; areas get no fallback to
                        // the current time.
                        if (dr0["CreatedDate"] != DBNull.Value)
                            area.CreatedDate = Convert.ToDateTime(dr0["CreatedDate"]);

                        if (dr0["ModifiedDate"] != DBNull.Value)
                            area.ModifiedDate = Convert.ToDateTime(dr0["ModifiedDate"]);

                        if (dr0["LastUpdate"] != DBNull.Value)
                            area.LastUpdate = Convert.ToDateTime(dr0["LastUpdate"]);

                        // User names are copied as text; DBNull becomes an empty string.
                        area.CreatedBy = dr0["CreatedBy"].ToString();
                        area.ModifiedBy = dr0["ModifiedBy"].ToString();
						
                            // Navigating the relation avoids running a Table.Select per area,
                            // which is slow on a large DataTable, as the tip below says.
                            mdr = dr0.GetChildRows("Question_Data");
                            // Each area gets its own FormDataDetail objects, so two area rows that
                            // share a SequenceArea value would each receive separate copies of the
                            // same detail rows.
                            foreach (DataRow dr1 in mdr)
							{
							    // A new detail per detail row; it gathers the definition fields
							    // and choices before it is added to the area.
							    FormDataDetail detail = new FormDataDetail();
                                detail.ProjectCode = formHeader.ProjectCode;
                                detail.FormCode = formHeader.FormCode;

                                // Same rule as on the area columns: an empty or DBNull value
                                // leaves the default, and a value outside the Int16 range throws.
                                if (!string.IsNullOrEmpty(dr1["SequenceArea"].ToString()))
                                    detail.SequenceArea = Convert.ToInt16(dr1["SequenceArea"].ToString());

                                detail.QuestionCode = dr1["QuestionCode"].ToString();

                                if (!string.IsNullOrEmpty(dr1["SequenceQuestion"].ToString()))
                                    detail.SequenceQuestion = Convert.ToInt16(dr1["SequenceQuestion"].ToString());
                                  
                                    // Each layout code is kept next to its label; orientation
                                    // resolves in the ORIENTATION set, and both visibility codes
                                    // resolve in OUINON.
                                    detail.OrientationCode = dr1["OrientationCode"].ToString();
                                    detail.OrientationLabel = CommunManager.ReferencesGetLabel("KeyCode", detail.OrientationCode,
                                                                                               "ORIENTATION", culture);

                                    detail.VisibilityCode = dr1["VisibilityCode"].ToString();
                                    detail.VisibilityLabel = CommunManager.ReferencesGetLabel("KeyCode", detail.VisibilityCode,
                                                                                               "OUINON", culture);

                                    detail.QuestionVisibilityCode = dr1["QuestionVisibilityCode"].ToString();
                                    detail.QuestionVisibilityLabel = CommunManager.ReferencesGetLabel("KeyCode", detail.QuestionVisibilityCode,
                                                                                               "OUINON", culture);

                                    // QuestionVisibilityDate is kept as text and not parsed, so no
                                    // date format rule applies to it here.
                                    detail.QuestionVisibilityDate = dr1["QuestionVisibilityDate"].ToString();

                                    // Orientation code "2" gives a vertical layout; any other
                                    // value, including empty, gives horizontal.
                                    detail.P_OrientationCode = Question.EnumExtendRepeatDirection.Horizontal;

                                    if (detail.OrientationCode == "2")
                                        detail.P_OrientationCode = Question.EnumExtendRepeatDirection.Vertical;

                                    // The question label is shown unless the visibility code is
                                    // exactly "0".
                                    detail.P_ViewQuestionLabel = true;

                                    if (detail.VisibilityCode == "0")
                                        detail.P_ViewQuestionLabel = false;

                                 

                                // These dates can still be replaced below, because a matching
                                // definition row copies its own dates over them.
                                if (dr1["CreatedDate"] != DBNull.Value)
                                    detail.CreatedDate = Convert.ToDateTime(dr1["CreatedDate"]);

                                if (dr1["ModifiedDate"] != DBNull.Value)
                                    detail.ModifiedDate = Convert.ToDateTime(dr1["ModifiedDate"]);

                                if (dr1["LastUpdate"] != DBNull.Value)
                                    detail.LastUpdate = Convert.ToDateTime(dr1["LastUpdate"]);

                                // User names are copied as text; a definition row below can
                                // replace them.
                                detail.CreatedBy = dr1["CreatedBy"].ToString();
                                detail.ModifiedBy = dr1["ModifiedBy"].ToString();

                                // Petit Tips
                                // Faire un =+ pour remplacer un Table.Select()
                                // qui fait des perf desastreuse lors de selection dans un DataTable

                                qdr = dr1.GetChildRows("Question_Meta");

                                // Values from the question definition overwrite those set from the
                                // detail row, including QuestionCode and the audit fields.
                                foreach (DataRow dr2 in qdr)
								{
								    // Sets the same header value already set above, so ProjectCode
								    // does not change here.
								    detail.ProjectCode = formHeader.ProjectCode;
                                    // The relation matched on this column, so the definition's
                                    // QuestionCode is the value the detail keeps from here on.
                                    detail.QuestionCode = dr2["QuestionCode"].ToString();
                                    detail.QuestionLabel = dr2["QuestionLabel"].ToString();

                                    // The request and response type are taken from the definition;
                                    // the detail row does not supply them.
                                    detail.QuestionRequest = dr2["QuestionRequest"].ToString();
                                    detail.ResponseTypeCode = dr2["ResponseTypeCode"].ToString();

                                    detail.QuestionNatureCode = dr2["QuestionNatureCode"].ToString();
                                    detail.SelectedCode = dr2["SelectedCode"].ToString();
                                    detail.DefaultSelectedCode = dr2["DefaultSelectedCode"].ToString();
                                    detail.QuestionDispositionCode = dr2["QuestionDispositionCode"].ToString();
                                    detail.QuestionTypeCode = dr2["QuestionTypeCode"].ToString();
                                    detail.AssociatedTreatmentCode = dr2["AssociatedTreatmentCode"].ToString();
                                    // Converted as Int32, unlike the Int16 sequence columns, so
                                    // values above 32767 are accepted here.
                                    if (!string.IsNullOrEmpty(dr2["DisplayedResponseNumber"].ToString()))
                                        detail.DisplayedResponseNumber = Convert.ToInt32(dr2["DisplayedResponseNumber"].ToString());

                                    // Five label lookups run for each definition row, each in its
                                    // own reference set and in the culture passed to FillForm.
                                    detail.ResponseTypeLabel = CommunManager.ReferencesGetLabel("KeyCode", detail.ResponseTypeCode,
                                                                                                 "RESPONSETYPE", culture);
                                    detail.QuestionNatureLabel = CommunManager.ReferencesGetLabel("KeyCode", detail.QuestionNatureCode,
                                                                                                 "QUESTIONNATURE", culture);
                                    detail.QuestionDispositionLabel = CommunManager.ReferencesGetLabel("KeyCode", detail.QuestionDispositionCode,
                                                                                                 "QUESTIONDISPOSITION", culture);
                                    detail.QuestionTypeLabel = CommunManager.ReferencesGetLabel("KeyCode", detail.QuestionTypeCode,
                                                                                                 "QUESTIONTYPE", culture);
                                    detail.AssociatedTreatmentLabel = CommunManager.ReferencesGetLabel("KeyCode", detail.AssociatedTreatmentCode,
                                                                                                "ASSOCIATEDTREAT", culture);

                                    // Unlike the area and detail rows, a null audit date here is
                                    // replaced by the current time, so CreatedDate never stays at
                                    // its default once a definition row exists.
                                    if (dr2["CreatedDate"] != DBNull.Value)
                                        detail.CreatedDate = Convert.ToDateTime(dr2["CreatedDate"]);
                                    else
                                        detail.CreatedDate = DateTime.Now;

                                    // CreatedBy from the definition replaces the one copied from
                                    // the detail row.
                                    detail.CreatedBy = dr2["CreatedBy"].ToString();

                                    // Same fallback as CreatedDate: a null ModifiedDate becomes
                                    // the time of this call.
                                    if (dr2["ModifiedDate"] != DBNull.Value)
                                        detail.ModifiedDate = Convert.ToDateTime(dr2["ModifiedDate"]);
                                    else
                                        detail.ModifiedDate = DateTime.Now;

                                    detail.ModifiedBy = dr2["ModifiedBy"].ToString();

                                    // Only DBNull is checked here, while the choice code below
                                    // also checks for an empty value.
                                    if(dr2["LastUpdate"] != DBNull.Value)
                                       detail.LastUpdate = Convert.ToDateTime(dr2["LastUpdate"]);
                                    else
                                       detail.LastUpdate = DateTime.Now; 

                            // Choices are reached from the question definition row, so a detail
                            // with no matching definition gets no choices.
                            cdr = dr2.GetChildRows("Choice");
                            // The choice loop and the nature check sit inside the definition loop,
                            // so a detail with two matching definition rows collects the choices
                            // of both and runs its request twice.
                            foreach (DataRow dr3 in cdr)
                            {
                                // A new choice object per choice row, attached to the current
                                // detail.
                                FormDataChoice choice = new FormDataChoice();
                                
                                choice.QuestionCode = dr3["QuestionCode"].ToString();

                                // Converted as Int32; an empty or DBNull value leaves
                                // SequenceChoice at its default.
                                if (!string.IsNullOrEmpty(dr3["SequenceChoice"].ToString()))
                                    choice.SequenceChoice = Convert.ToInt32(dr3["SequenceChoice"].ToString());

                                // Codes and texts are copied as strings; DBNull becomes an empty
                                // string.
                                choice.ChoiceCode = dr3["ChoiceCode"].ToString();
                                        choice.PrecisionFlagCode = dr3["PrecisionFlagCode"].ToString();
                                        choice.PrecisionLabel = dr3["PrecisionLabel"].ToString();
                                        choice.ChoiceLabel = dr3["ChoiceLabel"].ToString();
                                        choice.AnalysisLinksCode = dr3["AnalysisLinksCode"].ToString();
                                        choice.UserAnalysisCode = dr3["UserAnalysisCode"].ToString();
                                        choice.DefaultPrecisionValue = dr3["DefaultPrecisionValue"].ToString();
                                        choice.DefaultValue = dr3["DefaultValue"].ToString();
                                        
                                        // Three labels per choice: the precision flag in OUINON,
                                        // analysis links in ANALYSISLINK, and user analysis in
                                        // USERANALYSISLINK.
                                        choice.PrecisionFlagLabel = CommunManager.ReferencesGetLabel("KeyCode",
                                                                     choice.PrecisionFlagCode, "OUINON", culture);
                                        choice.AnalysisLinksLabel = CommunManager.ReferencesGetLabel("KeyCode", 
                                                                    choice.AnalysisLinksCode, "ANALYSISLINK", culture);
                                        choice.UserAnalysisLabel = CommunManager.ReferencesGetLabel("KeyCode",
                                                                    choice.UserAnalysisCode, "USERANALYSISLINK", culture);

                                        // A null choice date falls back to the time of this call,
                                        // the same way as the definition rows above.
                                        if (dr3["CreatedDate"] != DBNull.Value)
                                        {
                                            choice.CreatedDate = Convert.ToDateTime(dr3["CreatedDate"]);
                                        }
                                        else
                                        {
                                            choice.CreatedDate = DateTime.Now;
                                        }

                                        // User names are copied as text; DBNull becomes an empty
                                        // string.
                                        choice.CreatedBy = dr3["CreatedBy"].ToString();

                                        if (dr3["ModifiedDate"] != DBNull.Value)
                                        {
                                            choice.ModifiedDate = Convert.ToDateTime(dr3["ModifiedDate"]);
                                        }
                                        else
                                        {
                                            choice.ModifiedDate = DateTime.Now;
                                        }

                                        choice.ModifiedBy = dr3["ModifiedBy"].ToString();

                                       // ToString is checked too, so an empty value also falls
                                       // back to the current time instead of making
                                       // Convert.ToDateTime throw.
                                       if (dr3["LastUpdate"] != DBNull.Value && !string.IsNullOrEmpty(dr3["LastUpdate"].ToString()))
                                            choice.LastUpdate = Convert.ToDateTime(dr3["LastUpdate"]);
                                        else
                                            choice.LastUpdate = DateTime.Now;

                                // Choices are attached in the order GetChildRows returns them;
                                // nothing here sorts them by SequenceChoice.
                                detail.Add(choice);
                            }

                            // Nature code "2" makes the detail run its own request after all its
                            // choices have been added.
                            if (detail.QuestionNatureCode == "2")
                                detail.ExecuteFreeRequest();

                        }

                        // The detail is added to the area once, after its definition and choices
                        // are merged in, whether or not any definition row was found.
                        area.Add(detail);
                    }

                    // The area joins the header only after all its details are added, so every
                    // area row appears in the header, even one with no details.
                    formHeader.Add(area);
                }
            }

            // Every value has been copied into the object tree by this point, so the DataSet can
            // be cleared and disposed before the return.
            ds.Clear();
            ds.Dispose();

            // Empty when the table count was not five; otherwise it holds one area per area row.
            return formHeader;

        }

        /// <summary>
        /// Loads one question and its choices into a single FormDataDetail. Table 0 holds the
        /// question and an optional table 1 holds the choices. With several question rows, each
        /// overwrites the same detail and all their choices pile up on it.
        /// </summary>
        public static FormDataDetail FillQuestionInfo(string mode, string questionCode, string langue)
        {
            // Stays false unless the provider returns exactly two tables.
            bool containsData = false;
            // Created before the read, so an unknown questionCode or an empty result returns a
            // detail with default values rather than null.
            FormDataDetail detail = new FormDataDetail();
            DataSet ds = new DataSet();
            // As in FillForm, mode comes before the DataSet in this provider call.
            ds = ProjectProvider.Instance.QuestionsGet(mode, ds, questionCode);

            // The relation is added only when both tables are present; containsData records this
            // so GetChildRows is not called on a relation that does not exist.
            if (ds.Tables.Count == 2)
            {
                containsData = true;
                ds.Relations.Add("Choice", ds.Tables[0].Columns["QuestionCode"],
                                           ds.Tables[1].Columns["QuestionCode"], false);
            }
          
            // With one table, the question fields are filled and there are no choices; with two,
            // both fields and choices are filled; with three or more, the fields still come from
            // table 0 but the choices are skipped, because containsData is false and no relation
            // was added.
            if (ds.Tables.Count > 0)
            {
                DataRow[] cdr;
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    // ProjectCode comes from the question row itself here, not from a form header
                    // as in FillForm, and it drives the project label below.
                    detail.ProjectCode = dr["ProjectCode"].ToString();
                    detail.QuestionCode = dr["QuestionCode"].ToString();
                    detail.QuestionLabel = dr["QuestionLabel"].ToString();

                    detail.QuestionRequest = dr["QuestionRequest"].ToString();
                    detail.ResponseTypeCode = dr["ResponseTypeCode"].ToString();

                    detail.QuestionNatureCode = dr["QuestionNatureCode"].ToString();
                    detail.SelectedCode = dr["SelectedCode"].ToString();
                    detail.DefaultSelectedCode = dr["DefaultSelectedCode"].ToString();
                    detail.QuestionDispositionCode = dr["QuestionDispositionCode"].ToString();
                    detail.QuestionTypeCode = dr["QuestionTypeCode"].ToString();
                    detail.AssociatedTreatmentCode = dr["AssociatedTreatmentCode"].ToString();
                    // Converted as Int32; an empty or DBNull value leaves the default.
                    if (!string.IsNullOrEmpty(dr["DisplayedResponseNumber"].ToString()))
                        detail.DisplayedResponseNumber = Convert.ToInt32(dr["DisplayedResponseNumber"].ToString());

                    // Project code "00" gets an empty project label, and no project lookup is done
                    // for it.
                    if (detail.ProjectCode != "00")
                    {
                        // Throws if ProjectsGet returns null for an unknown code, since
                        // ProjectLabel is read straight off the result.
                        detail.ProjectLabel = ProjectsGet("ProjectCode", detail.ProjectCode,"",langue).ProjectLabel;
                    }
                    else
                    {
                        detail.ProjectLabel = "";
                    }

                    // The same five reference sets as in FillForm, resolved in langue.
                    detail.ResponseTypeLabel = CommunManager.ReferencesGetLabel("KeyCode", detail.ResponseTypeCode,
                                                                                 "RESPONSETYPE", langue);
                    detail.QuestionNatureLabel = CommunManager.ReferencesGetLabel("KeyCode", detail.QuestionNatureCode,
                                                                                 "QUESTIONNATURE", langue);
                    detail.QuestionDispositionLabel = CommunManager.ReferencesGetLabel("KeyCode", detail.QuestionDispositionCode,
                                                                                 "QUESTIONDISPOSITION", langue);
                    detail.QuestionTypeLabel = CommunManager.ReferencesGetLabel("KeyCode", detail.QuestionTypeCode,
                                                                                 "QUESTIONTYPE", langue);
                    detail.AssociatedTreatmentLabel = CommunManager.ReferencesGetLabel("KeyCode", detail.AssociatedTreatmentCode,
                                                                                "ASSOCIATEDTREAT", langue);

                    // A null date falls back to the time of this call, as for definition rows in
                    // FillForm.
                    if (dr["CreatedDate"] != DBNull.Value)
                        detail.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
                    else
                        detail.CreatedDate = DateTime.Now;

                    detail.CreatedBy = dr["CreatedBy"].ToString();

                    if (dr["ModifiedDate"] != DBNull.Value)
                        detail.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
                    else
                        detail.ModifiedDate = DateTime.Now;

                    detail.ModifiedBy = dr["ModifiedBy"].ToString();

                    if (dr["LastUpdate"] != DBNull.Value)
                        detail.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
                    else
                        detail.LastUpdate = DateTime.Now;

                    // Without this guard, GetChildRows would be asked for a "Choice" relation that
                    // was never added.
                    if (containsData)
                    {
                        // Only the choice rows whose QuestionCode matches this question row are
                        // returned.
                        cdr = dr.GetChildRows("Choice");
                        foreach (DataRow dr3 in cdr)
                        {
                            // A new choice per choice row; with several question rows, all their
                            // choices end up on the one detail.
                            FormDataChoice choice = new FormDataChoice();

                            choice.QuestionCode = dr3["QuestionCode"].ToString();

                            if (!string.IsNullOrEmpty(dr3["SequenceChoice"].ToString()))
                                choice.SequenceChoice = Convert.ToInt32(dr3["SequenceChoice"].ToString());

                            choice.ChoiceCode = dr3["ChoiceCode"].ToString();
                            choice.PrecisionFlagCode = dr3["PrecisionFlagCode"].ToString();
                            choice.PrecisionLabel = dr3["PrecisionLabel"].ToString();
                            choice.ChoiceLabel = dr3["ChoiceLabel"].ToString();
                            choice.AnalysisLinksCode = dr3["AnalysisLinksCode"].ToString();
                            choice.UserAnalysisCode = dr3["UserAnalysisCode"].ToString();
                            choice.DefaultPrecisionValue = dr3["DefaultPrecisionValue"].ToString();
                            choice.DefaultValue = dr3["DefaultValue"].ToString();

                            // The choice labels use the same three reference sets as in FillForm,
                            // in langue.
                            choice.PrecisionFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", choice.PrecisionFlagCode, "OUINON", langue);
                            choice.AnalysisLinksLabel = CommunManager.ReferencesGetLabel("KeyCode", choice.AnalysisLinksCode, "ANALYSISLINK", langue);
                            choice.UserAnalysisLabel = CommunManager.ReferencesGetLabel("KeyCode",choice.UserAnalysisCode, "USERANALYSISLINK", langue);

                            if (dr3["CreatedDate"] != DBNull.Value)
                            {
                                choice.CreatedDate = Convert.ToDateTime(dr3["CreatedDate"]);
                            }
                            else
                            {
                                choice.CreatedDate = DateTime.Now;
                            }

                            choice.CreatedBy = dr3["CreatedBy"].ToString();

                            if (dr3["ModifiedDate"] != DBNull.Value)
                            {
                                choice.ModifiedDate = Convert.ToDateTime(dr3["ModifiedDate"]);
                            }
                            else
                            {
                                choice.ModifiedDate = DateTime.Now;
                            }

                            choice.ModifiedBy = dr3["ModifiedBy"].ToString();

                            // An empty value also falls back to the current time here, as in
                            // FillForm, instead of reaching Convert.ToDateTime.
                            if (dr3["LastUpdate"] != DBNull.Value && !string.IsNullOrEmpty(dr3["LastUpdate"].ToString()))
                                choice.LastUpdate = Convert.ToDateTime(dr3["LastUpdate"]);
                            else
                                choice.LastUpdate = DateTime.Now;


                            // Attached in GetChildRows order; nothing here sorts them.
                            detail.Add(choice);
                        }
                    }

                    // Same rule as in FillForm: nature "2" runs the request only after the choices
                    // are attached.
                    if (detail.QuestionNatureCode == "2")
                        detail.ExecuteFreeRequest();
                }
            }

            // The detail already holds copies of every value it needs, so the DataSet is released
            // before the return.
            ds.Clear();
            ds.Dispose();

            // Returned even when the provider gave no tables, in which case every field keeps its
            // default.
            return detail;

        }
    }//close class
}//close namespace
