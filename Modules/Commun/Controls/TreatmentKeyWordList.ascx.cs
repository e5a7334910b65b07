/*
 * Lists the modules, filterable by label, and publishes the selected module code to connected web
 * parts by handing itself out as the connection provider. The code lives in Session, so the
 * selection made here is what consumers read through CodeModule, and it survives postbacks.
 */
using System;
using System.Collections.Generic;
using System.Web.UI;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Commun.Controls {

    public partial class Modules_Parameters_Controls_TreatmentKeyWordList : UserControl, Objects.Commun.IPartageCodeModule {
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }

        /// <summary>
        /// On the first request, loads the module list, then reselects the code already held in
        /// Session or, when none is stored, the first item.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e) {
            AddSabierToControls();
            if (!IsPostBack) {
                ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
                Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
                Session["ModuleList"] = BLL.CommunManager.ReferencesList("AllKey", Profile.Culture, "", "MNUMODULE");
                FillLst((List<Objects.Commun.Reference>)Session["ModuleList"]);
                if (!string.IsNullOrEmpty(CodeModule)) {
                    lstRef.SelectedValue = CodeModule;
                    CodeModule = lstRef.SelectedValue;
                    return;
                }
                if (lstRef.Items.Count > 0) {
                    lstRef.SelectedIndex = 0;
                    CodeModule = lstRef.SelectedValue;
                }
            }
        }

        private void AddSabierToControls() {
        }

        /// <summary>
        /// Session-backed selected module code, returning an empty string when nothing is stored;
        /// hidden from web part personalization and property editing.
        /// </summary>
        [Personalizable(false)]
        [WebBrowsable(false)]
        public string CodeModule {
            get {
                if (Session["P_CodeModule"] != null) {
                    return Session["P_CodeModule"].ToString();
                }
                return "";
            }
            set {
                Session["P_CodeModule"] = value;
            }
        }

        /// <summary>
        /// Provider end of the FournisseurConsommateur connection; consumers receive this control
        /// itself.
        /// </summary>
        [ConnectionProvider("FournisseurConsommateur")]
        public Objects.Commun.IPartageCodeModule PartageCodeModule() {
            return this;
        }

        protected void lstTreat_SelectedIndexChanged(object sender, EventArgs e) {
            // Stores the new module code and clears Flag on the treatment filter kept in Session,
            // which must already hold a Treatment.
            CodeModule = lstRef.SelectedValue;
            ((Objects.Commun.Treatment)Session["TreatmentFilter"]).Flag = false;
        }

        /// <summary>
        /// Rebinds the list with labels as text and codes as values, then sorts it through the
        /// shared helper.
        /// </summary>
        private void FillLst(List<Objects.Commun.Reference> listreference) {
            lstRef.Items.Clear();
            lstRef.DataSource = listreference;
            lstRef.DataTextField = "Label";
            lstRef.DataValueField = "Code";
            lstRef.DataBind();
            Objects.Commun.Commun.SortLst(lstRef, true);
            lstRef.AutoUpdateAfterCallBack = true;
        }

        /// <summary>
        /// Reloads the modules and keeps those for which IsEquals returns false against the search
        /// box.
        /// </summary>
        private void FindRef() {
            Session["ModuleList"] = BLL.CommunManager.ReferencesList("AllKey", Profile.Culture, "", "MNUMODULE");
            List<Objects.Commun.Reference> filtered = new List<Objects.Commun.Reference>();
            foreach (Objects.Commun.Reference reference in (List<Objects.Commun.Reference>)Session["ModuleList"]) {
                reference.Flag = true;
                if (Objects.Commun.Commun.IsEquals(TxtFindRef, reference.Label)) {
                    reference.Flag = false;
                }
                if (reference.Flag) {
                    filtered.Add(reference);
                }
            }
            FillLst(filtered);
        }

        /// <summary>
        /// After filtering, selects the first remaining module, or clears the code when nothing
        /// matches, so the stored code follows the list's new selection.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e) {
            FindRef();
            if (lstRef.Items.Count != 0) {
                lstRef.SelectedValue = lstRef.Items[0].Value;
                CodeModule = lstRef.SelectedValue;
            } else {
                CodeModule = "";
            }
            TxtFindRef.AutoUpdateAfterCallBack = true;
        }
    }
}
