/*
 * Builds the object tree that a form view shows for one patient's visit form. It reads the current
 * user, the patient, the project and the first and next follow-ups, then loads eight result sets
 * for the form into a DataSet. It names those tables and links them with DataRelations so it can
 * walk areas, then details, then question metadata, then choices, then saved answers. On the way
 * it fills FormArea, FormDataDetail and FormDataChoice objects and nests them under one
 * FormDataHeader. When a saved header row exists, stored answers override the template defaults.
 * Multicriteria questions (response type "8") get extra choice rows taken from search results or
 * from the saved choices, and FillMulticriteriaSearchQuestion narrows search results to the
 * choices of the previous visit.
 */
using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Net.Mail;

using Objects.Users;
using Objects.Projects;
using Objects.Editions;
using Objects.Commun;
using Objects.Interfaces;

namespace BLL
{
    public partial class ProjectManager
    {
        /// <summary>
        /// Returns a FormDataHeader that holds the areas, details and choices of formCode. If the
        /// provider does not return exactly eight tables, the header comes back with only its
        /// default values. The mode string is passed on to the provider unchanged, and culture
        /// picks the language of every reference label.
        /// </summary>
        public static FormDataHeader FillFormView(string mode, string projectCode, string patientCode, string formCode, string culture)
        {
            FormDataHeader objFormDataHeader = new FormDataHeader();
            DataSet ds = new DataSet();
            // The "NextVisite" follow-up is the visit that is due now. Its FormCode is compared
            // with formCode further down to decide whether this form is the active follow-up or
            // only an opened one.
            FollowUp currentFollowUp = FollowUpGet("NextVisite", projectCode, "", patientCode, "00", culture);

            User userCurrent;
            // The user is looked up from the name of the authenticated request identity. This
            // needs an HTTP request context, because HttpContext.Current is null outside one and
            // the call would then throw.
            userCurrent = UserManager.UsersGet("Username", HttpContext.Current.User.Identity.Name, culture);

            PatientResponsibilitie objPatientRespo = new PatientResponsibilitie();
            Patient objPatient = PatientGet("PatientCode", projectCode, patientCode, culture);
            // The patient and the project are read before the loops. Every header row copies
            // values from these same objects.
            Project objProject = ProjectsGet("ProjectCode", projectCode, "", culture);

            //Initial Visit
            FollowUp objFollowInitial = FollowUpGet("FirstVisite", projectCode, "", patientCode, "00", culture);

            // The provider fills ds and returns it. The code below uses each result set only by
            // its position, so the order of the tables is a contract with the provider.
            ds = Privetec.Providers.ProjectProvider.Instance.FormDataHeadersGet(mode, ds, projectCode, patientCode, formCode);

            // Any other table count skips all the building. The method then returns the empty
            // header and still disposes the DataSet.
            if (ds.Tables.Count == 8)
            {
                // The tables are renamed by position so that the relations and lookups below can
                // use stable names. Position 0 must be the form headers, position 7 the
                // follow-ups, and so on.
                ds.Tables[0].TableName = "BELVONIA_FormHeaders";
                ds.Tables[1].TableName = "BELVONIA_FormAreas";
                ds.Tables[2].TableName = "BELVONIA_FormDetails";
                ds.Tables[3].TableName = "BELVONIA_Questions";
                ds.Tables[4].TableName = "BELVONIA_QuestionChoices";
                ds.Tables[5].TableName = "BELVONIA_FormDataChoices";
                ds.Tables[6].TableName = "BELVONIA_FormDataHeaders";
                ds.Tables[7].TableName = "BELVONIA_FollowUps";
                // Each relation is created with createConstraints false. No unique or foreign key
                // constraints are added, so duplicate parent keys or child rows without a parent
                // do not throw. GetChildRows simply returns every row that matches.
                ds.Relations.Add("Question_Data", ds.Tables["BELVONIA_FormAreas"].Columns["SequenceArea"], ds.Tables["BELVONIA_FormDetails"].Columns["SequenceArea"], false);
                ds.Relations.Add("Question_Meta", ds.Tables["BELVONIA_FormDetails"].Columns["QuestionCode"], ds.Tables["BELVONIA_Questions"].Columns["QuestionCode"], false);
                ds.Relations.Add("Choice", ds.Tables["BELVONIA_Questions"].Columns["QuestionCode"], ds.Tables["BELVONIA_QuestionChoices"].Columns["QuestionCode"], false);

                DataColumn[] parentChoiceColumns = new DataColumn[2];
                parentChoiceColumns[0] = ds.Tables["BELVONIA_QuestionChoices"].Columns["QuestionCode"];
                parentChoiceColumns[1] = ds.Tables["BELVONIA_QuestionChoices"].Columns["ChoiceCode"];

                DataColumn[] childChoiceColumns = new DataColumn[2];
                childChoiceColumns[0] = ds.Tables["BELVONIA_FormDataChoices"].Columns["QuestionCode"];
                childChoiceColumns[1] = ds.Tables["BELVONIA_FormDataChoices"].Columns["ChoiceCode"];

                // Saved answers are linked to a choice by the pair QuestionCode and ChoiceCode.
                // Matching QuestionCode alone would attach the answers of every choice of the
                // question to each choice.
                ds.Relations.Add("ResponseValue", parentChoiceColumns, childChoiceColumns, false);

                // Each header row writes over the same objFormDataHeader, so if several rows come
                // back, the values of the last row remain. The patient and project values are the
                // same on every pass.
                foreach (DataRow dr in ds.Tables["BELVONIA_FormHeaders"].Rows)
                {
                    objFormDataHeader.PatientHospitalizationDate = objPatient.HospitalizationDate;
                    objFormDataHeader.PatientInscriptionDate = objPatient.InscriptionDate;
                    objFormDataHeader.PatientDeseaseDate = objPatient.DeseaseDate;

                    objFormDataHeader.PatientSignFlagLabel = objPatient.SignFlagLabel;
                    objFormDataHeader.PatientSignFlagCode = objPatient.SignFlagCode;

                    // Only users with AccesCode "1" see the patient's first name and surname. For
                    // any other user, PatientName holds only the birth date label, two spaces and
                    // the sex label.
                    if (userCurrent.AccesCode != "1")
                    {
                        objFormDataHeader.PatientName = objPatient.BirthDateLabel + "  " + objPatient.SexLabel;

                    }
                    else
                    {
                        objFormDataHeader.PatientName = objPatient.FirstName + " " + objPatient.Name + " " + objPatient.BirthDateLabel + "  " + objPatient.SexLabel;
                    }

                    // This is an app-relative URL to the page that serves the project picture. The
                    // project and product codes are appended as query-string values.
                    objFormDataHeader.ProjectImageUrl = "~/Modules/Commun/WebUI/ParameterPhoto.aspx?NumTraitement=ImgProject&ProjectCode=" + objProject.ProjectCode + "&ProductCode=" + objProject.ProductCode;

                    objFormDataHeader.ProjectStatus = objProject.StatusLabel;
                    objFormDataHeader.ProjectType = objProject.ProjectLabel + " / " + objProject.ProportioningTypeLabel;
                    objFormDataHeader.ProjectCode = dr["ProjectCode"].ToString();

                    //Project Status
                    if (objProject.StatusCode == "1")
                    {
                        // StatusCode "1" maps to Opened, and every other value, including an empty
                        // one, maps to Closed.
                        objFormDataHeader.ProjectStatusCode = FormDataHeader.EnumProjectStatus.Opened;
                    }
                    else
                    {
                        objFormDataHeader.ProjectStatusCode = FormDataHeader.EnumProjectStatus.Closed;
                    }

                    //Project Proportioning Type
                    if (objProject.ProportioningTypeCode == "1")
                    {
                        // ProportioningTypeCode "1" maps to Fixe, and any other value maps to
                        // Variable.
                        objFormDataHeader.ProjectProportionningType = FormDataHeader.EnumProjectProportionningType.Fixe;
                    }
                    else
                    {
                        objFormDataHeader.ProjectProportionningType = FormDataHeader.EnumProjectProportionningType.Variable;
                    }

                    // These are the form codes of the first visit and of the due visit. They let
                    // the caller tell this form apart from the others of the patient.
                    objFormDataHeader.IinitialFup = objFollowInitial.FormCode;
                    objFormDataHeader.CurrentFup = currentFollowUp.FormCode;
                    objFormDataHeader.FormCode = dr["FormCode"].ToString();
                    objFormDataHeader.FormLabel = dr["FormLabel"].ToString();
                    objFormDataHeader.ReducedLabel = dr["ReducedLabel"].ToString();
                    // Patient code, dates, status and keys come from the first follow-up row only.
                    // The follow-up table must have at least one row, or Rows[0] throws. The dates
                    // pass through ToString and Convert.ToDateTime, so they are parsed with the
                    // current culture.
                    objFormDataHeader.PatientCode = ds.Tables["BELVONIA_FollowUps"].Rows[0]["PatientCode"].ToString();
                    objFormDataHeader.FormDate = Convert.ToDateTime(ds.Tables["BELVONIA_FollowUps"].Rows[0]["FollowupDate"].ToString());
                    objFormDataHeader.InitialFormDate = Convert.ToDateTime(ds.Tables["BELVONIA_FollowUps"].Rows[0]["InitialFollowupDate"].ToString());

                    //***********************************************************************
                    //Dynamicaly referencing Patient reponsible to the current visit date
                    //***********************************************************************
                    objPatientRespo = PatientResponsibilitieGet("BetweenPeriod", projectCode, patientCode, objFormDataHeader.FormDate, culture);

                    // The responsibility is looked up for the period that holds FormDate, so the
                    // doctor, educator, coordinator, structure and sector shown are the ones that
                    // applied on the visit date. An empty ResponsibilitieKey means nothing covered
                    // that date.
                    if (!string.IsNullOrEmpty(objPatientRespo.ResponsibilitieKey))
                    {
                        objFormDataHeader.PatientDoctorName = objPatientRespo.DoctorName;
                        objFormDataHeader.PatientEducatorName = objPatientRespo.EducatorName;
                        objFormDataHeader.PatientCoordinatorName = objPatientRespo.CoordinatorName;
                        objFormDataHeader.PatientStructName = objPatientRespo.StructName;
                        objFormDataHeader.PatientSectorName = objPatientRespo.GeographicalSectorLabel;
                    }
                    else
                    {
                        // "##" is written into all five names when no responsibility period covers
                        // the visit date.
                        objFormDataHeader.PatientDoctorName = "##";
                        objFormDataHeader.PatientEducatorName = "##";
                        objFormDataHeader.PatientCoordinatorName = "##";
                        objFormDataHeader.PatientStructName = "##";
                        objFormDataHeader.PatientSectorName = "##";
                    }

                    objFormDataHeader.StatusCode = ds.Tables["BELVONIA_FollowUps"].Rows[0]["FollowupStatusCode"].ToString();
                    objFormDataHeader.SourceKey = ds.Tables["BELVONIA_FollowUps"].Rows[0]["SourceKey"].ToString();
                    objFormDataHeader.InitialSourceKey = ds.Tables["BELVONIA_FollowUps"].Rows[0]["InitialSourceKey"].ToString();
                    objFormDataHeader.DestinationKey = ds.Tables["BELVONIA_FollowUps"].Rows[0]["DestinationKey"].ToString();

                    //FormDataHeaderType
                    if (objFormDataHeader.StatusCode == "02")
                    {
                        // Follow-up status "02" gives Canceled and "01" gives Closed. "00" gives
                        // FollowUp when the requested form is the one due now and Opened
                        // otherwise. Any other status code leaves FormDataHeaderType as the new
                        // object set it.
                        objFormDataHeader.FormDataHeaderType = FormDataHeader.EnumDataHeaderType.Canceled;
                    }
                    else if (objFormDataHeader.StatusCode == "01")
                    {
                        objFormDataHeader.FormDataHeaderType = FormDataHeader.EnumDataHeaderType.Closed;
                    }
                    else if (objFormDataHeader.StatusCode == "00" && currentFollowUp.FormCode == formCode)
                    {
                        objFormDataHeader.FormDataHeaderType = FormDataHeader.EnumDataHeaderType.FollowUp;
                    }
                    else if (objFormDataHeader.StatusCode == "00" && currentFollowUp.FormCode != formCode)
                    {
                        objFormDataHeader.FormDataHeaderType = FormDataHeader.EnumDataHeaderType.Opened;
                    }

                    // FirstFormFlagCode is always "0" here, whatever the data.
                    objFormDataHeader.FirstFormFlagCode = "0";

                    //************************
                    //Visit Type
                    //************************
                    objFormDataHeader.VisiteTypeCode = "";

                    // The FormDataHeaders table has a row only when the form was saved before.
                    // Without one, VisiteTypeCode stays empty. The same row count is checked again
                    // below to choose between saved answers and template defaults.
                    if (ds.Tables["BELVONIA_FormDataHeaders"].Rows.Count != 0)
                    {
                        objFormDataHeader.VisiteTypeCode = ds.Tables["BELVONIA_FormDataHeaders"].Rows[0]["VisiteTypeCode"].ToString();
                    }

                    // VisiteTypeLabel is always empty. StatusLabel always comes from the
                    // FollowupStatus_FR column, whatever culture was passed.
                    objFormDataHeader.VisiteTypeLabel = "";

                    objFormDataHeader.StatusLabel = ds.Tables["BELVONIA_FollowUps"].Rows[0]["FollowupStatus_FR"].ToString();

                    // Audit dates of the header and of the areas are set only when the column is
                    // not DBNull. Otherwise the property keeps its default value, unlike the
                    // question and choice dates further down, which fall back to DateTime.Now.
                    if (dr["CreatedDate"] != System.DBNull.Value)
                    {
                        objFormDataHeader.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
                    }

                    if (dr["ModifiedDate"] != System.DBNull.Value)
                    {
                        objFormDataHeader.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
                    }

                    if (dr["LastUpdate"] != System.DBNull.Value)
                    {
                        objFormDataHeader.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
                    }

                    objFormDataHeader.CreatedBy = dr["CreatedBy"].ToString();
                    objFormDataHeader.ModifiedBy = dr["ModifiedBy"].ToString();
                }


                // These variables are reused on every pass. A new FormArea, FormDataDetail or
                // FormDataChoice is created at the top of its own loop, so nothing carries over
                // between areas, details or choices.
                DataRow[] childrenArea, childrenDetail, childChoice, grandChildren;
                FormArea objFormArea;
                FormDataDetail objFormDataDetail;
                DataTable dtableMsr;

                FormDataChoice objFormDataChoice;
                FormDataChoice precFormDataChoice;

                // Areas are visited in the order the provider returned them. AreaRank and
                // SequenceArea are stored but not used here for sorting.
                foreach (DataRow dr2 in ds.Tables["BELVONIA_FormAreas"].Rows)
                {
                    //Area
                    objFormArea = new FormArea();

                    objFormArea.ProjectCode = objFormDataHeader.ProjectCode;
                    objFormArea.FormCode = objFormDataHeader.FormCode;

                    objFormArea.AreaLabel = dr2["AreaLabel"].ToString();

                    // An empty value leaves SequenceArea at its default. "3" converts to 3, and a
                    // value above 32767 or one that is not numeric makes Convert.ToInt16 throw.
                    if (!string.IsNullOrEmpty(dr2["SequenceArea"].ToString()))
                    {
                        objFormArea.SequenceArea = Convert.ToInt16(dr2["SequenceArea"].ToString());
                    }

                    if (!string.IsNullOrEmpty(dr2["AreaRank"].ToString()))
                    {
                    objFormArea.AreaRank = Convert.ToInt16(dr2["AreaRank"].ToString());
                    }


                    objFormArea.RoleCode = dr2["RoleCode"].ToString();
                    objFormArea.CategoryCode = dr2["CategoryCode"].ToString();

                    // Category and role codes are turned into text in the requested culture
                    // through the reference tables, with CATEGORY and ROLE as the reference types.
                    objFormArea.CategoryLabel = CommunManager.ReferencesGetLabel("KeyCode", objFormArea.CategoryCode, "CATEGORY", culture);
                    objFormArea.RoleLabel = CommunManager.ReferencesGetLabel("KeyCode", objFormArea.RoleCode, "ROLE", culture);

                    if (dr2["CreatedDate"] != System.DBNull.Value)
                    {
                        objFormArea.CreatedDate = Convert.ToDateTime(dr2["CreatedDate"]);
                    }

                    if (dr2["ModifiedDate"] != System.DBNull.Value)
                    {
                        objFormArea.ModifiedDate = Convert.ToDateTime(dr2["ModifiedDate"]);
                    }

                    if (dr2["LastUpdate"] != System.DBNull.Value)
                    {
                        objFormArea.LastUpdate = Convert.ToDateTime(dr2["LastUpdate"]);
                    }

                    objFormArea.CreatedBy = dr2["CreatedBy"].ToString();
                    objFormArea.ModifiedBy = dr2["ModifiedBy"].ToString();



                    // The detail rows of this area are the FormDetails rows whose SequenceArea
                    // equals the area's SequenceArea, through the Question_Data relation.
                    childrenArea = dr2.GetChildRows("Question_Data");
                    foreach (DataRow dr3 in childrenArea)
                    {
                        //Area/Data
                        objFormDataDetail = new FormDataDetail();

                        objFormDataDetail.ProjectCode = objFormDataHeader.ProjectCode;
                        objFormDataDetail.FormCode = objFormDataHeader.FormCode;
                        objFormDataDetail.PatientCode = objFormDataHeader.PatientCode;

                        // The same rule applies as for the area: an empty sequence is skipped, and
                        // a value outside the Int16 range throws.
                        if (!string.IsNullOrEmpty(dr3["SequenceArea"].ToString()))
                        {
                          objFormDataDetail.SequenceArea = Convert.ToInt16(dr3["SequenceArea"].ToString());   
                        }

                        objFormDataDetail.QuestionCode = dr3["QuestionCode"].ToString();

                        if (!string.IsNullOrEmpty(dr3["SequenceQuestion"].ToString()))
                        {
                            objFormDataDetail.SequenceQuestion = Convert.ToInt16(dr3["SequenceQuestion"].ToString()); 
                        }
                        
                        objFormDataDetail.OrientationCode = dr3["OrientationCode"].ToString();
                        objFormDataDetail.OrientationLabel = CommunManager.ReferencesGetLabel("KeyCode", objFormDataDetail.OrientationCode, "ORIENTATION", culture);


                        objFormDataDetail.VisibilityCode = dr3["VisibilityCode"].ToString();
                        objFormDataDetail.VisibilityLabel = CommunManager.ReferencesGetLabel("KeyCode", objFormDataDetail.VisibilityCode, "OUINON", culture);

                        // Orientation defaults to Horizontal and becomes Vertical only for code
                        // "2". The question label is shown unless VisibilityCode is "0".
                        objFormDataDetail.P_OrientationCode = Question.EnumExtendRepeatDirection.Horizontal;

                        if (objFormDataDetail.OrientationCode == "2")
                        {
                            objFormDataDetail.P_OrientationCode = Question.EnumExtendRepeatDirection.Vertical;
                        }

                        objFormDataDetail.P_ViewQuestionLabel = true;

                        if (objFormDataDetail.VisibilityCode == "0")
                        {
                            objFormDataDetail.P_ViewQuestionLabel = false;
                        }


                        objFormDataDetail.QuestionVisibilityCode = dr3["QuestionVisibilityCode"].ToString();

                        // These dates and the CreatedBy and ModifiedBy values are replaced inside
                        // the Question_Meta loop whenever a metadata row exists. The detail then
                        // ends up with the audit values of the question row.
                        if (dr3["CreatedDate"] != System.DBNull.Value)
                        {
                            objFormDataDetail.CreatedDate = Convert.ToDateTime(dr3["CreatedDate"]);
                        }

                        if (dr3["ModifiedDate"] != System.DBNull.Value)
                        {
                            objFormDataDetail.ModifiedDate = Convert.ToDateTime(dr3["ModifiedDate"]);
                        }

                        if (dr3["LastUpdate"] != System.DBNull.Value)
                        {
                            objFormDataDetail.LastUpdate = Convert.ToDateTime(dr3["LastUpdate"]);
                        }

                        objFormDataDetail.CreatedBy = dr3["CreatedBy"].ToString();
                        objFormDataDetail.ModifiedBy = dr3["ModifiedBy"].ToString();

                        // Question_Meta normally yields one Questions row. If more than one
                        // matches, the scalar fields take the values of the last row, while the
                        // choices of every matching row build up in the same detail.
                        childrenDetail = dr3.GetChildRows("Question_Meta");
                        foreach (DataRow dr4 in childrenDetail)
                        {

                            // RequiredResponseCode, the response type and the question nature are
                            // copied first, because the branches below look at ResponseTypeCode
                            // and QuestionNatureCode.
                            objFormDataDetail.RequiredResponseCode = dr4["RequiredResponseCode"].ToString();

                            //Data/Meta
                            objFormDataDetail.ProjectCode = objFormDataHeader.ProjectCode;
                            objFormDataDetail.QuestionCode = dr4["QuestionCode"].ToString();
                            objFormDataDetail.QuestionLabel = dr4["QuestionLabel"].ToString();
                            objFormDataDetail.QuestionRequest = dr4["QuestionRequest"].ToString();
                            objFormDataDetail.ResponseTypeCode = dr4["ResponseTypeCode"].ToString();
                            objFormDataDetail.QuestionNatureCode = dr4["QuestionNatureCode"].ToString();
                            objFormDataDetail.SelectedCode = dr4["SelectedCode"].ToString();
                            objFormDataDetail.DefaultSelectedCode = dr4["DefaultSelectedCode"].ToString();
                            objFormDataDetail.QuestionDispositionCode = dr4["QuestionDispositionCode"].ToString();
                            objFormDataDetail.QuestionTypeCode = dr4["QuestionTypeCode"].ToString();
                            objFormDataDetail.AssociatedTreatmentCode = dr4["AssociatedTreatmentCode"].ToString();

                            if (!string.IsNullOrEmpty(dr4["DisplayedResponseNumber"].ToString()))
                            {
                                objFormDataDetail.DisplayedResponseNumber = Convert.ToInt32(dr4["DisplayedResponseNumber"].ToString());
                            }

                            objFormDataDetail.ResponseTypeLabel = CommunManager.ReferencesGetLabel("KeyCode", objFormDataDetail.ResponseTypeCode, "RESPONSETYPE", culture);
                            objFormDataDetail.QuestionNatureLabel = CommunManager.ReferencesGetLabel("KeyCode", objFormDataDetail.QuestionNatureCode, "QUESTIONNATURE", culture);
                            objFormDataDetail.QuestionDispositionLabel = CommunManager.ReferencesGetLabel("KeyCode", objFormDataDetail.QuestionDispositionCode, "QUESTIONDISPOSITION", culture);
                            objFormDataDetail.QuestionTypeLabel = CommunManager.ReferencesGetLabel("KeyCode", objFormDataDetail.QuestionTypeCode, "QUESTIONTYPE", culture);
                            objFormDataDetail.AssociatedTreatmentLabel = CommunManager.ReferencesGetLabel("KeyCode", objFormDataDetail.AssociatedTreatmentCode, "ASSOCIATEDTREAT", culture);

                            // For question rows, a DBNull date becomes DateTime.Now, so these
                            // three dates are always filled.
                            if (dr4["CreatedDate"] != System.DBNull.Value)
                            {
                                objFormDataDetail.CreatedDate = Convert.ToDateTime(dr4["CreatedDate"]);
                            }
                            else
                            {
                                objFormDataDetail.CreatedDate = System.DateTime.Now;
                            }

                            objFormDataDetail.CreatedBy = dr4["CreatedBy"].ToString();

                            if (dr4["ModifiedDate"] != System.DBNull.Value)
                            {
                                objFormDataDetail.ModifiedDate = Convert.ToDateTime(dr4["ModifiedDate"]);
                            }
                            else
                            {
                                objFormDataDetail.ModifiedDate = System.DateTime.Now;
                            }

                            objFormDataDetail.ModifiedBy = dr4["ModifiedBy"].ToString();

                            if (dr4["LastUpdate"] != System.DBNull.Value)
                            {
                                objFormDataDetail.LastUpdate = Convert.ToDateTime(dr4["LastUpdate"]);
                            }
                            else
                            {
                                objFormDataDetail.LastUpdate = System.DateTime.Now;
                            }

                            //****************************************
                            //Multicriteria Search
                            //****************************************
                            
                            if (objFormDataDetail.ResponseTypeCode == "8")
                            {

                                // The DataTable created here is replaced straight away by
                                // whichever branch runs.
                                dtableMsr = new DataTable();

                                // For response type "8" on a form that has never been saved, the
                                // choices come from the multicriteria search results for this
                                // question. They are then cut down to what the previous visit
                                // kept.
                                if (ds.Tables["BELVONIA_FormDataHeaders"].Rows.Count == 0)
                                {

                                    // ConvertListToTable turns the result list into rows.
                                    // FillMulticriteriaSearchQuestion keeps only the rows whose
                                    // ChoiceCode also appears among the previous visit's choices
                                    // and marks each kept row with DefaultValue "1".
                                    dtableMsr = ConvertListToTable(MulticriteriaSearchResultList("QuestionCode", projectCode, patientCode, objFormDataDetail.QuestionCode, "", culture));
                                    dtableMsr = FillMulticriteriaSearchQuestion(dtableMsr, projectCode, patientCode, formCode, objFormDataDetail.QuestionCode, culture);

                                }
                                else
                                {
                                    // On a saved form, the extra rows are the choices already
                                    // stored for this question on this form.
                                    dtableMsr = Commun.ConvertListToTable(FormDataChoicesList("QuestionCode", projectCode, patientCode, formCode, 0, objFormDataDetail.QuestionCode,"","","",culture), null);
                                }


                                // ImportRow copies each row into the QuestionChoices table,
                                // matching columns by name. This has to happen before
                                // GetChildRows("Choice") below, so that the Choice relation
                                // returns the imported rows together with the template choices.
                                foreach (DataRow dr5 in dtableMsr.Rows)
                                {
                                    ds.Tables["BELVONIA_QuestionChoices"].ImportRow(dr5);
                                }
                            
                            }
                                
                            // The Choice relation returns every QuestionChoices row with this
                            // QuestionCode, including the ones just imported.
                            childChoice = dr4.GetChildRows("Choice");
                            foreach (DataRow dr5 in childChoice)
                            {

                                objFormDataChoice = new FormDataChoice();

                                objFormDataChoice.ProjectCode = objFormDataHeader.ProjectCode;
                                objFormDataChoice.FormCode = objFormDataHeader.FormCode;
                                objFormDataChoice.PatientCode = objFormDataHeader.PatientCode;

                                objFormDataChoice.QuestionCode = dr5["QuestionCode"].ToString();

                                if (!string.IsNullOrEmpty(dr5["SequenceChoice"].ToString()))
                                {
                                        objFormDataChoice.SequenceChoice = Convert.ToInt32(dr5["SequenceChoice"].ToString());
                                }
                                
                                objFormDataChoice.ChoiceCode = dr5["ChoiceCode"].ToString();
                                objFormDataChoice.PrecisionFlagCode = dr5["PrecisionFlagCode"].ToString();

                                objFormDataChoice.PrecisionLabel = dr5["PrecisionLabel"].ToString();
                                objFormDataChoice.ChoiceLabel = dr5["ChoiceLabel"].ToString();
                                objFormDataChoice.AnalysisLinksCode = dr5["AnalysisLinksCode"].ToString();
                                objFormDataChoice.UserAnalysisCode = dr5["UserAnalysisCode"].ToString();
                                objFormDataChoice.DefaultPrecisionValue = dr5["DefaultPrecisionValue"].ToString();
                                // PrecisionValue starts as the template's DefaultPrecisionValue,
                                // and DefaultValue as the template default. They stay that way for
                                // a form that has never been saved.
                                objFormDataChoice.PrecisionValue = dr5["DefaultPrecisionValue"].ToString();
                                objFormDataChoice.DefaultValue = dr5["DefaultValue"].ToString();

                                objFormDataChoice.PrecisionFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objFormDataChoice.PrecisionFlagCode, "OUINON", culture);

                                objFormDataChoice.AnalysisLinksLabel =
                                    CommunManager.ReferencesGetLabel("KeyCode", objFormDataChoice.AnalysisLinksCode, "ANALYSISLINK", culture);

                                objFormDataChoice.UserAnalysisLabel =
                                    CommunManager.ReferencesGetLabel("KeyCode", objFormDataChoice.UserAnalysisCode, "USERANALYSISLINK", culture);

                                if (dr5["CreatedDate"] != System.DBNull.Value)
                                {
                                    objFormDataChoice.CreatedDate = Convert.ToDateTime(dr5["CreatedDate"]);
                                }
                                else
                                {
                                    objFormDataChoice.CreatedDate = System.DateTime.Now;
                                }

                                objFormDataChoice.CreatedBy = dr5["CreatedBy"].ToString();

                                if (dr5["ModifiedDate"] != System.DBNull.Value)
                                {
                                    objFormDataChoice.ModifiedDate = Convert.ToDateTime(dr5["ModifiedDate"]);
                                }
                                else
                                {
                                    objFormDataChoice.ModifiedDate = System.DateTime.Now;
                                }

                                objFormDataChoice.ModifiedBy = dr5["ModifiedBy"].ToString();

                                // LastUpdate also counts an empty string as missing, so both
                                // DBNull and an empty value fall back to DateTime.Now.
                                if (dr5["LastUpdate"] != System.DBNull.Value && !string.IsNullOrEmpty(dr5["LastUpdate"].ToString()))
                                {
                                    objFormDataChoice.LastUpdate = Convert.ToDateTime(dr5["LastUpdate"]);
                                }
                                else
                                {
                                    objFormDataChoice.LastUpdate = System.DateTime.Now;
                                }

                                // These are the saved answer rows for exactly this QuestionCode
                                // and ChoiceCode pair.
                                grandChildren = dr5.GetChildRows("ResponseValue");

                                // Saved answers replace the template defaults only when the form
                                // has a saved header row.
                                if (ds.Tables["BELVONIA_FormDataHeaders"].Rows.Count != 0)
                                {
                                    if (objFormDataDetail.ResponseTypeCode == "8")
                                    {
                                        if (objFormDataHeader.FormDataHeaderType != FormDataHeader.EnumDataHeaderType.Closed)
                                        {
                                            // For multicriteria choices on a form that is not
                                            // Closed, the stored precision is cleared.
                                            // DefaultValue becomes "1" or "0" depending on
                                            // IsRetainedInPreviousVisite. On a Closed form, the
                                            // imported values are kept unchanged.
                                            if (objFormDataChoice.IsRetainedInPreviousVisite())
                                            {
                                                objFormDataChoice.PrecisionValue = "";
                                                objFormDataChoice.DefaultValue = "1";
                                            }
                                            else
                                            {
                                                objFormDataChoice.PrecisionValue = "";
                                                objFormDataChoice.DefaultValue = "0";
                                            }
                                        }
                                    }
                                    else
                                    {
                                        // When several answer rows match, each one overwrites the
                                        // last, so the values of the final row win.
                                        if (grandChildren.Length != 0)
                                        {
                                            foreach (DataRow dr6 in grandChildren)
                                            {
                                                // For response types "5" and "6", a stored row only
                                                // means the choice was picked, so DefaultValue
                                                // becomes "1". For other types, the stored
                                                // ChoiceValue itself becomes the value.
                                                if (objFormDataDetail.ResponseTypeCode == "5" || objFormDataDetail.ResponseTypeCode == "6")
                                                {
                                                    objFormDataChoice.PrecisionValue = dr6["PrecisionValue"].ToString();
                                                    objFormDataChoice.DefaultValue = "1";

                                                }
                                                else
                                                {
                                                    objFormDataChoice.PrecisionValue = dr6["PrecisionValue"].ToString();
                                                    objFormDataChoice.DefaultValue = dr6["ChoiceValue"].ToString();
                                                }

                                            }
                                        }
                                        else
                                        {
                                            // On a saved form, a choice with no stored answer is
                                            // cleared. The template default is not kept in this
                                            // case.
                                            objFormDataChoice.PrecisionValue = "";
                                            objFormDataChoice.DefaultValue = "";

                                        }


                                    }
                                }


                                // Each choice is added to the detail right away, so the detail
                                // holds the choices of every Question_Meta row in the order of the
                                // rows.
                                objFormDataDetail.Add(objFormDataChoice);

                            }

                            // Questions of nature "2" call ExecuteFreeRequest before their choices
                            // are read again. The loop after it then sets the project, form and
                            // patient codes on every choice the detail now holds.
                            if (objFormDataDetail.QuestionNatureCode == "2")
                            {
                                objFormDataDetail.ExecuteFreeRequest();
                                // This enumerates the detail's choices as they are after
                                // ExecuteFreeRequest.
                                foreach (FormDataChoice dc in objFormDataDetail)
                                {
                                    dc.ProjectCode = objFormDataHeader.ProjectCode;
                                    dc.FormCode = objFormDataHeader.FormCode;
                                    dc.PatientCode = objFormDataHeader.PatientCode;
                                    
                                    if (ds.Tables["BELVONIA_FormDataHeaders"].Rows.Count != 0)
                                    {
                                        precFormDataChoice = new FormDataChoice();
                                        // On a saved form, each choice is looked up among the
                                        // stored choices by its ChoiceCode. A result with a
                                        // non-empty ChoiceCode means the choice was saved, giving
                                        // DefaultValue "1"; otherwise it is "0".
                                        precFormDataChoice = FormDataChoicesGet("ChoiceCode", projectCode, patientCode, formCode, 0, objFormDataDetail.QuestionCode, dc.ChoiceCode, "", "", culture);

                                        if (!string.IsNullOrEmpty(precFormDataChoice.ChoiceCode))
                                        {
                                            dc.DefaultValue = "1";
                                        }
                                        else
                                        {
                                            dc.DefaultValue = "0";
                                        }

                                    }

                                }
                            }

                        }
                        // The finished detail is attached to its area only after all its metadata
                        // and choices have been set.
                        objFormArea.Add(objFormDataDetail);
                    }

                    // The area is attached to the header once every detail row of its SequenceArea
                    // has been handled.
                    objFormDataHeader.Add(objFormArea);
                }

                
            }

            // The DataSet is emptied and disposed here. The returned objects hold values copied
            // from the rows through ToString and Convert, not the rows themselves.
            ds.Clear();
            ds.Dispose();

            // The header is also returned when the table count check failed, but then it holds no
            // areas.
            return objFormDataHeader;

        }

        /// <summary>
        /// Returns a table with the same columns as dtMsr that holds only the rows whose ChoiceCode
        /// appears among the choices saved for the same question on the patient's previous visit.
        /// It returns no rows when formCode is empty.
        /// </summary>
        public static DataTable FillMulticriteriaSearchQuestion(DataTable dtMsr, string projectCode, string patientCode, string formCode, string questionCode, string culture)
        {
            DataTable table = new DataTable();
            // Clone copies only the schema, so the result starts with no rows.
            table = dtMsr.Clone();
            table.Rows.Clear();
            // An empty formCode skips the filtering and returns the empty clone.
            if (!string.IsNullOrEmpty(formCode))
            {
                DataTable dtChoices = new DataTable();
                FollowUp previousFollowUp = new FollowUp();
                // The previous visit is the "PreviousVisite" follow-up. When it has no FormCode,
                // dtChoices stays a table with no rows, every lookup fails and no row is kept.
                previousFollowUp = FollowUpGet("PreviousVisite", projectCode, "", patientCode, "00", culture);
                if (!string.IsNullOrEmpty(previousFollowUp.FormCode))
                {
                    // The previous visit's choices for this question are read with that visit's
                    // own form code, not with formCode.
                    dtChoices = FormDataChoicesList("QuestionCode",projectCode, patientCode, previousFollowUp.FormCode, 0, questionCode, "", "", "");
                }
                

                // Example: if dtMsr holds choices A, B and C and the previous visit saved B, only
                // B is copied, with DefaultValue "1".
                foreach (DataRow dr in dtMsr.Rows)
                {
                    // Each source row is checked on its own, so duplicate ChoiceCodes in dtMsr are
                    // copied as many times as they appear.
                    if (IsProductExist(dr["ChoiceCode"].ToString(), dtChoices))
                    {
                        // The value is written to the source row before the import, so the row in
                        // dtMsr is changed as well as its copy.
                        dr["DefaultValue"] = "1";
                        table.ImportRow(dr);
                    }
                }
            }

            // The returned table keeps the schema of dtMsr, so its rows can be imported into the
            // question choices table by column name.
            return table;
        }

        /// <summary>
        /// Tells whether choiceCode equals the ChoiceCode column of any row in dtChoices. An empty
        /// table gives false.
        /// </summary>
        static private bool IsProductExist(string choiceCode, DataTable dtChoices)
        {

            bool bFound = false;

            // This is a linear scan that stops at the first match, so its cost grows with the
            // number of rows for each choice checked.
            foreach (DataRow row in dtChoices.Rows)
            {
                // The comparison is ordinal and case-sensitive string equality, and a DBNull cell
                // compares as an empty string.
                if (choiceCode == row["ChoiceCode"].ToString())
                {
                    bFound = true;
                    break;
                }
            }

            return bFound;

        } 
    }
}
