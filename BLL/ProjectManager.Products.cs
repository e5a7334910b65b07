/*
 * Business-layer operations for products, projects and medical structures, each forwarding to
 * ProjectProvider.Instance and turning the returned DataSet rows into Product, Project and
 * MedicalStruct objects. Single-item getters walk the first result table and resolve each code to
 * a display label with one CommunManager lookup per field. The product and medical structure list
 * builders work differently: they load the reference tables once, merge them into one DataSet,
 * join them with non-constraining DataRelations and copy the matched labels into added columns
 * before building objects. Project getters call ProductsGet and CommunManager.InterveningGet for
 * every returned row. Project deletion also removes the project's documents and then writes a
 * trace entry.
 */
using System;
using System.Data;
using System.Collections.Generic;
using System.Web.UI.WebControls;
using Objects.Projects;
using Objects.Commun;

namespace BLL
{
    public partial class ProjectManager
    {
        #region Product
        /// <summary>
        /// Deletes a product by its code only; the other fields of objproduct are not used, and
        /// mode is passed through unchanged to the provider.
        /// </summary>
        public static void ProductsDelete(string mode, Product objproduct)
        {
            Privetec.Providers.ProjectProvider.Instance.ProductsDelete(mode, objproduct.ProductCode);
        }
        /// <summary>
        /// Sends every product field to the provider, including both the creation and the
        /// modification audit values, so the caller must fill CreatedDate, CreatedBy, ModifiedDate,
        /// ModifiedBy and LastUpdate before calling.
        /// </summary>
        public static void ProductsInsert(string mode, Product objproduct)
        {
            Privetec.Providers.ProjectProvider.Instance.ProductsInsert(mode, objproduct.ProductCode, objproduct.ProductLabel,objproduct.TherapeuticClass1Code, objproduct.TherapeuticClass2Code,
                objproduct.CompetitorFlagCode, objproduct.ChimicalCode,objproduct.LaboratoryCode, objproduct.IsNotChoiceFlagCode, objproduct.CreatedDate, objproduct.CreatedBy,
                objproduct.ModifiedDate, objproduct.ModifiedBy, objproduct.LastUpdate);
        }
        /// <summary>
        /// Unlike ProductsInsert, this passes no CreatedDate or CreatedBy, so an update carries
        /// only the product data and the modification audit values.
        /// </summary>
        public static void ProductsUpadte(string mode, Product objproduct)
        {
            Privetec.Providers.ProjectProvider.Instance.ProductsUpdate(mode, objproduct.ProductCode, objproduct.ProductLabel, objproduct.TherapeuticClass1Code, objproduct.TherapeuticClass2Code,
                objproduct.CompetitorFlagCode, objproduct.ChimicalCode, objproduct.LaboratoryCode, objproduct.IsNotChoiceFlagCode, objproduct.ModifiedDate, objproduct.ModifiedBy, objproduct.LastUpdate);
        }
        /// <summary>
        /// Loads one product and resolves each of its codes to a label through a separate
        /// CommunManager call. When the provider returns no table or no row, the new Product comes
        /// back with its default field values rather than null.
        /// </summary>
        public static Product ProductsGet(string mode, string productCode, string culture)
        {
            Product objproduct = new Product();
            DataSet ds = new DataSet();
            // The provider receives the empty DataSet, and the DataSet it returns replaces the
            // local reference before anything is read.
            ds = Privetec.Providers.ProjectProvider.Instance.ProductsGet(mode, ds, productCode);
            if (ds.Tables.Count > 0)
            {
                // Each row overwrites the same object, so when several rows come back only the
                // last row's values remain.
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    objproduct.ProductCode = dr["ProductCode"].ToString();
                    objproduct.ProductLabel = dr["ProductLabel"].ToString();
                    objproduct.TherapeuticClass1Code = dr["TherapeuticClass1Code"].ToString();
                    // Therapeutic classes, molecules and laboratories are resolved with
                    // ReferencielsGetLabel, which takes no culture. The two flag codes further
                    // down use ReferencesGetLabel with the caller's culture.
                    objproduct.TherapeuticClass1Label = CommunManager.ReferencielsGetLabel("KeyCode", objproduct.TherapeuticClass1Code, "THERAPEUTICCLASS1");
                    objproduct.TherapeuticClass2Code = dr["TherapeuticClass2Code"].ToString();
                    objproduct.TherapeuticClass2Label = CommunManager.ReferencielsGetLabel("KeyCode", objproduct.TherapeuticClass2Code, "THERAPEUTICCLASS2");
                    objproduct.CompetitorFlagCode = dr["CompetitorFlagCode"].ToString();
                    objproduct.CompetitorFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objproduct.CompetitorFlagCode, "OUINON", culture);
                    objproduct.ChimicalCode = dr["ChimicalCode"].ToString();
                    // A ChimicalCode of "00" skips the MOLECULE lookup and leaves the label empty;
                    // any other code, including an empty one, is looked up.
                    if (objproduct.ChimicalCode != "00")
                    {
                        objproduct.ChimicalLabel = CommunManager.ReferencielsGetLabel("KeyCode", objproduct.ChimicalCode, "MOLECULE");
                    }
                    else
                    {
                        objproduct.ChimicalLabel = "";
                    }
                    objproduct.LaboratoryCode = dr["LaboratoryCode"].ToString();
                    objproduct.LaboratoryLabel = CommunManager.ReferencielsGetLabel("KeyCode", objproduct.LaboratoryCode, "LABORATORY");
                    objproduct.IsNotChoiceFlagCode = dr["IsNotChoiceFlagCode"].ToString();
                    objproduct.IsNotChoiceFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objproduct.IsNotChoiceFlagCode, "OUINON", culture);
                    // A null CreatedDate is replaced with the current local time, so a missing
                    // date reads as the moment of loading; ModifiedDate and LastUpdate below
                    // follow the same rule.
                    if (dr["CreatedDate"] != DBNull.Value)
                    {
                        objproduct.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
                    }
                    else
                    {
                        objproduct.CreatedDate = DateTime.Now;
                    }
                    objproduct.CreatedBy = dr["CreatedBy"].ToString();
                    if (dr["ModifiedDate"] != DBNull.Value)
                    {
                        objproduct.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    else
                    {
                        objproduct.ModifiedDate = DateTime.Now;
                    }
                    objproduct.ModifiedBy = dr["ModifiedBy"].ToString();
                    if (dr["LastUpdate"] != DBNull.Value)
                    {
                        objproduct.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
                    }
                    else
                    {
                        objproduct.LastUpdate = DateTime.Now;
                    }
                }
            }
            // The DataSet is cleared and disposed only after every value has been copied into
            // objproduct as strings and dates.
            ds.Clear();
            ds.Dispose();
            return objproduct;
        }
        /// <summary>
        /// Returns the provider's first table merged into a new DataTable, or an empty table with
        /// no columns when the provider returns no table.
        /// </summary>
        public static DataTable ProductsList(string mode)
        {
            DataSet ds = new DataSet();
            DataTable dt = new DataTable();
            ds = Privetec.Providers.ProjectProvider.Instance.ProductsList(mode, ds);
            if (ds.Tables.Count > 0)
            {
                // Merge brings the schema and rows into dt, so the table returned to the caller is
                // not the one held by the provider's DataSet.
                dt.Merge(ds.Tables[0]);
            }
            return dt;
        }
        /// <summary>
        /// Builds the product list with labels by joining in memory, instead of making one lookup
        /// per field as ProductsGet does. Products, the product referenciels and the OUINON
        /// references are merged into one DataSet and related through their Code columns. Each
        /// product row then gets its labels filled in before a Product is built from it.
        /// </summary>
        public static List<Product> ProductsList(string mode, string culture)
        {
            List<Product> objproductlist = new List<Product>();
            DataSet ds = new DataSet();
            DataRow[] drs;
            DataTable dtproduct = new DataTable();
            dtproduct = ProductsList(mode);
            // The table names set here and below are the keys Merge uses to create tables in ds;
            // the later Tables[...] lookups and relations depend on them, so renaming one breaks
            // the join.
            dtproduct.TableName = "Products";

            //Contient les référenciels       
            DataTable dtref = new DataTable();
            // One call loads all product referenciels rows; the DataViews below split them by
            // KeyWord instead of querying each kind separately.
            dtref = CommunManager.ReferencielsList("ProductReferenciels");
            dtref.TableName = "Referenciels";

            //2-2 Les classes thérapeutique
            DataView dvTherapeuticClass1 = new DataView(dtref);
            // Each view filters the shared referenciels table by KeyWord. ToTable later turns only
            // the filtered rows into a new table with its own name.
            dvTherapeuticClass1.RowFilter = " KeyWord='THERAPEUTICCLASS1'";

            DataView dvTherapeuticClass2 = new DataView(dtref);
            dvTherapeuticClass2.RowFilter = " KeyWord='THERAPEUTICCLASS2'";

            //2-4 les molécules
            DataView dvChemicals = new DataView(dtref);
            dvChemicals.RowFilter = " KeyWord='MOLECULE'";

            //2-5 les Laboratoires
            DataView dvLaboratories = new DataView(dtref);
            dvLaboratories.RowFilter = " KeyWord='LABORATORY'";

            //Contient les informations de référence
            DataTable dtRef = new DataTable();
            // The OUINON references serve both the CompetitorFlag and the IsNotChoiceFlag joins;
            // the label language is chosen per row later, from LabelFr or LabelEn.
            dtRef = CommunManager.ReferencesList("AllKey", culture, "OUINON");
            dtRef.TableName = "References";

            //3- Fusionner les tables
            ds.Merge(dtproduct);
            // ToTable gives each filtered copy its own name, so TherapeuticClass1,
            // TherapeuticClass2, MOLECULE and Laboratories become separate tables in ds.
            ds.Merge(dvTherapeuticClass1.ToTable("TherapeuticClass1"));
            ds.Merge(dvTherapeuticClass2.ToTable("TherapeuticClass2"));            
            ds.Merge(dvChemicals.ToTable("MOLECULE"));
            ds.Merge(dvLaboratories.ToTable("Laboratories"));
            ds.Merge(dtRef);

            //4- Ajouter des colomns supplementaires
            ds.Tables["Products"].Columns.Add("TherapeuticClass1Label");
            // The label columns are added as string columns after the merge. They start as DBNull
            // in every row and stay DBNull, read back as an empty string, for products with no
            // matching reference.
            ds.Tables["Products"].Columns.Add("TherapeuticClass2Label");
            ds.Tables["Products"].Columns.Add("CompetitorFlagLabel");
            ds.Tables["Products"].Columns.Add("ChimicalLabel");
            ds.Tables["Products"].Columns.Add("LaboratoryLabel");
            ds.Tables["Products"].Columns.Add("IsNotChoiceFlagLabel");

            //5- Faire la jointure
            ds.Relations.Add("Product&TherapeuticClass1", ds.Tables["Products"].Columns["TherapeuticClass1Code"], ds.Tables["TherapeuticClass1"].Columns["Code"], false);
            // Each relation is created with createConstraints false, so product codes need not be
            // unique and codes with no matching reference are allowed. Products is the parent and
            // the reference table is the child, so GetChildRows returns the reference rows whose
            // Code equals the product's code.
            ds.Relations.Add("Product&TherapeuticClass2", ds.Tables["Products"].Columns["TherapeuticClass2Code"], ds.Tables["TherapeuticClass2"].Columns["Code"], false);
            // CompetitorFlag here and IsNotChoiceFlag below both point at the same References
            // table, so both flags are resolved against the OUINON values.
            ds.Relations.Add("Product&CompetitorFlag", ds.Tables["Products"].Columns["CompetitorFlagCode"], ds.Tables["References"].Columns["Code"], false);            
            ds.Relations.Add("Product&Chimical", ds.Tables["Products"].Columns["ChimicalCode"], ds.Tables["MOLECULE"].Columns["Code"], false);
            ds.Relations.Add("Product&Laboratory", ds.Tables["Products"].Columns["LaboratoryCode"], ds.Tables["Laboratories"].Columns["Code"], false);
            ds.Relations.Add("Product&IsNotChoiceFlag", ds.Tables["Products"].Columns["IsNotChoiceFlagCode"], ds.Tables["References"].Columns["Code"], false);

            //5- Remplir les colonnes supplémentaires
            foreach (DataRow rw in ds.Tables["Products"].Rows)
            {                    
                // For each relation the loop copies the label of every matching child row. When
                // several rows share a code the last one wins, and when none matches the label
                // stays DBNull.
                drs = rw.GetChildRows("Product&TherapeuticClass1");
                foreach (DataRow dr in drs)
                {
                    rw["TherapeuticClass1Label"] = dr["Label"];
                }
                drs = rw.GetChildRows("Product&TherapeuticClass2");
                foreach (DataRow dr in drs)
                {
                    rw["TherapeuticClass2Label"] = dr["Label"];
                }

                drs = rw.GetChildRows("Product&CompetitorFlag");
                foreach (DataRow dr in drs)
                {
                    // Only the exact string "FR" selects LabelFr; any other culture, including
                    // "fr" or an empty string, falls back to LabelEn. The IsNotChoiceFlag block
                    // below applies the same rule.
                    if (culture == "FR")
                    {
                        rw["CompetitorFlagLabel"] = dr["LabelFr"].ToString();
                    }
                    else
                    {
                        rw["CompetitorFlagLabel"] = dr["LabelEn"].ToString();
                    }
                }
                drs = rw.GetChildRows("Product&IsNotChoiceFlag");
                foreach (DataRow dr in drs)
                {
                    if (culture == "FR")
                    {
                        rw["IsNotChoiceFlagLabel"] = dr["LabelFr"].ToString();
                    }
                    else
                    {
                        rw["IsNotChoiceFlagLabel"] = dr["LabelEn"].ToString();
                    }
                }
                // Molecule labels are joined here without the "00" test that ProductsGet applies,
                // so a "00" code gets whatever label a MOLECULE row with that code carries.
                drs = rw.GetChildRows("Product&Chimical");
                foreach (DataRow dr in drs)
                {
                    rw["ChimicalLabel"] = dr["Label"];
                }

                drs = rw.GetChildRows("Product&Laboratory");
                foreach (DataRow dr in drs)
                {
                    rw["LaboratoryLabel"] = dr["Label"];
                }
                //6- Une fois la jointure crée, passer par la liste 
                Product objproductcollection = new Product();
                // The object is filled from the joined row, so each label comes from the columns
                // filled above and reads as an empty string where no match was found.
                objproductcollection.ProductCode = rw["ProductCode"].ToString();
                objproductcollection.ProductLabel = rw["ProductLabel"].ToString();
                objproductcollection.TherapeuticClass1Code = rw["TherapeuticClass1Code"].ToString();
                objproductcollection.TherapeuticClass1Label = rw["TherapeuticClass1Label"].ToString();
                objproductcollection.TherapeuticClass2Code = rw["TherapeuticClass2Code"].ToString();
                objproductcollection.TherapeuticClass2Label = rw["TherapeuticClass2Label"].ToString();
                objproductcollection.CompetitorFlagCode = rw["CompetitorFlagCode"].ToString();
                objproductcollection.CompetitorFlagLabel = rw["CompetitorFlagLabel"].ToString();
                objproductcollection.ChimicalCode = rw["ChimicalCode"].ToString();
                objproductcollection.ChimicalLabel = rw["ChimicalLabel"].ToString();
                objproductcollection.LaboratoryCode = rw["LaboratoryCode"].ToString();
                objproductcollection.LaboratoryLabel = rw["LaboratoryLabel"].ToString();
                objproductcollection.IsNotChoiceFlagCode = rw["IsNotChoiceFlagCode"].ToString();
                objproductcollection.IsNotChoiceFlagLabel = rw["IsNotChoiceFlagLabel"].ToString();
                
                // Same null-date rule as ProductsGet: a DBNull date becomes DateTime.Now at the
                // moment the list is built.
                if (rw["CreatedDate"] != DBNull.Value)
                {
                    objproductcollection.CreatedDate = Convert.ToDateTime(rw["CreatedDate"]);
                }
                else
                {
                    objproductcollection.CreatedDate = DateTime.Now;
                }
                objproductcollection.CreatedBy = rw["CreatedBy"].ToString();
                if (rw["ModifiedDate"] != DBNull.Value)
                {
                    objproductcollection.ModifiedDate = Convert.ToDateTime(rw["ModifiedDate"]);
                }
                else
                {
                    objproductcollection.ModifiedDate = DateTime.Now;
                }
                objproductcollection.ModifiedBy = rw["ModifiedBy"].ToString();
                if (rw["LastUpdate"] != DBNull.Value)
                {
                    objproductcollection.LastUpdate = Convert.ToDateTime(rw["LastUpdate"]);
                }
                else
                {
                    objproductcollection.LastUpdate = DateTime.Now;
                }

                objproductlist.Add(objproductcollection);
            }

            // The products, the reference copies and the relations all live in ds, which is
            // released once every Product has been added to the list.
            ds.Clear();
            ds.Dispose();

            return objproductlist;
        }
        /// <summary>
        /// Returns true when the provider's Count value is anything other than the string "0", and
        /// false when no table comes back. For example, a Count of "0" gives false and "2" gives
        /// true. Only the first row of the first table is read, so a returned table must contain at
        /// least one row.
        /// </summary>
        public static bool ProductsCount(string mode, string productCode)
        {
            DataSet ds = new DataSet();
            bool temp = false;
            ds = Privetec.Providers.ProjectProvider.Instance.ProductsCount(mode, ds, productCode);
            if (ds.Tables.Count != 0)
            {
                DataRow dr = ds.Tables[0].Rows[0];
                if (dr["Count"].ToString() == "0")
                {
                    temp = false;
                }
                else
                {
                    temp = true;
                }
            }
            return temp;
        }
        /// <summary>
        /// Passes every search criterion unchanged to the provider. It returns the first result
        /// table merged into a table named ProductsSearch, or that empty table when the provider
        /// returns none.
        /// </summary>
        public static DataTable ProductsSearch(string mode, string productCode, string productLabel, string therapeuticClass1Code, string therapeuticClass2Code,
            string competitorFlagCode, string chimicalCode, string laboratoryCode, string isNotChoiceFlagCode)
        {
            DataTable dt = new DataTable("ProductsSearch");
            DataSet ds = new DataSet();
            ds = Privetec.Providers.ProjectProvider.Instance.ProductsSearch(mode, ds, productCode, productLabel, therapeuticClass1Code, therapeuticClass2Code, competitorFlagCode, chimicalCode, 
                laboratoryCode, isNotChoiceFlagCode);
            if (ds.Tables.Count > 0)
            {
                dt.Merge(ds.Tables[0]);
            }
       
            return dt;
        }
        #endregion                        

        #region Projet
        /// <summary>
        /// Deletes a project in three steps: the provider removes the project for the project and
        /// product codes, DocumentsDeleteProject removes its documents, then a trace row records
        /// the deletion. Nothing in this method undoes an earlier step if a later one throws.
        /// </summary>
        public static void ProjectsDelete(string mode, Project objproject)
        {            
            Privetec.Providers.ProjectProvider.Instance.ProjectsDelete(mode, objproject.ProjectCode, objproject.ProductCode);
            // Documents are removed by project code only, whatever the product code.
            DocumentsDeleteProject(objproject.ProjectCode);

            //Stockage dans les la table Traces
            string valueToCompare = String.Format(@"{0} :{1}", Resources.Projects.LblCode, objproject.ProjectCode);            
            // The trace text joins the LblCode resource and the project code with " :" between
            // them; if LblCode were "Code" and the project "P01", the text would be "Code :P01".
            // The project code is also passed on its own to CreateTrace.
            Commun.CreateTrace("2", "1", valueToCompare, objproject.ProjectCode, "", "", "");
        }
        /// <summary>
        /// Runs the same three steps as the Project overload for callers that hold only the two
        /// codes; a change to one overload needs the same change in the other.
        /// </summary>
        public static void ProjectsDelete(string mode, string projectCode , string productCode)
        {
            Privetec.Providers.ProjectProvider.Instance.ProjectsDelete(mode, projectCode, productCode);
            DocumentsDeleteProject(projectCode);

            //Stockage dans les la table Traces
            string valueToCompare = String.Format(@"{0} :{1}", Resources.Projects.LblCode, projectCode);            
            Commun.CreateTrace("2", "1", valueToCompare, projectCode, "", "", "");
        }
        /// <summary>
        /// Forwards every project field, including the Logo bytes and both audit groups, to the
        /// provider's ProjectsInsert in the order that method takes them.
        /// </summary>
        public static void ProjectsInsert(string mode, Project objproject)
        {            
            Privetec.Providers.ProjectProvider.Instance.ProjectsInsert(mode, objproject.ProjectCode, objproject.ProductCode, objproject.ProjectLabel, objproject.ProjectManagerCode,
                objproject.StatusCode, objproject.ProportioningTypeCode, objproject.GivenQuantity, objproject.OfferedQuantity, objproject.Logo, objproject.LaunchDate,
                objproject.ProportioningUnitCode, objproject.FormatProductCode, objproject.UnitCapacity, objproject.TimingFrequencyCode, objproject.MailAPHDeputy, objproject.CreatedDate, objproject.CreatedBy,
                objproject.ModifiedDate, objproject.ModifiedBy, objproject.LastUpdate);
        }
        /// <summary>
        /// Like ProductsUpadte, sends no CreatedDate or CreatedBy, so only the project data and the
        /// modification audit values are passed.
        /// </summary>
        public static void ProjectsUpadte(string mode, Project objproject)
        {            
            Privetec.Providers.ProjectProvider.Instance.ProjectsUpdate(mode, objproject.ProjectCode, objproject.ProductCode, objproject.ProjectLabel, objproject.ProjectManagerCode,
                objproject.StatusCode, objproject.ProportioningTypeCode, objproject.GivenQuantity, objproject.OfferedQuantity, objproject.Logo, objproject.LaunchDate,
                objproject.ProportioningUnitCode, objproject.FormatProductCode, objproject.UnitCapacity, objproject.TimingFrequencyCode, objproject.MailAPHDeputy, objproject.ModifiedDate, objproject.ModifiedBy,
                objproject.LastUpdate);
        }
        /// <summary>
        /// Loads one project and builds its display fields. Besides its own provider call, each
        /// returned row costs one ProductsGet call, one InterveningGet call and several label
        /// lookups. As with ProductsGet, a missing project yields a default Project, and when
        /// several rows come back the last one's values remain.
        /// </summary>
        public static Project ProjectsGet(string mode, string projectCode, string productCode, string langue)
        {
            Project objproject = new Project();
            DataSet ds = new DataSet();
            ds = Privetec.Providers.ProjectProvider.Instance.ProjectsGet(mode, ds, projectCode, productCode);
            if (ds.Tables.Count > 0)
            {
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    objproject.ProjectCode = dr["ProjectCode"].ToString();
                    objproject.ProductCode = dr["ProductCode"].ToString();
                    // The product label comes from a full ProductsGet, which runs its own provider
                    // query and up to six label lookups; only its ProductLabel is kept.
                    objproject.ProductLabel = ProjectManager.ProductsGet("ProductCode", objproject.ProductCode,langue).ProductLabel;
                    objproject.ProjectLabel = dr["ProjectLabel"].ToString();
                    objproject.ProjectManagerCode = dr["ProjectManagerCode"].ToString();
                    // FullName is read straight from the InterveningGet result, so that call must
                    // return an object for every manager code.
                    objproject.ProjectManagerFullName = CommunManager.InterveningGet("Code", objproject.ProjectManagerCode, langue).FullName;
                    objproject.StatusCode = dr["StatusCode"].ToString();
                    objproject.MailAPHDeputy = dr["MailAPHDeputy"].ToString();
                    // The source columns are named ProportioningType, ProportioningUnit and
                    // FormatProduct, without the Code suffix, but they fill the Code properties.
                    objproject.ProportioningTypeCode = dr["ProportioningType"].ToString();
                    // Quantities are parsed from their string form. A DBNull becomes an empty
                    // string, which Convert.ToInt32 rejects with a FormatException, so these
                    // columns and UnitCapacity must hold integers.
                    objproject.GivenQuantity = Convert.ToInt32(dr["GivenQuantity"].ToString());
                    objproject.OfferedQuantity = Convert.ToInt32(dr["OfferedQuantity"].ToString());
                    objproject.StatusLabel = CommunManager.ReferencesGetLabel("KeyCode", objproject.StatusCode.ToString(), "STATUSPRJ", langue);
                    objproject.ProportioningTypeLabel = CommunManager.ReferencesGetLabel("KeyCode", objproject.ProportioningTypeCode, "PROPORTIONINGTYPE", langue);

                    // The offered text joins the two quantities and the resource words with single
                    // spaces; with OfferedQuantity 1 and GivenQuantity 10 it reads "1
                    // {LblOfferedFor} {LblFor} 10 {LblGiven}".
                    objproject.OfferedData = objproject.OfferedQuantity + " " + Resources.Projects.LblOfferedFor + " " + Resources.Projects.LblFor + " " + objproject.GivenQuantity + " " + Resources.Projects.LblGiven;

                    // A null logo leaves Logo unset instead of assigning an empty array.
                    if (dr["Logo"] != DBNull.Value)
                    {
                        objproject.Logo = (byte[])dr["Logo"];
                    }
                    // A null launch date is not replaced with DateTime.Now the way the audit dates
                    // are. LaunchDate keeps the Project default, and LaunchDateLabel below formats
                    // that value anyway.
                    if (dr["LaunchDate"] != DBNull.Value)
                    {
                        objproject.LaunchDate = Convert.ToDateTime(dr["LaunchDate"]);
                    }
                    objproject.LaunchDateLabel = objproject.LaunchDate.ToShortDateString();
                    
                    objproject.ProportioningUnitCode = dr["ProportioningUnit"].ToString();
                    // The unit label is resolved before UnitCapacityLabel is built because that
                    // label is appended to the capacity.
                    objproject.ProportioningUnitLabel = CommunManager.ReferencielsGetLabel("KeyCode", objproject.ProportioningUnitCode, "PROPORTIONINGUNIT");

                    objproject.FormatProductCode = dr["FormatProduct"].ToString();
                    objproject.FormatProductLabel = CommunManager.ReferencielsGetLabel("KeyCode", objproject.FormatProductCode, "FORMATPRODUCT");
                    objproject.UnitCapacity = Convert.ToInt32(dr["UnitCapacity"].ToString());

                    // With UnitCapacity 250 and a unit label U, the text becomes "250 U"; for an
                    // unknown unit code, whatever ReferencielsGetLabel returns follows the number.
                    objproject.UnitCapacityLabel = objproject.UnitCapacity.ToString() + " " + objproject.ProportioningUnitLabel;
                    objproject.TimingFrequencyCode = dr["TimingFrequencyCode"].ToString();
                    objproject.TimingFrequencyLabel = CommunManager.ReferencesGetLabel("KeyCode", objproject.TimingFrequencyCode, "FREQUENCYTIMING", langue);
                    if (dr["CreatedDate"] != DBNull.Value)
                    {
                        objproject.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
                    }
                    else
                    {
                        objproject.CreatedDate = DateTime.Now;
                    }
                    objproject.CreatedBy = dr["CreatedBy"].ToString();
                    if (dr["ModifiedDate"] != DBNull.Value)
                    {
                        objproject.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    else
                    {
                        objproject.ModifiedDate = DateTime.Now;
                    }
                    objproject.ModifiedBy = dr["ModifiedBy"].ToString();
                    if (dr["LastUpdate"] != DBNull.Value)
                    {
                        objproject.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
                    }
                    else
                    {
                        objproject.LastUpdate = DateTime.Now;
                    }
                }
            }
            ds.Clear();
            ds.Dispose();
            return objproject;
        }
        /// <summary>
        /// Builds one Project per row of the provider's first table, with the same per-row
        /// ProductsGet, InterveningGet and label lookups as ProjectsGet, so the number of calls
        /// grows with the number of projects. profileCode is passed only to the provider, and an
        /// absent table gives an empty list.
        /// </summary>
        public static List<Project> ProjectsList(string mode, string projectCode, string productCode, string profileCode, string langue)
        {
            List<Project> objprojectlist = new List<Project>();
            DataSet ds = new DataSet();
            ds = Privetec.Providers.ProjectProvider.Instance.ProjectsList(mode, ds, projectCode, productCode, profileCode);
            if (ds.Tables.Count > 0)
            {
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    Project objprojectcollection = new Project();
                    objprojectcollection.ProjectCode = dr["ProjectCode"].ToString();
                    objprojectcollection.ProductCode = dr["ProductCode"].ToString();
                    objprojectcollection.ProductLabel = ProjectManager.ProductsGet("ProductCode", objprojectcollection.ProductCode, langue).ProductLabel;
                    objprojectcollection.ProjectLabel = dr["ProjectLabel"].ToString();
                    objprojectcollection.ProjectManagerCode = dr["ProjectManagerCode"].ToString();
                    objprojectcollection.ProjectManagerFullName = CommunManager.InterveningGet("Code", objprojectcollection.ProjectManagerCode, langue).FullName;
                    objprojectcollection.StatusCode = dr["StatusCode"].ToString();
                    objprojectcollection.ProportioningTypeCode = dr["ProportioningType"].ToString();
                    objprojectcollection.GivenQuantity = Convert.ToInt32(dr["GivenQuantity"].ToString());
                    objprojectcollection.OfferedQuantity = Convert.ToInt32(dr["OfferedQuantity"].ToString());
                    objprojectcollection.StatusLabel = CommunManager.ReferencesGetLabel("KeyCode", objprojectcollection.StatusCode.ToString(), "STATUSPRJ", langue);
                    objprojectcollection.ProportioningTypeLabel = CommunManager.ReferencesGetLabel("KeyCode", objprojectcollection.ProportioningTypeCode, "PROPORTIONINGTYPE", langue);
                     
                    // Builds the offered text in the same word order as ProjectsGet, but reads the
                    // given quantity through the GivenQuantityString property.
                    objprojectcollection.OfferedData = objprojectcollection.OfferedQuantity + " " + Resources.Projects.LblOfferedFor + " " + Resources.Projects.LblFor + " " + objprojectcollection.GivenQuantityString + " " + Resources.Projects.LblGiven;
                    if (dr["Logo"] != DBNull.Value)
                    {
                        objprojectcollection.Logo = (byte[])dr["Logo"];
                    }
                    if (dr["LaunchDate"] != DBNull.Value)
                    {
                        objprojectcollection.LaunchDate = Convert.ToDateTime(dr["LaunchDate"]);
                    }
                    objprojectcollection.LaunchDateLabel = objprojectcollection.LaunchDate.ToShortDateString();

                    objprojectcollection.MailAPHDeputy = dr["MailAPHDeputy"].ToString();
                    objprojectcollection.ProportioningUnitCode = dr["ProportioningUnit"].ToString();
                    objprojectcollection.ProportioningUnitLabel = CommunManager.ReferencielsGetLabel("KeyCode", objprojectcollection.ProportioningUnitCode, "PROPORTIONINGUNIT");
                    objprojectcollection.FormatProductCode = dr["FormatProduct"].ToString();
                    objprojectcollection.FormatProductLabel = CommunManager.ReferencielsGetLabel("KeyCode", objprojectcollection.FormatProductCode, "FORMATPRODUCT");
                    objprojectcollection.UnitCapacity = Convert.ToInt32(dr["UnitCapacity"].ToString());
                    objprojectcollection.UnitCapacityLabel = objprojectcollection.UnitCapacity.ToString() + " " + objprojectcollection.ProportioningUnitLabel;
                    objprojectcollection.TimingFrequencyCode = dr["TimingFrequencyCode"].ToString();
                    objprojectcollection.TimingFrequencyLabel = CommunManager.ReferencesGetLabel("KeyCode", objprojectcollection.TimingFrequencyCode, "FREQUENCYTIMING", langue);
                    if (dr["CreatedDate"] != DBNull.Value)
                    {
                        objprojectcollection.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
                    }
                    else
                    {
                        objprojectcollection.CreatedDate = DateTime.Now;
                    }
                    objprojectcollection.CreatedBy = dr["CreatedBy"].ToString();
                    if (dr["ModifiedDate"] != DBNull.Value)
                    {
                        objprojectcollection.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    else
                    {
                        objprojectcollection.ModifiedDate = DateTime.Now;
                    }
                    objprojectcollection.ModifiedBy = dr["ModifiedBy"].ToString();
                    if (dr["LastUpdate"] != DBNull.Value)
                    {
                        objprojectcollection.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
                    }
                    else
                    {
                        objprojectcollection.LastUpdate = DateTime.Now;
                    }
                    objprojectlist.Add(objprojectcollection);
                }
            }

            ds.Clear();
            ds.Dispose();
            return objprojectlist;
        }        
        /// <summary>
        /// Same rule as ProductsCount: any Count other than "0" gives true for the two codes, and
        /// no table gives false.
        /// </summary>
        public static bool ProjectsCount(string mode, string projectCode, string productCode)
        {
            DataSet ds = new DataSet();
            bool temp = false;
            ds = Privetec.Providers.ProjectProvider.Instance.ProjectsCount(mode, ds, projectCode, productCode);
            if (ds.Tables.Count != 0)
            {
                DataRow dr = ds.Tables[0].Rows[0];
                if (dr["Count"].ToString() == "0")
                {
                    temp = false;
                }
                else
                {
                    temp = true;
                }
            }
            return temp;
        }        
        #endregion
        #region MedicalStruct

        /// <summary>
        /// Loads one medical structure. Its email, full address and geographical sector come from
        /// CommunManager.AddressesGet for the MEDICALSTRUCT field type, while phone and comment
        /// come from the structure row itself.
        /// </summary>
        public static MedicalStruct MedicalStructsGet(string mode, string structCode, string culture)
        {
            MedicalStruct objMedicalStruct = new MedicalStruct();
            DataSet ds = new DataSet();
            // This provider method takes the DataSet before mode, the reverse of the product and
            // project calls.
            ds = Privetec.Providers.ProjectProvider.Instance.MedicalStructsGet(ds, mode, structCode);
            if (ds.Tables.Count > 0)
            {
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    objMedicalStruct.StructCode = dr["StructCode"].ToString();
                    objMedicalStruct.CorporateName = dr["CorporateName"].ToString();
                    objMedicalStruct.StructTypeCode = dr["StructTypeCode"].ToString();
                    // StructTypeLabel uses ReferencielsGetLabel and so does not depend on culture;
                    // culture is used only by the address lookup.
                    objMedicalStruct.StructTypeLabel = CommunManager.ReferencielsGetLabel("KeyCode", objMedicalStruct.StructTypeCode, "STRUCTTYPE");
                    objMedicalStruct.ConfidentialInformation = dr["ConfidentialInformation"].ToString();

                    //Coordonnees            
                    Addresses objAddresses = CommunManager.AddressesGet("AdressComplete", objMedicalStruct.StructCode, "MEDICALSTRUCT", "", culture);
                    // The address object's properties are read directly, so AddressesGet must
                    // return an object even when the structure has no address.
                    objMedicalStruct.Email = objAddresses.Email;
                    objMedicalStruct.AddressComplete = objAddresses.AddressComplete;
                    objMedicalStruct.Phone = dr["Phone"].ToString();
                    objMedicalStruct.Comment = dr["Comment"].ToString();
                    objMedicalStruct.GeographicalSectorLabel = objAddresses.GeographicalSectorLabel;
                    objMedicalStruct.GeographicalSectorCode = objAddresses.GeographicalSectorCode;
                    // Dates are parsed from their string form with no DBNull fallback, unlike the
                    // product and project getters. An empty value makes Convert.ToDateTime throw,
                    // so every row needs all three dates, and the parse follows the current
                    // culture's date format.
                    objMedicalStruct.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    objMedicalStruct.CreatedBy = dr["CreatedBy"].ToString();
                    objMedicalStruct.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    objMedicalStruct.ModifiedBy = dr["ModifiedBy"].ToString();
                    objMedicalStruct.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());

                }
            }
            ds.Clear();
            ds.Dispose();
            return objMedicalStruct;
        }

        /// <summary>
        /// Builds the medical structure list by joining in memory. Structures, all MEDICALSTRUCT
        /// addresses, all geographical sectors and the structure types are merged into one DataSet
        /// and related by code. Each structure row receives its address, type and sector values
        /// before a MedicalStruct is built, and the list is sorted before it is returned.
        /// </summary>
        public static List<MedicalStruct> MedicalStructList(string mode, string sructTypeCode, string culture)
        {
            DataSet mySourceTables = new DataSet();

            List<MedicalStruct> objMSlst = new List<MedicalStruct>();

            // The table names set here become the table keys in mySourceTables after Merge, and
            // the relations below look tables up by those names.
            DataTable dtMS = MedicalStructList(mode, sructTypeCode);
            dtMS.TableName = "MedicalStructs";

            // Addresses are loaded for every MEDICALSTRUCT record at once, without filtering by
            // sructTypeCode, and are matched to structures by FieldCode below.
            DataTable dtAdr = CommunManager.AddressesList("FieldName", "", "MEDICALSTRUCT", "");

            dtAdr.TableName = "Addresses";

            // All geographical sectors are loaded so that the sector code taken from each address
            // can be turned into a label in memory.
            DataTable dtZG = GeographicalSectorsList("All");
            dtZG.TableName = "GeographicalSector";

            //1-4 Contient les référenciels       
            DataTable dtref = CommunManager.ReferencielsList("MedicalStructReferenciels");
            dtref.TableName = "Referenciels";

            //Structure Type
            DataView dvStructType = new DataView(dtref);
            // Only rows whose KeyWord is STRUCTTYPE go into the StructType table.
            dvStructType.RowFilter = " KeyWord='STRUCTTYPE'";

            mySourceTables.Merge(dtMS);
            mySourceTables.Merge(dvStructType.ToTable("StructType"));
            mySourceTables.Merge(dtAdr);
            mySourceTables.Merge(dtZG);

            // AdrCode, AddressComplete, Email and GeographicalSectorCode are added empty and
            // filled from the matching address row; the two label columns come from the type and
            // sector tables.
            mySourceTables.Tables["MedicalStructs"].Columns.Add("StructTypeLabel");
            mySourceTables.Tables["MedicalStructs"].Columns.Add("AdrCode");
            mySourceTables.Tables["MedicalStructs"].Columns.Add("AddressComplete");
            mySourceTables.Tables["MedicalStructs"].Columns.Add("GeographicalSectorCode");
            mySourceTables.Tables["MedicalStructs"].Columns.Add("GeographicalSectorLabel");
            mySourceTables.Tables["MedicalStructs"].Columns.Add("Email");

            mySourceTables.Relations.Add("MedicalStructs&StructType", mySourceTables.Tables["MedicalStructs"].Columns["StructTypeCode"], mySourceTables.Tables["StructType"].Columns["Code"], false);
            // Addresses are children of a structure through StructCode equal to FieldCode. Because
            // createConstraints is false, a structure can have several addresses or none.
            mySourceTables.Relations.Add("MedicalStructs&Address", mySourceTables.Tables["MedicalStructs"].Columns["StructCode"], mySourceTables.Tables["Addresses"].Columns["FieldCode"], false);
            // This relation uses GeographicalSectorCode, a column that stays empty until the
            // address loop fills it, so it finds a sector only after that loop has run for the
            // row.
            mySourceTables.Relations.Add("MedicalStructs&GeographicalSector", mySourceTables.Tables["MedicalStructs"].Columns["GeographicalSectorCode"], mySourceTables.Tables["GeographicalSector"].Columns["SectorCode"], false);



            foreach (DataRow rw in mySourceTables.Tables["MedicalStructs"].Rows)
            {
                // When a structure has several addresses, the last matching row's values win; with
                // none, the four address columns stay DBNull and later read as empty strings.
                DataRow[] drs = rw.GetChildRows("MedicalStructs&Address");
                foreach (DataRow dr in drs)
                {
                    rw["AdrCode"] = dr["AdrCode"];
                    rw["AddressComplete"] = dr["AddressComplete"];
                    rw["Email"] = dr["Email"];
                    rw["GeographicalSectorCode"] = dr["GeographicalSectorCode"];
                }

                drs = rw.GetChildRows("MedicalStructs&StructType");
                foreach (DataRow dr in drs)
                {
                    rw["StructTypeLabel"] = dr["Label"];
                }

                // This lookup must stay after the address loop, because GetChildRows reads the
                // sector code just copied from the address; run earlier, it would find no sector
                // and leave GeographicalSectorLabel empty.
                drs = rw.GetChildRows("MedicalStructs&GeographicalSector");
                foreach (DataRow dr in drs)
                {
                    rw["GeographicalSectorLabel"] = dr["Label"];
                }

                MedicalStruct objMedicalStructcollection = new MedicalStruct();
                objMedicalStructcollection.StructCode = rw["StructCode"].ToString();
                objMedicalStructcollection.CorporateName = rw["CorporateName"].ToString();
                objMedicalStructcollection.StructTypeCode = rw["StructTypeCode"].ToString();
                objMedicalStructcollection.StructTypeLabel = rw["StructTypeLabel"].ToString();
                objMedicalStructcollection.ConfidentialInformation = rw["ConfidentialInformation"].ToString();
                objMedicalStructcollection.AdrCode = rw["AdrCode"].ToString();
                objMedicalStructcollection.AddressComplete = rw["AddressComplete"].ToString();
                objMedicalStructcollection.Phone = rw["Phone"].ToString();
                objMedicalStructcollection.Email = rw["Email"].ToString();
                objMedicalStructcollection.Comment = rw["Comment"].ToString();
                objMedicalStructcollection.GeographicalSectorLabel = rw["GeographicalSectorLabel"].ToString();
                objMedicalStructcollection.GeographicalSectorCode = rw["GeographicalSectorCode"].ToString();
                // Uses the same string-based date parse as MedicalStructsGet: a DBNull date
                // throws, so every structure row must carry all three dates.
                objMedicalStructcollection.CreatedDate = Convert.ToDateTime(rw["CreatedDate"].ToString());
                objMedicalStructcollection.CreatedBy = rw["CreatedBy"].ToString();
                objMedicalStructcollection.ModifiedDate = Convert.ToDateTime(rw["ModifiedDate"].ToString());
                objMedicalStructcollection.ModifiedBy = rw["ModifiedBy"].ToString();
                objMedicalStructcollection.LastUpdate = Convert.ToDateTime(rw["LastUpdate"].ToString());

                objMSlst.Add(objMedicalStructcollection);
            }

            // The DataSet is released before sorting because the list already holds every value.
            mySourceTables.Clear();
            mySourceTables.Dispose();

            // Sorts with a MedicalStructCollection comparer given the text of
            // SortDirection.Descending and the field name CorporateName; that comparer decides the
            // resulting order.
            objMSlst.Sort(new MedicalStructCollection(SortDirection.Descending.ToString(), "CorporateName"));

            return objMSlst;
        }

        /// <summary>
        /// Private helper that returns the provider's first medical structure table merged into a
        /// new DataTable, or an empty table without columns when the provider returns none; the
        /// public overload builds its join on this table.
        /// </summary>
        private static DataTable MedicalStructList(string mode, string sructTypeCode)
        {
            DataSet ds = new DataSet();
            DataTable dt = new DataTable();
            ds = Privetec.Providers.ProjectProvider.Instance.MedicalStructsList(ds, mode, sructTypeCode);
            if (ds.Tables.Count > 0)
            {
                dt.Merge(ds.Tables[0]);
            }

            return dt;
        }
        #endregion
    }
}
