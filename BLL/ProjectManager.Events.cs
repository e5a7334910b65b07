/*
 * Reads and writes form answer details, form answer choices, project events and geographical
 * sectors for the ProjectManager partial class by forwarding calls to ProjectProvider.Instance and
 * turning the DataSets it returns into objects, lists, tables or yes/no answers. Write methods
 * copy fields of a domain object into one provider call, while readers hand the provider a fresh
 * DataSet, look only at its first table and map columns by name, each with its own handling of
 * DBNull dates. The Count methods read a "Count" column from the first returned row. EventsList
 * loads the events, then nine lookup tables, merges them into one DataSet joined by relations, and
 * resolves every label and name in memory row by row. EventsGet resolves the same labels and names
 * through a separate lookup call for each one. EventsInsertAuto fills in a complete automatic
 * event and passes it to EventsInsert.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Web.UI.WebControls;
using System.Web;
using Privetec;
using Privetec.Providers;

namespace BLL
{
    /// <summary>
    /// ProjectManager : Gestionnaire métier de :
    /// - Protocoles
    /// - Patients
    /// - Evènements
    /// - Planning
    /// </summary>
    public partial class ProjectManager
    {

        #region FormDataDetails
        /// <summary>
        /// Deletes form detail data matched by the object's ProjectCode, PatientCode, FormCode,
        /// SequenceArea and QuestionCode; no other field of the object is read, and mode is handed
        /// to the provider unchanged. A null object throws NullReferenceException on the first
        /// property access, before the provider is called.
        /// </summary>
        public static void FormDataDetailsDelete(string mode, Objects.Projects.FormDataDetail objFormDataDetails)
        {
            ProjectProvider.Instance.FormDataDetailsDelete(mode,
                                                             objFormDataDetails.ProjectCode,
                                                             objFormDataDetails.PatientCode,
                                                             objFormDataDetails.FormCode,
                                                             objFormDataDetails.SequenceArea,
                                                             objFormDataDetails.QuestionCode
                                                             );
        }
        /// <summary>
        /// Returns true when the provider reports at least one matching detail row. Note the
        /// parameter order: this method takes patientCode before projectCode, but the provider call
        /// below receives projectCode first, so callers must follow this method's own order and not
        /// the provider's.
        /// </summary>
        public static bool FormDataDetailsCount(string mode,
                                                    string patientCode,
                                                    string projectCode,
                                                    string formCode,
                                                    int sequenceArea,
                                                    string questionCode)
        {
            // The empty DataSet is only a container handed to the provider; the reference it
            // returns replaces ds, and only that returned DataSet is inspected.
            DataSet ds = new DataSet();
            // Starting at false is what lets the no-table case fall through to a false result.
            bool result=false;

            ds = ProjectProvider.Instance.FormDataDetailsCount(mode,ds,
                                                             projectCode,
                                                             patientCode,
                                                             formCode,
                                                             sequenceArea,
                                                             questionCode);
            // Only the first row of the first table is read; a table with no rows throws here, and
            // no table at all returns false.
            if (ds.Tables.Count!=0)
            {
                DataRow dr = ds.Tables[0].Rows[0];
                // The count is compared as text, so any non-"0" value, including an empty string
                // from DBNull, counts as present.
                if (dr["Count"].ToString()=="0")
                {
                    result= false;
                }
                else
                {
                    result=  true;
                }
            }
            return result;

        }

        #endregion

        #region FormDataChoices

        /// <summary>
        /// Deletes one stored choice, matched on the five form keys plus ChoiceCode, ChoiceLabel
        /// and PrecisionValue, so a choice whose label or precision text differs from the stored
        /// one is not matched; audit fields are not sent.
        /// </summary>
        public static void FormDataChoicesDelete(string mode,
                                                Objects.Projects.FormDataChoice objFormDataChoice)
        {
            ProjectProvider.Instance.FormDataChoicesDelete(mode,
                                                             objFormDataChoice.ProjectCode,
                                                             objFormDataChoice.PatientCode,
                                                             objFormDataChoice.FormCode,
                                                             objFormDataChoice.SequenceArea,
                                                             objFormDataChoice.QuestionCode,
                                                             objFormDataChoice.ChoiceCode,
                                                             objFormDataChoice.ChoiceLabel,
                                                             objFormDataChoice.PrecisionValue);
        }

        /// <summary>
        /// Inserts the choice with every audit field taken as-is from the object; nothing is
        /// defaulted here, so an unset CreatedDate, ModifiedDate or LastUpdate reaches the provider
        /// as DateTime.MinValue, the default of a DateTime.
        /// </summary>
        public static void FormDataChoicesInsert(string mode,
                                                        Objects.Projects.FormDataChoice objFormDataChoice)
        {
            ProjectProvider.Instance.FormDataChoicesInsert(mode,
                                                             objFormDataChoice.ProjectCode,
                                                             objFormDataChoice.PatientCode,
                                                             objFormDataChoice.FormCode,
                                                             objFormDataChoice.SequenceArea,
                                                             objFormDataChoice.QuestionCode,
                                                             objFormDataChoice.ChoiceCode,
                                                             objFormDataChoice.ChoiceLabel,
                                                             objFormDataChoice.PrecisionValue,
                                                             objFormDataChoice.CreatedDate,
                                                             objFormDataChoice.CreatedBy,
                                                             objFormDataChoice.ModifiedDate,
                                                             objFormDataChoice.ModifiedBy,
                                                             objFormDataChoice.LastUpdate);
        }

        /// <summary>
        /// Forwards to the provider's FormDataChoicesUpdate with the key fields, the values and
        /// only the Modified and LastUpdate audit fields, so CreatedDate and CreatedBy are never
        /// changed through this path.
        /// </summary>
        public static void FormDataChoicesUpadte(string mode,
                                                    Objects.Projects.FormDataChoice objFormDataChoice)
        {
            ProjectProvider.Instance.FormDataChoicesUpdate(mode,
                                                             objFormDataChoice.ProjectCode,
                                                             objFormDataChoice.PatientCode,
                                                             objFormDataChoice.FormCode,
                                                             objFormDataChoice.SequenceArea,
                                                             objFormDataChoice.QuestionCode,
                                                             objFormDataChoice.ChoiceCode,
                                                             objFormDataChoice.ChoiceLabel,
                                                             objFormDataChoice.PrecisionValue,
                                                             objFormDataChoice.ModifiedDate,
                                                             objFormDataChoice.ModifiedBy,
                                                             objFormDataChoice.LastUpdate);
        }


        /// <summary>
        /// Returns a single choice matching the given keys, built from the provider's first table;
        /// the result is never null, even when nothing matches.
        /// </summary>
        public static Objects.Projects.FormDataChoice FormDataChoicesGet(string mode,
                                                string projectCode,
                                                string patientCode,
                                                string formCode,
                                                int sequenceArea,
                                                string questionCode,
                                                string choiceCode,
                                                string choiceLabel,
                                                string precisionValue,
                                                string langue)
        {
            // Creating the object before the query is what makes a no-table or no-row result come
            // back as a default object instead of null.
            Objects.Projects.FormDataChoice objFormDataChoices = new Objects.Projects.FormDataChoice();
            DataSet ds = new DataSet();

            // All nine filter values go straight to the provider together with the empty DataSet
            // it fills and returns.
            ds = ProjectProvider.Instance.FormDataChoicesGet(mode,
                                                             ds,
                                                             projectCode,
                                                             patientCode,
                                                             formCode,
                                                             sequenceArea,
                                                             questionCode,
                                                             choiceCode,
                                                             choiceLabel,
                                                             precisionValue);

            if (ds.Tables.Count > 0)
            {
                // Each row overwrites the same object, so the returned choice reflects the last
                // row; with no rows the object keeps its defaults.
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    // Text columns use ToString, so a DBNull value becomes an empty string rather
                    // than null.
                    objFormDataChoices.ProjectCode = dr["ProjectCode"].ToString();
                    objFormDataChoices.PatientCode = dr["PatientCode"].ToString();
                    objFormDataChoices.FormCode = dr["FormCode"].ToString();
                    // An empty or DBNull SequenceArea leaves the property at its default instead
                    // of making Convert.ToInt32 throw.
                    if (!string.IsNullOrEmpty(dr["SequenceArea"].ToString()))
                    {
                        // Convert.ToInt32 parses the text, e.g. "3" gives 3; a non-numeric value
                        // such as "A" would throw FormatException here.
                        objFormDataChoices.SequenceArea = Convert.ToInt32(dr["SequenceArea"].ToString());
                    }
                    objFormDataChoices.QuestionCode = dr["QuestionCode"].ToString();
                    objFormDataChoices.ChoiceCode = dr["ChoiceCode"].ToString();
                    // ChoiceLabel and ChoiceValue are both filled from the "ChoiceValue" column.
                    objFormDataChoices.ChoiceLabel = dr["ChoiceValue"].ToString();
                    objFormDataChoices.ChoiceValue = dr["ChoiceValue"].ToString();
                    objFormDataChoices.PrecisionValue = dr["PrecisionValue"].ToString();

                    // A DBNull CreatedDate is replaced by the current time, so callers cannot tell
                    // a missing date from a fresh one.
                    if (dr["CreatedDate"] != DBNull.Value)
                    {
                        // Convert.ToDateTime unboxes a stored DateTime directly; if the column
                        // held text, it would be parsed with the current culture.
                        objFormDataChoices.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
                    }
                    else
                    {
                        objFormDataChoices.CreatedDate = DateTime.Now;
                    }


                    // CreatedBy and ModifiedBy are plain strings and get no fallback, so a DBNull
                    // author reads as an empty string.
                    objFormDataChoices.CreatedBy = dr["CreatedBy"].ToString();
                    if (dr["ModifiedDate"] != DBNull.Value)
                    {
                        // ModifiedDate gets the same DateTime.Now fallback as CreatedDate.
                        objFormDataChoices.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    else
                    {
                        objFormDataChoices.ModifiedDate = DateTime.Now;
                    }

                    objFormDataChoices.ModifiedBy = dr["ModifiedBy"].ToString();
                    // LastUpdate is also checked for an empty string so Convert.ToDateTime is not
                    // handed "" and does not throw.
                    if (dr["LastUpdate"] != DBNull.Value && !string.IsNullOrEmpty(dr["LastUpdate"].ToString()))
                    {
                        objFormDataChoices.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
                    }
                    else
                    {
                        objFormDataChoices.LastUpdate = DateTime.Now;
                    }

                }
            }
            // The object holds only strings, an int and DateTime values copied out of the rows, so
            // clearing and disposing the DataSet leaves the returned choice intact.
            ds.Clear();
            ds.Dispose();
            return objFormDataChoices;

        }

        /// <summary>
        /// Returns one FormDataChoice per row of the provider's first table, in the provider's row
        /// order; with no table or no rows the list is empty, never null.
        /// </summary>
        public static List<Objects.Projects.FormDataChoice> FormDataChoicesList(string mode,
                                                                                string projectCode,
                                                                                string patientCode,
                                                                                string formCode,
                                                                                int sequenceArea,
                                                                                string questionCode,
                                                                                string choiceCode,
                                                                                string choiceLabel,
                                                                                string precisionValue,
                                                                                string langue)
        {
            List<Objects.Projects.FormDataChoice> lstFormDataChoice = new List<Objects.Projects.FormDataChoice>();
            DataSet ds = new DataSet();

            // The provider's list call takes the same filters as FormDataChoicesGet, so both
            // methods see the same kind of rows.
            ds = ProjectProvider.Instance.FormDataChoicesList(mode,
                                                             ds,
                                                             projectCode,
                                                             patientCode,
                                                             formCode,
                                                             sequenceArea,
                                                             questionCode,
                                                             choiceCode,
                                                             choiceLabel,
                                                             precisionValue);

            // Only the first table is read; any further tables the provider returns are ignored.
            if (ds.Tables.Count > 0)
            {
                Objects.Projects.FormDataChoice objFormDataChoice;

                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    // A new object per row is needed here; reusing one would put the same
                    // reference in the list many times.
                    objFormDataChoice = new Objects.Projects.FormDataChoice();
                    // The column mapping and fallbacks below repeat FormDataChoicesGet field for
                    // field, so a change to one mapping should be made in both places.
                    objFormDataChoice.ProjectCode = dr["ProjectCode"].ToString();
                    objFormDataChoice.PatientCode = dr["PatientCode"].ToString();
                    objFormDataChoice.FormCode = dr["FormCode"].ToString();
                    if (!string.IsNullOrEmpty(dr["SequenceArea"].ToString()))
                    {
                        objFormDataChoice.SequenceArea = Convert.ToInt32(dr["SequenceArea"].ToString());
                    }
                    objFormDataChoice.QuestionCode = dr["QuestionCode"].ToString();
                    objFormDataChoice.ChoiceCode = dr["ChoiceCode"].ToString();
                    // As in FormDataChoicesGet, both ChoiceLabel and ChoiceValue are taken from
                    // the "ChoiceValue" column.
                    objFormDataChoice.ChoiceLabel = dr["ChoiceValue"].ToString();
                    objFormDataChoice.ChoiceValue = dr["ChoiceValue"].ToString();
                    objFormDataChoice.PrecisionValue = dr["PrecisionValue"].ToString();

                    if (dr["CreatedDate"] != DBNull.Value)
                    {
                        objFormDataChoice.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
                    }
                    else
                    {
                        // DateTime.Now is read separately for each row and each field, so fallback
                        // timestamps within one list can differ slightly.
                        objFormDataChoice.CreatedDate = DateTime.Now;
                    }


                    objFormDataChoice.CreatedBy = dr["CreatedBy"].ToString();
                    if (dr["ModifiedDate"] != DBNull.Value)
                    {
                        objFormDataChoice.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    else
                    {
                        objFormDataChoice.ModifiedDate = DateTime.Now;
                    }

                    objFormDataChoice.ModifiedBy = dr["ModifiedBy"].ToString();
                    // The empty-string check keeps Convert.ToDateTime from being handed "" by a
                    // non-null column that holds blank text.
                    if (dr["LastUpdate"] != DBNull.Value && !string.IsNullOrEmpty(dr["LastUpdate"].ToString()))
                    {
                        objFormDataChoice.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
                    }
                    else
                    {
                        objFormDataChoice.LastUpdate = DateTime.Now;
                    }

                    // The object is added only after all fields are set, so each list entry is
                    // complete when it is added.
                    lstFormDataChoice.Add(objFormDataChoice);
                }
            }
            // The list entries keep their own copies of the values, so disposing the DataSet
            // afterwards does not affect them.
            ds.Clear();
            ds.Dispose();
            return lstFormDataChoice;

        }

        /// <summary>
        /// This overload returns the raw provider table; with no table it returns an empty
        /// DataTable rather than null.
        /// </summary>
        public static DataTable FormDataChoicesList(string mode,
                                                    string projectCode,
                                                    string patientCode,
                                                    string formCode,
                                                    int sequenceArea,
                                                    string questionCode,
                                                    string choiceCode,
                                                    string choiceLabel,
                                                    string precisionValue)
        {
            // dt is a separate table from any the provider returns, so the caller owns what is
            // returned.
            DataSet ds = new DataSet();
            DataTable dt = new DataTable();

            // This is the same provider call as the list overload, so the raw table and the object
            // list come from identical rows.
            ds = ProjectProvider.Instance.FormDataChoicesList(mode,
                                                             ds,
                                                             projectCode,
                                                             patientCode,
                                                             formCode,
                                                             sequenceArea,
                                                             questionCode,
                                                             choiceCode,
                                                             choiceLabel,
                                                             precisionValue);
            // With no table, dt stays an empty table with no columns, so callers checking for
            // columns or rows must handle that case.
            if (ds.Tables.Count > 0)
            {
                // Merge copies the rows into a table owned by the caller, so it stays usable after
                // the provider DataSet is gone.
                dt.Merge(ds.Tables[0]);
            }
            return dt;
        }

        /// <summary>
        /// Returns true when the provider reports any stored choice matching all eight key and
        /// value filters; the result depends only on the "Count" column of the first row.
        /// </summary>
        public static bool FormDataChoicesCount(string mode,
                                                    string projectCode,
                                                    string patientCode,
                                                    string formCode,
                                                    int sequenceArea,
                                                    string questionCode,
                                                    string choiceCode,
                                                    string choiceLabel,
                                                    string precisionValue)
        {
            DataSet ds = new DataSet();
            bool result = false;

            // The filters are passed in the same order as in the list and get methods, projectCode
            // before patientCode.
            ds = ProjectProvider.Instance.FormDataChoicesCount(mode, ds,
                                                             projectCode,
                                                             patientCode,
                                                             formCode,
                                                             sequenceArea,
                                                             questionCode,
                                                             choiceCode,
                                                             choiceLabel,
                                                             precisionValue);
            // Same first-row rule as FormDataDetailsCount: an empty first table throws and a
            // missing table gives false.
            if (ds.Tables.Count != 0)
            {
                DataRow dr = ds.Tables[0].Rows[0];
                if (dr["Count"].ToString() == "0")
                {
                    result = false;
                }
                else
                {
                    result = true;
                }
            }
            // The answer is decided by that first row alone; later rows in the table are not read.
            return result;

        }
        #endregion

        #region Events

        /// <summary>
        /// Returns one event by key with labels and names resolved; each label and each name is its
        /// own lookup call, so one event costs several further round trips, unlike EventsList,
        /// which joins the lookups in memory.
        /// </summary>
        public static Objects.Projects.Event EventsGet(string mode,
                                                    string projectCode,
                                                    string eventKey,
                                                    string dataLink,
                                                    string culture)
        {
            // The Event is created up front, so an unknown key returns an empty Event, never null.
            Objects.Projects.Event ev = new Objects.Projects.Event();
            DataSet ds = new DataSet();

            // Only projectCode, eventKey and dataLink filter the query; culture is used solely for
            // the label lookups below.
            ds = ProjectProvider.Instance.EventsGet(mode,
                                                             ds,
                                                             projectCode,
                                                             eventKey,
                                                             dataLink);

            if (ds.Tables.Count > 0)
            {
                // If several rows come back the last one wins, since the same object is
                // overwritten each pass; with no rows a new empty Event is returned.
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    // Text columns go through ToString, so DBNull reads as an empty string.
                    ev.KeyWord = dr["KeyWord"].ToString();
                    ev.EventKey = dr["EventKey"].ToString();
                    ev.ProjectCode = dr["ProjectCode"].ToString();
                    ev.EventCode = dr["EventCode"].ToString();
                    ev.EventModeCode = dr["EventModeCode"].ToString();
                    ev.CategoryCode = dr["CategoryCode"].ToString();
                    ev.Comment = dr["Comment"].ToString();
                    ev.DataLink = dr["DataLink"].ToString();

                    // Each ReferencesGetLabel call names the key column "KeyCode", the code to
                    // look up, the reference family such as "EVENTMODE" or "CATEGORY", and the
                    // culture.
                    ev.EventModeLabel = CommunManager.ReferencesGetLabel("KeyCode", ev.EventModeCode, "EVENTMODE", culture);
                    ev.CategoryLabel = CommunManager.ReferencesGetLabel("KeyCode", ev.CategoryCode, "CATEGORY", culture);
                    // Same mode rule as EventsList: AUTO events use the culture-aware references,
                    // other modes use the single-language referenciels.
                    if (ev.EventModeCode == "AUTO")
                    {
                        ev.EventLabel = CommunManager.ReferencesGetLabel("KeyCode", ev.EventCode, "EVENT", culture);
                    }
                    else
                    {
                        ev.EventLabel = CommunManager.ReferencielsGetLabel("KeyCode", ev.EventCode, "EVENT");
                    }
                    // The calling role code must be read before the role label and name lookups
                    // below, because both depend on it.
                    ev.CallingRoleCode = dr["CallingRoleCode"].ToString();

                    ev.CallingKey = dr["CallingKey"].ToString();
                    ev.CallingRoleLabel = CommunManager.ReferencesGetLabel("KeyCode", ev.CallingRoleCode, "ROLE", culture);
                    // Each role branch calls a separate lookup per row, so the name comes from the
                    // structure, the patient or the intervening depending on the role code, not
                    // from the event row.
                    if (ev.CallingRoleCode == "6")
                    {
                        // Role "6" resolves the key as a structure code and shows that structure's
                        // CorporateName.
                        ev.CallingName = MedicalStructsGet(
                            "StructCode",
                            ev.CallingKey, culture).CorporateName;
                    }
                    else if (ev.CallingRoleCode == "5")
                    {
                        // Role "5" fetches the patient within the event's own project and shows
                        // the PatientCode, so the name shown for a patient is its code.
                        ev.CallingName = PatientGet(
                            "PatientCode",
                            ev.ProjectCode, ev.CallingKey, culture).PatientCode;
                    }
                    else
                    {
                        // Every role other than "6" or "5" is treated as an intervening and shows
                        // its FullName.
                        ev.CallingName = CommunManager.InterveningGet(
                            "Code",
                            ev.CallingKey, culture).FullName;
                    }
                    // The concerning side repeats the calling side's three-way rule, driven by
                    // ConcerningRoleCode.
                    ev.ConcerningRoleCode = dr["ConcerningRoleCode"].ToString();
                    ev.ConcerningKey = dr["ConcerningKey"].ToString();
                    ev.ConcerningRoleLabel = CommunManager.ReferencesGetLabel("KeyCode", ev.ConcerningRoleCode, "ROLE", culture);
                    if (ev.ConcerningRoleCode == "6")
                    {
                        ev.ConcerningName = MedicalStructsGet(
                            "StructCode",
                            ev.ConcerningKey, culture).CorporateName;
                    }
                    else if (ev.ConcerningRoleCode == "5")
                    {
                        ev.ConcerningName = PatientGet(
                            "PatientCode",
                            ev.ProjectCode, ev.ConcerningKey, culture).PatientCode;
                    }
                    else
                    {
                        ev.ConcerningName = CommunManager.InterveningGet(
                            "Code",
                            ev.ConcerningKey, culture).FullName;
                    }
                    // The status label uses the culture-aware "EVENTSTATUS" references.
                    ev.StatusCode = dr["StatusCode"].ToString();
                    ev.StatusLabel = CommunManager.ReferencesGetLabel("KeyCode", ev.StatusCode, "EVENTSTATUS", culture);
                    // Dates stay at their default value when the column is DBNull, unlike the
                    // form-choice readers, which fill in DateTime.Now.
                    if (dr["EventDate"] != DBNull.Value)
                    {
                        // A DBNull EventDate leaves the Event's default value.
                        ev.EventDate = Convert.ToDateTime(dr["EventDate"]);
                    }
                    if (dr["CreatedDate"] != DBNull.Value)
                    {
                        ev.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
                    }

                    if (dr["ModifiedDate"] != DBNull.Value)
                    {
                        ev.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    if (dr["LastUpdate"] != DBNull.Value)
                    {
                        ev.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
                    }
                    // The author fields are strings, so DBNull reads as empty text.
                    ev.CreatedBy = dr["CreatedBy"].ToString();
                    ev.ModifiedBy = dr["ModifiedBy"].ToString();



                }
            }
            // Everything needed has been copied into ev, so the DataSet can be cleared and
            // disposed before returning.
            ds.Clear();
            ds.Dispose();
            return ev;

        }

        /// <summary>
        /// Returns every event matching the filters as Event objects with their labels and names
        /// already resolved for the given culture; the list is empty, never null, when nothing
        /// matches.
        /// </summary>
        public static List<Objects.Projects.Event> EventsList(string mode,
                                                string projectCode,
                                                string eventCode,
                                                string eventModeCode,
                                                string callingRoleCode,
                                                string callingKey,
                                                string concerningRoleCode,
                                                string concerningKey,
                                                DateTime eventDate,
                                                string categoryCode,
                                                string dataLink,
                                                string keyWord,
                                                string culture)
        {
            // Each event row adds exactly one entry to this list, in the order the provider
            // returns them.
            List<Objects.Projects.Event> lstEvents = new List<Objects.Projects.Event>();
            DataSet ds = new DataSet();
            // drTemp is reused for every relation lookup; each GetChildRows call replaces its
            // contents.
            DataRow[] drTemp;
            DataTable dtTemp = new DataTable();

            // The provider query runs first; every lookup table below is only a label source
            // joined to its rows through DataRelations, so each event needs no extra database
            // round trip.
            dtTemp = EventsList(
                mode,
                projectCode,
                eventCode,
                eventModeCode,
                callingRoleCode,
                callingKey,
                concerningRoleCode,
                concerningKey,
                eventDate,
                categoryCode,
                dataLink,
                keyWord);

            // The table names set here must match the names used in ds.Tables[...] and in the
            // relations below; merging a table under another name would make those lookups return
            // null.
            dtTemp.TableName = "Events";

            // The intervenings table must expose InterveningKey, Name and FirstName, since the
            // relations and name building below read those columns.
            DataTable dtInterveningsHaveEvents = new DataTable();
            dtInterveningsHaveEvents = CommunManager.InterveningListWithLabel("InterveningHaveEvents",
                                                                                "",
                                                                                "",
                                                                                "",
                                                                                culture);
            dtInterveningsHaveEvents.TableName = "Intervenings";

            DataTable dtStructsHaveEvents = new DataTable();
            // The mode text "StuctHaveEvents" is passed as it stands; this table must carry
            // StructCode and CorporateName.
            dtStructsHaveEvents = BLL.ProjectManager.MedicalStructListWithLabel(
                "StuctHaveEvents",
                "", culture);
            dtStructsHaveEvents.TableName = "MedicalStructs";

            DataTable dtPatientsHaveEvents = new DataTable();
            // Patients are loaded only for this project, so a patient key from another project
            // finds no child row and leaves CallingName or ConcerningName unset.
            dtPatientsHaveEvents = BLL.ProjectManager.PatientList(
                "PatientHaveEvents",
                projectCode);
            dtPatientsHaveEvents.TableName = "Patients";

            DataTable dtRoles = new DataTable();
            // Each ReferencesList call loads a whole reference family for the culture; later code
            // reads its Code, LabelFr and LabelEn columns.
            dtRoles = CommunManager.ReferencesList("AllKey", culture, "ROLE");
            dtRoles.TableName = "Roles";

            DataTable dtEventsMode = new DataTable();
            dtEventsMode = CommunManager.ReferencesList("AllKey", culture, "EVENTMODE");
            dtEventsMode.TableName = "EventsMode";

            DataTable dtCategories = new DataTable();
            dtCategories = CommunManager.ReferencesList("AllKey", culture, "CATEGORY");
            dtCategories.TableName = "Categories";

            DataTable dtAutoEvents = new DataTable();
            // The "EVENT" references feed the labels of AUTO-mode events.
            dtAutoEvents = CommunManager.ReferencesList("AllKey", culture, "EVENT");
            dtAutoEvents.TableName = "AutoEvents";

            DataTable dtEventStatus = new DataTable();
            dtEventStatus = CommunManager.ReferencesList("AllKey", culture, "EVENTSTATUS");
            dtEventStatus.TableName = "EventStatus";

            DataTable dtManualEvents = new DataTable();
            // ReferencielsList takes no culture, and its rows provide a single "Label" column used
            // for non-AUTO events.
            dtManualEvents = CommunManager.ReferencielsList("AllKey", "EVENT");
            dtManualEvents.TableName = "ManualEvents";

            // Events are merged first and each lookup table after it; because every table carries
            // its own name, Merge adds ten separate tables instead of folding rows into one.
            ds.Merge(dtTemp);
            ds.Merge(dtInterveningsHaveEvents);
            ds.Merge(dtStructsHaveEvents);
            ds.Merge(dtPatientsHaveEvents);
            ds.Merge(dtRoles);
            ds.Merge(dtEventsMode);
            ds.Merge(dtCategories);
            ds.Merge(dtAutoEvents);
            ds.Merge(dtEventStatus);
            ds.Merge(dtManualEvents);

            // Every relation passes false for createConstraints, so a code with no matching
            // reference row, a duplicate reference code, or an empty key does not throw;
            // GetChildRows simply returns no rows and the label stays unset.
            ds.Relations.Add("dtEvents&EventsMode",
                ds.Tables["Events"].Columns["EventModeCode"],
                ds.Tables["EventsMode"].Columns["Code"],
                false);

            // The parent side of each relation is an Events column, so many events sharing one
            // category code is allowed here because no unique constraint is created on it.
            ds.Relations.Add("dtEvents&Categories",
                ds.Tables["Events"].Columns["CategoryCode"],
                ds.Tables["Categories"].Columns["Code"],
                false);

            // EventCode is related to both the AutoEvents and the ManualEvents tables; which of
            // the two is read is chosen per row from EventModeCode.
            ds.Relations.Add("dtEvents&AutoEvents",
                ds.Tables["Events"].Columns["EventCode"],
                ds.Tables["AutoEvents"].Columns["Code"],
                false);

            ds.Relations.Add("dtEvents&ManualEvents",
                ds.Tables["Events"].Columns["EventCode"],
                ds.Tables["ManualEvents"].Columns["Code"],
                false);

            // DataRelation requires the two columns to share a data type; if a lookup returned,
            // say, a numeric Code column while CallingRoleCode is text, this Add would throw.
            ds.Relations.Add("dtEvents&CallingRoles",
                ds.Tables["Events"].Columns["CallingRoleCode"],
                ds.Tables["Roles"].Columns["Code"],
                false);

            // CallingKey is related to three tables at once; which relation is read is chosen per
            // row from CallingRoleCode below, so a key that happens to exist in several tables
            // does not mix names.
            ds.Relations.Add("dtEvents&CallingMedicalStructs",
                ds.Tables["Events"].Columns["CallingKey"],
                ds.Tables["MedicalStructs"].Columns["StructCode"],
                false);

            // Patient keys are matched only against the patients of projectCode, loaded above.
            ds.Relations.Add("dtEvents&CallingPatients",
                ds.Tables["Events"].Columns["CallingKey"],
                ds.Tables["Patients"].Columns["PatientCode"],
                false);

            ds.Relations.Add("dtEvents&CallingIntervenings",
                ds.Tables["Events"].Columns["CallingKey"],
                ds.Tables["Intervenings"].Columns["InterveningKey"],
                false);

            // ConcerningKey follows the same three-way rule as CallingKey, selected by
            // ConcerningRoleCode.
            ds.Relations.Add("dtEvents&ConcerningMedicalStructs",
                ds.Tables["Events"].Columns["ConcerningKey"],
                ds.Tables["MedicalStructs"].Columns["StructCode"],
                false);

            ds.Relations.Add("dtEvents&ConcerningPatients",
                ds.Tables["Events"].Columns["ConcerningKey"],
                ds.Tables["Patients"].Columns["PatientCode"],
                false);

            // The interveningKey column name must match exactly what InterveningListWithLabel
            // returns, or Columns[...] gives null and Add throws.
            ds.Relations.Add("dtEvents&ConcerningIntervenings",
                ds.Tables["Events"].Columns["ConcerningKey"],
                ds.Tables["Intervenings"].Columns["InterveningKey"],
                false);

            // The same Roles table serves both the calling and the concerning relation, since two
            // relations may share one child table.
            ds.Relations.Add("dtEvents&ConcerningRoles",
                ds.Tables["Events"].Columns["ConcerningRoleCode"],
                ds.Tables["Roles"].Columns["Code"],
                false);

            // Status codes are resolved through the culture-aware "EVENTSTATUS" references.
            ds.Relations.Add("dtEvents&EventStatus",
                ds.Tables["Events"].Columns["StatusCode"],
                ds.Tables["EventStatus"].Columns["Code"],
                false);

            // A new Event is created for each row inside the loop, so list entries never share an
            // instance.
            Objects.Projects.Event ev;

            // Rows are visited in the provider's order, and no sort is applied afterwards.
            foreach (DataRow drEvents in ds.Tables["Events"].Rows)
            {
                ev = new Objects.Projects.Event();
                // Raw codes are copied before any label lookup so that the mode-dependent choices
                // below can test them.
                ev.KeyWord = drEvents["KeyWord"].ToString();
                ev.EventKey = drEvents["EventKey"].ToString();
                ev.ProjectCode = drEvents["ProjectCode"].ToString();
                ev.EventCode = drEvents["EventCode"].ToString();
                ev.EventModeCode = drEvents["EventModeCode"].ToString();
                ev.CategoryCode = drEvents["CategoryCode"].ToString();
                ev.Comment = drEvents["Comment"].ToString();
                ev.DataLink = drEvents["DataLink"].ToString();
                // When a relation yields several child rows the loop keeps the last one, so
                // duplicate reference codes give the label of whichever row comes last.
                drTemp = drEvents.GetChildRows("dtEvents&EventsMode");
                foreach (DataRow dr in drTemp)
                {
                    // Only the exact string "FR" selects LabelFr; any other culture, including
                    // null or lowercase "fr", falls back to LabelEn.
                    if (culture == "FR")
                    {
                        ev.EventModeLabel = dr["LabelFr"].ToString();
                    }
                    else
                    {
                        ev.EventModeLabel = dr["LabelEn"].ToString();
                    }

                }
                // Category labels follow the same "FR" or LabelEn rule as the mode labels.
                drTemp = drEvents.GetChildRows("dtEvents&Categories");
                foreach (DataRow dr in drTemp)
                {
                    if (culture == "FR")
                    {
                        ev.CategoryLabel = dr["LabelFr"].ToString();
                    }
                    else
                    {
                        ev.CategoryLabel = dr["LabelEn"].ToString();
                    }

                }
                // AUTO events take their label from the culture-aware "EVENT" references; every
                // other mode reads the single-language "Label" column of the referenciels table.
                if (ev.EventModeCode == "AUTO")
                {
                    // Example: with culture "FR", EventModeCode "AUTO" and EventCode "E1", the
                    // label is LabelFr of the AutoEvents row whose Code is "E1".
                    drTemp = drEvents.GetChildRows("dtEvents&AutoEvents");
                    foreach (DataRow dr in drTemp)
                    {
                        if (culture == "FR")
                        {
                            ev.EventLabel = dr["LabelFr"].ToString();
                        }
                        else
                        {
                            ev.EventLabel = dr["LabelEn"].ToString();
                        }

                    }
                }
                else
                {
                    // For every non-AUTO mode, including an empty mode code, the label comes from
                    // the single-language ManualEvents row.
                    drTemp = drEvents.GetChildRows("dtEvents&ManualEvents");
                    foreach (DataRow dr in drTemp)
                    {
                        ev.EventLabel = dr["Label"].ToString();
                    }
                }

                // CallingRoleCode is read here because the branch that picks the name relation
                // below depends on it.
                ev.CallingRoleCode = drEvents["CallingRoleCode"].ToString();
                ev.CallingKey = drEvents["CallingKey"].ToString();
                // The role label is independent of the name lookup; a role code with no reference
                // row leaves only the label unset.
                drTemp = drEvents.GetChildRows("dtEvents&CallingRoles");
                foreach (DataRow dr in drTemp)
                {
                    if (culture == "FR")
                    {
                        ev.CallingRoleLabel = dr["LabelFr"].ToString();
                    }
                    else
                    {
                        ev.CallingRoleLabel = dr["LabelEn"].ToString();
                    }

                }
                // Role "6" resolves to a medical structure's corporate name, "5" to the patient
                // code itself, and any other role to an intervening's "Name FirstName", e.g.
                // "Martin Paul"; this mirrors the branches in EventsGet.
                if (ev.CallingRoleCode == "6")
                {
                    // Only the structure relation is read for role "6", even if the same key also
                    // exists among patients or intervenings.
                    drTemp = drEvents.GetChildRows("dtEvents&CallingMedicalStructs");
                    foreach (DataRow dr in drTemp)
                    {
                        ev.CallingName = dr["CorporateName"].ToString();
                    }

                }
                else if (ev.CallingRoleCode == "5")
                {
                    // For role "5" the name shown is the matched PatientCode, which is the
                    // CallingKey value itself once a match is found.
                    drTemp = drEvents.GetChildRows("dtEvents&CallingPatients");
                    foreach (DataRow dr in drTemp)
                    {
                        ev.CallingName = dr["PatientCode"].ToString();
                    }

                }
                else
                {
                    // Any role other than "6" or "5", including an empty code, is looked up among
                    // the intervenings.
                    drTemp = drEvents.GetChildRows("dtEvents&CallingIntervenings");
                    foreach (DataRow dr in drTemp)
                    {
                        // If Name or FirstName is DBNull, ToString gives an empty string, so the
                        // result can start or end with a single space.
                        ev.CallingName = dr["Name"].ToString() + " " + dr["FirstName"].ToString();
                    }

                }
                // ConcerningRoleCode is read before its branch for the same reason as
                // CallingRoleCode.
                ev.ConcerningRoleCode = drEvents["ConcerningRoleCode"].ToString();
                ev.ConcerningKey = drEvents["ConcerningKey"].ToString();
                // The concerning role label uses the same Roles table and culture rule as the
                // calling one.
                drTemp = drEvents.GetChildRows("dtEvents&ConcerningRoles");
                foreach (DataRow dr in drTemp)
                {
                    if (culture == "FR")
                    {
                        ev.ConcerningRoleLabel = dr["LabelFr"].ToString();
                    }
                    else
                    {
                        ev.ConcerningRoleLabel = dr["LabelEn"].ToString();
                    }

                }
                // The concerning name uses the same role "6", "5" or other split as the calling
                // name.
                if (ev.ConcerningRoleCode == "6")
                {
                    drTemp = drEvents.GetChildRows("dtEvents&ConcerningMedicalStructs");
                    foreach (DataRow dr in drTemp)
                    {
                        ev.ConcerningName = dr["CorporateName"].ToString();
                    }
                }
                else if (ev.ConcerningRoleCode == "5")
                {
                    drTemp = drEvents.GetChildRows("dtEvents&ConcerningPatients");
                    foreach (DataRow dr in drTemp)
                    {
                        ev.ConcerningName = dr["PatientCode"].ToString();
                    }

                }
                else
                {
                    // Intervening names are built as "Name FirstName", exactly as on the calling
                    // side.
                    drTemp = drEvents.GetChildRows("dtEvents&ConcerningIntervenings");
                    foreach (DataRow dr in drTemp)
                    {
                        ev.ConcerningName = dr["Name"].ToString() + " " + dr["FirstName"].ToString();
                    }

                }
                // StatusCode is copied first, then its label is looked up through the EventStatus
                // relation.
                ev.StatusCode = drEvents["StatusCode"].ToString();
                drTemp = drEvents.GetChildRows("dtEvents&EventStatus");
                foreach (DataRow dr in drTemp)
                {
                    if (culture == "FR")
                    {
                        ev.StatusLabel = dr["LabelFr"].ToString();
                    }
                    else
                    {
                        ev.StatusLabel = dr["LabelEn"].ToString();
                    }

                }
                // As in EventsGet, DBNull dates keep the Event's default value rather than a
                // current time.
                if (drEvents["EventDate"] != DBNull.Value)
                {
                    ev.EventDate = Convert.ToDateTime(drEvents["EventDate"]); ;
                }
                if (drEvents["CreatedDate"] != DBNull.Value)
                {
                    ev.CreatedDate = Convert.ToDateTime(drEvents["CreatedDate"]);
                }

                if (drEvents["ModifiedDate"] != DBNull.Value)
                {
                    ev.ModifiedDate = Convert.ToDateTime(drEvents["ModifiedDate"]);
                }
                if (drEvents["LastUpdate"] != DBNull.Value)
                {
                    ev.LastUpdate = Convert.ToDateTime(drEvents["LastUpdate"]);
                }
                // The author fields are copied as text, with DBNull read as an empty string.
                ev.CreatedBy = drEvents["CreatedBy"].ToString();
                ev.ModifiedBy = drEvents["ModifiedBy"].ToString();

                // The event is added only once all its fields and labels are set.
                lstEvents.Add(ev);
            }
            // With no event rows the loop never runs and an empty list is returned.
            return lstEvents;

        }

        /// <summary>
        /// Returns the provider's first table unchanged and without labels; the object overload
        /// above builds on it, and the result is an empty table rather than null when no table
        /// comes back.
        /// </summary>
        public static DataTable EventsList(string mode,
                                                string projectCode,
                                                string eventCode,
                                                string eventModeCode,
                                                string callingRoleCode,
                                                string callingKey,
                                                string concerningRoleCode,
                                                string concerningKey,
                                                DateTime eventDate,
                                                string categoryCode,
                                                string dataLink,
                                                string keyWord)
        {
            DataSet ds = new DataSet();
            DataTable dt = new DataTable();
            // eventDate is a non-nullable DateTime, so some value, at least DateTime.MinValue,
            // always reaches the provider for that filter.
            ds = ProjectProvider.Instance.EventsList(mode,
                                                             ds,
                                                            projectCode,
                                                            eventCode,
                                                            eventModeCode,
                                                            callingRoleCode,
                                                            callingKey,
                                                            concerningRoleCode,
                                                            concerningKey,
                                                            eventDate,
                                                           categoryCode,
                                                           dataLink,
                                                             keyWord);
            if (ds.Tables.Count > 0)
            {
                // Merge copies the rows, so the table stays usable after the provider's DataSet is
                // gone, and the object overload can rename it to "Events".
                dt.Merge(ds.Tables[0]);
            }
            return dt;
        }

        /// <summary>
        /// Inserts the event with every field taken from the object, including its EventKey and
        /// audit fields; the key is not allocated here, so callers must set it, as EventsInsertAuto
        /// does through the counter.
        /// </summary>
        public static void EventsInsert(string mode,
                                        Objects.Projects.Event objEvent)
        {
            ProjectProvider.Instance.EventsInsert(mode,
                                                    objEvent.EventKey,
                                                            objEvent.ProjectCode,
                                                            objEvent.EventCode,
                                                            objEvent.EventModeCode,
                                                            objEvent.CallingRoleCode,
                                                            objEvent.CallingKey,
                                                            objEvent.ConcerningRoleCode,
                                                            objEvent.ConcerningKey,
                                                            objEvent.EventDate,
                                                           objEvent.CategoryCode,
                                                           objEvent.Comment,
                                                           objEvent.DataLink,
                                                          objEvent.KeyWord,
                                                            objEvent.StatusCode,
                                                            objEvent.CreatedDate,
                                                            objEvent.CreatedBy,
                                                            objEvent.ModifiedDate,
                                                            objEvent.ModifiedBy,
                                                            objEvent.LastUpdate);
        }
        /// <summary>
        /// Logs an automatic event for the project manager; nothing is written when projectCode is
        /// null or empty.
        /// </summary>
        public static void EventsInsertAuto(string keyWord,
                                            string projectCode,
                                            string eventCode,
                                               string callingRoleCode,
                                                string callingKey,
                                                string concerningRoleCode,
                                                string concerningKey,
                                                string dataLink,
                                                string comment,
                                                string user,
                                                DateTime eventDate)
        {
            if (!string.IsNullOrEmpty(projectCode))
            {
                Objects.Projects.Event objEvent = new Objects.Projects.Event();
                // KeyWord is stored as given, with no check or defaulting.
                objEvent.KeyWord = keyWord;
                // A new event key is taken from the "EVENTKEY" counter on every call, so each
                // logged event gets its own key.
                objEvent.EventKey = BLL.CommunManager.CountersAllocNum("EVENTKEY").ToString();
                // projectCode is known to be non-empty at this point, and the same code is used to
                // fetch the project below.
                objEvent.ProjectCode = projectCode;
                objEvent.EventCode = eventCode;
                // Marking the event "AUTO" means the label readers will take its EventLabel from
                // the culture-aware "EVENT" references.
                objEvent.EventModeCode = "AUTO";
                // The caller is always role "1" keyed by the project manager's code; the
                // callingRoleCode and callingKey arguments are not used.
                objEvent.CallingRoleCode = "1";
                
                // This placeholder is replaced at once by the object that ProjectsGet returns.
                Objects.Projects.Project objProject = new Objects.Projects.Project();
                // Reads the culture from the current web profile, so this only works inside an
                // HTTP request with a profile.
                objProject =  ProjectsGet("ProjectCode",projectCode,"",HttpContext.Current.Profile["Culture"].ToString());
                // The calling key is the project's ProjectManagerCode, so under the role rule in
                // the readers, role "1" is resolved among the intervenings.
                objEvent.CallingKey = objProject.ProjectManagerCode;
                // The concerning side keeps the caller's role and key unchanged.
                objEvent.ConcerningRoleCode = concerningRoleCode;
                objEvent.ConcerningKey = concerningKey;
                // The event date comes from the caller, while the audit dates below use the
                // current time.
                objEvent.EventDate = eventDate;
                // Automatic events are always created with category "3" and status "00".
                objEvent.CategoryCode = "3";
                objEvent.Comment = comment;
                objEvent.DataLink = dataLink;
                objEvent.StatusCode = "00";
                objEvent.CreatedBy = user;
                objEvent.ModifiedBy = user;
                // DateTime.Now is read three times, so CreatedDate, ModifiedDate and LastUpdate
                // can differ slightly.
                objEvent.CreatedDate = DateTime.Now;
                objEvent.ModifiedDate = DateTime.Now;
                objEvent.LastUpdate = DateTime.Now;

                
                // The literal "Insert" is the mode passed to the provider for automatic events.
                ProjectManager.EventsInsert("Insert", objEvent);
            }
        }

        /// <summary>
        /// Updates the event found by EventKey; CreatedDate and CreatedBy are not sent, so the
        /// creation audit cannot change through this path.
        /// </summary>
        public static void EventsUpdate(string mode,
                                        Objects.Projects.Event objEvent)
        {
            ProjectProvider.Instance.EventsUpdate(mode,
                                                    objEvent.EventKey,
                                                            objEvent.ProjectCode,
                                                            objEvent.EventCode,
                                                            objEvent.EventModeCode,
                                                            objEvent.CallingRoleCode,
                                                            objEvent.CallingKey,
                                                            objEvent.ConcerningRoleCode,
                                                            objEvent.ConcerningKey,
                                                            objEvent.EventDate,
                                                           objEvent.CategoryCode,
                                                           objEvent.Comment,
                                                           objEvent.DataLink,
                                                          objEvent.KeyWord,
                                                            objEvent.StatusCode,
                                                            objEvent.ModifiedDate,
                                                            objEvent.ModifiedBy,
                                                            objEvent.LastUpdate);
        }

        /// <summary>
        /// Only the object's EventKey is used; every other field is ignored for the delete.
        /// </summary>
        public static void EventsDelete(string mode,
                                        Objects.Projects.Event objEvent)
        {
            ProjectProvider.Instance.EventsDelete(mode,
                                                    objEvent.EventKey);
        }
        /// <summary>
        /// Deletes by key string directly, for callers that have no Event object.
        /// </summary>
        public static void EventsDelete(string mode,
                                        string eventKey)
        {
            ProjectProvider.Instance.EventsDelete(mode,
                                                    eventKey);
        }
        /// <summary>
        /// Returns true when the provider reports at least one event with this key, judged by the
        /// "Count" column of the first row.
        /// </summary>
        public static bool EventsCount(string mode,
                                        string eventKey)
        {
            DataSet ds = new DataSet();
            bool result = false;

            // Only the mode and the key are sent; the provider fills and returns the DataSet.
            ds = ProjectProvider.Instance.EventsCount(mode, ds, eventKey);
            // Same first-row rule: an empty first table throws and no table gives false.
            if (ds.Tables.Count != 0)
            {
                DataRow dr = ds.Tables[0].Rows[0];
                if (dr["Count"].ToString() == "0")
                {
                    result = false;
                }
                else
                {
                    result = true;
                }
            }
            return result;
        }
        #endregion

        #region GeographicalSectors
        /// <summary>
        /// Returns one geographical sector matching the code, IMS and ETMS filters; the result is
        /// never null, and an unknown sector gives an empty object.
        /// </summary>
        public static Objects.Projects.GeographicalSector GeographicalSectorGet(string mode,
                                                    string SectorCode,
                                                    string ims,
                                                     string etms,
                                                     string culture)
        {
            Objects.Projects.GeographicalSector objGeographicalSectors = new Objects.Projects.GeographicalSector();
            DataSet ds = new DataSet();

            // The three filter values are forwarded to the provider together with the empty
            // DataSet it fills.
            ds = ProjectProvider.Instance.GeographicalSectorsGet(mode,
                                                             ds,
                                                             SectorCode,
                                                             ims,
                                                            etms);

            if (ds.Tables.Count > 0)
            {
                // Like the other single-item readers, the last returned row wins and no rows
                // leaves an empty sector.
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    // Text fields use ToString, so DBNull becomes an empty string.
                    objGeographicalSectors.SectorCode = dr["SectorCode"].ToString();
                    objGeographicalSectors.Label = dr["Label"].ToString();
                    objGeographicalSectors.IMS = dr["IMS"].ToString();
                    objGeographicalSectors.ETMS = dr["ETMS"].ToString();

                    // Unlike the form-choice readers, DBNull dates here keep the default value
                    // instead of the current time.
                    if (dr["CreatedDate"] != DBNull.Value)
                    {
                        objGeographicalSectors.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
                    }
                    if (dr["ModifiedDate"] != DBNull.Value)
                    {
                        objGeographicalSectors.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    if (dr["LastUpdate"] != DBNull.Value)
                    {
                        objGeographicalSectors.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
                    }


                    objGeographicalSectors.CreatedBy = dr["CreatedBy"].ToString();
                    objGeographicalSectors.ModifiedBy = dr["ModifiedBy"].ToString();

                }
            }
            // The values have been copied into the sector object, so the DataSet can be cleared
            // and disposed safely.
            ds.Clear();
            ds.Dispose();
            return objGeographicalSectors;
        }

        /// <summary>
        /// Builds one sector per row and then reorders the list; it is empty, never null, when the
        /// provider returns no table.
        /// </summary>
        public static List<Objects.Projects.GeographicalSector> GeographicalSectorsList(string mode, string culture)
        {
            DataSet ds = new DataSet();
            ds = ProjectProvider.Instance.GeographicalSectorsList(mode, ds);
            List<Objects.Projects.GeographicalSector> lstGeographicalSector = new List<Objects.Projects.GeographicalSector>();

            if (ds.Tables.Count > 0)
            {
                Objects.Projects.GeographicalSector objGeographicalSector;

                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    // A fresh sector per row keeps every list entry independent.
                    objGeographicalSector = new Objects.Projects.GeographicalSector();
                    objGeographicalSector.SectorCode = dr["SectorCode"].ToString();
                    objGeographicalSector.Label = dr["Label"].ToString();
                    objGeographicalSector.IMS = dr["IMS"].ToString();
                    objGeographicalSector.ETMS = dr["ETMS"].ToString();

                    if (dr["CreatedDate"] != DBNull.Value)
                    {
                        objGeographicalSector.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
                    }
                    if (dr["ModifiedDate"] != DBNull.Value)
                    {
                        objGeographicalSector.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    if (dr["LastUpdate"] != DBNull.Value)
                    {
                        objGeographicalSector.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
                    }


                    objGeographicalSector.CreatedBy = dr["CreatedBy"].ToString();
                    objGeographicalSector.ModifiedBy = dr["ModifiedBy"].ToString();

                    // Entries are added in provider order here; the sort below changes that order.
                    lstGeographicalSector.Add(objGeographicalSector);
                }
            }
            ds.Clear();
            ds.Dispose();

            // The list is sorted on Label in descending order after the rows are read, so the
            // provider's order is not kept.
            lstGeographicalSector.Sort(new Objects.Projects.GeographicalSectorCollection(SortDirection.Descending.ToString(), "Label"));
            // The sort is done in place on this list, which is the same instance that is returned.
            return lstGeographicalSector;
        }

        /// <summary>
        /// Returns the provider's first table unsorted, so unlike the list overload it keeps the
        /// provider's row order.
        /// </summary>
        public static DataTable GeographicalSectorsList(string mode)
        {
            DataSet ds = new DataSet();
            DataTable dt = new DataTable();
            // Only mode reaches the provider; no filter is applied at this level.
            ds = ProjectProvider.Instance.GeographicalSectorsList(mode, ds);
            if (ds.Tables.Count > 0)
            {
                // Returns an empty table rather than null when the provider gives no table.
                dt.Merge(ds.Tables[0]);
            }
            return dt;
        }
        #endregion


    }
}
