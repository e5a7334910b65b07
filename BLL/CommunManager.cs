/*
 * Business layer that turns the DataSets returned by CommunProvider.Instance into Objects.Commun
 * instances, and that passes those objects' fields back to the provider for insert, update, delete
 * and archive. Every method is static, and the class keeps no state, so calls can come in any
 * order. Each reader builds its own DataSet, walks the rows of the first table and fills an
 * object. A null audit date becomes DateTime.Now. Code-to-label lookups go through
 * ReferencesGetLabel and ReferencielsGetLabel, which the treatment, intervening and trace readers
 * call once per field. The bulk intervening and trace lists instead merge several tables into one
 * DataSet and join them with DataRelations. Some writers and readers resolve server image paths
 * through HttpContext.Current, so they need a live web request.
 */
namespace BLL {
    using System;
    using System.Collections.Generic;
    using System.Configuration;
    using System.Data;
    using System.Drawing;
    using System.IO;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using Privetec.Providers;

    /// <summary>
    /// Has no fields. Every member is a static wrapper over CommunProvider.Instance, ProjectManager
    /// or ProjectProvider.Instance, so no call depends on an earlier one through shared in-memory
    /// data.
    /// </summary>
    public class CommunManager {
        #region referenciel methods
        /// <summary>
        /// Asks the provider for referenciel rows matching mode, code and keyWord, and maps each
        /// row into a new Referenciel. If the provider returns no table at all, the result is an
        /// empty list. The first table must have the columns KeyWord, Code, Label, CreatedBy,
        /// ModifiedBy, CreatedDate, ModifiedDate and LastUpdate, or the row indexer throws
        /// ArgumentException.
        /// </summary>
        public static List<Objects.Commun.Referenciel> ReferencielsList(string mode, string code, string keyWord) {
            List<Objects.Commun.Referenciel> referenciels = new List<Objects.Commun.Referenciel>();
            DataSet dstReferenciels = new DataSet();

            // The provider receives the empty DataSet and hands back the one to read. The returned
            // reference replaces the local, so the set that is read, cleared and disposed below is
            // the returned one.
            dstReferenciels = CommunProvider.Instance.ReferencielsList(mode, dstReferenciels, code, keyWord);

            if (dstReferenciels.Tables.Count != 0) {
                foreach (System.Data.DataRow row in dstReferenciels.Tables[0].Rows) {
                    Objects.Commun.Referenciel objReferenciel = new Objects.Commun.Referenciel();

                    objReferenciel.KeyWord = row["KeyWord"].ToString();
                    objReferenciel.Code = row["Code"].ToString();
                    objReferenciel.Label = row["Label"].ToString();
                    // A null date in the database becomes the current server time, so a caller
                    // cannot tell a stored date from a missing one. The same rule is used for
                    // ModifiedDate and LastUpdate, and in every mapper of this class except the
                    // trace readers.
                    if (row["CreatedDate"] != System.DBNull.Value) {
                        objReferenciel.CreatedDate = Convert.ToDateTime(row["CreatedDate"]);
                    }
                    else {
                        objReferenciel.CreatedDate = DateTime.Now;
                    }
                    objReferenciel.CreatedBy = row["CreatedBy"].ToString();
                    if (row["ModifiedDate"] != System.DBNull.Value) {
                        objReferenciel.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"]);
                    }
                    else {
                        objReferenciel.ModifiedDate = DateTime.Now;
                    }
                    objReferenciel.ModifiedBy = row["ModifiedBy"].ToString();
                    if (row["LastUpdate"] != System.DBNull.Value) {
                        objReferenciel.LastUpdate = Convert.ToDateTime(row["LastUpdate"]);
                    }
                    else {
                        objReferenciel.LastUpdate = DateTime.Now;
                    }
                    // Drops only the row whose KeyWord is PROFILE and whose Code is 0. Rows that
                    // match just one of the two conditions are kept. For example, (PROFILE, 0) is
                    // skipped, while (PROFILE, 1) and (FUNCTION, 0) are added.
                    if (objReferenciel.KeyWord != "PROFILE" || objReferenciel.Code != "0")
                        referenciels.Add(objReferenciel);
                }
            }

            // Clearing and disposing happen only after every row has been copied into a new object
            // as strings and dates, so the returned list does not depend on the DataSet.
            dstReferenciels.Clear();
            dstReferenciels.Dispose();

            return referenciels;
        }
        /// <summary>
        /// Returns the provider's raw first table with an empty code filter, instead of mapped
        /// objects. The PROFILE/0 exclusion and the null-date substitution above therefore do not
        /// apply here. The provider must return at least one table, or Tables[0] throws.
        /// </summary>
        public static DataTable ReferencielsList(string mode, string keyWord) {
            List<Objects.Commun.Referenciel> referenciels = new List<Objects.Commun.Referenciel>();
            DataSet dstReferenciels = new DataSet();

            dstReferenciels = CommunProvider.Instance.ReferencielsList(mode, dstReferenciels, "", keyWord);

            // The DataSet is not disposed here, because the returned table still belongs to it.
            return dstReferenciels.Tables[0];
        }
        /// <summary>
        /// Same as the two-argument overload with both code and keyWord empty, so mode alone
        /// selects the rows. InterveningList calls it with FUNCTIONSPECIALITY and then splits the
        /// table by its KeyWord column into function and speciality lookups.
        /// </summary>
        public static DataTable ReferencielsList(string mode) {
            List<Objects.Commun.Referenciel> referenciels = new List<Objects.Commun.Referenciel>();
            DataSet dstReferenciels = new DataSet();

            dstReferenciels = CommunProvider.Instance.ReferencielsList(mode, dstReferenciels, "", "");

            return dstReferenciels.Tables[0];
        }
        /// <summary>
        /// Deletion is identified by KeyWord and Code only; the label and audit fields of
        /// objReferenciel are not passed.
        /// </summary>
        public static void ReferencielsDelete(string mode, Objects.Commun.Referenciel objReferenciel) {
            CommunProvider.Instance.ReferencielsDelete(mode, objReferenciel.KeyWord, objReferenciel.Code);
        }
        /// <summary>
        /// Passes every field, including all three audit dates, straight to the provider. Nothing
        /// is defaulted here, so the caller must set CreatedDate, ModifiedDate and LastUpdate
        /// before calling.
        /// </summary>
        public static void ReferencielsInsert(string mode, Objects.Commun.Referenciel objReferenciel) {
            CommunProvider.Instance.ReferencielsInsert(mode, objReferenciel.KeyWord, objReferenciel.Code
                                                                                    , objReferenciel.Label
                                                                                    , objReferenciel.CreatedDate
                                                                                    , objReferenciel.CreatedBy
                                                                                    , objReferenciel.ModifiedDate
                                                                                    , objReferenciel.ModifiedBy
                                                                                    , objReferenciel.LastUpdate);
        }
        /// <summary>
        /// Sends the same nine values, in the same order, as ReferencielsInsert, CreatedDate and
        /// CreatedBy included. KeyWord and Code are the only identifying values given to the
        /// provider.
        /// </summary>
        public static void ReferencielsUpadte(string mode, Objects.Commun.Referenciel objReferenciel) {
            CommunProvider.Instance.ReferencielsUpdate(mode, objReferenciel.KeyWord, objReferenciel.Code
                                                                                    , objReferenciel.Label
                                                                                    , objReferenciel.CreatedDate
                                                                                    , objReferenciel.CreatedBy
                                                                                    , objReferenciel.ModifiedDate
                                                                                    , objReferenciel.ModifiedBy
                                                                                    , objReferenciel.LastUpdate);
        }
        /// <summary>
        /// Returns one Referenciel for code and keyWord, prefilled so that a missing row still
        /// yields an object. If the provider returns several rows, each one overwrites the same
        /// object and the last row wins.
        /// </summary>
        public static Objects.Commun.Referenciel ReferencielsGet(string mode, string code, string keyWord) {
            // The placeholder label is a question mark, the keyword, a space and the code, so
            // keyWord FUNCTION with code 3 gives ?FUNCTION 3. What the Referenciel constructor
            // keeps from these values is up to that class. When no row comes back, the constructed
            // object is returned as it is.
            Objects.Commun.Referenciel objReferenciel = new Objects.Commun.Referenciel(code, keyWord, "?" + keyWord + " " + code);
            DataSet dstReferenciels = new DataSet();
            dstReferenciels = CommunProvider.Instance.ReferencielsGet(mode, dstReferenciels, code, keyWord);
            // Only the table count is checked; an existing table with zero rows skips the loop and
            // also returns the prefilled object.
            if (dstReferenciels.Tables.Count != 0) {
                foreach (System.Data.DataRow row in dstReferenciels.Tables[0].Rows) {
                    objReferenciel.KeyWord = row["KeyWord"].ToString();
                    objReferenciel.Code = row["Code"].ToString();
                    objReferenciel.Label = row["Label"].ToString();
                    if (row["CreatedDate"] != System.DBNull.Value) {
                        objReferenciel.CreatedDate = Convert.ToDateTime(row["CreatedDate"]);
                    }
                    else {
                        objReferenciel.CreatedDate = DateTime.Now;
                    }
                    objReferenciel.CreatedBy = row["CreatedBy"].ToString();
                    if (row["ModifiedDate"] != System.DBNull.Value) {
                        objReferenciel.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"]);
                    }
                    else {
                        objReferenciel.ModifiedDate = DateTime.Now;
                    }
                    objReferenciel.ModifiedBy = row["ModifiedBy"].ToString();
                    if (row["LastUpdate"] != System.DBNull.Value) {
                        objReferenciel.LastUpdate = Convert.ToDateTime(row["LastUpdate"]);
                    }
                    else {
                        objReferenciel.LastUpdate = DateTime.Now;
                    }
                }
            }
            // Everything the caller needs has been copied into objReferenciel as strings and
            // dates, so the DataSet can be released before returning.
            dstReferenciels.Clear();
            dstReferenciels.Dispose();
            return objReferenciel;
        }
        /// <summary>
        /// Reports whether the provider's ReferencielsGet query returns any row for code and
        /// keyWord. It returns true or false and computes no count.
        /// </summary>
        public static Boolean ReferencielsCount(string mode, string code, string keyWord) {
            Boolean IsThere = true;
            DataSet dstReferenciels = new DataSet();
            dstReferenciels = CommunProvider.Instance.ReferencielsGet(mode, dstReferenciels, code, keyWord);
            // Tables[0] is read without the Tables.Count check used in ReferencielsGet, so the
            // provider must return at least one table.
            if (dstReferenciels.Tables[0].Rows.Count == 0) IsThere = false;
            return IsThere;
        }
        /// <summary>
        /// Goes through ReferencielsGet, so an unknown code yields whatever label the placeholder
        /// constructor produced, not an empty string. The Referenciel created on the next lines is
        /// replaced at once by the one ReferencielsGet returns.
        /// </summary>
        public static string ReferencielsGetLabel(string mode, string code, string keyWord) {
            string label = "";
            Objects.Commun.Referenciel objReferenciel = new Objects.Commun.Referenciel();
            objReferenciel = ReferencielsGet(mode, code, keyWord);
            label = objReferenciel.Label;
            return label;
        }
        #endregion

        #region reference methods
        /// <summary>
        /// Maps reference rows, which carry both LabelEn and LabelFr, into Reference objects. The
        /// provider mode is mode followed by culture, so mode KeyCode with culture FR is sent as
        /// KeyCodeFR, and the culture travels inside the mode string.
        /// </summary>
        public static List<Objects.Commun.Reference> ReferencesList(string mode, string culture, string code, string keyWord) {
            List<Objects.Commun.Reference> references = new List<Objects.Commun.Reference>();
            DataSet dstReferences = new DataSet();

            dstReferences = CommunProvider.Instance.ReferencesList(mode + culture, dstReferences, code, keyWord);

            // With no table the list stays empty. With a table, every row is added; unlike
            // ReferencielsList, no row is filtered out.
            if (dstReferences.Tables.Count != 0) {
                foreach (System.Data.DataRow row in dstReferences.Tables[0].Rows) {
                    Objects.Commun.Reference objReference = new Objects.Commun.Reference();
                    objReference.KeyWord = row["KeyWord"].ToString();
                    objReference.Code = row["Code"].ToString();
                    // Label starts as the English text and switches to the French column only when
                    // culture is exactly FR. Any other value, including lower-case fr or an empty
                    // string, keeps English. Both language columns are also stored separately, so
                    // a caller can switch language without reading again.
                    objReference.Label = row["LabelEn"].ToString();
                    if (culture == "FR") objReference.Label = row["LabelFr"].ToString();
                    objReference.LabelEn = row["LabelEn"].ToString();
                    objReference.LabelFr = row["LabelFr"].ToString();
                    if (row["CreatedDate"] != System.DBNull.Value) {
                        objReference.CreatedDate = Convert.ToDateTime(row["CreatedDate"]);
                    }
                    else {
                        objReference.CreatedDate = DateTime.Now;
                    }
                    objReference.CreatedBy = row["CreatedBy"].ToString();
                    if (row["ModifiedDate"] != System.DBNull.Value) {
                        objReference.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"]);
                    }
                    else {
                        objReference.ModifiedDate = DateTime.Now;
                    }
                    objReference.ModifiedBy = row["ModifiedBy"].ToString();
                    if (row["LastUpdate"] != System.DBNull.Value) {
                        objReference.LastUpdate = Convert.ToDateTime(row["LastUpdate"]);
                    }
                    else {
                        objReference.LastUpdate = DateTime.Now;
                    }
                    references.Add(objReference);
                }
            }

            dstReferences.Clear();
            dstReferences.Dispose();

            return references;
        }
        /// <summary>
        /// Raw-table variant with an empty code and the same mode-plus-culture rule.
        /// InterveningList and InterveningListWithLabel join this table by its Code column and
        /// choose between LabelFr and LabelEn themselves.
        /// </summary>
        public static DataTable ReferencesList(string mode, string culture, string keyWord) {
            DataSet dstReferences = new DataSet();

            dstReferences = CommunProvider.Instance.ReferencesList(mode + culture, dstReferences, "", keyWord);

            return dstReferences.Tables[0];
        }
        /// <summary>
        /// Unlike the readers, delete, insert and update pass mode unchanged, with no culture
        /// suffix. The row is identified by KeyWord and Code.
        /// </summary>
        public static void ReferencesDelete(string mode, Objects.Commun.Reference objReference) {
            CommunProvider.Instance.ReferencesDelete(mode, objReference.KeyWord, objReference.Code);
        }
        /// <summary>
        /// LabelFr is passed before LabelEn. The Label property chosen for a culture is not sent,
        /// so only the two language columns reach the provider.
        /// </summary>
        public static void ReferencesInsert(string mode, Objects.Commun.Reference objReference) {
            CommunProvider.Instance.ReferencesInsert(mode, objReference.KeyWord, objReference.Code
                                                                                    , objReference.LabelFr
                                                                                    , objReference.LabelEn
                                                                                    , objReference.CreatedDate
                                                                                    , objReference.CreatedBy
                                                                                    , objReference.ModifiedDate
                                                                                    , objReference.ModifiedBy
                                                                                    , objReference.LastUpdate);
        }
        /// <summary>
        /// Same argument list and order as ReferencesInsert, CreatedDate and CreatedBy included.
        /// </summary>
        public static void ReferencesUpadte(string mode, Objects.Commun.Reference objReference) {
            CommunProvider.Instance.ReferencesUpdate(mode, objReference.KeyWord, objReference.Code
                                                                                    , objReference.LabelFr
                                                                                    , objReference.LabelEn
                                                                                    , objReference.CreatedDate
                                                                                    , objReference.CreatedBy
                                                                                    , objReference.ModifiedDate
                                                                                    , objReference.ModifiedBy
                                                                                    , objReference.LastUpdate);
        }
        /// <summary>
        /// Looks up one reference for code and keyWord, under mode plus culture. With several rows
        /// the last one wins. With none, the placeholder-built object is returned.
        /// </summary>
        public static Objects.Commun.Reference ReferencesGet(string mode, string code, string keyWord, string culture) {
            // The placeholders are the keyword, a space, the code and an FR! or EN! marker, so
            // keyWord MNUTREAT with code 12 gives MNUTREAT 12 FR! and MNUTREAT 12 EN!. They go to
            // the constructor, and nothing overwrites the result when no row comes back.
            Objects.Commun.Reference objReference = new Objects.Commun.Reference(code, keyWord, keyWord + " " + code + " FR!", keyWord + " " + code + " EN!");
            DataSet dstReferences = new DataSet();
            dstReferences = CommunProvider.Instance.ReferencesGet(mode + culture, dstReferences, code, keyWord);
            if (dstReferences.Tables.Count != 0) {
                foreach (System.Data.DataRow row in dstReferences.Tables[0].Rows) {
                    objReference.KeyWord = row["KeyWord"].ToString();
                    objReference.Code = row["Code"].ToString();
                    // Label is read by position from the third column (index 2), so it holds
                    // whichever label column the provider puts in that position for this mode and
                    // culture. LabelEn and LabelFr are not filled from the row here.
                    objReference.Label = row[2].ToString();
                    if (row["CreatedDate"] != System.DBNull.Value) {
                        objReference.CreatedDate = Convert.ToDateTime(row["CreatedDate"]);
                    }
                    else {
                        objReference.CreatedDate = DateTime.Now;
                    }
                    objReference.CreatedBy = row["CreatedBy"].ToString();
                    if (row["ModifiedDate"] != System.DBNull.Value) {
                        objReference.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"]);
                    }
                    else {
                        objReference.ModifiedDate = DateTime.Now;
                    }
                    objReference.ModifiedBy = row["ModifiedBy"].ToString();
                    if (row["LastUpdate"] != System.DBNull.Value) {
                        objReference.LastUpdate = Convert.ToDateTime(row["LastUpdate"]);
                    }
                    else {
                        objReference.LastUpdate = DateTime.Now;
                    }
                }
            }
            dstReferences.Clear();
            dstReferences.Dispose();
            return objReference;
        }
        /// <summary>
        /// Returns true when ReferencesGet, under mode plus culture, returns at least one row. As
        /// in ReferencielsCount, the first table must exist because no Tables.Count check is made.
        /// </summary>
        public static Boolean ReferencesCount(string mode, string code, string keyWord, string culture) {
            Boolean IsThere = true;
            DataSet dstReferences = new DataSet();
            dstReferences = CommunProvider.Instance.ReferencesGet(mode + culture, dstReferences, code, keyWord);
            if (dstReferences.Tables[0].Rows.Count == 0) IsThere = false;
            return IsThere;
        }
        /// <summary>
        /// This is the code-to-label helper used by the treatment, intervening and trace readers.
        /// Each call builds a fresh DataSet and makes a separate provider call, so one treatment
        /// row costs five such lookups. An unknown code returns the placeholder label that the
        /// Reference constructor was given.
        /// </summary>
        public static string ReferencesGetLabel(string mode, string code, string keyWord, string culture) {
            string label = "";
            Objects.Commun.Reference objReference = new Objects.Commun.Reference();
            objReference = ReferencesGet(mode, code, keyWord, culture);
            label = objReference.Label;
            return label;
        }
        #endregion

        #region treatments methods
        /// <summary>
        /// Reads the treatments of one module, resolves each code to a label in langue, and returns
        /// them sorted by TreatmentLabel in ascending order. If the provider returns no table, the
        /// result is an empty list.
        /// </summary>
        public static List<Objects.Commun.Treatment> TreatmentsList(string mode, string ModuleCode, string langue) {
            DataSet dstTreatment = new DataSet();

            dstTreatment = CommunProvider.Instance.TreatmentsList(mode, dstTreatment, ModuleCode);

            List<Objects.Commun.Treatment> lstTreatments = new List<Objects.Commun.Treatment>();

            // Each row produces a new Treatment. All labels come from separate ReferencesGetLabel
            // calls, not from columns of this table.
            if (dstTreatment.Tables.Count != 0) {
                foreach (System.Data.DataRow row in dstTreatment.Tables[0].Rows) {
                    Objects.Commun.Treatment Treatment = new Objects.Commun.Treatment();
                    Treatment.Url = row["Url"].ToString();
                    // A missing menu image falls back to the physical server path of the default
                    // GIF, resolved by Server.MapPath. This needs HttpContext.Current, and the
                    // value stored is a file system path, not a URL.
                    if (string.IsNullOrEmpty(row["ImageMnuUrl"].ToString())) {
                        Treatment.ImageMnuUrl = HttpContext.Current.Server.MapPath("~/Images/img_DefaultImage.gif");
                    }
                    else {
                        Treatment.ImageMnuUrl = row["ImageMnuUrl"].ToString();
                    }
                    // DefaultViewCode and SequenceTreatment must hold integers. A null column
                    // becomes an empty string, on which Convert.ToInt32 throws FormatException,
                    // and a value outside the Int32 range throws OverflowException.
                    Treatment.DefaultViewCode = Convert.ToInt32(row["DefaultViewCode"].ToString());
                    // The numeric view code is turned back into text to look up its label under
                    // DETAIL. Lookups use mode KeyCode, so the provider mode becomes KeyCode plus
                    // langue, for example KeyCodeEN.
                    Treatment.DefaultViewLabel = ReferencesGetLabel("KeyCode", Treatment.DefaultViewCode.ToString(), "DETAIL", langue);
                    Treatment.ModuleCode = row["ModuleCode"].ToString();
                    Treatment.TreatmentCode = row["TreatmentCode"].ToString();
                    Treatment.ThemeCode = row["ThemeCode"].ToString();
                    Treatment.BarreCode = row["BarreCode"].ToString();
                    Treatment.SequenceTreatment = Convert.ToInt32(row["SequenceTreatment"].ToString());
                    // The bar, module, treatment and theme labels use the keywords BARRECOLOR,
                    // MNUMODULE, MNUTREAT and THEME, all in the same langue.
                    Treatment.BarreLabel = ReferencesGetLabel("KeyCode", row["BarreCode"].ToString(), "BARRECOLOR", langue);
                    Treatment.ModuleLabel = ReferencesGetLabel("KeyCode", row["ModuleCode"].ToString(), "MNUMODULE", langue);
                    // Only the treatment code is trimmed before lookup, so trailing blanks in that
                    // column do not stop the MNUTREAT match. The other codes are used as stored.
                    Treatment.TreatmentLabel = ReferencesGetLabel("KeyCode", row["TreatmentCode"].ToString().Trim(), "MNUTREAT", langue);
                    Treatment.ThemeLabel = ReferencesGetLabel("KeyCode", Treatment.ThemeCode, "THEME", langue);
                    Treatment.TreatmentType = row["TreatmentType"].ToString();
                    // When Image is null, the property keeps whatever a new Treatment holds. No
                    // default picture is loaded on read, unlike in TreatmentUpdate.
                    if (row["Image"] != System.DBNull.Value) {
                        Treatment.Image = (byte[])row["Image"];
                    }
                    if (row["CreatedDate"] != System.DBNull.Value) {
                        Treatment.CreatedDate = Convert.ToDateTime(row["CreatedDate"]);
                    }
                    else {
                        Treatment.CreatedDate = DateTime.Now;
                    }
                    Treatment.CreatedBy = row["CreatedBy"].ToString();
                    if (row["ModifiedDate"] != System.DBNull.Value) {
                        Treatment.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"]);
                    }
                    else {
                        Treatment.ModifiedDate = DateTime.Now;
                    }
                    Treatment.ModifiedBy = row["ModifiedBy"].ToString();
                    if (row["LastUpdate"] != System.DBNull.Value) {
                        Treatment.LastUpdate = Convert.ToDateTime(row["LastUpdate"]);
                    }
                    else {
                        Treatment.LastUpdate = DateTime.Now;
                    }
                    lstTreatments.Add(Treatment);
                }
            }


            dstTreatment.Clear();
            dstTreatment.Dispose();

            // The comparer is built from the text Ascending and the property name TreatmentLabel.
            // Because it sorts on labels rather than codes, the order follows the language passed
            // in langue.
            Objects.Commun.TreatmentCollection o = new Objects.Commun.TreatmentCollection(SortDirection.Ascending.ToString(), "TreatmentLabel");
            lstTreatments.Sort(o);
            return lstTreatments;
        }
        /// <summary>
        /// Same mapping as the three-argument overload, but the rows come back in provider order,
        /// without sorting. Tables[0] is read directly, so the provider must return at least one
        /// table.
        /// </summary>
        public static List<Objects.Commun.Treatment> TreatmentsList(string mode, string ModuleCode, string langue, string modemenu) {
            DataSet dstTreatment = new DataSet();

            dstTreatment = CommunProvider.Instance.TreatmentsList(mode, dstTreatment, ModuleCode);

            List<Objects.Commun.Treatment> lstTreatments = new List<Objects.Commun.Treatment>();

            // Each row is mapped exactly as in the sorted overload, with the same five label
            // lookups and the same integer parsing requirements.
            foreach (System.Data.DataRow row in dstTreatment.Tables[0].Rows) {
                Objects.Commun.Treatment Treatment = new Objects.Commun.Treatment();
                Treatment.Url = row["Url"].ToString();
                if (string.IsNullOrEmpty(row["ImageMnuUrl"].ToString())) {
                    Treatment.ImageMnuUrl = HttpContext.Current.Server.MapPath("~/Images/img_DefaultImage.gif");
                }
                else {
                    Treatment.ImageMnuUrl = row["ImageMnuUrl"].ToString();
                }
                Treatment.DefaultViewCode = Convert.ToInt32(row["DefaultViewCode"].ToString());
                Treatment.DefaultViewLabel = ReferencesGetLabel("KeyCode", Treatment.DefaultViewCode.ToString(), "DETAIL", langue);
                Treatment.ModuleCode = row["ModuleCode"].ToString();
                Treatment.TreatmentCode = row["TreatmentCode"].ToString();
                Treatment.ThemeCode = row["ThemeCode"].ToString();
                Treatment.BarreCode = row["BarreCode"].ToString();
                Treatment.SequenceTreatment = Convert.ToInt32(row["SequenceTreatment"].ToString());
                Treatment.BarreLabel = ReferencesGetLabel("KeyCode", row["BarreCode"].ToString(), "BARRECOLOR", langue);
                Treatment.ModuleLabel = ReferencesGetLabel("KeyCode", row["ModuleCode"].ToString(), "MNUMODULE", langue);
                Treatment.TreatmentLabel = ReferencesGetLabel("KeyCode", row["TreatmentCode"].ToString().Trim(), "MNUTREAT", langue);
                Treatment.ThemeLabel = ReferencesGetLabel("KeyCode", Treatment.ThemeCode, "THEME", langue);
                Treatment.TreatmentType = row["TreatmentType"].ToString();
                if (row["Image"] != System.DBNull.Value) {
                    Treatment.Image = (byte[])row["Image"];
                }
                if (row["CreatedDate"] != System.DBNull.Value) {
                    Treatment.CreatedDate = Convert.ToDateTime(row["CreatedDate"]);
                }
                else {
                    Treatment.CreatedDate = DateTime.Now;
                }
                Treatment.CreatedBy = row["CreatedBy"].ToString();
                if (row["ModifiedDate"] != System.DBNull.Value) {
                    Treatment.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"]);
                }
                else {
                    Treatment.ModifiedDate = DateTime.Now;
                }
                Treatment.ModifiedBy = row["ModifiedBy"].ToString();
                if (row["LastUpdate"] != System.DBNull.Value) {
                    Treatment.LastUpdate = Convert.ToDateTime(row["LastUpdate"]);
                }
                else {
                    Treatment.LastUpdate = DateTime.Now;
                }
                lstTreatments.Add(Treatment);

            }


            dstTreatment.Clear();
            dstTreatment.Dispose();

            return lstTreatments;
        }
        /// <summary>
        /// Fills two image defaults before saving. A null Image becomes the default GIF encoded as
        /// bytes, and an empty ImageMnuUrl becomes that GIF's physical path. Both defaults are
        /// written into objTreatment itself, so the caller sees them after the call.
        /// </summary>
        public static void TreatmentUpdate(string mode, Objects.Commun.Treatment objTreatment) {
            if (objTreatment.Image == null) {
                // The GIF is loaded from disk into a Bitmap, re-encoded as GIF into a
                // MemoryStream, and ToArray takes its bytes. The file must exist under the
                // application root, or the Bitmap constructor throws.
                Bitmap image1 = new Bitmap(HttpContext.Current.Server.MapPath("~/Images/img_DefaultImage.gif"));
                MemoryStream ms = new MemoryStream();
                image1.Save(ms, System.Drawing.Imaging.ImageFormat.Gif);
                objTreatment.Image = ms.ToArray();
            }
            if (string.IsNullOrEmpty(objTreatment.ImageMnuUrl)) {
                objTreatment.ImageMnuUrl = HttpContext.Current.Server.MapPath("~/Images/img_DefaultImage.gif");
            }
            // Only the module, treatment and theme codes, the image, view code, sequence, bar
            // code, menu image path and the three modified values are sent. The created fields,
            // Url, TreatmentType and the labels are not.
            CommunProvider.Instance.TreatmentsUpdate(mode, objTreatment.ModuleCode
                                                      , objTreatment.TreatmentCode
                                                      , objTreatment.ThemeCode
                                                      , objTreatment.Image
                                                      , objTreatment.DefaultViewCode
                                                      , objTreatment.SequenceTreatment
                                                      , objTreatment.BarreCode
                                                      , objTreatment.ImageMnuUrl
                                                      , objTreatment.ModifiedBy
                                                      , objTreatment.ModifiedDate
                                                      , objTreatment.LastUpdate);
        }
        /// <summary>
        /// Reads one treatment by treatment code and theme code. With several rows the last one
        /// wins; with none, the newly constructed Treatment is returned unchanged.
        /// </summary>
        public static Objects.Commun.Treatment TreatmentsGet(string mode, string treatmentCode, string themeCode, string langue) {
            DataSet dstTreatment = new DataSet();
            Objects.Commun.Treatment objTreatment = new Objects.Commun.Treatment();
            dstTreatment = CommunProvider.Instance.TreatmentsGet(mode, dstTreatment, treatmentCode, themeCode);
            if (dstTreatment.Tables.Count != 0) {
                foreach (System.Data.DataRow row in dstTreatment.Tables[0].Rows) {
                    objTreatment.Url = row["Url"].ToString();
                    if (string.IsNullOrEmpty(row["ImageMnuUrl"].ToString())) {
                        objTreatment.ImageMnuUrl = HttpContext.Current.Server.MapPath("~/Images/img_DefaultImage.gif");
                    }
                    else {
                        objTreatment.ImageMnuUrl = row["ImageMnuUrl"].ToString();
                    }
                    // Same integer requirement as in the list readers: an empty DefaultViewCode or
                    // SequenceTreatment makes Convert.ToInt32 throw.
                    objTreatment.DefaultViewCode = Convert.ToInt32(row["DefaultViewCode"].ToString());
                    objTreatment.DefaultViewLabel = ReferencesGetLabel("KeyCode", objTreatment.DefaultViewCode.ToString(), "DETAIL", langue);
                    objTreatment.ModuleCode = row["ModuleCode"].ToString();
                    objTreatment.ThemeCode = row["ThemeCode"].ToString();
                    objTreatment.TreatmentCode = row["TreatmentCode"].ToString();
                    objTreatment.BarreCode = row["BarreCode"].ToString();
                    objTreatment.SequenceTreatment = Convert.ToInt32(row["SequenceTreatment"].ToString());
                    objTreatment.BarreLabel = ReferencesGetLabel("KeyCode", row["BarreCode"].ToString(), "BARRECOLOR", langue);
                    // This reader resolves the treatment and module labels under the TREATMENT and
                    // MODULE keywords, where TreatmentsList uses MNUTREAT and MNUMODULE. It also
                    // looks up the treatment code without trimming it.
                    objTreatment.TreatmentLabel = ReferencesGetLabel("KeyCode", objTreatment.TreatmentCode, "TREATMENT", langue);
                    objTreatment.ModuleLabel = ReferencesGetLabel("KeyCode", objTreatment.ModuleCode, "MODULE", langue);
                    objTreatment.ThemeLabel = ReferencesGetLabel("KeyCode", objTreatment.ThemeCode, "THEME", langue);
                    objTreatment.TreatmentType = row["TreatmentType"].ToString();

                    if (row["Image"] != System.DBNull.Value) {
                        objTreatment.Image = (byte[])row["Image"];
                    }

                    if (row["CreatedDate"] != System.DBNull.Value) {
                        objTreatment.CreatedDate = Convert.ToDateTime(row["CreatedDate"]);
                    }
                    else {
                        objTreatment.CreatedDate = DateTime.Now;
                    }
                    objTreatment.CreatedBy = row["CreatedBy"].ToString();
                    if (row["ModifiedDate"] != System.DBNull.Value) {
                        objTreatment.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"]);
                    }
                    else {
                        objTreatment.ModifiedDate = DateTime.Now;
                    }
                    objTreatment.ModifiedBy = row["ModifiedBy"].ToString();
                    if (row["LastUpdate"] != System.DBNull.Value) {
                        objTreatment.LastUpdate = Convert.ToDateTime(row["LastUpdate"]);
                    }
                    else {
                        objTreatment.LastUpdate = DateTime.Now;
                    }
                }
            }
            dstTreatment.Clear();
            dstTreatment.Dispose();

            return objTreatment;
        }
        #endregion

        #region counters methods
        /// <summary>
        /// Asks the provider to allocate a number for KeyWord and returns the Value column of the
        /// first table as an Int32. If the table has no rows, it returns 0. Tables[0] is read
        /// without a count check, so at least one table must come back.
        /// </summary>
        public static int CountersAllocNum(string KeyWord) {
            DataSet objDataSet = new DataSet();
            int result = 0;
            objDataSet = CommunProvider.Instance.CountersAllocNum(objDataSet, KeyWord);
            foreach (System.Data.DataRow row in objDataSet.Tables[0].Rows) {
                // When several rows come back, each one overwrites result, so values 41 and 42
                // give 42. Value must parse as an Int32, or Convert.ToInt32 throws.
                result = Convert.ToInt32(row["Value"].ToString());
            }
            objDataSet.Clear();
            objDataSet.Dispose();
            return result;
        }
        #endregion

        #region setting methods
        /// <summary>
        /// Settings are deleted by Code alone.
        /// </summary>
        public static void ParametersDelete(string mode, Objects.Commun.Setting objParam) {
            CommunProvider.Instance.ParametersDelete(mode, objParam.Code);
        }
        /// <summary>
        /// Passes all eight values as set on objParam; no audit date is defaulted here.
        /// </summary>
        public static void ParametersInsert(string mode, Objects.Commun.Setting objParam) {
            CommunProvider.Instance.ParametersInsert(mode, objParam.Code
                                                    , objParam.Value
                                                    , objParam.Comment
                                                    , objParam.CreatedDate
                                                    , objParam.CreatedBy
                                                    , objParam.ModifiedDate
                                                    , objParam.ModifiedBy
                                                    , objParam.LastUpdate);

        }
        /// <summary>
        /// Unlike ParametersInsert, only Code, Value, Comment and the three modified values are
        /// sent; CreatedDate and CreatedBy are not passed.
        /// </summary>
        public static void ParametersUpadte(string mode, Objects.Commun.Setting objParam) {
            CommunProvider.Instance.ParametersUpdate(mode, objParam.Code
                                                    , objParam.Value
                                                    , objParam.Comment
                                                    , objParam.ModifiedDate
                                                    , objParam.ModifiedBy
                                                    , objParam.LastUpdate);

        }
        /// <summary>
        /// Reads one setting by code. With several rows the last one wins, and a code that is not
        /// found returns a newly constructed Setting.
        /// </summary>
        public static Objects.Commun.Setting ParametersGet(string mode, string code) {
            Objects.Commun.Setting objParam = new Objects.Commun.Setting();
            DataSet dstParam = new DataSet();
            dstParam = CommunProvider.Instance.ParametersGet(mode, dstParam, code);
            if (dstParam.Tables.Count != 0) {
                foreach (System.Data.DataRow row in dstParam.Tables[0].Rows) {
                    objParam.Code = row["Code"].ToString();
                    objParam.Value = row["Value"].ToString();
                    objParam.Comment = row["Comment"].ToString();
                    if (row["CreatedDate"] != System.DBNull.Value) {
                        objParam.CreatedDate = Convert.ToDateTime(row["CreatedDate"]);
                    }
                    else {
                        objParam.CreatedDate = DateTime.Now;
                    }
                    objParam.CreatedBy = row["CreatedBy"].ToString();
                    if (row["ModifiedDate"] != System.DBNull.Value) {
                        objParam.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"]);
                    }
                    else {
                        objParam.ModifiedDate = DateTime.Now;
                    }
                    objParam.ModifiedBy = row["ModifiedBy"].ToString();
                    if (row["LastUpdate"] != System.DBNull.Value) {
                        objParam.LastUpdate = Convert.ToDateTime(row["LastUpdate"]);
                    }
                    else {
                        objParam.LastUpdate = DateTime.Now;
                    }
                }
            }
            dstParam.Clear();
            dstParam.Dispose();
            return objParam;
        }
        /// <summary>
        /// Maps every setting the provider returns for mode, and then sorts the list in place with
        /// a SettingCollection comparer built from Ascending and Code.
        /// </summary>
        public static List<Objects.Commun.Setting> ParametersList(string mode) {
            List<Objects.Commun.Setting> objCol = new List<Objects.Commun.Setting>();
            System.Data.DataSet dstList = new DataSet();

            dstList = CommunProvider.Instance.ParametersList(mode, dstList);

            if (dstList.Tables.Count != 0) {
                foreach (System.Data.DataRow row in dstList.Tables[0].Rows) {
                    Objects.Commun.Setting objParam = new Objects.Commun.Setting();
                    objParam.Code = row["Code"].ToString();
                    objParam.Value = row["Value"].ToString();
                    objParam.Comment = row["Comment"].ToString();
                    if (row["CreatedDate"] != System.DBNull.Value) {
                        objParam.CreatedDate = Convert.ToDateTime(row["CreatedDate"]);
                    }
                    else {
                        objParam.CreatedDate = DateTime.Now;
                    }
                    objParam.CreatedBy = row["CreatedBy"].ToString();
                    if (row["ModifiedDate"] != System.DBNull.Value) {
                        objParam.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"]);
                    }
                    else {
                        objParam.ModifiedDate = DateTime.Now;
                    }
                    objParam.ModifiedBy = row["ModifiedBy"].ToString();
                    if (row["LastUpdate"] != System.DBNull.Value) {
                        objParam.LastUpdate = Convert.ToDateTime(row["LastUpdate"]);
                    }
                    else {
                        objParam.LastUpdate = DateTime.Now;
                    }

                    objCol.Add(objParam);
                }
            }

            dstList.Clear();
            dstList.Dispose();
            // The sort runs after the DataSet is disposed, which works because it compares only
            // the Setting objects already in objCol.
            Objects.Commun.SettingCollection o = new Objects.Commun.SettingCollection(SortDirection.Ascending.ToString(), "Code");
            objCol.Sort(o);

            return objCol;
        }
        #endregion

        #region Intervening methods
        /// <summary>
        /// Intervening records are deleted by InterveningKey alone.
        /// </summary>
        public static void InterveningDelete(string mode, Objects.Commun.Intervening objinter) {
            CommunProvider.Instance.InterveningDelete(mode, objinter.InterveningKey);
        }
        /// <summary>
        /// A null Image is replaced by the unknown-user GIF from the server before insert, so this
        /// method never gives the provider a null Image. Reading that file needs
        /// HttpContext.Current and the file on disk.
        /// </summary>
        public static void InterveningInsert(string mode, Objects.Commun.Intervening objinter) {
            if (objinter.Image == null) {
                Bitmap image1 = new Bitmap(HttpContext.Current.Server.MapPath("~/Images/Unknow/img_UserUnknown.gif"));
                MemoryStream ms = new MemoryStream();
                image1.Save(ms, System.Drawing.Imaging.ImageFormat.Gif);
                objinter.Image = ms.ToArray();
            }
            CommunProvider.Instance.InterveningInsert(mode, objinter.InterveningKey
                                                    , objinter.Name
                                                    , objinter.FirstName
                                                    , objinter.FunctionCode
                                                    , objinter.SpecialityCode
                                                    , objinter.InterveningTypeCode
                                                    , objinter.ConfidentialInformation
                                                    , objinter.Comment
                                                    , objinter.Image
                                                    , objinter.Phone
                                                    , objinter.CreatedDate
                                                    , objinter.CreatedBy
                                                    , objinter.ModifiedDate
                                                    , objinter.ModifiedBy
                                                    , objinter.LastUpdate);
        }
        /// <summary>
        /// Uses the same default picture as InterveningInsert and writes it back into objinter. The
        /// created fields are not sent to the provider.
        /// </summary>
        public static void InterveningUpadte(string mode, Objects.Commun.Intervening objinter) {
            if (objinter.Image == null) {
                Bitmap image1 = new Bitmap(HttpContext.Current.Server.MapPath("~/Images/Unknow/img_UserUnknown.gif"));
                MemoryStream ms = new MemoryStream();
                image1.Save(ms, System.Drawing.Imaging.ImageFormat.Gif);
                objinter.Image = ms.ToArray();
            }
            CommunProvider.Instance.InterveningUpdate(mode, objinter.InterveningKey
                                                    , objinter.Name
                                                    , objinter.FirstName
                                                    , objinter.FunctionCode
                                                    , objinter.SpecialityCode
                                                    , objinter.InterveningTypeCode
                                                    , objinter.ConfidentialInformation
                                                    , objinter.Comment
                                                    , objinter.Image
                                                    , objinter.Phone
                                                    , objinter.ModifiedDate
                                                    , objinter.ModifiedBy
                                                    , objinter.LastUpdate);
        }
        /// <summary>
        /// Reads one intervening party by key and adds its address, sector, email and three labels,
        /// each through its own lookup. With several rows the last one wins; with none, a new
        /// Intervening is returned.
        /// </summary>
        public static Objects.Commun.Intervening InterveningGet(string mode, string interveningKey, string langue) {
            Objects.Commun.Intervening objinter = new Objects.Commun.Intervening();
            DataSet dstIntervenant = new DataSet();
            Objects.Commun.Addresses objadr = new Objects.Commun.Addresses();
            dstIntervenant = CommunProvider.Instance.InterveningGet(mode, dstIntervenant, interveningKey);
            if (dstIntervenant.Tables.Count != 0) {
                foreach (System.Data.DataRow row in dstIntervenant.Tables[0].Rows) {
                    objinter.InterveningKey = row["InterveningKey"].ToString();
                    objinter.Name = row["Name"].ToString();
                    objinter.FirstName = row["FirstName"].ToString();
                    // FullName is Name, a space, then FirstName, so Name X with FirstName Y gives
                    // X Y.
                    objinter.FullName = objinter.Name + " " + objinter.FirstName;
                    objinter.Comment = row["Comment"].ToString();

                    //get l'adress
                    objadr = AddressesGet("AdressComplete", objinter.InterveningKey, "INTERVENING", "", langue);
                    objinter.Address = objadr.AddressComplete;
                    objinter.GeographicalSectorLabel = objadr.GeographicalSectorLabel;
                    objinter.Email = objadr.Email;

                    objinter.Phone = row["Phone"].ToString();
                    objinter.FunctionCode = row["FunctionCode"].ToString();
                    objinter.SpecialityCode = row["SpecialityCode"].ToString();
                    objinter.InterveningTypeCode = row["InterveningTypeCode"].ToString();
                    objinter.ConfidentialInformation = row["ConfidentialInformation"].ToString();
                    // The function and speciality labels come from the referenciel table, which
                    // takes no language. The intervening type label comes from the reference table
                    // in langue.
                    objinter.FunctionLabel = ReferencielsGetLabel("KeyCode", objinter.FunctionCode, "FUNCTION");
                    objinter.SpecialityLabel = ReferencielsGetLabel("KeyCode", objinter.SpecialityCode, "SPECIALITY");
                    objinter.InterveningTypeLabel = ReferencesGetLabel("KeyCode", objinter.InterveningTypeCode, "INTERVENINGTYPE", langue);

                    if (row["Image"] != System.DBNull.Value) {
                        objinter.Image = (byte[])row["Image"];
                    }

                    if (row["CreatedDate"] != System.DBNull.Value) {
                        objinter.CreatedDate = Convert.ToDateTime(row["CreatedDate"]);
                    }
                    else {
                        objinter.CreatedDate = DateTime.Now;
                    }
                    objinter.CreatedBy = row["CreatedBy"].ToString();
                    if (row["ModifiedDate"] != System.DBNull.Value) {
                        objinter.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"]);
                    }
                    else {
                        objinter.ModifiedDate = DateTime.Now;
                    }
                    objinter.ModifiedBy = row["ModifiedBy"].ToString();
                    if (row["LastUpdate"] != System.DBNull.Value) {
                        objinter.LastUpdate = Convert.ToDateTime(row["LastUpdate"]);
                    }
                    else {
                        objinter.LastUpdate = DateTime.Now;
                    }
                }
            }
            dstIntervenant.Clear();
            dstIntervenant.Dispose();

            return objinter;
        }
        /// <summary>
        /// Returns the provider's DataSet filtered by function, speciality and type codes, without
        /// mapping. The list overloads below take its first table as the base of their join.
        /// </summary>
        public static DataSet InterveningList(string mode, string functionCode, string specialityCode, string interveningTypeCode) {
            DataSet dstInt = new DataSet();
            dstInt = CommunProvider.Instance.InterveningList(mode, dstInt, functionCode, specialityCode, interveningTypeCode);
            return dstInt;
        }

        /// <summary>
        /// Builds the whole intervening list, with labels, from a single join instead of a lookup
        /// per row. It loads the INTERVENINGTYPE references, the FUNCTIONSPECIALITY referenciels,
        /// the filtered intervening rows, all INTERVENING addresses and all geographical sectors,
        /// merges them into one DataSet, and relates them by code. The labels are written into
        /// extra columns of the intervening table and then copied into the returned objects.
        /// </summary>
        public static List<Objects.Commun.Intervening> InterveningList(string mode, string functionCode, string specialityCode, string interveningTypeCode, string langue) {
            DataSet dstInt = new DataSet();

            List<Objects.Commun.Intervening> objCol = new List<Objects.Commun.Intervening>();


            DataRow[] rows;


            // Mode AllKey plus langue with keyword INTERVENINGTYPE supplies the type codes and
            // their LabelFr and LabelEn columns used by the IntType relation.
            DataTable dtReferences = ReferencesList("AllKey", langue, "INTERVENINGTYPE");
            // Table names are set before merging because Merge matches tables by name, and the
            // relations below look each table up by these names.
            dtReferences.TableName = "References";

            DataTable dtReferenciel = ReferencielsList("FUNCTIONSPECIALITY");
            dtReferenciel.TableName = "Referenciels";

            // Both views share one referenciel table and split it by KeyWord. ToTable later copies
            // each filtered view into its own table, named Function or Speciality.
            DataView dvFunction = new DataView(dtReferenciel);
            dvFunction.RowFilter = " KeyWord='FUNCTION'";

            DataView dvSpeciality = new DataView(dtReferenciel);
            dvSpeciality.RowFilter = " KeyWord='SPECIALITY'";


            // The intervening table is merged first, which is why the code below can add the label
            // columns through Tables[0].
            DataTable dtInt = InterveningList(mode, functionCode, specialityCode, interveningTypeCode).Tables[0];
            dtInt.TableName = "Intervening";

            // This loads all addresses whose FieldName is INTERVENING, not filtered by key. The
            // IntAdr relation then picks each party's address by matching FieldCode to
            // InterveningKey.
            DataTable dtAdress = (AddressesList("FieldName", "", "INTERVENING", ""));
            dtAdress.TableName = "Addresses";

            // The sector table must have the SectorCode and Label columns, which the
            // IntGeographicalSector relation and the loop below read.
            DataTable dtSect = ProjectManager.GeographicalSectorsList("All");
            dtSect.TableName = "GeographicalSector";


            // Merge order keeps Intervening at index 0. Merging a lookup table first would make
            // the Columns.Add calls below land on that table instead.
            dstInt.Merge(dtInt);
            dstInt.Merge(dtAdress);
            dstInt.Merge(dtReferences);
            dstInt.Merge(dvFunction.ToTable("Function"));
            dstInt.Merge(dvSpeciality.ToTable("Speciality"));
            dstInt.Merge(dtSect);

            // The six working columns are added as string columns and start as DBNull.
            // GeographicalSectorCode is filled from the address before the sector relation is
            // read.
            dstInt.Tables[0].Columns.Add("InterveningTypeLabel");
            dstInt.Tables[0].Columns.Add("SpecialityLabel");
            dstInt.Tables[0].Columns.Add("FunctionLabel");
            dstInt.Tables[0].Columns.Add("Address");
            dstInt.Tables[0].Columns.Add("GeographicalSectorCode");
            dstInt.Tables[0].Columns.Add("GeographicalSectorLabel");

            // createConstraints is false, so no unique or foreign-key constraint is created.
            // Lookup codes may repeat, and an intervening row may point to a code that is missing,
            // without an exception. Each relation runs from an intervening column to the code
            // column of a lookup table.
            dstInt.Relations.Add("IntAdr", dstInt.Tables["Intervening"].Columns["InterveningKey"], dstInt.Tables["Addresses"].Columns["FieldCode"], false);
            dstInt.Relations.Add("IntFunction", dstInt.Tables["Intervening"].Columns["FunctionCode"], dstInt.Tables["Function"].Columns["Code"], false);
            dstInt.Relations.Add("IntSpeciality", dstInt.Tables["Intervening"].Columns["SpecialityCode"], dstInt.Tables["Speciality"].Columns["Code"], false);
            dstInt.Relations.Add("IntType", dstInt.Tables["Intervening"].Columns["InterveningTypeCode"], dstInt.Tables["References"].Columns["Code"], false);
            // This relation uses GeographicalSectorCode, which is still empty here. GetChildRows
            // reads the parent value at call time, so it finds a sector only after the address
            // loop has copied the code in.
            dstInt.Relations.Add("IntGeographicalSector", dstInt.Tables["Intervening"].Columns["GeographicalSectorCode"], dstInt.Tables["GeographicalSector"].Columns["SectorCode"], false);



            // For each intervening row, each lookup loop writes the value of the last matching
            // child. A party with two INTERVENING addresses gets the address of the child row that
            // comes last. A party with none keeps DBNull, which ToString below turns into an empty
            // string.
            foreach (DataRow rTyp in dstInt.Tables["Intervening"].Rows) {
                //get l'adresse
                rows = rTyp.GetChildRows("IntAdr");
                foreach (DataRow r in rows) {
                    rTyp["Address"] = r["AddressComplete"];
                    rTyp["GeographicalSectorCode"] = r["GeographicalSectorCode"];
                }

                //get function
                rows = rTyp.GetChildRows("IntFunction");
                // Function codes are matched only against rows whose KeyWord is FUNCTION, so a
                // code that exists only as a SPECIALITY gets no function label.
                foreach (DataRow r in rows) {
                    rTyp["FunctionLabel"] = r["Label"];
                }

                //get la speciality
                rows = rTyp.GetChildRows("IntSpeciality");
                foreach (DataRow r in rows) {
                    rTyp["SpecialityLabel"] = r["Label"];
                }

                //get la Geographic sector
                rows = rTyp.GetChildRows("IntGeographicalSector");
                // With no address, or an unknown sector code, no child matches and
                // GeographicalSectorLabel stays empty.
                foreach (DataRow r in rows) {
                    rTyp["GeographicalSectorLabel"] = r["Label"];
                }

                //get Type
                rows = rTyp.GetChildRows("IntType");
                foreach (DataRow r in rows) {
                    // The type label is chosen here, not by the provider: FR takes LabelFr, and
                    // any other langue takes LabelEn.
                    if (langue == "FR") {
                        rTyp["InterveningTypeLabel"] = r["LabelFr"].ToString();
                    }
                    else {
                        rTyp["InterveningTypeLabel"] = r["LabelEn"].ToString();
                    }
                }


                // The object is filled from the enriched row, so it needs no further provider
                // calls. Unlike InterveningGet, no address lookup is made per party.
                Objects.Commun.Intervening objinter = new Objects.Commun.Intervening();
                objinter.InterveningKey = rTyp["InterveningKey"].ToString();
                objinter.Name = rTyp["Name"].ToString();
                objinter.FirstName = rTyp["FirstName"].ToString();
                objinter.Comment = rTyp["Comment"].ToString();
                objinter.FullName = objinter.Name + " " + objinter.FirstName;
                objinter.Address = rTyp["Address"].ToString();
                // Email is left empty in list results; only InterveningGet fills it, from the
                // address row.
                objinter.Email = "";
                objinter.Phone = rTyp["Phone"].ToString();
                objinter.FunctionCode = rTyp["FunctionCode"].ToString();
                objinter.SpecialityCode = rTyp["SpecialityCode"].ToString();
                objinter.InterveningTypeCode = rTyp["InterveningTypeCode"].ToString();
                objinter.ConfidentialInformation = rTyp["ConfidentialInformation"].ToString();
                objinter.FunctionLabel = rTyp["FunctionLabel"].ToString();
                objinter.SpecialityLabel = rTyp["SpecialityLabel"].ToString();
                objinter.InterveningTypeLabel = rTyp["InterveningTypeLabel"].ToString();
                objinter.GeographicalSectorLabel = rTyp["GeographicalSectorLabel"].ToString();
                if (rTyp["Image"] != System.DBNull.Value) {
                    objinter.Image = (byte[])rTyp["Image"];
                }
                if (rTyp["CreatedDate"] != System.DBNull.Value) {
                    objinter.CreatedDate = Convert.ToDateTime(rTyp["CreatedDate"]);
                }
                else {
                    objinter.CreatedDate = DateTime.Now;
                }
                objinter.CreatedBy = rTyp["CreatedBy"].ToString();
                if (rTyp["ModifiedDate"] != System.DBNull.Value) {
                    objinter.ModifiedDate = Convert.ToDateTime(rTyp["ModifiedDate"]);
                }
                else {
                    objinter.ModifiedDate = DateTime.Now;
                }
                objinter.ModifiedBy = rTyp["ModifiedBy"].ToString();
                if (rTyp["LastUpdate"] != System.DBNull.Value) {
                    objinter.LastUpdate = Convert.ToDateTime(rTyp["LastUpdate"]);
                }
                else {
                    objinter.LastUpdate = DateTime.Now;
                }

                objCol.Add(objinter);
            }

            // The merged DataSet is released after every object is built. The objects hold
            // strings, dates and the image byte array taken from the rows.
            dstInt.Clear();
            dstInt.Dispose();

            return objCol;
        }

        /// <summary>
        /// Runs the same join as InterveningList with langue, but without the geographical sector
        /// table and relation, and returns the enriched Intervening table itself.
        /// GeographicalSectorCode is filled from the address, while GeographicalSectorLabel stays
        /// DBNull in every row.
        /// </summary>
        public static DataTable InterveningListWithLabel(string mode, string functionCode, string specialityCode, string interveningTypeCode, string langue) {
            DataSet dstInt = new DataSet();

            DataRow[] rows;

            DataTable dtReferences = new DataTable();
            dtReferences = ReferencesList("AllKey", langue, "INTERVENINGTYPE");

            dtReferences.TableName = "References";

            DataTable dtReferenciel = new DataTable();
            dtReferenciel = ReferencielsList("FUNCTIONSPECIALITY");

            dtReferenciel.TableName = "Referenciels";

            DataView dvFunction = new DataView(dtReferenciel);
            dvFunction.RowFilter = " KeyWord='FUNCTION'";

            DataView dvSpeciality = new DataView(dtReferenciel);
            dvSpeciality.RowFilter = " KeyWord='SPECIALITY'";

            DataTable dtInt = new DataTable();
            dtInt = InterveningList(mode, functionCode, specialityCode, interveningTypeCode).Tables[0];
            dtInt.TableName = "Intervening";

            DataTable dtAdress = new DataTable();
            dtAdress = AddressesList("FieldName", "", "INTERVENING", "");
            dtAdress.TableName = "Addresses";

            // Merge order again keeps Intervening at index 0, where the label columns are added.
            dstInt.Merge(dtInt);
            dstInt.Merge(dtAdress);
            dstInt.Merge(dtReferences);
            dstInt.Merge(dvFunction.ToTable("Function"));
            dstInt.Merge(dvSpeciality.ToTable("Speciality"));

            dstInt.Tables[0].Columns.Add("InterveningTypeLabel");
            dstInt.Tables[0].Columns.Add("SpecialityLabel");
            dstInt.Tables[0].Columns.Add("FunctionLabel");
            dstInt.Tables[0].Columns.Add("Address");
            dstInt.Tables[0].Columns.Add("GeographicalSectorCode");
            dstInt.Tables[0].Columns.Add("GeographicalSectorLabel");

            dstInt.Relations.Add("IntAdr", dstInt.Tables["Intervening"].Columns["InterveningKey"], dstInt.Tables["Addresses"].Columns["FieldCode"], false);
            dstInt.Relations.Add("IntFunction", dstInt.Tables["Intervening"].Columns["FunctionCode"], dstInt.Tables["Function"].Columns["Code"], false);
            dstInt.Relations.Add("IntSpeciality", dstInt.Tables["Intervening"].Columns["SpecialityCode"], dstInt.Tables["Speciality"].Columns["Code"], false);
            dstInt.Relations.Add("IntType", dstInt.Tables["Intervening"].Columns["InterveningTypeCode"], dstInt.Tables["References"].Columns["Code"], false);

            // Same last-child-wins rule as in InterveningList for address, function, speciality
            // and type.
            foreach (DataRow rTyp in dstInt.Tables["Intervening"].Rows) {
                //get l'adresse
                rows = rTyp.GetChildRows("IntAdr");
                foreach (DataRow r in rows) {
                    rTyp["Address"] = r["AddressComplete"];
                    rTyp["GeographicalSectorCode"] = r["GeographicalSectorCode"];
                }

                //get function
                rows = rTyp.GetChildRows("IntFunction");
                foreach (DataRow r in rows) {
                    rTyp["FunctionLabel"] = r["Label"];
                }
                //get la speciality
                rows = rTyp.GetChildRows("IntSpeciality");
                foreach (DataRow r in rows) {
                    rTyp["SpecialityLabel"] = r["Label"];
                }
                //get Type
                rows = rTyp.GetChildRows("IntType");
                foreach (DataRow r in rows) {
                    if (langue == "FR") {
                        rTyp["InterveningTypeLabel"] = r["LabelFr"].ToString();
                    }
                    else {
                        rTyp["InterveningTypeLabel"] = r["LabelEn"].ToString();
                    }
                }
            }
            // The returned table stays part of dstInt, together with the four relations added
            // above.
            return dstInt.Tables["Intervening"];
        }
        /// <summary>
        /// Reports whether the provider counts any record for interveningKey. It returns true
        /// unless a returned row has Count equal to 0, and also returns true when no table or no
        /// row comes back.
        /// </summary>
        public static Boolean InterveningCount(string mode, string interveningKey) {
            DataSet dstInt = new DataSet();
            Boolean IsThere = true;
            dstInt = CommunProvider.Instance.InterveningCount(mode, dstInt, interveningKey);
            if (dstInt.Tables.Count != 0) {
                foreach (System.Data.DataRow row in dstInt.Tables[0].Rows) {
                    // The comparison is on text, so a zero count must arrive formatted exactly as
                    // 0.
                    if (row["Count"].ToString() == "0") IsThere = false;
                }
            }
            return IsThere;
        }
        #endregion

        #region Addresses methods
        /// <summary>
        /// An address is identified by three values: FieldCode, FieldName and AdrCode. As the
        /// intervening readers show, FieldName holds the owner kind, such as INTERVENING, and
        /// FieldCode holds the owner's key.
        /// </summary>
        public static void AddressesDelete(string mode, Objects.Commun.Addresses objadr) {
            CommunProvider.Instance.AddressesDelete(mode, objadr.FieldCode
                                                        , objadr.FieldName
                                                        , objadr.AdrCode);
        }
        /// <summary>
        /// Passes every address field and all audit values as set on objadr; nothing is defaulted
        /// here.
        /// </summary>
        public static void AddressesInsert(string mode, Objects.Commun.Addresses objadr) {
            CommunProvider.Instance.AddressesInsert(mode, objadr.FieldCode
                                                    , objadr.FieldName
                                                    , objadr.AdrCode
                                                    , objadr.CorporateName
                                                    , objadr.Address
                                                    , objadr.Country
                                                    , objadr.Governorship
                                                    , objadr.City
                                                    , objadr.GeographicalSectorCode
                                                    , objadr.PostalCode
                                                    , objadr.Phone
                                                    , objadr.Fax
                                                    , objadr.Email
                                                    , objadr.WebSite
                                                    , objadr.CreatedDate
                                                    , objadr.CreatedBy
                                                    , objadr.ModifiedDate
                                                    , objadr.ModifiedBy
                                                    , objadr.LastUpdate);
        }
        /// <summary>
        /// Same list as AddressesInsert, without CreatedDate and CreatedBy.
        /// </summary>
        public static void AddressesUpadte(string mode, Objects.Commun.Addresses objadr) {
            CommunProvider.Instance.AddressesUpdate(mode, objadr.FieldCode
                                                    , objadr.FieldName
                                                    , objadr.AdrCode
                                                    , objadr.CorporateName
                                                    , objadr.Address
                                                    , objadr.Country
                                                    , objadr.Governorship
                                                    , objadr.City
                                                    , objadr.GeographicalSectorCode
                                                    , objadr.PostalCode
                                                    , objadr.Phone
                                                    , objadr.Fax
                                                    , objadr.Email
                                                    , objadr.WebSite
                                                    , objadr.ModifiedDate
                                                    , objadr.ModifiedBy
                                                    , objadr.LastUpdate);
        }
        /// <summary>
        /// Reads one address. With several rows the last one wins; with none, a new Addresses
        /// object is returned. Each row also makes a ProjectManager.GeographicalSectorGet call to
        /// resolve the sector label in langue.
        /// </summary>
        public static Objects.Commun.Addresses AddressesGet(string mode, string fieldCode, string fieldName, string adrCode, string langue) {
            Objects.Commun.Addresses objadr = new Objects.Commun.Addresses();
            DataSet dstList = new DataSet();
            dstList = CommunProvider.Instance.AddressesGet(mode, dstList, fieldCode, fieldName, adrCode);
            if (dstList.Tables.Count != 0) {
                foreach (System.Data.DataRow row in dstList.Tables[0].Rows) {
                    objadr.FieldCode = row["FieldCode"].ToString();
                    objadr.FieldName = row["FieldName"].ToString();
                    objadr.AdrCode = row["AdrCode"].ToString();
                    objadr.CorporateName = row["CorporateName"].ToString();
                    objadr.Address = row["Address"].ToString();
                    objadr.Country = row["Country"].ToString();
                    objadr.Governorship = row["Governorship"].ToString();
                    objadr.City = row["City"].ToString();
                    objadr.GeographicalSectorCode = row["GeographicalSectorCode"].ToString();
                    // The label starts empty so that it has a value before the sector lookup
                    // replaces it.
                    objadr.GeographicalSectorLabel = string.Empty;
                    // ToString never returns null for a column value, DBNull included, so this
                    // test always passes and the sector lookup also runs for an empty code. The
                    // lookup uses mode SectorCode with empty secondary filters.
                    if (objadr.GeographicalSectorCode != null) {
                        objadr.GeographicalSectorLabel = ProjectManager.GeographicalSectorGet("SectorCode",
                                                                                                objadr.GeographicalSectorCode,
                                                                                                "",
                                                                                                "",
                                                                                                langue).Label;
                    }
                    objadr.PostalCode = row["PostalCode"].ToString();
                    objadr.Phone = row["Phone"].ToString();
                    objadr.Fax = row["Fax"].ToString();
                    objadr.Email = row["Email"].ToString();
                    objadr.WebSite = row["WebSite"].ToString();
                    // AddressComplete is read as delivered in the provider's row; it is not
                    // assembled from the separate fields here.
                    objadr.AddressComplete = row["AddressComplete"].ToString();

                    if (row["CreatedDate"] != System.DBNull.Value) {
                        objadr.CreatedDate = Convert.ToDateTime(row["CreatedDate"]);
                    }
                    else {
                        objadr.CreatedDate = DateTime.Now;
                    }

                    objadr.CreatedBy = row["CreatedBy"].ToString();

                    if (row["ModifiedDate"] != System.DBNull.Value) {
                        objadr.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"]);
                    }
                    else {
                        objadr.ModifiedDate = DateTime.Now;
                    }

                    objadr.ModifiedBy = row["ModifiedBy"].ToString();

                    if (row["LastUpdate"] != System.DBNull.Value) {
                        objadr.LastUpdate = Convert.ToDateTime(row["LastUpdate"]);
                    }
                    else {
                        objadr.LastUpdate = DateTime.Now;
                    }
                }
            }
            dstList.Clear();
            dstList.Dispose();
            return objadr;
        }
        /// <summary>
        /// List variant of AddressesGet. It makes one Addresses object and one sector lookup per
        /// row, in provider order, and returns an empty list when no table comes back.
        /// </summary>
        public static List<Objects.Commun.Addresses> AddressesList(string mode, string fieldCode, string fieldName, string adrCode, string langue) {
            List<Objects.Commun.Addresses> objCol = new List<Objects.Commun.Addresses>();
            DataSet dstList = new DataSet();
            dstList = CommunProvider.Instance.AddressesList(mode, dstList, fieldCode, fieldName, adrCode);
            if (dstList.Tables.Count != 0) {
                foreach (System.Data.DataRow row in dstList.Tables[0].Rows) {
                    Objects.Commun.Addresses objadr = new Objects.Commun.Addresses();
                    objadr.FieldCode = row["FieldCode"].ToString();
                    objadr.FieldName = row["FieldName"].ToString();
                    objadr.AdrCode = row["AdrCode"].ToString();
                    objadr.CorporateName = row["CorporateName"].ToString();
                    objadr.Address = row["Address"].ToString();
                    objadr.Country = row["Country"].ToString();
                    objadr.Governorship = row["Governorship"].ToString();
                    objadr.City = row["City"].ToString();
                    objadr.GeographicalSectorCode = row["GeographicalSectorCode"].ToString();
                    objadr.GeographicalSectorLabel = string.Empty;
                    if (objadr.GeographicalSectorCode != null) {
                        objadr.GeographicalSectorLabel = ProjectManager.GeographicalSectorGet("SectorCode",
                                                                                                objadr.GeographicalSectorCode,
                                                                                                "",
                                                                                                "",
                                                                                                langue).Label;
                    }
                    objadr.PostalCode = row["PostalCode"].ToString();
                    objadr.Phone = row["Phone"].ToString();
                    objadr.Fax = row["Fax"].ToString();
                    objadr.Email = row["Email"].ToString();
                    objadr.WebSite = row["WebSite"].ToString();
                    objadr.AddressComplete = row["AddressComplete"].ToString();

                    if (row["CreatedDate"] != System.DBNull.Value) {
                        objadr.CreatedDate = Convert.ToDateTime(row["CreatedDate"]);
                    }
                    else {
                        objadr.CreatedDate = DateTime.Now;
                    }
                    objadr.CreatedBy = row["CreatedBy"].ToString();
                    if (row["ModifiedDate"] != System.DBNull.Value) {
                        objadr.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"]);
                    }
                    else {
                        objadr.ModifiedDate = DateTime.Now;
                    }
                    objadr.ModifiedBy = row["ModifiedBy"].ToString();
                    if (row["LastUpdate"] != System.DBNull.Value) {
                        objadr.LastUpdate = Convert.ToDateTime(row["LastUpdate"]);
                    }
                    else {
                        objadr.LastUpdate = DateTime.Now;
                    }

                    objCol.Add(objadr);
                }
            }
            dstList.Clear();
            dstList.Dispose();
            return objCol;
        }
        /// <summary>
        /// Returns the raw first table. The intervening joins read its FieldCode, AddressComplete
        /// and GeographicalSectorCode columns. The provider must return at least one table.
        /// </summary>
        public static DataTable AddressesList(string mode, string fieldCode, string fieldName, string adrCode) {
            DataSet dstList = new DataSet();
            dstList = CommunProvider.Instance.AddressesList(mode, dstList, fieldCode, fieldName, adrCode);
            return dstList.Tables[0];
        }
        /// <summary>
        /// Same rule as InterveningCount: true unless a row's Count reads 0, and true when nothing
        /// comes back.
        /// </summary>
        public static Boolean AddressesCount(string mode, string fieldCode, string fieldName, string adrCode) {
            DataSet dstCount = new DataSet();
            Boolean IsThere = true;
            dstCount = CommunProvider.Instance.AddressesCount(mode, dstCount, fieldCode, fieldName, adrCode);
            if (dstCount.Tables.Count != 0) {
                foreach (System.Data.DataRow row in dstCount.Tables[0].Rows) {
                    if (row["Count"].ToString() == "0") IsThere = false;
                }
            }
            return IsThere;
        }
        #endregion

        #region MailError method
        /// <summary>
        /// Maps the error row for errorCode, passing an empty string as the provider's third
        /// argument. With several rows the last one wins; with none, a new MailError is returned.
        /// </summary>
        public static Objects.Commun.MailError MailErrorsGet(string culture, string mode, string errorCode) {
            DataSet dsMailError = new DataSet();

            dsMailError = CommunProvider.Instance.MailErrorsGet(dsMailError, mode, "", errorCode);

            Objects.Commun.MailError objMailError = new Objects.Commun.MailError();

            if (dsMailError.Tables.Count > 0) {

                foreach (System.Data.DataRow row in dsMailError.Tables[0].Rows) {
                    objMailError.ErrorCode = row["ErrorCode"].ToString();
                    objMailError.Description = row["Description"].ToString();
                    if (row["CreatedDate"] != System.DBNull.Value) {
                        objMailError.CreatedDate = Convert.ToDateTime(row["CreatedDate"]);
                    }
                    else {
                        objMailError.CreatedDate = DateTime.Now;
                    }
                    objMailError.CreatedBy = row["CreatedBy"].ToString();
                    if (row["ModifiedDate"] != System.DBNull.Value) {
                        objMailError.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"]);
                    }
                    else {
                        objMailError.ModifiedDate = DateTime.Now;
                    }
                    objMailError.ModifiedBy = row["ModifiedBy"].ToString();
                    if (row["LastUpdate"] != System.DBNull.Value) {
                        objMailError.LastUpdate = Convert.ToDateTime(row["LastUpdate"]);
                    }
                    else {
                        objMailError.LastUpdate = DateTime.Now;
                    }
                }
            }
            return objMailError;
        }

        /// <summary>
        /// Inserts with an empty mode. The provider receives the audit values in the order
        /// CreatedBy, CreatedDate, ModifiedBy, ModifiedDate, LastUpdate, with each name before its
        /// date, unlike the other inserts in this class.
        /// </summary>
        public static void MailErrorsInsert(Objects.Commun.MailError objMailError, string culture) {
            CommunProvider.Instance.MailErrorsInsert("", objMailError.ErrorCode
                                                             , objMailError.Description
                                                             , objMailError.CreatedBy
                                                             , objMailError.CreatedDate
                                                             , objMailError.ModifiedBy
                                                             , objMailError.ModifiedDate
                                                             , objMailError.LastUpdate);


        }
        #endregion


        #region Dependency method
        /// <summary>
        /// Returns the provider's dependency tables, each renamed from its own TAB column so
        /// callers can reach them by name.
        /// </summary>
        public static DataSet DependencyList(string mode, string oldValue, string value, string option) {
            DataSet dstList = new DataSet();
            dstList = CommunProvider.Instance.DependencyList(dstList, mode, oldValue, value);
            for (int i = 0; i < dstList.Tables.Count; i++) {
                foreach (System.Data.DataRow row in dstList.Tables[i].Rows) {
                    // Every row renames its table, so the last row's TAB value wins. A table with
                    // no rows keeps the provider's name. Giving two tables the same TAB value
                    // makes the TableName setter throw DuplicateNameException.
                    dstList.Tables[i].TableName = row["TAB"].ToString();
                }
            }
            return dstList;
        }

        /// <summary>
        /// Forwards mode, the old value and the new value to the provider, which performs the
        /// update.
        /// </summary>
        public static void DependencyUpdate(string mode, string oldValue, string value) {
            CommunProvider.Instance.DependencyUpdate(mode, oldValue, value);
        }
        #endregion


        #region Trace methods
        /// <summary>
        /// Reads one trace and resolves each label through a separate call. Nature and type go
        /// through ReferencesGetLabel in culture, the project label through
        /// ProjectManager.ProjectsGet, and the form label through ProjectManager.FormHeadersGet.
        /// With several rows the last one wins.
        /// </summary>
        public static Objects.Commun.Trace TraceGet(string mode, string traceCode, string culture) {
            Objects.Commun.Trace objTrace = new Objects.Commun.Trace();
            DataSet dstTrace = new DataSet();

            dstTrace = CommunProvider.Instance.TracesGet(dstTrace, mode, traceCode);
            if (dstTrace.Tables.Count > 0) {

                foreach (System.Data.DataRow row in dstTrace.Tables[0].Rows) {

                    objTrace.TraceCode = row["TraceCode"].ToString();
                    objTrace.TraceNatureCode = row["TraceNatureCode"].ToString();
                    // The nature and type labels use the TRACENATURE and TRACETYPE keywords with
                    // mode KeyCode, so the provider mode becomes KeyCode plus culture.
                    objTrace.TraceNatureLabel = ReferencesGetLabel("KeyCode", objTrace.TraceNatureCode, "TRACENATURE", culture);
                    objTrace.TraceTypeCode = row["TraceTypeCode"].ToString();
                    objTrace.TraceTypeLabel = ReferencesGetLabel("KeyCode", objTrace.TraceTypeCode, "TRACETYPE", culture);
                    objTrace.TraceValue = row["TraceValue"].ToString();
                    objTrace.ProjectCode = row["ProjectCode"].ToString();
                    objTrace.ProjectLabel = ProjectManager.ProjectsGet("ProjectCode", objTrace.ProjectCode, "", culture).ProjectLabel;
                    objTrace.PatientCode = row["PatientCode"].ToString();
                    objTrace.FormCode = row["FormCode"].ToString();
                    // The form is looked up by project code and form code together. ActionLabel is
                    // then set to the form's ReducedLabel, not to a label of its own.
                    objTrace.FormLabel = ProjectManager.FormHeadersGet("FormCode", objTrace.ProjectCode, objTrace.FormCode, culture).ReducedLabel;
                    objTrace.ActionCode = row["ActionCode"].ToString();
                    objTrace.ActionLabel = objTrace.FormLabel;
                    // Dates go through ToString before Convert.ToDateTime, so all three date
                    // columns must be non-null; an empty string throws FormatException, unlike the
                    // DBNull fallback used elsewhere. TraceDateLabel is the date formatted in the
                    // current thread culture.
                    objTrace.CreatedDate = Convert.ToDateTime(row["CreatedDate"].ToString());
                    objTrace.TraceDateLabel = objTrace.CreatedDate.ToString();
                    objTrace.CreatedBy = row["CreatedBy"].ToString();
                    objTrace.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"].ToString());
                    objTrace.ModifiedBy = row["ModifiedBy"].ToString();
                    objTrace.LastUpdate = Convert.ToDateTime(row["LastUpdate"].ToString());
                }
            }

            dstTrace.Clear();
            dstTrace.Dispose();

            return objTrace;
        }

        /// <summary>
        /// Lists the traces matching all the filters and fills their labels through a join rather
        /// than per-row lookups. All form headers, all projects and all references are loaded once,
        /// merged beside the trace table and related by code.
        /// </summary>
        public static List<Objects.Commun.Trace> TraceList(string mode, string traceCode, string traceNatureCode, string traceTypeCode, string traceValue,
                                                    string projectCode, string patientCode, string formCode, string actionCode, string culture) {
            DataSet dstTraces = new DataSet();

            List<Objects.Commun.Trace> lstTraces = new List<Objects.Commun.Trace>();

            dstTraces = CommunProvider.Instance.TracesList(dstTraces, mode, traceCode, traceNatureCode, traceTypeCode, traceValue, projectCode,
                                                            patientCode, formCode, actionCode);
            if (dstTraces.Tables.Count > 0) {

                DataSet dstRefs = new DataSet();
                DataTable dtForm = new DataTable();
                DataTable dtProject = new DataTable();
                // Mode All plus culture with an empty keyword returns every reference. The view
                // below splits it into the TRACENATURE and TRACETYPE tables.
                DataTable dtReferences = ReferencesList("All", culture, "");

                // Both lists are read with mode ALL and empty filters into the same helper
                // DataSet, and only the first table of each returned set is kept.
                dtForm = ProjectProvider.Instance.FormHeadersList("ALL", dstRefs, "", "").Tables[0];
                dtProject = ProjectProvider.Instance.ProjectsList("ALL", dstRefs, "", "", "").Tables[0];

                dtForm.TableName = "Forms";
                dtProject.TableName = "Projects";

                // The view is reused. Each ToTable call copies the rows that pass the filter at
                // that moment, so changing RowFilter afterwards does not alter the TraceNature
                // table already merged.
                DataView dw = dtReferences.DefaultView;
                dw.RowFilter = "KeyWord='TRACENATURE'";
                dstTraces.Merge(dtForm);
                dstTraces.Merge(dtProject);
                dstTraces.Merge(dw.ToTable("TraceNature"));
                dw.RowFilter = string.Empty;
                dw.RowFilter = "KeyWord='TRACETYPE'";
                dstTraces.Merge(dw.ToTable("TraceType"));

                // The traces are Tables[0] because they were in the set before anything was
                // merged. Forms are related by FormCode only, so one trace can match the same form
                // code under several projects; the loop below keeps only the form whose
                // ProjectCode equals the trace's.
                dstTraces.Relations.Add("Trace&Forms", dstTraces.Tables[0].Columns["FormCode"], dstTraces.Tables["Forms"].Columns["FormCode"], false);
                dstTraces.Relations.Add("Trace&Projects", dstTraces.Tables[0].Columns["ProjectCode"], dstTraces.Tables["Projects"].Columns["ProjectCode"], false);
                dstTraces.Relations.Add("Trace&TraceNature", dstTraces.Tables[0].Columns["TraceNatureCode"], dstTraces.Tables["TraceNature"].Columns["Code"], false);
                dstTraces.Relations.Add("Trace&TraceType", dstTraces.Tables[0].Columns["TraceTypeCode"], dstTraces.Tables["TraceType"].Columns["Code"], false);
                // The relations have no constraints, so duplicate form or project codes and codes
                // with no lookup row are allowed and simply yield zero or several child rows.
                DataRow[] rows;

                foreach (System.Data.DataRow row in dstTraces.Tables[0].Rows) {
                    Objects.Commun.Trace objTrace = new Objects.Commun.Trace();
                    objTrace.TraceCode = row["TraceCode"].ToString();
                    objTrace.TraceNatureCode = row["TraceNatureCode"].ToString();
                    objTrace.TraceTypeCode = row["TraceTypeCode"].ToString();
                    objTrace.TraceValue = row["TraceValue"].ToString();
                    objTrace.ProjectCode = row["ProjectCode"].ToString();
                    objTrace.PatientCode = row["PatientCode"].ToString();
                    objTrace.FormCode = row["FormCode"].ToString();
                    objTrace.ActionCode = row["ActionCode"].ToString();
                    // Same non-null date requirement as in TraceGet, for all three date columns.
                    objTrace.CreatedDate = Convert.ToDateTime(row["CreatedDate"].ToString());
                    objTrace.TraceDateLabel = objTrace.CreatedDate.ToString();
                    objTrace.CreatedBy = row["CreatedBy"].ToString();
                    objTrace.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"].ToString());
                    objTrace.ModifiedBy = row["ModifiedBy"].ToString();
                    objTrace.LastUpdate = Convert.ToDateTime(row["LastUpdate"].ToString());

                    //Form and Project label
                    rows = row.GetChildRows("Trace&Forms");
                    foreach (DataRow r in rows) {
                        // For example, a trace with ProjectCode P1 and FormCode F1, whose form
                        // code also exists under P2, takes its FormLabel only from the P1 row.
                        // With no match, FormLabel and ActionLabel keep the values a new Trace
                        // holds.
                        if (r["ProjectCode"].ToString() == objTrace.ProjectCode) {
                            objTrace.FormLabel = r["ReducedLabel"].ToString();
                            objTrace.ActionLabel = objTrace.FormLabel;
                        }
                    }

                    // If several project rows share the code, the last one's label wins.
                    rows = row.GetChildRows("Trace&Projects");
                    foreach (DataRow r in rows) {
                        objTrace.ProjectLabel = r["ProjectLabel"].ToString();
                    }

                    // The nature and type labels come from the language-specific Label column of
                    // the references loaded for culture.
                    rows = row.GetChildRows("Trace&TraceNature");
                    foreach (DataRow r in rows) {
                        objTrace.TraceNatureLabel = r["Label"].ToString();
                    }

                    rows = row.GetChildRows("Trace&TraceType");
                    foreach (DataRow r in rows) {
                        objTrace.TraceTypeLabel = r["Label"].ToString();
                    }


                    lstTraces.Add(objTrace);
                }
            }

            // The merged lookup tables are released together with the trace DataSet. The returned
            // objects hold only copied strings and dates.
            dstTraces.Clear();
            dstTraces.Dispose();


            return lstTraces;
        }

        /// <summary>
        /// Writes every trace field, the created ones included, as given. TraceCode must already be
        /// set, as CreateTrace does before calling this.
        /// </summary>
        public static void TraceInsert(Objects.Commun.Trace objTrace) {
            CommunProvider.Instance.TracesInsert(objTrace.TraceCode
                                          , objTrace.TraceNatureCode
                                          , objTrace.TraceTypeCode
                                          , objTrace.TraceValue
                                          , objTrace.ProjectCode
                                          , objTrace.PatientCode
                                          , objTrace.FormCode
                                          , objTrace.ActionCode
                                          , objTrace.CreatedDate
                                          , objTrace.CreatedBy
                                          , objTrace.ModifiedDate
                                          , objTrace.ModifiedBy
                                          , objTrace.LastUpdate);
        }

        /// <summary>
        /// Records an event in one call. It allocates a new trace code, stamps the created,
        /// modified and last-update values with the current time and user, and inserts the trace.
        /// </summary>
        public static void CreateTrace(string traceNatureCode, string traceTypeCode, string traceValue,
                                       string projectCode, string patientCode, string formCode, string actionCode, string user) {
            Objects.Commun.Trace objTrace = new Objects.Commun.Trace();
            // The code comes from CountersAllocNum under the TRACETYPE counter keyword. If the
            // counter returns no row, the code is 0.
            objTrace.TraceCode = CountersAllocNum("TRACETYPE").ToString();
            objTrace.TraceNatureCode = traceNatureCode;
            objTrace.TraceTypeCode = traceTypeCode;
            objTrace.TraceValue = traceValue;
            objTrace.ProjectCode = projectCode;
            objTrace.PatientCode = patientCode;
            objTrace.FormCode = formCode;
            objTrace.ActionCode = actionCode;
            // DateTime.Now is read three times, so the three stamps can differ by the few ticks
            // between the calls.
            objTrace.CreatedDate = DateTime.Now;
            objTrace.CreatedBy = user;
            objTrace.ModifiedDate = DateTime.Now;
            objTrace.ModifiedBy = user;
            objTrace.LastUpdate = DateTime.Now;
            TraceInsert(objTrace);
        }

        /// <summary>
        /// Sends every trace field except CreatedDate and CreatedBy, with TraceCode as the
        /// identifying value.
        /// </summary>
        public static void TraceUpdate(string mode, Objects.Commun.Trace objTrace) {

            CommunProvider.Instance.TracesUpdate(mode, objTrace.TraceCode
                                      , objTrace.TraceNatureCode
                                      , objTrace.TraceTypeCode
                                      , objTrace.TraceValue
                                      , objTrace.ProjectCode
                                      , objTrace.PatientCode
                                      , objTrace.FormCode
                                      , objTrace.ActionCode
                                      , objTrace.ModifiedDate
                                      , objTrace.ModifiedBy
                                      , objTrace.LastUpdate);
        }



        /// <summary>
        /// Delete and archive each come in two forms, one taking the Trace object and one taking
        /// only its code. Both forms forward mode and TraceCode to the same provider call.
        /// </summary>
        public static void TraceDelete(string mode, Objects.Commun.Trace objTrace) {
            CommunProvider.Instance.TracesDelete(mode, objTrace.TraceCode);
        }
        public static void TraceDelete(string mode, string traceCode) {
            CommunProvider.Instance.TracesDelete(mode, traceCode);
        }

        /// <summary>
        /// Archiving, like deletion, is identified by TraceCode alone.
        /// </summary>
        public static void TraceArchive(string mode, Objects.Commun.Trace objTrace) {
            CommunProvider.Instance.TracesArchive(mode, objTrace.TraceCode);
        }

        public static void TraceArchive(string mode, string traceCode) {
            CommunProvider.Instance.TracesArchive(mode, traceCode);
        }
        #endregion
    }
}
