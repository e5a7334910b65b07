/*
 * Turns provider query results into entity objects, and entity objects into provider calls, for
 * five record kinds: therapeutic classifications, product compositions, event reports, event
 * report details and quota headers. Each read method hands a mode string and key values to
 * ProjectProvider.Instance and reads the first table of the DataSet it gets back. It copies each
 * row into an entity and resolves stored codes into display labels through CommunManager,
 * ProductsGet or PatientGet. Each write method passes the entity's stored fields straight to the
 * matching provider call and adds no checks of its own. No state is shared between calls, because
 * every read builds, clears and disposes its own DataSet.
 */
using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Collections.Generic;
using Privetec.Providers;

using Objects.Projects;
using Objects.Editions;
using Objects.Commun;
using Objects.Users;

namespace BLL
{
    public partial class ProjectManager
    {

        /// <summary>
        /// Remplit l'objet Classification par lecture
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="therapeuticClass1Code"></param>
        /// <param name="therapeuticClass2Code"></param>
        /// <param name="culture"></param>
        /// <returns></returns>
        public static Classification ClassificationGet(string mode, string therapeuticClass1Code, string therapeuticClass2Code, string culture)
        {
            // The object is created before any row is read, so when the query returns no table or
            // no rows the caller still gets a non-null Classification holding only its constructor
            // defaults.
            Classification objClassification = new Classification();
            DataSet dsClassification = new DataSet();
            // The provider is given an empty DataSet along with the mode. The DataSet it returns
            // is the one that is read from here on.
            dsClassification = ProjectProvider.Instance.ClassificationsGet(dsClassification,
                                mode, therapeuticClass1Code, therapeuticClass2Code);
            // A DataSet with no tables skips the mapping entirely. The method never indexes
            // Tables[0] unless a table exists.
            if (dsClassification.Tables.Count > 0)
            {
                // Every row writes into the same object. With two matching rows, the values of the
                // second row replace those of the first, so the result reflects the last row
                // returned.
                foreach (DataRow drClassification in dsClassification.Tables[0].Rows)
                {

                    objClassification.TherapeuticClass1Code = drClassification["TherapeuticClass1Code"].ToString();
                    objClassification.TherapeuticClass1Label = CommunManager.ReferencielsGetLabel("KeyCode", objClassification.TherapeuticClass1Code, "THERAPEUTICCLASS1");
                    objClassification.TherapeuticClass2Code = drClassification["TherapeuticClass2Code"].ToString();
                    objClassification.TherapeuticClass2Label = CommunManager.ReferencielsGetLabel("KeyCode", objClassification.TherapeuticClass2Code, "THERAPEUTICCLASS2");
                    // The date columns are turned into text and parsed back with the current
                    // culture. A DBNull value becomes an empty string, and Convert.ToDateTime then
                    // throws FormatException, so these columns must hold a value.
                    objClassification.CreatedDate = Convert.ToDateTime(drClassification["CreatedDate"].ToString());
                    objClassification.CreatedBy = drClassification["CreatedBy"].ToString();
                    objClassification.ModifiedDate = Convert.ToDateTime(drClassification["ModifiedDate"].ToString());
                    objClassification.ModifiedBy = drClassification["ModifiedBy"].ToString();
                    objClassification.LastUpdate = Convert.ToDateTime(drClassification["LastUpdate"].ToString());
                }
            }
            // Clear removes the rows of every table before Dispose. Nothing read from the DataSet
            // is needed after this point, because all values have already been copied into the
            // entity.
            dsClassification.Clear();
            dsClassification.Dispose();
            return objClassification;
        }

        /// <summary>
        /// Remplit un tableau d'objets Classification par lecture
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="therapeuticClass1Code"></param>
        /// <param name="culture"></param>
        public static List<Objects.Projects.Classification> ClassificationList(string mode, string therapeuticClass1Code, string culture)
        {
            // The mode and the first therapeutic class code select the rows. The second class code
            // is not a filter here, so one call can return several second-level classes under one
            // first-level class.
            DataSet dsClassification = new DataSet();

            dsClassification = ProjectProvider.Instance.ClassificationsList(dsClassification,
                                                mode, therapeuticClass1Code);

            List<Objects.Projects.Classification> listClassification = new List<Objects.Projects.Classification>();


            // With no table the method returns an empty list rather than null, so callers can
            // enumerate the result without a null check.
            if (dsClassification.Tables.Count > 0)
            {
                Objects.Projects.Classification objClassification;
                foreach (DataRow drClassification in dsClassification.Tables[0].Rows)
                {
                    // A new object per row keeps the list entries independent. Reusing one
                    // instance would make every entry point to the values of the last row.
                    objClassification = new Objects.Projects.Classification();

                    objClassification.TherapeuticClass1Code = drClassification["TherapeuticClass1Code"].ToString();
                    // Two label lookups run for every row. A list of 40 classifications therefore
                    // makes 80 calls to ReferencielsGetLabel, one per class code, each with its
                    // own referential type.
                    objClassification.TherapeuticClass1Label = CommunManager.ReferencielsGetLabel("KeyCode", objClassification.TherapeuticClass1Code, "THERAPEUTICCLASS1");
                    objClassification.TherapeuticClass2Code = drClassification["TherapeuticClass2Code"].ToString();
                    objClassification.TherapeuticClass2Label = CommunManager.ReferencielsGetLabel("KeyCode", objClassification.TherapeuticClass2Code, "THERAPEUTICCLASS2");
                    objClassification.CreatedDate = Convert.ToDateTime(drClassification["CreatedDate"].ToString());
                    objClassification.CreatedBy = drClassification["CreatedBy"].ToString();
                    objClassification.ModifiedDate = Convert.ToDateTime(drClassification["ModifiedDate"].ToString());
                    objClassification.ModifiedBy = drClassification["ModifiedBy"].ToString();
                    objClassification.LastUpdate = Convert.ToDateTime(drClassification["LastUpdate"].ToString());
                    listClassification.Add(objClassification);
                }
            }

            dsClassification.Clear();
            dsClassification.Dispose();

            // Rows come back in the order the provider returned them. No sorting or de-duplication
            // is done here.
            return listClassification;
        }

        /// <summary>
        /// Insère un objet Classification
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objClassification"></param>
        public static void ClassificationInsert(string mode, Classification objClassification)
        {
            // Only stored fields are sent. The two label properties are filled on read and are
            // never written, so changing a label on the object has no effect on the store.
            ProjectProvider.Instance.ClassificationsInsert
                (mode, objClassification.TherapeuticClass1Code, objClassification.TherapeuticClass2Code,
                    objClassification.CreatedDate, objClassification.CreatedBy, objClassification.ModifiedDate,
                    objClassification.ModifiedBy, objClassification.LastUpdate);
        }

        /// <summary>
        /// Met à jour un objet Classification
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objClassification"></param>
        public static void ClassificationUpdate(string mode, Classification objClassification)
        {
            // Update sends the same arguments in the same order as insert. The two class codes
            // appear to be the key that the provider uses to find the record.
            ProjectProvider.Instance.ClassificationsUpdate
                (mode, objClassification.TherapeuticClass1Code, objClassification.TherapeuticClass2Code,
                    objClassification.CreatedDate, objClassification.CreatedBy, objClassification.ModifiedDate,
                    objClassification.ModifiedBy, objClassification.LastUpdate);
        }

        /// <summary>
        /// Supprime un objet Classification
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objClassification"></param>
        public static void ClassificationDelete(string mode, Classification objClassification)
        {
            // Only the mode and the two class codes reach the provider. The dates and user names
            // on the object play no part in the delete.
            ProjectProvider.Instance.ClassificationsDelete(mode, objClassification.TherapeuticClass1Code, objClassification.TherapeuticClass2Code);
        }

        /// <summary>
        /// Remplit l'objet "ProductComposition" par lecture
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="productCode"></param>
        /// <param name="chimicalCode"></param>
        /// <param name="culture"></param>
        /// <returns></returns>
        public static ProductComposition ProductCompositionGet(string mode, string productCode, string chimicalCode, string culture)
        {
            // As in ClassificationGet, an empty result gives back a default ProductComposition
            // rather than null.
            ProductComposition objProductComposition = new ProductComposition();

            DataSet dsProductComposition = new DataSet();
            dsProductComposition = ProjectProvider.Instance.ProductCompositionsGet(dsProductComposition,
                                mode, productCode, chimicalCode);
            if (dsProductComposition.Tables.Count > 0) 
            {
                foreach (DataRow drProductComposition in dsProductComposition.Tables[0].Rows)
                {

                    objProductComposition.ProductCode = drProductComposition["ProductCode"].ToString();
                    // Each row triggers a full ProductsGet call just to read ProductLabel. The
                    // "ProductCode" mode and the culture are passed through to that call.
                    objProductComposition.ProductLabel = ProductsGet("ProductCode", objProductComposition.ProductCode,culture).ProductLabel;
                    objProductComposition.ChimicalCode = drProductComposition["ChimicalCode"].ToString();
                    // The chemical label comes from the "MOLECULE" referential, looked up by the
                    // chemical code read from the row just above.
                    objProductComposition.ChimicalLabel = CommunManager.ReferencielsGetLabel("KeyCode", objProductComposition.ChimicalCode,"MOLECULE");
                    objProductComposition.CreatedDate = Convert.ToDateTime(drProductComposition["CreatedDate"].ToString());
                    objProductComposition.CreatedBy = drProductComposition["CreatedBy"].ToString();
                    objProductComposition.ModifiedDate = Convert.ToDateTime(drProductComposition["ModifiedDate"].ToString());
                    objProductComposition.ModifiedBy = drProductComposition["ModifiedBy"].ToString();
                    objProductComposition.LastUpdate = Convert.ToDateTime(drProductComposition["LastUpdate"].ToString());
                }
            }
            dsProductComposition.Clear();
            dsProductComposition.Dispose();
            // If several rows match the product and chemical codes, only the last one's values are
            // returned.
            return objProductComposition;
        }

        /// <summary>
        /// Remplit un tableau d'objets "ProductComposition" par lecture
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="productCode"></param>
        /// <param name="chimicalCode"></param>
        /// <param name="culture"></param>
        public static List<Objects.Projects.ProductComposition> ProductCompositionList(string mode, string productCode, string chimicalCode, string culture)
        {
            // The list is created first so the early return below can hand back an empty, non-null
            // list.
            List<Objects.Projects.ProductComposition> listProductComposition = new List<Objects.Projects.ProductComposition>();
           
            DataSet dsProductComposition = new DataSet();
            dsProductComposition = ProjectProvider.Instance.ProductCompositionsList(dsProductComposition,
                                                mode, productCode,chimicalCode);
            // Nothing is merged or related when the provider returns no table. The empty list is
            // returned at once, and this DataSet is neither cleared nor disposed.
            if (dsProductComposition.Tables.Count == 0) return listProductComposition;
            // The first table is renamed so that the relations and lookups below can reach it by
            // name. The product and referential tables merged next are found by name in the same
            // way.
            dsProductComposition.Tables[0].TableName = "ProductCompositions";
            DataRow[] foundRows;
            
            // Rather than one ProductsGet call and one label lookup per row, as
            // ProductCompositionGet does, this method loads every product and every molecule once.
            // It then joins them in memory through DataRelations.
            DataTable dtProducts = new DataTable();
            dtProducts = ProductsList("All");
            dtProducts.TableName = "Products";

            DataTable dtChimicals = new DataTable();
            // The molecule referential table must contain a "Code" column and a "Label" column,
            // because the relation and the copy loop below use those names. A missing column makes
            // Columns[...] return null, and Relations.Add then throws.
            dtChimicals = CommunManager.ReferencielsList("MOLECULE");
            dtChimicals.TableName = "Referenciels";

            // These two empty columns receive the labels copied from the related rows. Until a
            // match is found they hold DBNull, which ToString later turns into an empty string.
            dsProductComposition.Tables["ProductCompositions"].Columns.Add("ProductLabel");
            dsProductComposition.Tables["ProductCompositions"].Columns.Add("ChimicalLabel");

            // Merging a DataTable into the DataSet adds it under its own TableName. That is why
            // the names "Products" and "Referenciels" are set just before.
            dsProductComposition.Merge(dtProducts);
            dsProductComposition.Merge(dtChimicals);


            // The composition row is the parent and the product row is the child, so GetChildRows
            // on a composition returns the products with the same ProductCode. Passing false skips
            // constraint creation. Without it, a unique constraint would be required on
            // ProductCompositions.ProductCode, and a product made of two chemicals, for example P1
            // with C1 and with C2, gives two rows with P1 that would break it.
            dsProductComposition.Relations.Add("ProductCompositions&Products", 
                                                dsProductComposition.Tables["ProductCompositions"].Columns["ProductCode"],
                                                dsProductComposition.Tables["Products"].Columns["ProductCode"], false);
            
            // The composition's ChimicalCode is matched against the referential's Code column. As
            // with the product relation, no constraints are created, so one chemical may appear in
            // many compositions.
            dsProductComposition.Relations.Add("ProductCompositions&MOLECULE", 
                                                dsProductComposition.Tables["ProductCompositions"].Columns["ChimicalCode"],
                                                dsProductComposition.Tables["Referenciels"].Columns["Code"], false);
            
            Objects.Projects.ProductComposition objProductComposition;
            // Each composition row first gets its two label columns filled from the related rows,
            // and is then copied into a new entity.
            foreach (DataRow drProductComposition in dsProductComposition.Tables["ProductCompositions"].Rows)
            {
                // If several product rows share the code, each one overwrites the label, and the
                // last one wins. If none match, the loop does not run and ProductLabel stays
                // DBNull.
                foundRows = drProductComposition.GetChildRows("ProductCompositions&Products");
                 foreach (DataRow foundRow in foundRows) { 
                     drProductComposition["ProductLabel"] = foundRow["ProductLabel"]; 
                 }
                // Same lookup for the chemical, reading the referential's "Label" column into
                // ChimicalLabel.
                foundRows = drProductComposition.GetChildRows("ProductCompositions&MOLECULE");
                foreach (DataRow foundRow in foundRows) { 
                    drProductComposition["ChimicalLabel"]=foundRow["Label"]; 
                }

                objProductComposition = new Objects.Projects.ProductComposition();
                
                objProductComposition.ProductCode = drProductComposition["ProductCode"].ToString();
                // Reading the label from the row rather than from foundRow means an unmatched
                // product yields an empty string instead of an exception.
                objProductComposition.ProductLabel = drProductComposition["ProductLabel"].ToString();
                objProductComposition.ChimicalCode = drProductComposition["ChimicalCode"].ToString();
                objProductComposition.ChimicalLabel = drProductComposition["ChimicalLabel"].ToString();
                objProductComposition.CreatedDate = Convert.ToDateTime(drProductComposition["CreatedDate"].ToString());
                objProductComposition.CreatedBy = drProductComposition["CreatedBy"].ToString();
                objProductComposition.ModifiedDate = Convert.ToDateTime(drProductComposition["ModifiedDate"].ToString());
                objProductComposition.ModifiedBy = drProductComposition["ModifiedBy"].ToString();
                objProductComposition.LastUpdate = Convert.ToDateTime(drProductComposition["LastUpdate"].ToString());
                listProductComposition.Add(objProductComposition);
            }

            dsProductComposition.Clear();
            dsProductComposition.Dispose();
            // Clearing the DataSet also discards the merged product and referential tables. They
            // are not kept between calls, so every call loads them again.
            return listProductComposition;
        }

        /// <summary>
        /// Insère un objet "ProductComposition"
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objProductComposition"></param>
        public static void ProductCompositionInsert(string mode, ProductComposition objProductComposition)
        {
            // The label properties are not sent. Product and chemical codes, dates and user names
            // are the only values stored.
            ProjectProvider.Instance.ProductCompositionsInsert
                (mode, objProductComposition.ProductCode, objProductComposition.ChimicalCode,
                    objProductComposition.CreatedDate, objProductComposition.CreatedBy, objProductComposition.ModifiedDate,
                    objProductComposition.ModifiedBy, objProductComposition.LastUpdate);
        }

        /// <summary>
        /// Met à jour un objet "ProductComposition"
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objProductComposition"></param>
        public static void ProductCompositionUpdate(string mode, ProductComposition objProductComposition)
        {
            // Update mirrors the insert argument list exactly. The provider receives the key codes
            // alongside the dates.
            ProjectProvider.Instance.ProductCompositionsUpdate
                (mode, objProductComposition.ProductCode, objProductComposition.ChimicalCode,
                    objProductComposition.CreatedDate, objProductComposition.CreatedBy, objProductComposition.ModifiedDate,
                    objProductComposition.ModifiedBy, objProductComposition.LastUpdate);
        }
        /// <summary>
        /// Supprime un objet "ProductComposition"
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objProductComposition"></param>
        public static void ProductCompositionDelete(string mode, ProductComposition objProductComposition)
        {
            // Only the two codes identify the row to delete. This overload reads them from the
            // object, and the one below takes them directly.
            ProjectProvider.Instance.ProductCompositionsDelete(mode, objProductComposition.ProductCode, objProductComposition.ChimicalCode);
        }

        /// <summary>
        /// Supprime un objet "ProductComposition"
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="productCode"></param>
        /// <param name="chimicalCode"></param>
        public static void ProductCompositionDelete(string mode, string productCode, string chimicalCode)
        {
            // Lets a caller delete by codes alone without first building a ProductComposition.
            ProjectProvider.Instance.ProductCompositionsDelete(mode, productCode, chimicalCode);
        }
        /// <summary>
        /// Calcul si ProductComposition existe (true) ou pas (false)
        /// </summary>
        /// <param name="productCode"></param>
        /// <param name="chimicalCode"></param>
        /// <returns></returns>
        public static bool ProductCompositionCount(string productCode, string chimicalCode)
        {
            // Stays false when the provider returns no table, so a missing result reads as "does
            // not exist".
            DataSet dsProductComposition = new DataSet();
            bool result = false;
            // The existence test reuses the Get provider call with the fixed mode "Count" and
            // expects a single row with a "Count" column.
            dsProductComposition = ProjectProvider.Instance.ProductCompositionsGet(dsProductComposition,
                                                        "Count", productCode, chimicalCode);
            if (dsProductComposition.Tables.Count != 0)
            {
                // Rows[0] is read without checking the row count. A table with no rows makes this
                // throw IndexOutOfRangeException, so the provider must return at least one row
                // whenever it returns a table.
                DataRow drProductComposition = dsProductComposition.Tables[0].Rows[0];

                // The count is compared as text. "0" gives false and any other value gives true,
                // so "3" means the composition exists, and so does an empty string from a DBNull
                // count.
                if (drProductComposition["Count"].ToString() == "0")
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


        /// <summary>
        /// Remplit l'objet EventReport par lecture
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="projectCode"></param>
        /// <param name="reportCode"></param>
        /// <param name="ficheTypeCode"></param>
        /// <param name="eventCode"></param>
        /// <param name="callDate"></param>
        /// <param name="culture"></param>
        /// <returns></returns>
        public static EventReport EventReportGet(string mode, string projectCode, string reportCode, 
            string ficheTypeCode, string eventCode, DateTime callDate, string culture)
        {
            // A report that is not found still comes back as a default EventReport, never null.
            EventReport objEventReport = new EventReport();
            DataSet dsEventReport = new DataSet();

            // Five keys are passed through: project, report, fiche type, event code and call date.
            // The mode decides which of them the provider uses.
            dsEventReport = ProjectProvider.Instance.EventReportsGet(dsEventReport, mode, 
                projectCode, reportCode, ficheTypeCode, eventCode,callDate);
            if (dsEventReport.Tables.Count > 0)
            {
                // Each row overwrites the same object, so the last row returned decides every
                // field.
                foreach (DataRow drEventReport in dsEventReport.Tables[0].Rows)
                {
                    objEventReport.FicheTypeCode = drEventReport["FicheTypeCode"].ToString();
                    objEventReport.ProjectCode = drEventReport["ProjectCode"].ToString();
                    objEventReport.ReportCode = drEventReport["ReportCode"].ToString();
                    objEventReport.PatientCode = drEventReport["PatientCode"].ToString();
                    // Birth date and sex are not stored on the report row. They are copied from
                    // the patient looked up by project and patient code, so they always reflect
                    // the current patient record.
                    Objects.Projects.Patient objPatient = new Objects.Projects.Patient();
                    objPatient = PatientGet("PatientCode", objEventReport.ProjectCode, objEventReport.PatientCode, culture);
                    objEventReport.BirthDate = objPatient.BirthDate;
                    objEventReport.SexCode = objPatient.SexCode;
                    objEventReport.SexLabel = objPatient.SexLabel;
                    objEventReport.DoctorCode = drEventReport["DoctorCode"].ToString();
                    Intervening objInvtervening = new Intervening();
                    // The doctor is resolved by its code through CommunManager, in the "Code"
                    // mode, using the same culture as the other lookups.
                    objInvtervening = CommunManager.InterveningGet("Code", objEventReport.DoctorCode, culture);
                    // The three parts are joined with single spaces. FullName "A", SpecialityLabel
                    // "B" and Phone "C" give "A B C". An empty speciality still leaves both
                    // spaces, giving "A  C", and a null part adds nothing.
                    objEventReport.DoctorName = objInvtervening.FullName + " " + objInvtervening.SpecialityLabel + 
                                                " " + objInvtervening.Phone;
                    objEventReport.CallDate = Convert.ToDateTime(drEventReport["CallDate"].ToString());
                    objEventReport.EventCode = drEventReport["EventCode"].ToString();
                    // EventLabel receives the raw event code text with no referential lookup, so
                    // it equals EventCode.
                    objEventReport.EventLabel=drEventReport["EventCode"].ToString();
                    objEventReport.Description = drEventReport["Description"].ToString();
                    objEventReport.EventBeginDate = Convert.ToDateTime(drEventReport["EventBeginDate"].ToString());
                    objEventReport.EventEndDate = Convert.ToDateTime(drEventReport["EventEndDate"].ToString());
                    objEventReport.ProductCode = drEventReport["ProductCode"].ToString();
                    // The product label comes from a full ProductsGet call on the row's product
                    // code.
                    objEventReport.ProductLabel = ProductsGet("ProductCode", objEventReport.ProductCode,culture).ProductLabel;
                    objEventReport.ProductBeginDate = Convert.ToDateTime(drEventReport["ProductBeginDate"].ToString());
                    objEventReport.ProductEndDate = Convert.ToDateTime(drEventReport["ProductEndDate"].ToString());
                    objEventReport.GraviteFlagCode = drEventReport["GraviteFlagCode"].ToString();
                    // These labels use ReferencesGetLabel, which also takes the culture, and not
                    // ReferencielsGetLabel. The yes/no severity flag is looked up in the "OUINON"
                    // list by its code.
                    objEventReport.GraviteFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", 
                        objEventReport.GraviteFlagCode, "OUINON",culture);
                    objEventReport.RelatedEffectCode = drEventReport["RelatedEffectCode"].ToString();
                    // The related-effect code, the fiche type code and the status code are each
                    // resolved against their own list: "EVENTFICHELABEL", "FEITYPE" and
                    // "FEISTATUS".
                    objEventReport.RelatedEffectLabel = CommunManager.ReferencesGetLabel("KeyCode",
                        objEventReport.RelatedEffectCode,"EVENTFICHELABEL", culture);
                    objEventReport.FicheTypeLabel = CommunManager.ReferencesGetLabel("KeyCode", objEventReport.FicheTypeCode, "FEITYPE",culture);
                    objEventReport.StatusCode = drEventReport["StatusCode"].ToString();
                    objEventReport.StatusLabel = CommunManager.ReferencesGetLabel("KeyCode",objEventReport.StatusCode,"FEISTATUS",culture);
                    objEventReport.CreatedDate = Convert.ToDateTime(drEventReport["CreatedDate"].ToString());
                    objEventReport.CreatedBy = drEventReport["CreatedBy"].ToString();
                    objEventReport.ModifiedDate = Convert.ToDateTime(drEventReport["ModifiedDate"].ToString());
                    objEventReport.ModifiedBy = drEventReport["ModifiedBy"].ToString();
                    objEventReport.LastUpdate = Convert.ToDateTime(drEventReport["LastUpdate"].ToString());
                }
            }
            dsEventReport.Clear();
            dsEventReport.Dispose();
            // The returned report is complete only when every lookup above succeeded. No error is
            // caught here, so any exception from a lookup or a date parse reaches the caller.
            return objEventReport;
        }


        /// <summary>
        /// Remplit un tableau d'objets EventReport par lecture
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="projectCode"></param>
        /// <param name="ficheTypeCode"></param>
        /// <param name="culture"></param>
        public static List<Objects.Projects.EventReport> EventReportList(string mode, string projectCode, string ficheTypeCode, string culture)
        {
            DataSet dsEventReports = new DataSet();

            // Reports are selected by mode, project and fiche type. The report code is not part of
            // the list query.
            dsEventReports = ProjectProvider.Instance.EventReportsList(dsEventReports, mode, projectCode,ficheTypeCode);

            List<Objects.Projects.EventReport> listEventReport = new List<Objects.Projects.EventReport>();

            if (dsEventReports.Tables.Count > 0)
            {
                Objects.Projects.EventReport objEventReport;
                // Each row runs seven lookups: PatientGet, InterveningGet, ProductsGet and four
                // ReferencesGetLabel calls. A list of 50 reports therefore makes 350 lookup calls.
                foreach (DataRow drEventReport in dsEventReports.Tables[0].Rows)
                {
                    objEventReport = new Objects.Projects.EventReport();

                    objEventReport.FicheTypeCode = drEventReport["FicheTypeCode"].ToString();
                    objEventReport.ProjectCode = drEventReport["ProjectCode"].ToString();
                    objEventReport.ReportCode = drEventReport["ReportCode"].ToString();
                    objEventReport.PatientCode = drEventReport["PatientCode"].ToString();
                    // Patient details are fetched per row, even when several reports share one
                    // patient. The results are not cached between rows.
                    Objects.Projects.Patient objPatient = new Objects.Projects.Patient();
                    objPatient = PatientGet("PatientCode", objEventReport.ProjectCode, objEventReport.PatientCode, culture);
                    objEventReport.BirthDate = objPatient.BirthDate;
                    objEventReport.SexCode = objPatient.SexCode;
                    objEventReport.SexLabel = objPatient.SexLabel;
                    objEventReport.DoctorCode = drEventReport["DoctorCode"].ToString();
                    Intervening objInvtervening = new Intervening();
                    objInvtervening = CommunManager.InterveningGet("Code", objEventReport.DoctorCode, culture);
                    // The doctor display text is built exactly as in EventReportGet, so the same
                    // spacing rules for empty parts apply.
                    objEventReport.DoctorName = objInvtervening.FullName + " " + objInvtervening.SpecialityLabel + " " + objInvtervening.Phone;
                    objEventReport.CallDate = Convert.ToDateTime(drEventReport["CallDate"].ToString());
                    objEventReport.EventCode = drEventReport["EventCode"].ToString();
                    // As in the single read, the event label is a copy of the code, not a
                    // looked-up label.
                    objEventReport.EventLabel = drEventReport["EventCode"].ToString();
                    objEventReport.Description = drEventReport["Description"].ToString();
                    objEventReport.EventBeginDate = Convert.ToDateTime(drEventReport["EventBeginDate"].ToString());
                    objEventReport.EventEndDate = Convert.ToDateTime(drEventReport["EventEndDate"].ToString());
                    objEventReport.ProductCode = drEventReport["ProductCode"].ToString();
                    objEventReport.ProductLabel = ProductsGet("ProductCode", objEventReport.ProductCode, culture).ProductLabel;
                    objEventReport.ProductBeginDate = Convert.ToDateTime(drEventReport["ProductBeginDate"].ToString());
                    objEventReport.ProductEndDate = Convert.ToDateTime(drEventReport["ProductEndDate"].ToString());
                    objEventReport.GraviteFlagCode = drEventReport["GraviteFlagCode"].ToString();
                    objEventReport.GraviteFlagLabel = CommunManager.ReferencesGetLabel("KeyCode",
                        objEventReport.GraviteFlagCode, "OUINON", culture);
                    objEventReport.FicheTypeLabel = CommunManager.ReferencesGetLabel("KeyCode", objEventReport.FicheTypeCode, "FEITYPE", culture);
                    objEventReport.StatusCode = drEventReport["StatusCode"].ToString();
                    objEventReport.RelatedEffectCode = drEventReport["RelatedEffectCode"].ToString();
                    objEventReport.RelatedEffectLabel = CommunManager.ReferencesGetLabel("KeyCode",
                        objEventReport.RelatedEffectCode, "EVENTFICHELABEL", culture);
                    objEventReport.StatusLabel = CommunManager.ReferencesGetLabel("KeyCode", objEventReport.StatusCode, "FEISTATUS", culture);
                    objEventReport.CreatedDate = Convert.ToDateTime(drEventReport["CreatedDate"].ToString());
                    objEventReport.CreatedBy = drEventReport["CreatedBy"].ToString();
                    objEventReport.ModifiedDate = Convert.ToDateTime(drEventReport["ModifiedDate"].ToString());
                    objEventReport.ModifiedBy = drEventReport["ModifiedBy"].ToString();
                    objEventReport.LastUpdate = Convert.ToDateTime(drEventReport["LastUpdate"].ToString());
                    // Each report is added once its row is fully mapped. An exception in any row
                    // stops the method, and no partial list is returned.
                    listEventReport.Add(objEventReport);
                }
            }

            dsEventReports.Clear();
            dsEventReports.Dispose();

            // The list is empty but never null when the provider returns no table or no rows.
            return listEventReport;
        }

        /// <summary>
        /// Insère un objet EventReport
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objEventReport"></param>
        public static void EventReportInsert(string mode, EventReport objEventReport)
        {
            // The stored fields go to the provider in a fixed order, with FicheTypeCode first.
            // Patient birth date and sex, the doctor name and every label are derived on read, so
            // they are never written.
            ProjectProvider.Instance.EventReportsInsert(mode, objEventReport.FicheTypeCode, objEventReport.ProjectCode,
                objEventReport.ReportCode, objEventReport.PatientCode, objEventReport.DoctorCode, 
                objEventReport.CallDate, objEventReport.EventCode, objEventReport.Description, objEventReport.EventBeginDate,
                objEventReport.EventEndDate, objEventReport.ProductCode, objEventReport.ProductBeginDate, objEventReport.ProductEndDate,
                objEventReport.GraviteFlagCode, objEventReport.StatusCode, objEventReport.RelatedEffectCode, 
                objEventReport.CreatedDate, objEventReport.CreatedBy, 
                    objEventReport.ModifiedDate, objEventReport.ModifiedBy, objEventReport.LastUpdate);
        }

        /// <summary>
        /// Met à jour un objet EventReport
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objEventReport"></param>
        public static void EventReportUpdate(string mode, EventReport objEventReport)
        {
            // Update uses exactly the same argument list and order as insert, so any change to one
            // signature has to be made in both.
            ProjectProvider.Instance.EventReportsUpdate(mode, objEventReport.FicheTypeCode, objEventReport.ProjectCode,
                objEventReport.ReportCode, objEventReport.PatientCode, objEventReport.DoctorCode,
                objEventReport.CallDate, objEventReport.EventCode, objEventReport.Description, objEventReport.EventBeginDate,
                objEventReport.EventEndDate, objEventReport.ProductCode, objEventReport.ProductBeginDate, objEventReport.ProductEndDate,
                objEventReport.GraviteFlagCode, objEventReport.StatusCode, objEventReport.RelatedEffectCode,
                objEventReport.CreatedDate, objEventReport.CreatedBy,
                    objEventReport.ModifiedDate, objEventReport.ModifiedBy, objEventReport.LastUpdate);
        }

        /// <summary>
        /// Supprime un objet EventReport
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objEventReport"></param>
        public static void EventReportDelete(string mode, EventReport objEventReport)
        {
            // The delete key is project, report and fiche type, in that order. This differs from
            // insert, where FicheTypeCode comes first.
            ProjectProvider.Instance.EventReportsDelete(mode, objEventReport.ProjectCode,
                objEventReport.ReportCode, objEventReport.FicheTypeCode);
        }

        /// <summary>
        /// Supprime un objet EventReport
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="projectCode"></param>
        /// <param name="reportCode"></param>
        /// <param name="ficheTypeCode"></param>
        public static void EventReportDelete(string mode, string projectCode, string reportCode, string ficheTypeCode)
        {
            // The same three-part key as the object overload, passed directly by the caller.
            ProjectProvider.Instance.EventReportsDelete(mode, projectCode, reportCode, ficheTypeCode);
        }

        /// <summary>
        /// Remplit l'objet EventReportsDetail par lecture
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="projectCode"></param>
        /// <param name="reportCode"></param>
        /// <param name="patientCode"></param>
        /// <param name="keyWord"></param>
        /// <param name="fieldCode"></param>
        /// <param name="culture"></param>
        public static EventReportsDetail EventReportsDetailGet(string mode, string projectCode, string reportCode, string patientCode, string keyWord, string fieldCode, string culture)
        {
            // A default EventReportsDetail is returned when nothing matches, so FieldLabel and the
            // other fields keep their constructor values.
            EventReportsDetail objEventReportsDetail = new EventReportsDetail();

            DataSet dsEventReportsDetail = new DataSet();
            // Detail rows are keyed by project, report, patient, keyword and field code, all of
            // which are passed through with the mode.
            dsEventReportsDetail = ProjectProvider.Instance.EventReportsDetailsGet(dsEventReportsDetail,
                                mode, projectCode, reportCode, patientCode, keyWord,fieldCode);
            if (dsEventReportsDetail.Tables.Count > 0)
            {
                foreach (DataRow drEventReportsDetail in dsEventReportsDetail.Tables[0].Rows)
                {

                    objEventReportsDetail.ProjectCode = drEventReportsDetail["ProjectCode"].ToString();
                    objEventReportsDetail.ReportCode = drEventReportsDetail["ReportCode"].ToString();
                    objEventReportsDetail.PatientCode = drEventReportsDetail["PatientCode"].ToString();
                    // The column is named "keyWord" here. DataRow lookup by column name falls back
                    // to a case-insensitive match, so a "KeyWord" column is still found as long as
                    // no two columns differ only by case.
                    objEventReportsDetail.KeyWord = drEventReportsDetail["keyWord"].ToString();
                    objEventReportsDetail.FieldCode = drEventReportsDetail["FieldCode"].ToString();
                    // The keyword chooses where the field code's label comes from. The string
                    // comparison is case-sensitive, and any keyword outside the four cases leaves
                    // FieldLabel untouched.
                    switch (objEventReportsDetail.KeyWord)
                    {
                        // For the three referential keywords, the keyword text itself is the
                        // referential type. A field code under "EVOLUTION" is looked up in the
                        // "EVOLUTION" list.
                        case "EVOLUTION":
                            objEventReportsDetail.FieldLabel = CommunManager.ReferencielsGetLabel("KeyCode", objEventReportsDetail.FieldCode, objEventReportsDetail.KeyWord);
                            break;
                        case "GRAVITE":
                            objEventReportsDetail.FieldLabel = CommunManager.ReferencielsGetLabel("KeyCode", objEventReportsDetail.FieldCode, objEventReportsDetail.KeyWord);
                            break;
                        case "MALADIE":
                            objEventReportsDetail.FieldLabel = CommunManager.ReferencielsGetLabel("KeyCode", objEventReportsDetail.FieldCode, objEventReportsDetail.KeyWord);
                            break;
                        // For "TRAITEMENT" the field code is a product code, and its label comes
                        // from ProductsGet in the caller's culture.
                        case "TRAITEMENT":
                            objEventReportsDetail.FieldLabel = ProductsGet("ProductCode", objEventReportsDetail.FieldCode,culture).ProductLabel;
                            break;
                    }

                    // Begin and end dates follow the same parse rule as the audit dates, so a
                    // DBNull value makes Convert.ToDateTime throw.
                    objEventReportsDetail.BeginDate = Convert.ToDateTime(drEventReportsDetail["BeginDate"].ToString());
                    objEventReportsDetail.EndDate = Convert.ToDateTime(drEventReportsDetail["EndDate"].ToString());
                    objEventReportsDetail.CreatedDate = Convert.ToDateTime(drEventReportsDetail["CreatedDate"].ToString());
                    objEventReportsDetail.CreatedBy = drEventReportsDetail["CreatedBy"].ToString();
                    objEventReportsDetail.ModifiedDate = Convert.ToDateTime(drEventReportsDetail["ModifiedDate"].ToString());
                    objEventReportsDetail.ModifiedBy = drEventReportsDetail["ModifiedBy"].ToString();
                    objEventReportsDetail.LastUpdate = Convert.ToDateTime(drEventReportsDetail["LastUpdate"].ToString());
                }
            }
            dsEventReportsDetail.Clear();
            dsEventReportsDetail.Dispose();
            // With several matching rows, the values of the last row are the ones returned.
            return objEventReportsDetail;
        }


        /// <summary>
        /// Remplit un tableau d'objets EventReportsDetail par lecture
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="projectCode"></param>
        /// <param name="reportCode"></param>
        /// <param name="patientCode"></param>
        /// <param name="keyWord"></param>
        /// <param name="culture"></param>
        public static List<Objects.Projects.EventReportsDetail> EventReportsDetailList(string mode, string projectCode, string reportCode, string patientCode, string keyWord, string culture)
        {
            DataSet dsEventReportsDetails = new DataSet();

            // No field code is passed to the list query, so one call returns every field recorded
            // under the keyword for that report and patient.
            dsEventReportsDetails = ProjectProvider.Instance.EventReportsDetailsList(dsEventReportsDetails, mode, projectCode, 
                                                                                            reportCode, patientCode, keyWord);

            List<Objects.Projects.EventReportsDetail> listEventReportsDetail = new List<Objects.Projects.EventReportsDetail>();
            
            if (dsEventReportsDetails.Tables.Count > 0)
            {
                Objects.Projects.EventReportsDetail objEventReportsDetail;
                foreach (DataRow drEventReportsDetail in dsEventReportsDetails.Tables[0].Rows)
                {
                    objEventReportsDetail = new Objects.Projects.EventReportsDetail();

                    objEventReportsDetail.ProjectCode = drEventReportsDetail["ProjectCode"].ToString();
                    objEventReportsDetail.ReportCode = drEventReportsDetail["ReportCode"].ToString();
                    objEventReportsDetail.PatientCode = drEventReportsDetail["PatientCode"].ToString();
                    objEventReportsDetail.KeyWord = drEventReportsDetail["keyWord"].ToString();
                    objEventReportsDetail.FieldCode = drEventReportsDetail["FieldCode"].ToString();

                    // Same keyword dispatch as in EventReportsDetailGet. A keyword added there
                    // must be added here as well, or its labels will differ between the single
                    // read and the list.
                    switch (objEventReportsDetail.KeyWord)
                    {
                        case "EVOLUTION":
                            objEventReportsDetail.FieldLabel = CommunManager.ReferencielsGetLabel("KeyCode", objEventReportsDetail.FieldCode, objEventReportsDetail.KeyWord);
                            break;
                        case "GRAVITE":
                            objEventReportsDetail.FieldLabel = CommunManager.ReferencielsGetLabel("KeyCode", objEventReportsDetail.FieldCode, objEventReportsDetail.KeyWord);
                            break;
                        case "MALADIE":
                            objEventReportsDetail.FieldLabel = CommunManager.ReferencielsGetLabel("KeyCode", objEventReportsDetail.FieldCode, objEventReportsDetail.KeyWord);
                            break;
                        case "TRAITEMENT":
                            objEventReportsDetail.FieldLabel = ProductsGet("ProductCode", objEventReportsDetail.FieldCode, culture).ProductLabel;
                            break;
                    }

                    objEventReportsDetail.BeginDate = Convert.ToDateTime(drEventReportsDetail["BeginDate"].ToString());
                    objEventReportsDetail.EndDate = Convert.ToDateTime(drEventReportsDetail["EndDate"].ToString());
                    objEventReportsDetail.CreatedDate = Convert.ToDateTime(drEventReportsDetail["CreatedDate"].ToString());
                    objEventReportsDetail.CreatedBy = drEventReportsDetail["CreatedBy"].ToString();
                    objEventReportsDetail.ModifiedDate = Convert.ToDateTime(drEventReportsDetail["ModifiedDate"].ToString());
                    objEventReportsDetail.ModifiedBy = drEventReportsDetail["ModifiedBy"].ToString();
                    objEventReportsDetail.LastUpdate = Convert.ToDateTime(drEventReportsDetail["LastUpdate"].ToString());
                    // Each mapped detail is appended in provider order.
                    listEventReportsDetail.Add(objEventReportsDetail);
                }
            }

            dsEventReportsDetails.Clear();
            dsEventReportsDetails.Dispose();

            return listEventReportsDetail;
        }

        /// <summary>
        /// Insère un objet EventReportsDetail
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objEventReportsDetail"></param>
        public static void EventReportsDetailInsert(string mode, EventReportsDetail objEventReportsDetail)
        {
            // FieldLabel is derived on read and is not sent. Every other field of the detail goes
            // to the provider in a fixed order.
            ProjectProvider.Instance.EventReportsDetailsInsert(mode, objEventReportsDetail.ProjectCode,
                objEventReportsDetail.ReportCode, objEventReportsDetail.PatientCode,
                objEventReportsDetail.KeyWord, objEventReportsDetail.FieldCode,
                objEventReportsDetail.BeginDate, objEventReportsDetail.EndDate, objEventReportsDetail.CreatedDate,
                objEventReportsDetail.CreatedBy, objEventReportsDetail.ModifiedDate,
                objEventReportsDetail.ModifiedBy, objEventReportsDetail.LastUpdate);
        }

        /// <summary>
        /// Met à jour un objet EventReportsDetail
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objEventReportsDetail"></param>
        public static void EventReportsDetailUpdate(string mode, EventReportsDetail objEventReportsDetail)
        {
            // Update sends the same arguments as insert, including the five key parts that
            // identify the row.
            ProjectProvider.Instance.EventReportsDetailsUpdate(mode, objEventReportsDetail.ProjectCode,
                objEventReportsDetail.ReportCode, objEventReportsDetail.PatientCode,
                objEventReportsDetail.KeyWord, objEventReportsDetail.FieldCode,
                objEventReportsDetail.BeginDate, objEventReportsDetail.EndDate, objEventReportsDetail.CreatedDate,
                objEventReportsDetail.CreatedBy, objEventReportsDetail.ModifiedDate,
                objEventReportsDetail.ModifiedBy, objEventReportsDetail.LastUpdate);
        }
        /// <summary>
        /// Supprime un objet EventReportsDetail
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objEventReportsDetail"></param>
        public static void EventReportsDetailDelete(string mode, EventReportsDetail objEventReportsDetail)
        {
            // All five key parts are needed to delete one detail: project, report, patient,
            // keyword and field code.
            ProjectProvider.Instance.EventReportsDetailsDelete(mode, objEventReportsDetail.ProjectCode, objEventReportsDetail.ReportCode,
                                        objEventReportsDetail.PatientCode, objEventReportsDetail.KeyWord, objEventReportsDetail.FieldCode);
        }

        /// <summary>
        /// Supprime un objet EventReportsDetail
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="projectCode"></param>
        /// <param name="reportCode"></param>
        /// <param name="patientCode"></param>
        /// <param name="keyWord"></param>
        /// <param name="fieldCode"></param>
        public static void EventReportsDetailDelete(string mode, string projectCode, string reportCode, string patientCode, string keyWord, string fieldCode)
        {
            // Deletes by key values without first building an EventReportsDetail.
            ProjectProvider.Instance.EventReportsDetailsDelete(mode, projectCode, reportCode, patientCode, keyWord, fieldCode);
        }

        /// <summary>
        /// Calcul si EventReportsDetail existe (true) ou pas (false)
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="projectCode"></param>
        /// <param name="reportCode"></param>
        /// <param name="patientCode"></param>
        /// <param name="keyWord"></param>
        /// <param name="fieldCode"></param>
        public static bool EventReportsDetailCount(string mode, string projectCode, string reportCode, string patientCode, 
            string keyWord, string fieldCode)
        {
            // Stays false when no table comes back, so a missing result counts as "does not
            // exist".
            DataSet dsEventReportsDetail = new DataSet();
            bool result = false;
            // Unlike ProductCompositionCount, this method has its own provider call and passes the
            // caller's mode through instead of a fixed "Count" mode.
            dsEventReportsDetail = ProjectProvider.Instance.EventReportsDetailsCount(dsEventReportsDetail, mode, projectCode,
                                                        reportCode, patientCode, keyWord, fieldCode);
            if (dsEventReportsDetail.Tables.Count != 0)
            {
                // The first row is read without a row-count check. The provider must return at
                // least one row in any table it returns, or this line throws.
                DataRow drEventReportsDetail = dsEventReportsDetail.Tables[0].Rows[0];

                // Any count text other than "0" means the detail exists. For example, "2" gives
                // true, and so does an empty string.
                if (drEventReportsDetail["Count"].ToString() == "0")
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


        /// <summary>
        /// Remplit l'objet QuotasHeader par lecture
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="projectCode"></param>
        /// <param name="interveningKey"></param>
        /// <param name="culture"></param>
        /// <returns></returns>
        public static QuotasHeader QuotasHeaderGet(string mode, string projectCode, string interveningKey,string culture)
        {
            // When nothing matches, a default QuotasHeader is returned, with its quantities as the
            // constructor left them.
            QuotasHeader objQuotasHeader = new QuotasHeader();

            DataSet dsQuotasHeader = new DataSet();
            dsQuotasHeader = ProjectProvider.Instance.QuotasHeadersGet(dsQuotasHeader,
                                mode, projectCode, interveningKey);
            if (dsQuotasHeader.Tables.Count > 0)
            {
                foreach (DataRow drQuotasHeader in dsQuotasHeader.Tables[0].Rows)
                {

                    objQuotasHeader.ProjectCode = drQuotasHeader["ProjectCode"].ToString();
                    objQuotasHeader.InterveningKey = drQuotasHeader["InterveningKey"].ToString();
                    // Only the intervening party's full name is kept, unlike DoctorName in the
                    // event reports, which appends speciality and phone.
                    objQuotasHeader.InterveningName = CommunManager.InterveningGet("Code",
                                    objQuotasHeader.InterveningKey,culture).FullName;
                    // A DBNull or empty quantity is skipped rather than parsed, so the property
                    // keeps its prior value instead of throwing. The same guard is applied to each
                    // of the four quantities.
                    if (!string.IsNullOrEmpty(drQuotasHeader["LivredQuantity"].ToString()))
                    {
                        // The text must be a whole number within Int32 range. "250" gives 250,
                        // while "12.5" throws FormatException and a value beyond Int32 range
                        // throws OverflowException.
                        objQuotasHeader.LivredQuantity = Convert.ToInt32(drQuotasHeader["LivredQuantity"].ToString());
                    }
                    if (!string.IsNullOrEmpty(drQuotasHeader["OfferedQuantity"].ToString()))
                    {
                        objQuotasHeader.OfferedQuantity = Convert.ToInt32(drQuotasHeader["OfferedQuantity"].ToString());
                    }
                    if (!string.IsNullOrEmpty(drQuotasHeader["NeededQuantity"].ToString()))
                    {
                        objQuotasHeader.NeededQuantity = Convert.ToInt32(drQuotasHeader["NeededQuantity"].ToString());
                    }
                    if (!string.IsNullOrEmpty(drQuotasHeader["NeededNearQuantity"].ToString()))
                    {
                        objQuotasHeader.NeededNearQuantity = Convert.ToInt32(drQuotasHeader["NeededNearQuantity"].ToString());
                    }
                    // The audit dates have no empty-value guard like the quantities above, so a
                    // DBNull date still throws here.
                    objQuotasHeader.CreatedDate = Convert.ToDateTime(drQuotasHeader["CreatedDate"].ToString());
                    objQuotasHeader.CreatedBy = drQuotasHeader["CreatedBy"].ToString();
                    objQuotasHeader.ModifiedDate = Convert.ToDateTime(drQuotasHeader["ModifiedDate"].ToString());
                    objQuotasHeader.ModifiedBy = drQuotasHeader["ModifiedBy"].ToString();
                    objQuotasHeader.LastUpdate = Convert.ToDateTime(drQuotasHeader["LastUpdate"].ToString());
                }
            }
            dsQuotasHeader.Clear();
            dsQuotasHeader.Dispose();
            // If several rows match the project and intervening key, the header reflects only the
            // last one.
            return objQuotasHeader;
        }

        
    }
}
