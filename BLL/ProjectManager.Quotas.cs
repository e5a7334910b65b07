/*
 * Maps project quota, archive, batch-treatment, patient-quota and helper records between the data
 * provider and business objects for the ProjectManager class. Read methods pass an empty DataSet
 * to ProjectProvider.Instance and walk the rows of the first table it returns. They copy each
 * column into an object and resolve display names and labels through CommunManager,
 * MedicalStructsGet, ProductsGet, ProjectsGet and ActionGet, then clear and dispose the DataSet.
 * Write and delete methods unpack an object's fields into one provider call and pass the caller's
 * mode string through unchanged. Every method is static and builds its own DataSet, so no state is
 * shared between calls.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Web;
using Objects.Projects;
using Objects.Commun;
using Privetec.Providers;

namespace BLL
{
    /// <summary>
    /// Project Manager Class
    /// </summary>
    public partial class ProjectManager
    {
        #region "Quotas"

        /// <summary>
        /// *** Get Quotas Lists by mode ***
        /// </summary>
        public static List<Objects.Projects.QuotasHeader> QuotasHeaderList(string mode, string projectCode, string culture)
        {
            // The empty DataSet is handed to the provider, which returns the set to read. The
            // returned reference replaces the local one, so the rest of the method reads whatever
            // the provider gives back.
            DataSet ds = new DataSet();
            ds = ProjectProvider.Instance.QuotasHeadersList(ds, mode, projectCode);
            // Starts empty and is returned empty when the provider yields no tables or no rows, so
            // callers always get a list and never null.
            List<Objects.Projects.QuotasHeader> QuotasHeadersList = new List<Objects.Projects.QuotasHeader>();

            // Only the first table is read; any further tables in the DataSet are ignored.
            if (ds.Tables.Count > 0)
            {
                // Declared once outside the loop; a new instance is assigned on every pass before
                // it is filled, so list entries never share an object.
                Objects.Projects.QuotasHeader objQuotasHeader;
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    objQuotasHeader = new Objects.Projects.QuotasHeader();
                    objQuotasHeader.ProjectCode = dr["ProjectCode"].ToString();

                    objQuotasHeader.InterveningKey = dr["InterveningKey"].ToString();
                    // One InterveningGet call per row resolves the display name, so a list of N
                    // rows makes N lookups.
                    objQuotasHeader.InterveningName = CommunManager.InterveningGet("Code", objQuotasHeader.InterveningKey, culture).FullName;

                    // DBNull.ToString() yields an empty string, so a null quantity column skips
                    // the assignment and the property keeps the value the QuotasHeader constructor
                    // gives it. A non-empty value that is not an integer makes Convert.ToInt32
                    // throw FormatException.
                    if (!string.IsNullOrEmpty(dr["LivredQuantity"].ToString()))
                        objQuotasHeader.LivredQuantity = Convert.ToInt32(dr["LivredQuantity"].ToString());
                    if (!string.IsNullOrEmpty(dr["OfferedQuantity"].ToString()))
                        objQuotasHeader.OfferedQuantity = Convert.ToInt32(dr["OfferedQuantity"].ToString());
                    if (!string.IsNullOrEmpty(dr["NeededQuantity"].ToString()))
                        objQuotasHeader.NeededQuantity = Convert.ToInt32(dr["NeededQuantity"].ToString());
                    if (!string.IsNullOrEmpty(dr["NeededNearQuantity"].ToString()))
                        objQuotasHeader.NeededNearQuantity = Convert.ToInt32(dr["NeededNearQuantity"].ToString());
                    // The audit dates have no null guard. An empty column becomes "" and
                    // Convert.ToDateTime throws FormatException, so these columns must hold dates.
                    objQuotasHeader.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    objQuotasHeader.CreatedBy = dr["CreatedBy"].ToString();
                    objQuotasHeader.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    objQuotasHeader.ModifiedBy = dr["ModifiedBy"].ToString();
                    objQuotasHeader.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());

                    QuotasHeadersList.Add(objQuotasHeader);
                }
            }

            // Every value has already been copied into the objects, so clearing and disposing the
            // DataSet does not affect the returned list.
            ds.Clear();
            ds.Dispose();
            return QuotasHeadersList;
        }

        /// <summary>
        /// *** Insert Quotas Header ***
        /// </summary>
        public static void QuotasHeaderInsert(string mode, Objects.Projects.QuotasHeader objQuotasHeader)
        {
            // A null or empty InterveningKey stops the insert: the user gets an alert through
            // MessageManager and nothing reaches the provider. The method returns normally in both
            // cases, so a caller that needs to know must check the key itself.
            if (string.IsNullOrEmpty(objQuotasHeader.InterveningKey))
            {
                MessageManager.AlertMsg("Veuillez contacter votre administrateur !");
                return ;
            }
            else
            {
                // Passes mode plus eleven header fields by position, and their order must match
                // the provider's QuotasHeadersInsert parameters. Audit dates and user names are
                // taken from the object as given; none is set here.
                ProjectProvider.Instance.QuotasHeadersInsert(mode, objQuotasHeader.ProjectCode, objQuotasHeader.InterveningKey, objQuotasHeader.LivredQuantity,
                    objQuotasHeader.OfferedQuantity, objQuotasHeader.NeededQuantity, objQuotasHeader.NeededNearQuantity, objQuotasHeader.CreatedDate, objQuotasHeader.CreatedBy, objQuotasHeader.ModifiedDate, objQuotasHeader.ModifiedBy, objQuotasHeader.LastUpdate);

               
            }
        }

        /// <summary>
        /// *** Update Quotas Header ***
        /// </summary>
        public static void QuotasHeaderUpdate(string mode, Objects.Projects.QuotasHeader objQuotasHeader)
        {
            // Same guard as the insert: an empty InterveningKey shows the alert and skips the
            // provider call.
            if (string.IsNullOrEmpty(objQuotasHeader.InterveningKey))
            {
                MessageManager.AlertMsg("Veuillez contacter votre administrateur !");
                return;
            }
            else
            {
                // Sends every field of the header, so the caller should pass an object loaded with
                // current values. Fields left at their defaults are passed to the provider as they
                // stand.
                ProjectProvider.Instance.QuotasHeadersUpdate(mode, objQuotasHeader.ProjectCode, objQuotasHeader.InterveningKey, objQuotasHeader.LivredQuantity,
                    objQuotasHeader.OfferedQuantity, objQuotasHeader.NeededQuantity, objQuotasHeader.NeededNearQuantity, objQuotasHeader.CreatedDate, objQuotasHeader.CreatedBy, objQuotasHeader.ModifiedDate, objQuotasHeader.ModifiedBy, objQuotasHeader.LastUpdate);
            }
        }

        /// <summary>
        /// *** Delete Quotas Header ***
        /// </summary>
        public static void QuotasHeaderDelete(string mode, Objects.Projects.QuotasHeader objQuotasHeader)
        {
            // Only ProjectCode and InterveningKey address the header; no other field of the object
            // is read. Unlike insert and update, no empty-key check precedes the call.
            ProjectProvider.Instance.QuotasHeadersDelete(mode, objQuotasHeader.ProjectCode, objQuotasHeader.InterveningKey);
        }

        /// <summary>
        /// *** Delete Quotas Header ***
        /// </summary>
        public static void QuotasHeaderDelete(string mode, string projectCode, string interveningKey)
        {
            // Key-based overload for callers that hold only the two identifying codes. It makes
            // the same provider call as the object overload.
            ProjectProvider.Instance.QuotasHeadersDelete(mode, projectCode, interveningKey);
        }

        /// <summary>
        /// *** Get Quotas Detail by mode ***
        /// </summary>
        public static Objects.Projects.QuotasDetail QuotasDetailGet(string mode, string projectCode, string interveningKey, DateTime livredDate, string culture)
        {
            // Created up front, so the method returns a non-null object even when no row matches;
            // its fields then keep their constructor values.
            Objects.Projects.QuotasDetail objQuotasDetail = new Objects.Projects.QuotasDetail();
            DataSet ds = new DataSet();
            ds = ProjectProvider.Instance.QuotasDetailsGet(ds, mode, projectCode, interveningKey, livredDate);

            if (ds.Tables.Count > 0)
            {
                // Each row overwrites the same object, so when the provider returns several rows
                // the caller receives the last row's values.
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    Objects.Projects.MedicalStruct objMedicalStruct;
                    Intervening objIntervening;

                    // ProjectCode and InterveningKey are copied from the row rather than from the
                    // arguments, so they reflect what the provider matched.
                    objQuotasDetail.ProjectCode = dr["ProjectCode"].ToString();
                    objQuotasDetail.InterveningKey = dr["InterveningKey"].ToString();
                    // Unlike the header list, LivredQuantity has no empty check here, so a null
                    // column makes Convert.ToInt32 throw.
                    objQuotasDetail.LivredQuantity = Convert.ToInt32(dr["LivredQuantity"].ToString());
                    objQuotasDetail.LivredDate = Convert.ToDateTime(dr["LivredDate"].ToString());

                    objQuotasDetail.LivredByCode = dr["LivredBy"].ToString();
                    // LivredBy holds an intervening code, and its full name is looked up for
                    // display.
                    objQuotasDetail.LivredByName = CommunManager.InterveningGet("Code", objQuotasDetail.LivredByCode, culture).FullName;

                    objQuotasDetail.StructCode = dr["StructCode"].ToString();
                    // The first letter of StructCode picks the lookup. A code such as "S12" is
                    // resolved through MedicalStructsGet and takes its CorporateName. Any other
                    // code, including an empty one, goes through InterveningGet and takes
                    // FullName. The test is case-sensitive, so a lowercase "s" goes to the
                    // intervening branch.
                    if (objQuotasDetail.StructCode.StartsWith("S"))
                    {
                        objMedicalStruct = new Objects.Projects.MedicalStruct();
                        objMedicalStruct = BLL.ProjectManager.MedicalStructsGet("StructCode", objQuotasDetail.StructCode, culture);
                        objQuotasDetail.StructName = objMedicalStruct.CorporateName;
                    }
                    else
                    {
                        objIntervening = new Objects.Commun.Intervening();
                        objIntervening = BLL.CommunManager.InterveningGet("Code", objQuotasDetail.StructCode, culture);
                        objQuotasDetail.StructName = objIntervening.FullName;
                    }

                    // LivredIn is copied as text without any lookup.
                    objQuotasDetail.LivredIn = dr["LivredIn"].ToString();
                    objQuotasDetail.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    objQuotasDetail.CreatedBy = dr["CreatedBy"].ToString();
                    objQuotasDetail.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    objQuotasDetail.ModifiedBy = dr["ModifiedBy"].ToString();
                    objQuotasDetail.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());
                }
            }
            ds.Clear();
            ds.Dispose();
            return objQuotasDetail;
        }

        /// <summary>
        /// *** Get Quotas Details Lists by mode ***
        /// </summary>
        public static List<Objects.Projects.QuotasDetail> QuotasDetailList(string mode, string projectCode, string interveningKey, string culture)
        {
            DataSet ds = new DataSet();
            // Lists every detail row the provider returns for the project and intervening key
            // under the given mode.
            ds = ProjectProvider.Instance.QuotasDetailsList(ds, mode, projectCode, interveningKey);
            List<Objects.Projects.QuotasDetail> QuotasDetailsList = new List<Objects.Projects.QuotasDetail>();

            if (ds.Tables.Count > 0)
            {
                Objects.Projects.QuotasDetail objQuotasDetail;
                // Holder variables reused across rows: only objQuotasDetail is created anew for
                // each row, while the other two take whatever the lookups return.
                Objects.Projects.MedicalStruct objMedicalStruct;
                Objects.Commun.Intervening objIntervening;

                // Each row triggers two lookups: one InterveningGet for LivredBy, and one for the
                // structure name, either MedicalStructsGet or InterveningGet.
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    objQuotasDetail = new Objects.Projects.QuotasDetail();
                    objQuotasDetail.ProjectCode = dr["ProjectCode"].ToString();
                    objQuotasDetail.InterveningKey = dr["InterveningKey"].ToString();
                    // LivredQuantity and LivredDate have no null guard here either. An empty value
                    // throws inside the loop, and no list is returned.
                    objQuotasDetail.LivredQuantity = Convert.ToInt32(dr["LivredQuantity"].ToString());
                    objQuotasDetail.LivredDate = Convert.ToDateTime(dr["LivredDate"].ToString());

                    objQuotasDetail.LivredByCode = dr["LivredBy"].ToString();
                    objQuotasDetail.LivredByName = CommunManager.InterveningGet("Code", objQuotasDetail.LivredByCode, culture).FullName;

                    objQuotasDetail.StructCode = dr["StructCode"].ToString();
                    // Same rule as QuotasDetailGet: a leading "S" selects MedicalStructsGet and
                    // CorporateName, and anything else selects InterveningGet and FullName.
                    if (objQuotasDetail.StructCode.StartsWith("S"))
                    {
                        objMedicalStruct = new Objects.Projects.MedicalStruct();
                        objMedicalStruct = BLL.ProjectManager.MedicalStructsGet("StructCode", objQuotasDetail.StructCode, culture);
                        objQuotasDetail.StructName = objMedicalStruct.CorporateName;
                    }
                    else
                    {
                        objIntervening = new Objects.Commun.Intervening();
                        objIntervening = BLL.CommunManager.InterveningGet("Code", objQuotasDetail.StructCode, culture);
                        objQuotasDetail.StructName = objIntervening.FullName;
                    }

                    objQuotasDetail.LivredIn = dr["LivredIn"].ToString();
                    objQuotasDetail.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    objQuotasDetail.CreatedBy = dr["CreatedBy"].ToString();
                    objQuotasDetail.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    objQuotasDetail.ModifiedBy = dr["ModifiedBy"].ToString();
                    objQuotasDetail.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());

                    QuotasDetailsList.Add(objQuotasDetail);
                }
            }

            ds.Clear();
            ds.Dispose();
            return QuotasDetailsList;
        }

        /// <summary>
        /// *** Insert Quotas Detail ***
        /// </summary>
        public static void QuotasDetailInsert(string mode, Objects.Projects.QuotasDetail objQuotasDetail)
        {
            // Passes mode plus twelve detail fields in the provider's positional order, with no
            // empty-key check before the call. The display-only LivredByName and StructName set by
            // the readers are not sent.
            ProjectProvider.Instance.QuotasDetailsInsert(mode, objQuotasDetail.ProjectCode, objQuotasDetail.InterveningKey, objQuotasDetail.LivredQuantity,
                objQuotasDetail.LivredDate, objQuotasDetail.LivredByCode, objQuotasDetail.StructCode, objQuotasDetail.LivredIn, objQuotasDetail.CreatedDate, objQuotasDetail.CreatedBy, objQuotasDetail.ModifiedDate, objQuotasDetail.ModifiedBy, objQuotasDetail.LastUpdate);
        }

        /// <summary>
        /// *** Update Quotas Detail ***
        /// </summary>
        public static void QuotasDetailUpdate(string mode, Objects.Projects.QuotasDetail objQuotasDetail)
        {
            // Sends the same twelve fields as the insert; the display names filled in by the
            // readers are not written back.
            ProjectProvider.Instance.QuotasDetailsUpdate(mode, objQuotasDetail.ProjectCode, objQuotasDetail.InterveningKey, objQuotasDetail.LivredQuantity,
                objQuotasDetail.LivredDate, objQuotasDetail.LivredByCode, objQuotasDetail.StructCode, objQuotasDetail.LivredIn, objQuotasDetail.CreatedDate, objQuotasDetail.CreatedBy, objQuotasDetail.ModifiedDate, objQuotasDetail.ModifiedBy, objQuotasDetail.LastUpdate); 
        }

        /// <summary>
        /// *** Delete Quotas Detail ***
        /// </summary>
        public static void QuotasDetailDelete(string mode, Objects.Projects.QuotasDetail objQuotasDetail)
        {
            // A detail is addressed by ProjectCode, InterveningKey and LivredDate. The DateTime is
            // passed whole, time part included, exactly as held in the object.
            ProjectProvider.Instance.QuotasDetailsDelete(mode, objQuotasDetail.ProjectCode, objQuotasDetail.InterveningKey, objQuotasDetail.LivredDate);
        }

        /// <summary>
        /// *** Delete Quotas Detail ***
        /// </summary>
        public static void QuotasDetailDelete(string mode, string projectCode, string interveningKey, DateTime livredDate)
        {
            // Overload for callers that hold the three key values without a loaded QuotasDetail.
            ProjectProvider.Instance.QuotasDetailsDelete(mode, projectCode, interveningKey, livredDate);
        }
        #endregion

        #region "Archive"

        /// <summary>
        /// Archive Project
        /// </summary>
        public static void Archive(string mode, string projectCode)
        {
            // Delegates the whole archive operation to the provider; nothing is read or checked
            // here.
            ProjectProvider.Instance.Archive(mode, projectCode);
        }

        /// <summary>
        /// Get Table Archive
        /// </summary>
        /// <returns> DataTable</returns>
        public static DataTable ArchiveList(string mode, string projectCode)
        {
            // The returned table is named "Archive" and starts with no columns. When the provider
            // returns no tables, it stays empty and without a schema.
            DataTable dataTableProdut = new DataTable("Archive");
            DataSet ds = new DataSet();
            ds = ProjectProvider.Instance.ArchiveList(ds, mode, projectCode);
            if (ds.Tables.Count != 0)
            {
                // Merge copies the schema and rows of the provider's first table into this table,
                // so the result keeps its data after the DataSet is disposed below.
                dataTableProdut.Merge(ds.Tables[0]);
            }
            ds.Clear();
            ds.Dispose();

            return dataTableProdut;
        }

        /// <summary>
        ///  *** Get Archive List by mode ***
        /// </summary>
        /// <returns> List(Project)</returns>
        public static List<Objects.Projects.Project> ArchiveList(string mode, string projectCode, string culture)
        {
            List<Objects.Projects.Project> ProjectList = new List<Objects.Projects.Project>();
            DataSet ds = new DataSet();
            // Calls the same provider method as the DataTable overload, but maps each row into a
            // Project with resolved labels.
            ds = ProjectProvider.Instance.ArchiveList(ds, mode, projectCode);

            if (ds.Tables.Count > 0)
            {
                Objects.Projects.Project objProject;
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    objProject = new Objects.Projects.Project();
                    objProject.ProjectCode = dr["ProjectCode"].ToString();

                    objProject.ProductCode = dr["ProductCode"].ToString();
                    // Each row triggers several lookups: ProductsGet for the product label,
                    // InterveningGet for the manager's name, two ReferencesGetLabel calls and two
                    // ReferencielsGetLabel calls.
                    objProject.ProductLabel = BLL.ProjectManager.ProductsGet("ProductCode", objProject.ProductCode, culture).ProductLabel;

                    objProject.ProjectLabel = dr["ProjectLabel"].ToString();
                    objProject.ProjectManagerCode = dr["ProjectManagerCode"].ToString();

                    objProject.ProjectManagerFullName = CommunManager.InterveningGet("Code", objProject.ProjectManagerCode, culture).FullName;

                    objProject.StatusCode = dr["StatusCode"].ToString();
                    objProject.ProportioningTypeCode = dr["ProportioningType"].ToString();

                    // GivenQuantity, OfferedQuantity and UnitCapacity have no null guard; an empty
                    // column makes Convert.ToInt32 throw FormatException.
                    objProject.GivenQuantity = Convert.ToInt32(dr["GivenQuantity"].ToString());
                    objProject.OfferedQuantity = Convert.ToInt32(dr["OfferedQuantity"].ToString());

                    // Status and proportioning-type labels come from the STATUSPRJ and
                    // PROPORTIONINGTYPE reference lists with the culture argument. The unit and
                    // format labels below come from ReferencielsGetLabel, which takes no culture.
                    objProject.StatusLabel = CommunManager.ReferencesGetLabel("KeyCode", objProject.StatusCode.ToString(), "STATUSPRJ", culture);
                    objProject.ProportioningTypeLabel = CommunManager.ReferencesGetLabel("KeyCode", objProject.ProportioningTypeCode, "PROPORTIONINGTYPE", culture);

                    // Builds a display sentence from resource strings. For example,
                    // OfferedQuantity 2 with a given text of 10 yields "2 LblOfferedFor LblFor 10
                    // LblGiven", with each resource replaced by its text. This list fills the
                    // given slot from GivenQuantityString.
                    objProject.OfferedData = objProject.OfferedQuantity + " " + Resources.Projects.LblOfferedFor + " " + Resources.Projects.LblFor + " " + objProject.GivenQuantityString + " " + Resources.Projects.LblGiven;

                    // Logo and LaunchDate are the only leading columns checked against DBNull; a
                    // null leaves the property at its default.
                    if (dr["Logo"] != System.DBNull.Value)
                        objProject.Logo = (byte[])dr["Logo"];
                    if (dr["LaunchDate"] != System.DBNull.Value)
                        objProject.LaunchDate = Convert.ToDateTime(dr["LaunchDate"]);

                    // Formatted with the thread's current culture; when the LaunchDate column was
                    // null, the label shows whatever unset value the property holds.
                    objProject.LaunchDateLabel = objProject.LaunchDate.ToShortDateString();
                    objProject.ProportioningUnitCode = dr["ProportioningUnit"].ToString();
                    objProject.ProportioningUnitLabel = CommunManager.ReferencielsGetLabel("KeyCode", objProject.ProportioningUnitCode, "PROPORTIONINGUNIT");
                    objProject.FormatProductCode = dr["FormatProduct"].ToString();
                    objProject.FormatProductLabel = CommunManager.ReferencielsGetLabel("KeyCode", objProject.FormatProductCode, "FORMATPRODUCT");
                    objProject.UnitCapacity = Convert.ToInt32(dr["UnitCapacity"].ToString());

                    // Joins capacity and unit label with a space, so capacity 50 and unit label L
                    // give "50 L".
                    objProject.UnitCapacityLabel = objProject.UnitCapacity + " " + objProject.ProportioningUnitLabel;

                    // A null audit date falls back to the current time at read, so it shows the
                    // moment of the query rather than a stored value.
                    if (dr["CreatedDate"] != System.DBNull.Value)
                    {
                        objProject.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
                    }
                    else
                    {
                        objProject.CreatedDate = System.DateTime.Now;
                    }

                    objProject.CreatedBy = dr["CreatedBy"].ToString();

                    if (dr["ModifiedDate"] != System.DBNull.Value)
                    {
                        objProject.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    else
                    {
                        objProject.ModifiedDate = System.DateTime.Now;
                    }

                    objProject.ModifiedBy = dr["ModifiedBy"].ToString();

                    if (dr["LastUpdate"] != System.DBNull.Value)
                    {
                        objProject.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
                    }
                    else
                    {
                        objProject.LastUpdate = System.DateTime.Now;
                    }

                    ProjectList.Add(objProject);
                }
            }

            ds.Clear();
            ds.Dispose();

            return ProjectList;
        }

        /// <summary>
        /// *** Get Project by mode ***
        /// </summary>
        public static Objects.Projects.Project ArchiveGet(string mode, string projectCode, string culture)
        {
            Objects.Projects.Project objProject = new Objects.Projects.Project();
            DataSet ds = new DataSet();
            // Uses the same provider call as ArchiveList, so the rows depend on how mode and
            // projectCode filter the archive. When several rows come back, only the last one is
            // kept.
            ds = ProjectProvider.Instance.ArchiveList(ds, mode, projectCode);

            if (ds.Tables.Count > 0)
            {
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    objProject.ProjectCode = dr["ProjectCode"].ToString();

                    objProject.ProductCode = dr["ProductCode"].ToString();
                    objProject.ProductLabel = BLL.ProjectManager.ProductsGet("ProductCode", objProject.ProductCode, culture).ProductLabel;

                    objProject.ProjectLabel = dr["ProjectLabel"].ToString();
                    objProject.ProjectManagerCode = dr["ProjectManagerCode"].ToString();

                    objProject.ProjectManagerFullName = CommunManager.InterveningGet("Code", objProject.ProjectManagerCode, culture).FullName;

                    objProject.StatusCode = dr["StatusCode"].ToString();
                    objProject.ProportioningTypeCode = dr["ProportioningType"].ToString();

                    objProject.GivenQuantity = Convert.ToInt32(dr["GivenQuantity"].ToString());
                    objProject.OfferedQuantity = Convert.ToInt32(dr["OfferedQuantity"].ToString());

                    objProject.StatusLabel = CommunManager.ReferencesGetLabel("KeyCode", objProject.StatusCode.ToString(), "STATUSPRJ", culture);
                    objProject.ProportioningTypeLabel = CommunManager.ReferencesGetLabel("KeyCode", objProject.ProportioningTypeCode, "PROPORTIONINGTYPE", culture);

                    // Here the numeric GivenQuantity fills the middle slot, so 2 offered against
                    // 10 given gives "2 … 10 …" with the resource texts between.
                    objProject.OfferedData = objProject.OfferedQuantity + " " + Resources.Projects.LblOfferedFor + " " + Resources.Projects.LblFor + " " + objProject.GivenQuantity + " " + Resources.Projects.LblGiven;

                    if (dr["Logo"] != System.DBNull.Value)
                        objProject.Logo = (byte[])dr["Logo"];
                    if (dr["LaunchDate"] != System.DBNull.Value)
                        objProject.LaunchDate = Convert.ToDateTime(dr["LaunchDate"]);

                    objProject.LaunchDateLabel = objProject.LaunchDate.ToShortDateString();
                    objProject.ProportioningUnitCode = dr["ProportioningUnit"].ToString();
                    objProject.ProportioningUnitLabel = CommunManager.ReferencielsGetLabel("KeyCode", objProject.ProportioningUnitCode, "PROPORTIONINGUNIT");
                    objProject.FormatProductCode = dr["FormatProduct"].ToString();
                    objProject.FormatProductLabel = CommunManager.ReferencielsGetLabel("KeyCode", objProject.FormatProductCode, "FORMATPRODUCT");
                    objProject.UnitCapacity = Convert.ToInt32(dr["UnitCapacity"].ToString());

                    objProject.UnitCapacityLabel = objProject.UnitCapacity + " " + objProject.ProportioningUnitLabel;

                    // Null audit dates become DateTime.Now, as in ArchiveList.
                    if (dr["CreatedDate"] != System.DBNull.Value)
                    {
                        objProject.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
                    }
                    else
                    {
                        objProject.CreatedDate = System.DateTime.Now;
                    }

                    objProject.CreatedBy = dr["CreatedBy"].ToString();

                    if (dr["ModifiedDate"] != System.DBNull.Value)
                    {
                        objProject.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    else
                    {
                        objProject.ModifiedDate = System.DateTime.Now;
                    }

                    objProject.ModifiedBy = dr["ModifiedBy"].ToString();

                    if (dr["LastUpdate"] != System.DBNull.Value)
                    {
                        objProject.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
                    }
                    else
                    {
                        objProject.LastUpdate = System.DateTime.Now;
                    }
                }
            }
            ds.Clear();
            ds.Dispose();
            return objProject;
        }
        #endregion

        #region "Batch Treatments"

        /// <summary>
        /// *** Start Batch Treatments ***
        /// </summary>
        public static void BatchTreatment(string mode, string projectCode, string patientCode, string formCode, DateTime followUpDate, string doctorKey, string userKey)
        {
            // Starts the batch run in the provider with all seven inputs and returns nothing. The
            // list and value methods below take the same arguments.
            ProjectProvider.Instance.BatchTreatments(mode, projectCode, patientCode, formCode, followUpDate, doctorKey, userKey);
        }

        /// <summary>
        /// *** Get Results List of Batch Treatment ***
        /// </summary>
        public static DataTable BatchTreatmentList(string mode, string projectCode, string patientCode, string formCode, DateTime followUpDate, string doctorKey, string userKey)
        {
            // Same Merge pattern as ArchiveList: a table named "BatchTreatments" that stays empty
            // and without columns when the provider returns no tables.
            DataTable dataTableProdut = new DataTable("BatchTreatments");
            DataSet ds = new DataSet();
            ds = ProjectProvider.Instance.BatchTreatmentsList(ds, mode, projectCode, patientCode, formCode, followUpDate, doctorKey, userKey);
            if (ds.Tables.Count != 0)
            {
                dataTableProdut.Merge(ds.Tables[0]);
            }
            ds.Clear();
            ds.Dispose();

            return dataTableProdut;
        }

        /// <summary>
        /// *** Get Result of Batch Treatment ***
        /// </summary>
        public static object BatchTreatmentGetValue(string mode, string projectCode, string patientCode, string formCode, DateTime followUpDate, string doctorKey, string userKey)
        {
            // Returns the provider's single value as an untyped object; callers cast it to the
            // type they expect.
            return ProjectProvider.Instance.BatchTreatmentsGetValue(mode, projectCode, patientCode, formCode, followUpDate, doctorKey, userKey);
        }
        #endregion

        #region "Quotas Patient"

        /// <summary>
        /// *** Get Quotas Patient by mode ***
        /// </summary>
        public static Objects.Projects.QuotasPatient QuotasPatientGet(string mode, string projectCode, string patientCode, string doctorKey, string formCode, DateTime quotasDate, string culture)
        {
            // Returned even when nothing matches, with its fields at their defaults; with several
            // rows the last one wins.
            Objects.Projects.QuotasPatient objQuotasPatient = new Objects.Projects.QuotasPatient();
            DataSet ds = new DataSet();
            ds = ProjectProvider.Instance.QuotasPatientsGet(ds, mode, projectCode, patientCode, doctorKey, formCode, quotasDate);

            if (ds.Tables.Count > 0)
            {
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    Objects.Projects.Project objProject;

                    objQuotasPatient.ProjectCode = dr["ProjectCode"].ToString();
                    objProject = new Objects.Projects.Project();
                    // Loads the whole project only to obtain FormatProductLabel for the quantity
                    // label below; the empty third argument is passed as is.
                    objProject = BLL.ProjectManager.ProjectsGet("ProjectCode", objQuotasPatient.ProjectCode, "", culture);
                    objQuotasPatient.PatientCode = dr["PatientCode"].ToString();
                    objQuotasPatient.DoctorKey = dr["DoctorKey"].ToString();
                    objQuotasPatient.DoctorName = CommunManager.InterveningGet("Code", objQuotasPatient.DoctorKey, culture).FullName;
                    objQuotasPatient.FormCode = dr["FormCode"].ToString();
                    // OfferedQuantity is parsed as a double, so fractional amounts are kept. The
                    // label appends the project's format label: 2.5 with label B gives "2.5 B",
                    // and the decimal separator follows the current culture.
                    objQuotasPatient.OfferedQuantity = Convert.ToDouble(dr["OfferedQuantity"].ToString());
                    objQuotasPatient.OfferedQuantityLabel = objQuotasPatient.OfferedQuantity + " " + objProject.FormatProductLabel; 
                    objQuotasPatient.QuotasDate = Convert.ToDateTime(dr["QuotasDate"].ToString());
                    objQuotasPatient.Comment = dr["Comment"].ToString();
                    objQuotasPatient.IsOutVisiteFlagCode = dr["IsOutVisiteFlagCode"].ToString();
                    // The flag code also gets a display label from the OUINON reference list.
                    objQuotasPatient.IsOutVisiteFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objQuotasPatient.IsOutVisiteFlagCode, "OUINON", culture);
                    objQuotasPatient.IsOutVisiteFlag = false;
                    // Only the exact string "1" sets the flag; "0", an empty value or any other
                    // text leaves it false.
                    if (objQuotasPatient.IsOutVisiteFlagCode == "1") objQuotasPatient.IsOutVisiteFlag = true;
                    
                    // FormLabel is chosen in priority order. An out-of-visit entry always shows
                    // LblOutOfVisite, even with FormCode "F1" set. Otherwise an empty FormCode
                    // gives an empty label. Otherwise the label comes from ActionGet for that
                    // project and form.
                    if (objQuotasPatient.IsOutVisiteFlag)
                    {
                        objQuotasPatient.FormLabel = Resources.Projects.LblOutOfVisite;
                    }
                    else if (string.IsNullOrEmpty(objQuotasPatient.FormCode))
                    {
                        objQuotasPatient.FormLabel = "";
                    }
                    else
                    {
                        objQuotasPatient.FormLabel = ActionGet("FormCode", objQuotasPatient.ProjectCode, objQuotasPatient.FormCode, culture).ActionLabel;
                    }
                    
                    // Audit dates have no DBNull fallback here, unlike the archive readers; an
                    // empty value makes Convert.ToDateTime throw.
                    objQuotasPatient.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    objQuotasPatient.CreatedBy = dr["CreatedBy"].ToString();
                    objQuotasPatient.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    objQuotasPatient.ModifiedBy = dr["ModifiedBy"].ToString();
                    objQuotasPatient.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());
                }
            }
            ds.Clear();
            ds.Dispose();
            return objQuotasPatient;
        }

        /// <summary>
        /// *** Get Quotas Patient Lists by mode ***
        /// </summary>
        public static List<Objects.Projects.QuotasPatient> QuotasPatientList(string mode, string projectCode, string patientCode, string doctorKey, string culture)
        {
            DataSet ds = new DataSet();
            // Lists patient quotas for a project, patient and doctor; unlike QuotasPatientGet, no
            // form code or date narrows the query.
            ds = ProjectProvider.Instance.QuotasPatientsList(ds, mode, projectCode, patientCode, doctorKey);
            List<Objects.Projects.QuotasPatient> QuotasPatientsList = new List<Objects.Projects.QuotasPatient>();

            if (ds.Tables.Count > 0)
            {
                Objects.Projects.QuotasPatient objQuotasPatient;
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    Objects.Projects.Project objProject;
                    objQuotasPatient = new Objects.Projects.QuotasPatient();

                    objQuotasPatient.ProjectCode = dr["ProjectCode"].ToString();
                    objProject = new Objects.Projects.Project();
                    // ProjectsGet runs once per row. For N rows that means N project loads, plus
                    // the InterveningGet, ReferencesGetLabel and possibly ActionGet calls.
                    objProject = BLL.ProjectManager.ProjectsGet("ProjectCode", objQuotasPatient.ProjectCode, "", culture);
                    objQuotasPatient.PatientCode = dr["PatientCode"].ToString();
                    objQuotasPatient.DoctorKey = dr["DoctorKey"].ToString();
                    objQuotasPatient.DoctorName = CommunManager.InterveningGet("Code", objQuotasPatient.DoctorKey, culture).FullName;
                    objQuotasPatient.FormCode = dr["FormCode"].ToString();
                    objQuotasPatient.OfferedQuantity = Convert.ToDouble(dr["OfferedQuantity"].ToString());
                    objQuotasPatient.OfferedQuantityLabel = objQuotasPatient.OfferedQuantity + " " + objProject.FormatProductLabel; 
                    objQuotasPatient.QuotasDate = Convert.ToDateTime(dr["QuotasDate"].ToString());
                    objQuotasPatient.Comment = dr["Comment"].ToString();
                    objQuotasPatient.IsOutVisiteFlagCode = dr["IsOutVisiteFlagCode"].ToString();
                    objQuotasPatient.IsOutVisiteFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objQuotasPatient.IsOutVisiteFlagCode, "OUINON", culture);
                    objQuotasPatient.IsOutVisiteFlag = false;
                    if (objQuotasPatient.IsOutVisiteFlagCode == "1") objQuotasPatient.IsOutVisiteFlag = true;

                    // Same three-way FormLabel rule as QuotasPatientGet: out-of-visit first, then
                    // empty form code, then ActionGet.
                    if (objQuotasPatient.IsOutVisiteFlag)
                    {
                        objQuotasPatient.FormLabel = Resources.Projects.LblOutOfVisite;
                    }
                    else if (string.IsNullOrEmpty(objQuotasPatient.FormCode))
                    {
                        objQuotasPatient.FormLabel = "";
                    }
                    else
                    {
                        objQuotasPatient.FormLabel = ActionGet("FormCode", objQuotasPatient.ProjectCode, objQuotasPatient.FormCode, culture).ActionLabel; 
                    }
                    objQuotasPatient.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    objQuotasPatient.CreatedBy = dr["CreatedBy"].ToString();
                    objQuotasPatient.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    objQuotasPatient.ModifiedBy = dr["ModifiedBy"].ToString();
                    objQuotasPatient.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());

                    QuotasPatientsList.Add(objQuotasPatient);
                }
            }

            ds.Clear();
            ds.Dispose();
            return QuotasPatientsList;
        }

        /// <summary>
        /// *** Insert Quotas Patient ***
        /// </summary>
        public static void QuotasPatientInsert(string mode, Objects.Projects.QuotasPatient objQuotasPatient)
        {
            // Sends the raw IsOutVisiteFlagCode, not the bool IsOutVisiteFlag, so callers must set
            // the code. A change made only to the bool is not passed on.
            ProjectProvider.Instance.QuotasPatientsInsert(mode, objQuotasPatient.ProjectCode, objQuotasPatient.PatientCode, objQuotasPatient.DoctorKey,
                objQuotasPatient.FormCode, objQuotasPatient.OfferedQuantity, objQuotasPatient.QuotasDate, objQuotasPatient.Comment, objQuotasPatient.IsOutVisiteFlagCode ,objQuotasPatient.CreatedDate, objQuotasPatient.CreatedBy, objQuotasPatient.ModifiedDate, objQuotasPatient.ModifiedBy, objQuotasPatient.LastUpdate);
        }

        /// <summary>
        /// *** Update Quotas Patient ***
        /// </summary>
        public static void QuotasPatientUpdate(string mode, Objects.Projects.QuotasPatient objQuotasPatient)
        {
            // Same field list and order as the insert; the flag again goes out as its code string.
            ProjectProvider.Instance.QuotasPatientsUpdate(mode, objQuotasPatient.ProjectCode, objQuotasPatient.PatientCode, objQuotasPatient.DoctorKey,
                objQuotasPatient.FormCode, objQuotasPatient.OfferedQuantity, objQuotasPatient.QuotasDate, objQuotasPatient.Comment, objQuotasPatient.IsOutVisiteFlagCode,objQuotasPatient.CreatedDate, objQuotasPatient.CreatedBy, objQuotasPatient.ModifiedDate, objQuotasPatient.ModifiedBy, objQuotasPatient.LastUpdate);
        }

        /// <summary>
        /// *** Delete Quotas Patient ***
        /// </summary>
        public static void QuotasPatientDelete(string mode, Objects.Projects.QuotasPatient objQuotasPatient)
        {
            // A patient quota is addressed by project, patient, doctor and form code; QuotasDate
            // takes no part in this delete.
            ProjectProvider.Instance.QuotasPatientsDelete(mode, objQuotasPatient.ProjectCode, objQuotasPatient.PatientCode, objQuotasPatient.DoctorKey, objQuotasPatient.FormCode);
        }

        /// <summary>
        /// *** Get Quotas Patient Count Rows ***
        /// </summary>
        public static bool QuotasPatientCount(string mode, string projectCode, string patientCode, string doctorKey, string formCode)
        {
            DataSet ds = new DataSet();
            bool IsComputeMatch = false;
            // Asks the provider for a count of patient quotas matching the four keys, then reduces
            // it to a yes or no.
            ds = ProjectProvider.Instance.QuotasPatientsCount(ds, mode, projectCode, patientCode, doctorKey, formCode);

            if (ds.Tables.Count != 0)
            {
                // Reads the first row of the first table, so whenever the provider returns a table
                // it is expected to hold one row with a Count column.
                DataRow dr = ds.Tables[0].Rows[0];
                // Compared as text: "0" gives false, and any other value, such as "3", gives true.
                // With no table at all, the method returns false.
                if (dr["Count"].ToString() == "0")
                {
                    IsComputeMatch = false;
                }
                else
                {
                    IsComputeMatch = true;
                }
            }
            return IsComputeMatch;
        }
        
        #endregion

        #region "Project Helper"

        /// <summary>
        /// *** Get Project Helpers by mode ***
        /// </summary>
        public static Objects.Projects.ProjectHelper ProjectHelperGet(string mode, string projectCode, string interveningKey, string helperKey, string culture)
        {
            // Returned as is when no row matches; with several rows, the last one wins.
            Objects.Projects.ProjectHelper objProjectHelper = new Objects.Projects.ProjectHelper();
            DataSet ds = new DataSet();
            ds = ProjectProvider.Instance.ProjectHelpersGet(ds, mode, projectCode, interveningKey, helperKey);

            if (ds.Tables.Count > 0)
            {
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    objProjectHelper.ProjectCode = dr["ProjectCode"].ToString();
                    objProjectHelper.InterveningKey = dr["InterveningKey"].ToString();
                    objProjectHelper.HelperKey = dr["HelperKey"].ToString();
                    // Two InterveningGet lookups per row, both by Code: one for the intervening
                    // person and one for the helper.
                    objProjectHelper.InterveningName = CommunManager.InterveningGet("Code", objProjectHelper.InterveningKey, culture).FullName;
                    objProjectHelper.HelperName = CommunManager.InterveningGet("Code", objProjectHelper.HelperKey, culture).FullName;
                    objProjectHelper.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    objProjectHelper.CreatedBy = dr["CreatedBy"].ToString();
                    objProjectHelper.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    objProjectHelper.ModifiedBy = dr["ModifiedBy"].ToString();
                    objProjectHelper.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());
                }
            }
            // The helper object holds copied strings and dates, so it does not depend on the
            // DataSet after disposal.
            ds.Clear();
            ds.Dispose();
            return objProjectHelper;
        }

        #endregion
    }
}
