/*
 * Converts between the project provider's DataSet results and the form entities: form areas, form
 * question details, per-patient form data headers and per-patient form data details. Read methods
 * ask ProjectProvider.Instance for a DataSet, copy each row into a new entity, and turn codes into
 * display labels through CommunManager lookups and this class's QuestionsGet, using the caller's
 * culture. Write methods pass the entity's fields and the caller's mode straight to the provider.
 * The two patient-data list methods instead merge provider tables and reference tables into one
 * DataSet and join them with DataRelations to find labels in memory. ConvertListToTable goes the
 * other way, turning search results into a string-typed choice table. Every Get and List method
 * clears and disposes its DataSet before returning, so callers only ever receive the built
 * entities.
 */
using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Collections.Generic;
using Objects.Projects;
using System.Data.SqlClient;
using Objects.Commun;
using Objects.Users;
using Privetec.Providers;

using System.Resources;




namespace BLL
{
    public partial class ProjectManager
    {
        /// <summary>
        /// Builds one FormArea per row of the provider's first table and resolves the category and
        /// role labels for each row. Two reference lookups run per row, so a result of 20 areas
        /// makes 40 label calls.
        /// </summary>
        public static List<FormArea> FormAreasList(string mode, string projectCode, string formCode, string culture)
        {
            DataSet dts = new DataSet();
            // The provider receives an empty DataSet and returns the one that is actually read.
            // That returned instance is the one cleared and disposed at the end.
            dts = ProjectProvider.Instance.FormAreasList(mode, dts, projectCode, formCode);

            List<FormArea> list = new List<FormArea>();

            // If the provider returns no tables, the method returns an empty list instead of
            // failing on Tables[0].
            if (dts.Tables.Count > 0)
            {
                foreach (DataRow drow in dts.Tables[0].Rows)
                {
                    FormArea objFormArea = new FormArea();
                    objFormArea.ProjectCode = drow["ProjectCode"].ToString();
                    objFormArea.FormCode = drow["FormCode"].ToString();
                    objFormArea.AreaLabel = drow["AreaLabel"].ToString();

                    // ToString on a DBNull cell gives an empty string, so a null sequence leaves
                    // SequenceArea untouched. Any other value must parse as a 16-bit integer: "3"
                    // becomes 3, "40000" throws OverflowException and "abc" throws
                    // FormatException.
                    if (!string.IsNullOrEmpty(drow["SequenceArea"].ToString()))
                    {
                        objFormArea.SequenceArea = Convert.ToInt16(drow["SequenceArea"].ToString());
                    }

                    if (!string.IsNullOrEmpty(drow["AreaRank"].ToString()))
                    {
                        objFormArea.AreaRank = Convert.ToInt16(drow["AreaRank"].ToString());
                    }


                    objFormArea.RoleCode = drow["RoleCode"].ToString();
                    objFormArea.CategoryCode = drow["CategoryCode"].ToString();

                    // Both labels are looked up by code inside a keyword group, CATEGORY here and
                    // ROLE below, in the requested culture. An empty code is still passed to the
                    // lookup.
                    objFormArea.CategoryLabel = CommunManager.ReferencesGetLabel("KeyCode",
                        objFormArea.CategoryCode, "CATEGORY", culture);

                    objFormArea.RoleLabel = CommunManager.ReferencesGetLabel("KeyCode", objFormArea.RoleCode,
                        "ROLE", culture);

                    // Null date columns are skipped, so the entity keeps whatever value its
                    // property starts with. The header and data-detail readers further down use
                    // DateTime.Now in this case instead.
                    if (drow["CreatedDate"] != DBNull.Value)
                    {
                        objFormArea.CreatedDate = Convert.ToDateTime(drow["CreatedDate"]);
                    }

                    if (drow["ModifiedDate"] != DBNull.Value)
                    {
                        objFormArea.ModifiedDate = Convert.ToDateTime(drow["ModifiedDate"]);
                    }

                    if (drow["LastUpdate"] != DBNull.Value)
                    {
                        objFormArea.LastUpdate = Convert.ToDateTime(drow["LastUpdate"]);
                    }



                    objFormArea.CreatedBy = drow["CreatedBy"].ToString();
                    objFormArea.ModifiedBy = drow["ModifiedBy"].ToString();



                    list.Add(objFormArea);
                }
            }

            // The list is complete at this point and holds no references back to the DataSet, so
            // clearing and disposing it cannot affect what is returned.
            dts.Clear();
            dts.Dispose();

            return list;
        }




        /// <summary>
        /// Passes every area field, including the creation audit fields, to the provider. The
        /// provider decides what mode means.
        /// </summary>
        public static void FormAreasInsert(string mode, FormArea objFormArea)
        {
            ProjectProvider.Instance.FormAreasInsert(mode, objFormArea.ProjectCode, objFormArea.FormCode, objFormArea.AreaLabel,
                objFormArea.SequenceArea, objFormArea.RoleCode, objFormArea.CategoryCode,
                  objFormArea.AreaRank, objFormArea.CreatedDate,
                 objFormArea.CreatedBy, objFormArea.ModifiedDate, objFormArea.ModifiedBy, objFormArea.LastUpdate);

        }



        /// <summary>
        /// Unlike the insert, this omits CreatedDate and CreatedBy, so an update never sends the
        /// creation audit values.
        /// </summary>
        public static void FormAreasUpdate(string mode, FormArea objFormArea)
        {
            ProjectProvider.Instance.FormAreasUpdate(mode, objFormArea.ProjectCode, objFormArea.FormCode,
                objFormArea.AreaLabel, objFormArea.SequenceArea, objFormArea.RoleCode, objFormArea.CategoryCode, objFormArea.AreaRank, objFormArea.ModifiedDate,
                 objFormArea.ModifiedBy, objFormArea.LastUpdate);
        }


        /// <summary>
        /// Only ProjectCode, FormCode and SequenceArea reach the provider, so those three fields
        /// are all it has to pick the area. Every other field on the entity is ignored.
        /// </summary>
        public static void FormAreasDelete(string mode, FormArea objFormArea)
        {
            ProjectProvider.Instance.FormAreasDelete(mode, objFormArea.ProjectCode, objFormArea.FormCode,
                objFormArea.SequenceArea);
        }



        /// <summary>
        /// Copies the question layout of one form area to another by passing old and new form codes
        /// and old and new sequence numbers to the provider. The new area's rank and audit fields
        /// are supplied by the caller.
        /// </summary>
        public static void FormDetailsCopy(string mode, string projectCode, string newFormCode, string oldFormCode,
            int newSequenceArea, int oldSequenceArea,
          int areaRank, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            ProjectProvider.Instance.FormDetailsCopy(mode, projectCode, newFormCode, oldFormCode, newSequenceArea, oldSequenceArea, areaRank,
                createdDate, createdBy, modifiedDate, modifiedBy, lastUpdate);
        }



        /// <summary>
        /// Returns a single FormDetail. If the query returns no rows, the result is a blank entity
        /// rather than null. If it returns several rows, each one overwrites the same object, so
        /// the values of the last row remain.
        /// </summary>
        public static FormDetail FormDetailsGet(string mode, string projectCode, string formCode, int sequenceArea, string questionCode, string culture)
        {
            FormDetail objFormDetails = new FormDetail();
            DataSet dts = new DataSet();
            dts = ProjectProvider.Instance.FormDetailsGet(mode, dts, projectCode, formCode, sequenceArea, questionCode);

            if (dts.Tables.Count > 0)
            {
                // All per-row lookups run for each returned row, including QuestionsGet, even
                // though only the last row's results are kept.
                foreach (DataRow drow in dts.Tables[0].Rows)
                {
                    objFormDetails.ProjectCode = drow["ProjectCode"].ToString();
                    objFormDetails.FormCode = drow["FormCode"].ToString();
                    if (!string.IsNullOrEmpty(drow["SequenceArea"].ToString()))
                    {
                        objFormDetails.SequenceArea = Convert.ToInt16(drow["SequenceArea"].ToString());
                    }
                    objFormDetails.QuestionCode = drow["QuestionCode"].ToString();
                    if (!string.IsNullOrEmpty(drow["SequenceQuestion"].ToString()))
                    {
                        objFormDetails.SequenceQuestion = Convert.ToInt16(drow["SequenceQuestion"].ToString());
                    }

                    objFormDetails.OrientationCode = drow["OrientationCode"].ToString();
                    objFormDetails.OrientationLabel = CommunManager.ReferencesGetLabel("KeyCode",
                        objFormDetails.OrientationCode, "ORIENTATION", culture);

                    objFormDetails.VisibilityCode = drow["VisibilityCode"].ToString();
                    objFormDetails.VisibilityLabel = CommunManager.ReferencesGetLabel("KeyCode",
                        objFormDetails.VisibilityCode, "OUINON", culture);

                    objFormDetails.QuestionVisibilityCode = drow["QuestionVisibilityCode"].ToString();
                    // QuestionVisibilityCode and VisibilityCode are both resolved against the same
                    // OUINON keyword group.
                    objFormDetails.QuestionVisibilityLabel = CommunManager.ReferencesGetLabel("KeyCode",
                        objFormDetails.QuestionVisibilityCode, "OUINON", culture);

                    // The visibility date is copied as text with no parsing, so a DBNull cell
                    // becomes an empty string.
                    objFormDetails.QuestionVisibilityDate = drow["QuestionVisibilityDate"].ToString();

                    // QuestionsGet must return an object, because its QuestionLabel is read
                    // directly. The label comes from the question record, not from this row.
                    objFormDetails.QuestionLabel = QuestionsGet("QuestionCode", objFormDetails.QuestionCode, culture).QuestionLabel;

                    if (drow["CreatedDate"] != DBNull.Value)
                    {
                        objFormDetails.CreatedDate = Convert.ToDateTime(drow["CreatedDate"]);
                    }

                    if (drow["ModifiedDate"] != DBNull.Value)
                    {
                        objFormDetails.ModifiedDate = Convert.ToDateTime(drow["ModifiedDate"]);
                    }

                    if (drow["LastUpdate"] != DBNull.Value)
                    {
                        objFormDetails.LastUpdate = Convert.ToDateTime(drow["LastUpdate"]);
                    }

                    objFormDetails.CreatedBy = drow["CreatedBy"].ToString();
                    objFormDetails.ModifiedBy = drow["ModifiedBy"].ToString();
                }
            }

            dts.Clear();
            dts.Dispose();

            return objFormDetails;
        }







        /// <summary>
        /// Same row mapping as FormDetailsGet, but it builds one entity per row and returns the
        /// full list. An empty or table-less result gives an empty list.
        /// </summary>
        public static List<FormDetail> FormDetailsList(string mode, string projectCode, string formCode,
            int sequenceArea, string questionCode, string culture)
        {
            List<FormDetail> list = new List<FormDetail>();
            DataSet dts = new DataSet();
            dts = ProjectProvider.Instance.FormDetailsList(mode, dts, projectCode, formCode, sequenceArea, questionCode);
            if (dts.Tables.Count > 0)
            {
                foreach (DataRow drow in dts.Tables[0].Rows)
                {
                    FormDetail objFormDetails = new FormDetail();
                    objFormDetails.ProjectCode = drow["ProjectCode"].ToString();
                    objFormDetails.FormCode = drow["FormCode"].ToString();
                    if (!string.IsNullOrEmpty(drow["SequenceArea"].ToString()))
                    {
                        objFormDetails.SequenceArea = Convert.ToInt16(drow["SequenceArea"].ToString());
                    }
                    objFormDetails.QuestionCode = drow["QuestionCode"].ToString();
                    if (!string.IsNullOrEmpty(drow["SequenceQuestion"].ToString()))
                    {
                        objFormDetails.SequenceQuestion = Convert.ToInt16(drow["SequenceQuestion"].ToString());
                    }

                    objFormDetails.OrientationCode = drow["OrientationCode"].ToString();


                    // Runs a separate question lookup for each row, so a 30-question form makes 30
                    // QuestionsGet calls plus three reference lookups per row.
                    objFormDetails.QuestionLabel = QuestionsGet("QuestionCode", objFormDetails.QuestionCode, culture).QuestionLabel;

                    objFormDetails.OrientationLabel = CommunManager.ReferencesGetLabel("KeyCode", objFormDetails.OrientationCode,
                        "ORIENTATION", culture);

                    objFormDetails.VisibilityCode = drow["VisibilityCode"].ToString();
                    objFormDetails.VisibilityLabel = CommunManager.ReferencesGetLabel("KeyCode",
                        objFormDetails.VisibilityCode, "OUINON", culture);

                    objFormDetails.QuestionVisibilityCode = drow["QuestionVisibilityCode"].ToString();
                    objFormDetails.QuestionVisibilityLabel = CommunManager.ReferencesGetLabel("KeyCode",
                        objFormDetails.QuestionVisibilityCode, "OUINON", culture);

                    objFormDetails.QuestionVisibilityDate = drow["QuestionVisibilityDate"].ToString();

                    if (drow["CreatedDate"] != DBNull.Value)
                    {
                        objFormDetails.CreatedDate = Convert.ToDateTime(drow["CreatedDate"]);
                    }

                    if (drow["ModifiedDate"] != DBNull.Value)
                    {
                        objFormDetails.ModifiedDate = Convert.ToDateTime(drow["ModifiedDate"]);
                    }

                    if (drow["LastUpdate"] != DBNull.Value)
                    {
                        objFormDetails.LastUpdate = Convert.ToDateTime(drow["LastUpdate"]);
                    }

                    objFormDetails.CreatedBy = drow["CreatedBy"].ToString();
                    objFormDetails.ModifiedBy = drow["ModifiedBy"].ToString();


                    list.Add(objFormDetails);
                }
            }

            dts.Clear();
            dts.Dispose();

            return list;
        }

        /// <summary>
        /// Turns search results into a choice table in which every column is a string, because
        /// Columns.Add with a name only creates string columns. Numbers and dates are therefore
        /// stored as their text form.
        /// </summary>
        public static DataTable ConvertListToTable(List<MulticriteriaSearchResult> lstChoices)
        {
            DataTable dtb = new DataTable();
            dtb.Columns.Add("QuestionCode");
            dtb.Columns.Add("ChoiceCode");
            dtb.Columns.Add("ChoiceLabel");
            dtb.Columns.Add("SequenceChoice");
            dtb.Columns.Add("PrecisionFlagCode");
            dtb.Columns.Add("PrecisionLabel");
            dtb.Columns.Add("PrecisionValue");
            dtb.Columns.Add("Orientation");

            dtb.Columns.Add("DefaultValue");
            dtb.Columns.Add("DefaultPrecisionValue");

            dtb.Columns.Add("AnalysisLinksCode");
            dtb.Columns.Add("UserAnalysisCode");

            dtb.Columns.Add("CreatedDate");
            dtb.Columns.Add("CreatedBy");
            dtb.Columns.Add("ModifiedDate");
            dtb.Columns.Add("ModifiedBy");
            dtb.Columns.Add("LastUpdate");

            int i = 0;

            foreach (MulticriteriaSearchResult msr in lstChoices)
            {
                DataRow drw;
                drw = dtb.NewRow();
                drw["QuestionCode"] = msr.QuestionCode;
                drw["ChoiceCode"] = msr.ResultCode;
                drw["ChoiceLabel"] = msr.ResultLabel;
                // The sequence starts at 0 and follows list order: the first result gets "0", the
                // second "1", and so on.
                drw["SequenceChoice"] = i.ToString();

                // Every generated choice is given the same fixed values: no precision, empty
                // precision fields and orientation "V".
                drw["PrecisionFlagCode"] = "false";
                drw["PrecisionLabel"] = "";
                drw["PrecisionValue"] = "";
                drw["Orientation"] = "V";

                // Only an exact "1" marks a choice as default. "0", null or any other value
                // produces an empty DefaultValue.
                if (msr.RetainedFlagCode == "1")
                {
                    drw["DefaultValue"] = "1";
                }
                else
                {
                    drw["DefaultValue"] = "";
                }

                drw["DefaultPrecisionValue"] = "";
                // The analysis-link columns are always left empty here.
                drw["AnalysisLinksCode"] = "";
                drw["UserAnalysisCode"] = "";
                // The audit values are copied from the search result into string columns.
                drw["CreatedDate"] = msr.CreatedDate;
                drw["CreatedBy"] = msr.CreatedBy;
                drw["ModifiedDate"] = msr.ModifiedDate;
                drw["ModifiedBy"] = msr.ModifiedBy;
                drw["LastUpdate"] = msr.LastUpdate;

                dtb.Rows.Add(drw);

                i = i + 1;
            }

            // An empty input list returns a table that has all 17 columns but no rows.
            return dtb;
        }




        /// <summary>
        /// Sends every detail field, including creation audit values, to the provider.
        /// </summary>
        public static void FormDetailsInsert(string mode, FormDetail objFormDetails)
        {
            ProjectProvider.Instance.FormDetailsInsert(mode, objFormDetails.ProjectCode, objFormDetails.FormCode,
                    objFormDetails.SequenceArea, objFormDetails.QuestionCode, objFormDetails.SequenceQuestion, objFormDetails.OrientationCode,
                      objFormDetails.VisibilityCode, objFormDetails.QuestionVisibilityCode, objFormDetails.QuestionVisibilityDate,
                    objFormDetails.CreatedDate, objFormDetails.CreatedBy, objFormDetails.ModifiedDate, objFormDetails.ModifiedBy, objFormDetails.LastUpdate);
        }


        /// <summary>
        /// Same fields as the insert minus CreatedDate and CreatedBy, so the creation audit values
        /// are never sent on update.
        /// </summary>
        public static void FormDetailsUpdate(string mode, FormDetail objFormDetails)
        {
            ProjectProvider.Instance.FormDetailsUpdate(mode, objFormDetails.ProjectCode, objFormDetails.FormCode,
                objFormDetails.SequenceArea, objFormDetails.QuestionCode, objFormDetails.SequenceQuestion, objFormDetails.OrientationCode,
                      objFormDetails.VisibilityCode, objFormDetails.QuestionVisibilityCode, objFormDetails.QuestionVisibilityDate,
                    objFormDetails.ModifiedDate, objFormDetails.ModifiedBy, objFormDetails.LastUpdate);
        }


        /// <summary>
        /// The provider receives only ProjectCode, FormCode, SequenceArea and QuestionCode. These
        /// four fields are all it has to pick the row.
        /// </summary>
        public static void FormDetailsDelete(string mode, FormDetail objFormDetails)
        {
            ProjectProvider.Instance.FormDetailsDelete(mode, objFormDetails.ProjectCode, objFormDetails.FormCode,
                objFormDetails.SequenceArea, objFormDetails.QuestionCode);
        }



        /// <summary>
        /// Returns true when the provider's count is anything other than the text "0". A table-less
        /// result returns false.
        /// </summary>
        public static bool FormDetailsCount(string mode, string projectCode, string formCode, int sequenceArea, string questionCode)
        {
            DataSet dts = new DataSet();

            bool bln = false;

            dts = ProjectProvider.Instance.FormDetailsCount(mode, dts, projectCode, formCode, sequenceArea, questionCode);
            if (dts.Tables.Count != 0)
            {
                // This needs the first table to have at least one row carrying a Count column. The
                // value is compared as text, so "0" gives false and "5" gives true.
                DataRow dr = dts.Tables[0].Rows[0];
                if (dr["Count"].ToString() == "0")
                {
                    bln = false;
                }
                else
                {
                    bln = true;
                }

            }

            return bln;

        }



        /// <summary>
        /// Returns one header for a patient's form. With no rows it returns a blank entity; with
        /// several rows the last row's values remain.
        /// </summary>
        public static FormDataHeader FormDataHeadersGet(string mode, string projectCode, string patientCode, string formCode, string culture)
        {
            FormDataHeader objFormDataHeader = new FormDataHeader();
            DataSet dts = new DataSet();
            dts = ProjectProvider.Instance.FormDataHeadersGet(mode, dts, projectCode, patientCode, formCode);

            if (dts.Tables.Count > 0)
            {
                foreach (DataRow drow in dts.Tables[0].Rows)
                {
                    objFormDataHeader.ProjectCode = drow["ProjectCode"].ToString();
                    objFormDataHeader.PatientCode = drow["PatientCode"].ToString();
                    objFormDataHeader.FormCode = drow["FormCode"].ToString();
                    objFormDataHeader.VisiteTypeCode = drow["VisiteTypeCode"].ToString();
                    // The visit type label comes from ReferencielsGetLabel, which takes no
                    // culture. The flag and status labels below come from ReferencesGetLabel in
                    // the caller's culture.
                    objFormDataHeader.VisiteTypeLabel = CommunManager.ReferencielsGetLabel("KeyCode",
                      objFormDataHeader.VisiteTypeCode, "VISITETYPE");

                    objFormDataHeader.FirstFormFlagCode = drow["FirstFormFlagCode"].ToString();
                    objFormDataHeader.FirstFormFlagLabel = CommunManager.ReferencesGetLabel("KeyCode",
                       objFormDataHeader.FirstFormFlagCode, "OUINON", culture);

                    objFormDataHeader.StatusCode = drow["StatusCode"].ToString();
                    objFormDataHeader.StatusLabel = CommunManager.ReferencesGetLabel("KeyCode",
                      objFormDataHeader.StatusCode, "FOLLOWUPSTATUS", culture);

                    // Unlike the form-area readers, a null date here is replaced by the current
                    // time. A header with no stored FormDate therefore appears dated now.
                    if (drow["InitialFormDate"] != DBNull.Value)
                    {
                        objFormDataHeader.InitialFormDate = Convert.ToDateTime(drow["InitialFormDate"]);
                    }
                    else
                    {
                        objFormDataHeader.InitialFormDate = DateTime.Now;
                    }

                    if (drow["FormDate"] != DBNull.Value)
                    {
                        objFormDataHeader.FormDate = Convert.ToDateTime(drow["FormDate"]);
                    }
                    else
                    {
                        objFormDataHeader.FormDate = DateTime.Now;
                    }

                    if (drow["CreatedDate"] != DBNull.Value)
                    {
                        objFormDataHeader.CreatedDate = Convert.ToDateTime(drow["CreatedDate"]);
                    }
                    else
                    {
                        objFormDataHeader.CreatedDate = DateTime.Now;
                    }

                    if (drow["ModifiedDate"] != DBNull.Value)
                    {
                        objFormDataHeader.ModifiedDate = Convert.ToDateTime(drow["ModifiedDate"]);
                    }
                    else
                    {
                        objFormDataHeader.ModifiedDate = DateTime.Now;
                    }

                    if (drow["LastUpdate"] != DBNull.Value)
                    {
                        objFormDataHeader.LastUpdate = Convert.ToDateTime(drow["LastUpdate"]);
                    }
                    else
                    {
                        objFormDataHeader.LastUpdate = DateTime.Now;
                    }

                    objFormDataHeader.CreatedBy = drow["CreatedBy"].ToString();
                    objFormDataHeader.ModifiedBy = drow["ModifiedBy"].ToString();


                }
            }

            dts.Clear();
            dts.Dispose();

            return objFormDataHeader;
        }


        /// <summary>
        /// Lists a patient's form headers. Instead of one lookup call per row, it joins the data
        /// rows in memory to form, status and visit-type reference tables. The steps must run in
        /// order: set table names, merge, add relations, add label columns, then read the rows.
        /// </summary>
        public static List<FormDataHeader> FormDataHeadersList(string mode, string projectCode, string patientCode, string formCode, string culture)
        {

            DataSet dts = new DataSet();

            DataRow[] childRows;
            List<FormDataHeader> insertsList = new List<FormDataHeader>();

            // Both provider calls receive the same DataSet, and each call's first table is taken.
            DataTable dtbData = ProjectProvider.Instance.FormDataHeadersList(mode, dts, projectCode, patientCode, formCode).Tables[0];
            DataTable dtbForm = ProjectProvider.Instance.FormHeadersList(mode, dts, projectCode, formCode).Tables[0];
            DataTable dtbReferences = new DataTable();

            // Loads every reference in the caller's culture; the view below narrows them to
            // follow-up statuses. Visit types come from a separate source that takes no culture.
            dtbReferences = CommunManager.ReferencesList("All", culture, "");
            dtbReferences.TableName = "References";

            DataTable dtbReferenciels = new DataTable();
            dtbReferenciels = CommunManager.ReferencielsList("KeyCode", "VISITETYPE");
            dtbReferenciels.TableName = "Referenciels";

            DataView dv = new DataView(dtbReferences);
            // Only FOLLOWUPSTATUS rows pass the filter. ToTable then copies them into a standalone
            // table named DataFormStatus that the Status relation can use.
            dv.RowFilter = " KeyWord='FOLLOWUPSTATUS'";

            // The names must be set before the merge, because the relations and the loop find the
            // tables by these names.
            dtbData.TableName = "FormDataHeader";
            dtbForm.TableName = "FormHeader";


            dts.Merge(dtbData);
            dts.Merge(dtbForm);
            dts.Merge(dv.ToTable("DataFormStatus"));
            dts.Merge(dtbReferenciels);

            // Passing false for createConstraints means no unique or foreign-key constraint is
            // added. Duplicate status codes across headers and codes with no matching reference
            // are both allowed. Header rows act as parents, and GetChildRows returns the matching
            // reference rows.
            dts.Relations.Add("Status", dts.Tables["FormDataHeader"].Columns["StatusCode"],
                dts.Tables["DataFormStatus"].Columns["Code"], false);

            dts.Relations.Add("DataForm", dts.Tables["FormDataHeader"].Columns["FormCode"],
                dts.Tables["FormHeader"].Columns["FormCode"], false);

            dts.Relations.Add("VisiteType", dts.Tables["FormDataHeader"].Columns["VisiteTypeCode"],
               dts.Tables["Referenciels"].Columns["Code"], false);


            // The label columns are added to the merged table that the loop reads. Rows with no
            // match keep DBNull, which ToString turns into an empty label.
            dts.Tables["FormDataHeader"].Columns.Add("FormLabel");
            dts.Tables["FormDataHeader"].Columns.Add("ReducedLabel");
            dts.Tables["FormDataHeader"].Columns.Add("StatusLabel");
            dts.Tables["FormDataHeader"].Columns.Add("VisiteTypeLabel");


            // For each relation, each matching row overwrites the label. With several matches the
            // last one wins; with no match the label stays empty.
            foreach (DataRow dw in dts.Tables["FormDataHeader"].Rows)
            {
                // The DataForm relation matches on FormCode only. For example, a header with
                // FormCode "F1" takes FormLabel and ReducedLabel from the FormHeader row whose
                // FormCode is "F1".
                childRows = dw.GetChildRows("DataForm");

                foreach (DataRow dform in childRows)
                {
                    dw["FormLabel"] = dform["FormLabel"];
                    dw["ReducedLabel"] = dform["ReducedLabel"];
                }

                childRows = dw.GetChildRows("Status");

                foreach (DataRow dform2 in childRows)
                {
                    dw["StatusLabel"] = dform2["Label"];
                }

                childRows = dw.GetChildRows("VisiteType");

                foreach (DataRow dform2 in childRows)
                {
                    dw["VisiteTypeLabel"] = dform2["Label"];
                }



                // The entity is built from the enriched row, so its labels come from the joins
                // above rather than from per-row lookups.
                FormDataHeader objFormDataHeader = new FormDataHeader();
                objFormDataHeader.ProjectCode = dw["ProjectCode"].ToString();
                objFormDataHeader.PatientCode = dw["PatientCode"].ToString();
                objFormDataHeader.FormCode = dw["FormCode"].ToString();
                objFormDataHeader.FormLabel = dw["FormLabel"].ToString();
                objFormDataHeader.ReducedLabel = dw["ReducedLabel"].ToString();
                objFormDataHeader.VisiteTypeCode = dw["VisiteTypeCode"].ToString();
                objFormDataHeader.VisiteTypeLabel = dw["VisiteTypeLabel"].ToString();

                objFormDataHeader.FirstFormFlagCode = dw["FirstFormFlagCode"].ToString();
                // The list always leaves the first-form flag label empty, while FormDataHeadersGet
                // resolves it.
                objFormDataHeader.FirstFormFlagLabel = "";

                objFormDataHeader.StatusCode = dw["StatusCode"].ToString();
                objFormDataHeader.StatusLabel = dw["StatusLabel"].ToString();

                // As in FormDataHeadersGet, a null date becomes the current time.
                if (dw["InitialFormDate"] != DBNull.Value)
                {
                    objFormDataHeader.InitialFormDate = Convert.ToDateTime(dw["InitialFormDate"]);
                }
                else
                {
                    objFormDataHeader.InitialFormDate = DateTime.Now;
                }

                if (dw["FormDate"] != DBNull.Value)
                {
                    objFormDataHeader.FormDate = Convert.ToDateTime(dw["FormDate"]);
                }
                else
                {
                    objFormDataHeader.FormDate = DateTime.Now;
                }

                if (dw["CreatedDate"] != DBNull.Value)
                {
                    objFormDataHeader.CreatedDate = Convert.ToDateTime(dw["CreatedDate"]);
                }
                else
                {
                    objFormDataHeader.CreatedDate = DateTime.Now;
                }

                if (dw["ModifiedDate"] != DBNull.Value)
                {
                    objFormDataHeader.ModifiedDate = Convert.ToDateTime(dw["ModifiedDate"]);
                }
                else
                {
                    objFormDataHeader.ModifiedDate = DateTime.Now;
                }

                if (dw["LastUpdate"] != DBNull.Value)
                {
                    objFormDataHeader.LastUpdate = Convert.ToDateTime(dw["LastUpdate"]);
                }
                else
                {
                    objFormDataHeader.LastUpdate = DateTime.Now;
                }

                objFormDataHeader.CreatedBy = dw["CreatedBy"].ToString();
                objFormDataHeader.ModifiedBy = dw["ModifiedBy"].ToString();

                insertsList.Add(objFormDataHeader);

            }


            dts.Clear();
            dts.Dispose();



            return insertsList;
        }




        /// <summary>
        /// Sends all header fields to the provider, including status, visit type and creation audit
        /// values.
        /// </summary>
        public static void FormDataHeadersInsert(string mode, FormDataHeader objFormDataHeader)
        {
                    ProjectProvider.Instance.FormDataHeadersInsert(mode, objFormDataHeader.ProjectCode,
                        objFormDataHeader.PatientCode, objFormDataHeader.FormCode, objFormDataHeader.FirstFormFlagCode,
                        objFormDataHeader.InitialFormDate, objFormDataHeader.FormDate, objFormDataHeader.StatusCode,
                        objFormDataHeader.VisiteTypeCode,
                        objFormDataHeader.CreatedDate, objFormDataHeader.CreatedBy,
                        objFormDataHeader.ModifiedDate, objFormDataHeader.ModifiedBy, objFormDataHeader.LastUpdate);
        }


        /// <summary>
        /// Omits CreatedDate and CreatedBy, so updates never send the creation audit values.
        /// </summary>
        public static void FormDataHeadersUpdate( string mode, FormDataHeader objFormDataHeader)
        {
            ProjectProvider.Instance.FormDataHeadersUpdate(mode, objFormDataHeader.ProjectCode, objFormDataHeader.PatientCode,
                objFormDataHeader.FormCode, objFormDataHeader.FirstFormFlagCode,
                        objFormDataHeader.InitialFormDate, objFormDataHeader.FormDate, objFormDataHeader.StatusCode,
                        objFormDataHeader.VisiteTypeCode,
                        objFormDataHeader.ModifiedDate, objFormDataHeader.ModifiedBy, objFormDataHeader.LastUpdate);
        }


        /// <summary>
        /// The provider receives only project, patient and form codes. These are all it has to pick
        /// the header.
        /// </summary>
        public static void FormDataHeadersDelete(string mode, FormDataHeader objFormDataHeader)
        {
            ProjectProvider.Instance.FormDataHeadersDelete(mode, objFormDataHeader.ProjectCode,
                 objFormDataHeader.PatientCode, objFormDataHeader.FormCode);
        }



        /// <summary>
        /// Same rules as FormDetailsCount: the first row's Count is compared with the text "0", and
        /// a table-less result returns false.
        /// </summary>
        public static bool FormDataHeadersCount(string mode, string projectCode, string patientCode, string formCode)
        {
            DataSet dts = new DataSet();

            bool bln = false;

            dts = ProjectProvider.Instance.FormDataHeadersCount(mode, dts, projectCode, patientCode,
                 formCode);
            if (dts.Tables.Count != 0)
            {
                DataRow dr = dts.Tables[0].Rows[0];
                if (dr["Count"].ToString() == "0")
                {
                    bln = false;
                }
                else
                {
                    bln = true;
                }

            }

            return bln;

        }



        /// <summary>
        /// Returns one data detail for a patient's form question. With no rows it returns a blank
        /// entity; with several rows the last row wins. Null audit dates become the current time.
        /// </summary>
        public static FormDataDetail FormDataDetailsGet(string mode, string projectCode, string patientCode, string formCode,
            int sequenceArea, string questionCode, string culture)
        {
            FormDataDetail objFormDataDetails = new FormDataDetail();
            DataSet dts = new DataSet();
            dts = ProjectProvider.Instance.FormDataDetailsGet(mode, dts, projectCode, patientCode, formCode, sequenceArea, questionCode);

            if (dts.Tables.Count > 0)
            {
                foreach (DataRow drow in dts.Tables[0].Rows)
                {
                    objFormDataDetails.ProjectCode = drow["ProjectCode"].ToString();
                    objFormDataDetails.PatientCode = drow["PatientCode"].ToString();
                    objFormDataDetails.FormCode = drow["FormCode"].ToString();
                    if (!string.IsNullOrEmpty(drow["SequenceArea"].ToString()))
                    {
                        objFormDataDetails.SequenceArea = Convert.ToInt16(drow["SequenceArea"].ToString());
                    }
                    objFormDataDetails.QuestionCode = drow["QuestionCode"].ToString();

                    // Calls QuestionsGet for every row read, and reads its QuestionLabel without a
                    // null check.
                    objFormDataDetails.QuestionLabel = QuestionsGet("QuestionCode", objFormDataDetails.QuestionCode, culture).QuestionLabel;

                    objFormDataDetails.EvolutionFlagCode = drow["EvolutionFlagCode"].ToString();
                    // The evolution flag and question visibility codes are both resolved in the
                    // OUINON group.
                    objFormDataDetails.EvolutionFlagLabel = CommunManager.ReferencesGetLabel("KeyCode",
                        objFormDataDetails.EvolutionFlagCode, "OUINON", culture);

                    objFormDataDetails.QuestionVisibilityCode = drow["QuestionVisibilityCode"].ToString();
                    objFormDataDetails.QuestionVisibilityLabel = CommunManager.ReferencesGetLabel("KeyCode",
                       objFormDataDetails.QuestionVisibilityCode, "OUINON", culture);

                    if (drow["CreatedDate"] != DBNull.Value)
                    {
                        objFormDataDetails.CreatedDate = Convert.ToDateTime(drow["CreatedDate"]);
                    }
                    else
                    {
                        objFormDataDetails.CreatedDate = DateTime.Now;
                    }

                    if (drow["ModifiedDate"] != DBNull.Value)
                    {
                        objFormDataDetails.ModifiedDate = Convert.ToDateTime(drow["ModifiedDate"]);
                    }
                    else
                    {
                        objFormDataDetails.ModifiedDate = DateTime.Now;
                    }

                    if (drow["LastUpdate"] != DBNull.Value)
                    {
                        objFormDataDetails.LastUpdate = Convert.ToDateTime(drow["LastUpdate"]);
                    }
                    else
                    {
                        objFormDataDetails.LastUpdate = DateTime.Now;
                    }


                    objFormDataDetails.CreatedBy = drow["CreatedBy"].ToString();
                    objFormDataDetails.ModifiedBy = drow["ModifiedBy"].ToString();
                }
            }

            dts.Clear();
            dts.Dispose();

            return objFormDataDetails;
        }







        /// <summary>
        /// Lists a patient's answers with question and evolution labels joined in memory from the
        /// form's detail table and the OUINON references. The question visibility label is still
        /// looked up once per row.
        /// </summary>
        public static List<FormDataDetail> FormDataDetailsList(string mode, string projectCode, string patientCode,
            string formCode, int sequenceArea, string questionCode, string culture)
        {
            DataSet dts = new DataSet();

            DataRow[] childRows;
            List<FormDataDetail> insertsList = new List<FormDataDetail>();


            // The same sequenceArea and questionCode filters are applied to both the data query
            // and the detail query, so labels come only from matching detail rows.
            DataTable dtbData = ProjectProvider.Instance.FormDataDetailsList(mode, dts,
                projectCode, patientCode, formCode, sequenceArea, questionCode).Tables[0];

            DataTable dtbDetail = ProjectProvider.Instance.FormDetailsList(mode, dts, projectCode, formCode,
                sequenceArea, questionCode).Tables[0];


            dtbData.TableName = "FormDataDetail";
            dtbDetail.TableName = "FormDetail";


            DataTable dtbBoolean = new DataTable();
            // Loads the OUINON references with both French and English label columns; the culture
            // check below chooses which one to use.
            dtbBoolean = CommunManager.ReferencesList("AllKey", culture, "OUINON");
            dtbBoolean.TableName = "Evolution";


            dts.Merge(dtbData);
            dts.Merge(dtbDetail);
            dts.Merge(dtbBoolean);

            // The label columns are added after the merge so that they exist on the table the loop
            // reads.
            dts.Tables["FormDataDetail"].Columns.Add("QuestionLabel");
            dts.Tables["FormDataDetail"].Columns.Add("EvolutionFlagLabel");
            dts.Tables["FormDataDetail"].Columns.Add("PatientName");

            // Question codes are matched without the area. If the same question appears in two
            // areas of the form, the label of the last matching detail row is used.
            dts.Relations.Add("QuestionLabel", dts.Tables["FormDataDetail"].Columns["QuestionCode"],
                dts.Tables["FormDetail"].Columns["QuestionCode"], false);

            dts.Relations.Add("EvolutionFlagLabel", dts.Tables["FormDataDetail"].Columns["EvolutionFlagCode"],
               dts.Tables["Evolution"].Columns["Code"], false);


            // For each data row, labels are filled from the relations before the entity is built.
            foreach (DataRow dw in dts.Tables["FormDataDetail"].Rows)
            {
                childRows = dw.GetChildRows("QuestionLabel");

                foreach (DataRow dform in childRows)
                {
                    dw["QuestionLabel"] = dform["QuestionLabel"];
                }

                childRows = dw.GetChildRows("EvolutionFlagLabel");

                foreach (DataRow dform2 in childRows)
                {
                    // The comparison is exact and case-sensitive. "FR" uses LabelFr, while "fr",
                    // "EN" or an empty culture all use LabelEn.
                    if (culture == "FR")
                    {
                        dw["EvolutionFlagLabel"] = dform2["LabelFr"].ToString();
                        // The row's visibility column takes the same label as the evolution flag,
                        // because it comes from the EvolutionFlagCode relation; the returned object
                        // resolves its own label from QuestionVisibilityCode.
                        // The result table must have a QuestionVisibilityLabel column from the
                        // provider, or this assignment throws.
                        dw["QuestionVisibilityLabel"] = dform2["LabelFr"].ToString();
                    }
                    else
                    {
                        dw["EvolutionFlagLabel"] = dform2["LabelEn"].ToString();
                        dw["QuestionVisibilityLabel"] = dform2["LabelEn"].ToString();
                    }


                }



                FormDataDetail objFormDataDetails = new FormDataDetail();
                objFormDataDetails.ProjectCode = dw["ProjectCode"].ToString();
                objFormDataDetails.PatientCode = dw["PatientCode"].ToString();
                objFormDataDetails.FormCode = dw["FormCode"].ToString();
                // An empty sequence leaves SequenceArea untouched; other values must fit a 16-bit
                // integer.
                if (!string.IsNullOrEmpty(dw["SequenceArea"].ToString()))
                {
                    objFormDataDetails.SequenceArea = Convert.ToInt16(dw["SequenceArea"].ToString());
                }

                objFormDataDetails.QuestionCode = dw["QuestionCode"].ToString();
                // Rows with no matching detail row keep DBNull, which becomes an empty
                // QuestionLabel here.
                objFormDataDetails.QuestionLabel = dw["QuestionLabel"].ToString();

                objFormDataDetails.EvolutionFlagCode = dw["EvolutionFlagCode"].ToString();
                objFormDataDetails.EvolutionFlagLabel = dw["EvolutionFlagLabel"].ToString();

                objFormDataDetails.QuestionVisibilityCode = dw["QuestionVisibilityCode"].ToString();
                objFormDataDetails.QuestionVisibilityLabel = CommunManager.ReferencesGetLabel("KeyCode",
                    objFormDataDetails.QuestionVisibilityCode, "OUINON", culture);

                // A null date becomes the current time, as in FormDataDetailsGet.
                if (dw["CreatedDate"] != DBNull.Value)
                {
                    objFormDataDetails.CreatedDate = Convert.ToDateTime(dw["CreatedDate"]);
                }
                else
                {
                    objFormDataDetails.CreatedDate = DateTime.Now;
                }

                if (dw["ModifiedDate"] != DBNull.Value)
                {
                    objFormDataDetails.ModifiedDate = Convert.ToDateTime(dw["ModifiedDate"]);
                }
                else
                {
                    objFormDataDetails.ModifiedDate = DateTime.Now;
                }

                if (dw["LastUpdate"] != DBNull.Value)
                {
                    objFormDataDetails.LastUpdate = Convert.ToDateTime(dw["LastUpdate"]);
                }
                else
                {
                    objFormDataDetails.LastUpdate = DateTime.Now;
                }

                objFormDataDetails.CreatedBy = dw["CreatedBy"].ToString();
                objFormDataDetails.ModifiedBy = dw["ModifiedBy"].ToString();

                insertsList.Add(objFormDataDetails);


            }


            dts.Clear();
            dts.Dispose();



            return insertsList;
        }




        public static void FormDataDetailsInsert(string mode, FormDataDetail objFormDataDetails)
        {
        }


        /// <summary>
        /// Sends the evolution flag, visibility code and modification audit values, keyed by
        /// project, patient, form, area and question. Creation audit values are not sent.
        /// </summary>
        public static void FormDataDetailsUpdate(string mode, FormDataDetail objFormDataDetails)
        {
            ProjectProvider.Instance.FormDataDetailsUpdate(mode, objFormDataDetails.ProjectCode, objFormDataDetails.PatientCode,
                objFormDataDetails.FormCode, objFormDataDetails.SequenceArea, objFormDataDetails.QuestionCode,
                objFormDataDetails.EvolutionFlagCode, objFormDataDetails.QuestionVisibilityCode, objFormDataDetails.ModifiedDate,
                objFormDataDetails.ModifiedBy, objFormDataDetails.LastUpdate);
        }
    }
}
