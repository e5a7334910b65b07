/*
 * Shows one intervening party, chosen by key through a web part connection, in one of three panels
 * picked from a drop-down command menu: a detail sheet, an indented list of treatments that depend
 * on it, and a filterable, sortable grid of work places. The chosen key, the active panel index,
 * the work place list, its filter, its sort direction and the selected grid row all live in
 * Session, so they survive postbacks and Anthem callbacks. CheckMenu is the single switch point:
 * page load, the connection, the menu and the cancel button all route through it with the stored
 * panel index, and it fills only the visible panel.
 */
using System;
using System.Collections.Generic;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Commun.Controls {

    public partial class Modules_Parameters_Controls_InterveningDetail : UserControl {
        /// <summary>
        /// Typed view of the current profile; its Culture is passed to the data lookups below and
        /// its Theme to grid row styling.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }

        /// <summary>
        /// Key of the intervening party currently shown, stored in Session so it persists across
        /// requests; returns an empty string when nothing has been stored yet, and that empty key
        /// then flows into every lookup below.
        /// </summary>
        private string SelectedKey {
            get {
                if (Session["C_InterveningSelectedKey"] != null) {
                    return Session["C_InterveningSelectedKey"].ToString();
                }
                return "";
            }
            set {
                Session["C_InterveningSelectedKey"] = value;
            }
        }

        /// <summary>
        /// Builds the menu and renders the panel only on the first request; on later requests the
        /// controls keep their state and the handlers below refresh what changed.
        /// Session["InterveningDetailNumControl"] must already hold an int, because unboxing a null
        /// to int throws.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e) {
            if (!Page.IsPostBack) {
                FillMenu();
                CheckMenu((int)Session["InterveningDetailNumControl"]);
                MenuAutorization();
                InitializationGlobalisation();
            }
        }

        private void InitializationGlobalisation() {
            LblInterveningKey.Text = Resources.Commun.LblIntervening + " : ";
            LblName.Text = Resources.Commun.LblName + " : ";
            LblFirstName.Text = Resources.Commun.LblFirstName + " : ";
            LblFunction.Text = Resources.Commun.LblFunction + " : ";
            LblSpeciality.Text = Resources.Commun.LblSpeciality + " : ";
            LblType.Text = Resources.Commun.LblType + " : ";
            LblConfidentInfo.Text = Resources.Commun.LblConfidentInfo + " : ";
            LblPhone.Text = Resources.Commun.LblPhone + " : ";
            LblAddress.Text = Resources.Commun.LblAddress + " : ";
            LblEmail.Text = Resources.Commun.LblEmail + " : ";
            LblCreatedBy.Text = Resources.Commun.LblCreatedBy + " : ";
            LblCreatedDate.Text = Resources.Commun.LblAt + " : ";
            LblModifiedBy.Text = Resources.Commun.LblModifiedBy + " : ";
            LblModifiedDate.Text = Resources.Commun.LblAt + " : ";
            ImgBtnMedicalStructFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnMedicalStructFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnMedicalStructFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnMedicalStructFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnMedicalStructFilter5.ToolTip = Resources.Commun.LblFilter;
            GVMedicalStruct.Columns[0].HeaderText = Resources.Projects.LblCorporateName;
            GVMedicalStruct.Columns[1].HeaderText = Resources.Projects.LblStructType;
            GVMedicalStruct.Columns[2].HeaderText = Resources.Commun.LblPhone;
            GVMedicalStruct.Columns[3].HeaderText = Resources.Commun.LblGeographicalSector;
            GVMedicalStruct.Columns[4].HeaderText = Resources.Projects.LblAdr;
            GVMedicalStruct.UpdateAfterCallBack = true;
        }

        private void MenuAutorization() {
        }

        /// <summary>
        /// Consumer end of the web part connection named FournisseurConsommateur; the provider
        /// passes an object exposing the selected key. The active panel is reloaded only when the
        /// key actually changes, so repeated notifications with the same key cause no data access.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Commun.IPartageInterveningCode c) {
            if (SelectedKey != c.SelectedKey) {
                SelectedKey = c.SelectedKey;
                CheckMenu((int)Session["InterveningDetailNumControl"]);
            }
        }

        /// <summary>
        /// Builds one drop-down root item (an arrow image) with three sub-items whose order
        /// matters: positions 0, 1 and 2 are the panel indexes used by CheckMenu and by
        /// GetSelectedMenuItem to pick the title, and the command names are matched in
        /// MnuDetail_MenuItemClick.
        /// </summary>
        private void FillMenu() {
            Objects.Commun.Commun.SetStyleMnuCmd(MnuDetail);
            MnuDetail.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuViewDetail, "Detail"));
            MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuDependencyList, "ListDep"));
            MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuWorkPlace, "WorkPlace"));
        }

        /// <summary>
        /// Copies the text of the sub-item at the given index into the title, or clears the title
        /// when the index is past the last sub-item; for example, index 3 with three sub-items
        /// gives an empty title.
        /// </summary>
        private void GetSelectedMenuItem(int numcontrol) {
            if (MnuDetail.Items[0].SubItems.Count > numcontrol) {
                LblTitle.Text = MnuDetail.Items[0].SubItems[numcontrol].Text ?? "";
                return;
            }
            LblTitle.Text = "";
        }

        /// <summary>
        /// Shows exactly one of the three panels and fills it: 0 for detail, 1 for dependencies, 2
        /// for work places. Any other value leaves panel visibility and contents as they were but
        /// still updates the title.
        /// </summary>
        private void CheckMenu(int numControl) {
            if (numControl == 0) {
                PnlDetail.Visible = true;
                PnlDep.Visible = false;
                PnlVisibilityWorkPlaces.Visible = false;
                FillDetail();
            } else if (numControl == 1) {
                PnlDetail.Visible = false;
                PnlDep.Visible = true;
                PnlVisibilityWorkPlaces.Visible = false;
                FillDep(SelectedKey, "INTERVENINGKEY");
            } else if (numControl == 2) {
                PnlDetail.Visible = false;
                PnlDep.Visible = false;
                PnlVisibilityWorkPlaces.Visible = true;
                // The filter boxes are restored first because FilterGridViewMedicalStruct reads
                // its criteria from those boxes.
                PositionFilterMedicalStruct();
                FilterGridViewMedicalStruct();
            }
            GetSelectedMenuItem(numControl);
        }

        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e) {
        }

        /// <summary>
        /// Discards on-screen changes by re-rendering the current panel from the data source.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e) {
            CheckMenu((int)Session["InterveningDetailNumControl"]);
        }

        /// <summary>
        /// Stores the chosen panel index in Session before rendering, so cancel, connection updates
        /// and reloads reopen the same panel; unknown command names are ignored.
        /// </summary>
        protected void MnuDetail_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e) {
            switch (e.CommandName) {
                case "Detail":
                    Session["InterveningDetailNumControl"] = 0;
                    CheckMenu((int)Session["InterveningDetailNumControl"]);
                    break;
                case "ListDep":
                    Session["InterveningDetailNumControl"] = 1;
                    CheckMenu((int)Session["InterveningDetailNumControl"]);
                    break;
                case "WorkPlace":
                    Session["InterveningDetailNumControl"] = 2;
                    CheckMenu((int)Session["InterveningDetailNumControl"]);
                    break;
            }
        }

        /// <summary>
        /// Loads the intervening party by code for the current culture and copies each field into
        /// its label.
        /// </summary>
        private void FillDetail() {
            Objects.Commun.Intervening intervening = BLL.CommunManager.InterveningGet("Code", SelectedKey, Profile.Culture);
            LblDataInterveningKey.Text = intervening.InterveningKey;
            LblDataName.Text = intervening.Name;
            LblDataFirstName.Text = intervening.FirstName;
            LblDataFunction.Text = intervening.FunctionLabel;
            LblDataSpeciality.Text = intervening.SpecialityLabel;
            LblDataType.Text = intervening.InterveningTypeLabel;
            LblDataConfidentInfo.Text = intervening.ConfidentialInformation;
            LblDataPhone.Text = intervening.Phone;
            LblDataCreatedBy.Text = intervening.CreatedBy;
            // DateTime.MinValue marks a missing date here and is shown as an empty label instead
            // of the minimum date.
            if (intervening.CreatedDate != DateTime.MinValue) {
                LblDataCreatedDate.Text = intervening.CreatedDate.ToShortDateString();
            } else {
                LblDataCreatedDate.Text = "";
            }
            LblDataModifiedBy.Text = intervening.ModifiedBy;
            if (intervening.ModifiedDate != DateTime.MinValue) {
                LblDataModifiedDate.Text = intervening.ModifiedDate.ToShortDateString();
            } else {
                LblDataModifiedDate.Text = "";
            }
            LblDataAddress.Text = intervening.Address;
            LblDataEmail.Text = intervening.Email;
            // The photo is served by a separate page, keyed by the intervening key in the query
            // string.
            ImgIntervening.ImageUrl = "~/Modules/Commun/WebUI/ParameterPhoto.aspx?NumTraitement=ImgInterv&InterveningKey=" + intervening.InterveningKey;
            ShowConfidentialInformation();
            ImgIntervening.Visible = true;
            // Every data label is flagged so Anthem re-renders it in the callback response; an
            // unflagged label would keep showing the previous value after a callback.
            LblDataInterveningKey.UpdateAfterCallBack = true;
            ImgIntervening.UpdateAfterCallBack = true;
            LblDataName.UpdateAfterCallBack = true;
            LblDataFirstName.UpdateAfterCallBack = true;
            LblDataFunction.UpdateAfterCallBack = true;
            LblDataSpeciality.UpdateAfterCallBack = true;
            LblDataType.UpdateAfterCallBack = true;
            LblDataConfidentInfo.UpdateAfterCallBack = true;
            LblDataPhone.UpdateAfterCallBack = true;
            LblDataCreatedBy.UpdateAfterCallBack = true;
            LblDataCreatedDate.UpdateAfterCallBack = true;
            LblDataModifiedBy.UpdateAfterCallBack = true;
            LblDataModifiedDate.UpdateAfterCallBack = true;
            LblDataAddress.UpdateAfterCallBack = true;
            LblDataEmail.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Looks up the signed-in user by name and shows the confidential information label and
        /// value only when the user's access code is exactly "1"; any other code hides both.
        /// </summary>
        private void ShowConfidentialInformation() {
            Objects.Users.User user = BLL.UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);
            if (user.AccesCode == "1") {
                LblConfidentInfo.Visible = true;
                LblDataConfidentInfo.Visible = true;
            } else {
                LblConfidentInfo.Visible = false;
                LblDataConfidentInfo.Visible = false;
            }
            LblConfidentInfo.UpdateAfterCallBack = true;
            LblDataConfidentInfo.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Returns the distinct module codes in ascending order. The passed list is sorted in place
        /// by ModuleCode, so the caller's list order changes; duplicates are dropped with a linear
        /// Contains check.
        /// </summary>
        private List<string> Nummodule(List<Objects.Commun.Treatment> lstobjtreat) {
            lstobjtreat.Sort(new Objects.Commun.TreatmentCollection(SortDirection.Ascending.ToString(), "ModuleCode"));
            List<string> modules = new List<string>();
            foreach (Objects.Commun.Treatment treatment in lstobjtreat) {
                if (!modules.Contains(treatment.ModuleCode)) {
                    modules.Add(treatment.ModuleCode);
                }
            }
            return modules;
        }

        /// <summary>
        /// Returns the treatments whose ModuleCode equals the given module, in the ascending
        /// ModuleCode order that is also applied in place to the passed list.
        /// </summary>
        private List<Objects.Commun.Treatment> GetTreatmentByModule(List<Objects.Commun.Treatment> lstobjtreat, string module) {
            lstobjtreat.Sort(new Objects.Commun.TreatmentCollection(SortDirection.Ascending.ToString(), "ModuleCode"));
            List<Objects.Commun.Treatment> result = new List<Objects.Commun.Treatment>();
            foreach (Objects.Commun.Treatment treatment in lstobjtreat) {
                if (treatment.ModuleCode == module) {
                    result.Add(treatment);
                }
            }
            return result;
        }

        /// <summary>
        /// Requires the list sorted by Orderdep ascending. Rewrites Orderdep in place so that the
        /// level rises by at most one per treatment whenever the original value exceeds the previous
        /// one. For example, 0,0,2,5,5 becomes 0,0,1,2,2.
        /// </summary>
        private void GetTreatmentPus(List<Objects.Commun.Treatment> lstobjtreat) {
            int level = 0;
            int prev = 0;
            foreach (Objects.Commun.Treatment treatment in lstobjtreat) {
                if (treatment.Orderdep > prev) {
                    level++;
                }
                prev = treatment.Orderdep;
                treatment.Orderdep = level;
            }
        }

        /// <summary>
        /// Builds the dependency text as raw HTML in LblDep: a heading, then for each module its
        /// treatments sorted by Orderdep, with levels renumbered by GetTreatmentPus and styled by
        /// depth. An empty result shows the empty-dependency message instead.
        /// </summary>
        private void FillDep(string code, string keyWord) {
            List<Objects.Commun.Treatment> treatments = Objects.Commun.Commun.DependencyList("00", keyWord, code, Profile.Culture);
            if (treatments.Count > 0) {
                List<string> modules = Nummodule(treatments);
                LblDep.Text = "<span style='color: #993333'><strong>" + Resources.Commun.LblNbUsedTreat + ": </strong></span></BR>";
                foreach (string module in modules) {
                    List<Objects.Commun.Treatment> moduleTreatments = GetTreatmentByModule(treatments, module);
                    // GetTreatmentPus needs ascending Orderdep to compress the levels correctly.
                    moduleTreatments.Sort(new Objects.Commun.TreatmentCollection(SortDirection.Ascending.ToString(), "Orderdep"));
                    GetTreatmentPus(moduleTreatments);
                    foreach (Objects.Commun.Treatment treatment in moduleTreatments) {
                        // Level 0 is bold and deeper levels get lighter colours; a renumbered
                        // level above 3 adds no line. For example, original values 0,1,2,3,4
                        // become levels 0 to 4, and the last treatment is not shown.
                        switch (treatment.Orderdep) {
                            case 0:
                                LblDep.Text += "<span style='color: #7E8296'><strong>-" + treatment.TreatmentLabel + "</strong></span></BR>";
                                break;
                            case 1:
                                LblDep.Text += "<span style='color: #7E8296'>&nbsp;-" + treatment.TreatmentLabel + "</span></BR>";
                                break;
                            case 2:
                                LblDep.Text += "<span style='color: #999EB6'>&nbsp;-" + treatment.TreatmentLabel + "</span></BR>";
                                break;
                            case 3:
                                LblDep.Text += "<span style='color: #BFC5E4'>&nbsp;-" + treatment.TreatmentLabel + "</span></BR>";
                                break;
                        }
                    }
                }
            } else {
                LblDep.Text = Resources.Messages.EmptyDepandancy;
            }
        }

        /// <summary>
        /// Refills the five filter boxes from the filter object kept in Session when its Flag is
        /// set, otherwise clears them; the Session entry must already hold a MedicalStruct.
        /// </summary>
        private void PositionFilterMedicalStruct() {
            Objects.Projects.MedicalStruct filter = (Objects.Projects.MedicalStruct)Session["InterveningWorkPlaceFilter"];
            if (filter.Flag) {
                TxtMedicalStructFilterCorporateName.Text = filter.CorporateName;
                TxtMedicalStructFilterStructType.Text = filter.StructTypeLabel;
                TxtMedicalStructFilterAddressComplete.Text = filter.AddressComplete;
                TxtMedicalStructFilterSector.Text = filter.GeographicalSectorLabel;
                TxtMedicalStructFilterPhone.Text = filter.Phone;
                return;
            }
            TxtMedicalStructFilterCorporateName.Text = "";
            TxtMedicalStructFilterStructType.Text = "";
            TxtMedicalStructFilterAddressComplete.Text = "";
            TxtMedicalStructFilterSector.Text = "";
            TxtMedicalStructFilterPhone.Text = "";
        }

        /// <summary>
        /// Reloads the full work place list, keeps only rows for which IsEquals returns false on
        /// all five filter boxes, stores the result back in Session and binds it. The filter values
        /// are then written into the Session filter object with Flag set, so
        /// PositionFilterMedicalStruct restores them the next time the panel opens.
        /// </summary>
        private void FilterGridViewMedicalStruct() {
            InitializeSessionListMedicalStruct();
            List<Objects.Projects.MedicalStruct> filtered = new List<Objects.Projects.MedicalStruct>();
            foreach (Objects.Projects.MedicalStruct medicalStruct in (List<Objects.Projects.MedicalStruct>)Session["InterveningWorkPlaceList"]) {
                // Each row's Flag serves as a keep marker: it is set true, then cleared by any box
                // for which IsEquals reports true.
                medicalStruct.Flag = true;
                if (Objects.Commun.Commun.IsEquals(TxtMedicalStructFilterCorporateName, medicalStruct.CorporateName)) {
                    medicalStruct.Flag = false;
                }
                if (Objects.Commun.Commun.IsEquals(TxtMedicalStructFilterStructType, medicalStruct.StructTypeLabel)) {
                    medicalStruct.Flag = false;
                }
                if (Objects.Commun.Commun.IsEquals(TxtMedicalStructFilterAddressComplete, medicalStruct.AddressComplete)) {
                    medicalStruct.Flag = false;
                }
                if (Objects.Commun.Commun.IsEquals(TxtMedicalStructFilterSector, medicalStruct.GeographicalSectorLabel)) {
                    medicalStruct.Flag = false;
                }
                if (Objects.Commun.Commun.IsEquals(TxtMedicalStructFilterPhone, medicalStruct.Phone)) {
                    medicalStruct.Flag = false;
                }
                if (medicalStruct.Flag) {
                    filtered.Add(medicalStruct);
                }
            }
            Session["InterveningWorkPlaceList"] = filtered;
            Objects.Projects.MedicalStruct filter = (Objects.Projects.MedicalStruct)Session["InterveningWorkPlaceFilter"];
            filter.Flag = true;
            filter.CorporateName = TxtMedicalStructFilterCorporateName.Text;
            filter.StructTypeLabel = TxtMedicalStructFilterStructType.Text;
            filter.AddressComplete = TxtMedicalStructFilterAddressComplete.Text;
            filter.GeographicalSectorLabel = TxtMedicalStructFilterSector.Text;
            filter.Phone = TxtMedicalStructFilterPhone.Text;
            FillGridViewMedicalStruct();
        }

        /// <summary>
        /// Binds whatever list is in Session and re-applies the stored selected row index, which
        /// must already be an int in Session.
        /// </summary>
        private void FillGridViewMedicalStruct() {
            GVMedicalStruct.DataSource = Session["InterveningWorkPlaceList"];
            GVMedicalStruct.DataBind();
            InitializeSessionMedicalStruct((int)Session["InterveningWorkPlaceCurrentIndex"]);
            GVMedicalStruct.UpdateAfterCallBack = true;
        }

        private void InitializeSessionListMedicalStruct() {
            // Reloads from the data layer on every call, so each filter pass starts from the full
            // list rather than narrowing the previously filtered one.
            Session["InterveningWorkPlaceList"] = BLL.ProjectManager.VisibilityWorkPlaces("Doctor", "1", 100, "", "", SelectedKey, "", Profile.Culture);
        }

        /// <summary>
        /// Keeps the grid selection and its Session copy in step, so rebinding after sorting or
        /// filtering restores the same row position.
        /// </summary>
        private void InitializeSessionMedicalStruct(int value) {
            GVMedicalStruct.SelectedIndex = value;
            Session["InterveningWorkPlaceCurrentIndex"] = value;
            GVMedicalStruct.UpdateAfterCallBack = true;
        }

        protected void GVMedicalStruct_RowDataBound(object sender, GridViewRowEventArgs e) {
            // Per-row attributes come from a shared helper that uses the user's theme.
            Objects.Commun.Commun.RowAddAttributes(e, this, Page, Profile.Theme);
        }

        protected void GVMedicalStruct_SelectedIndexChanging(object sender, GridViewSelectEventArgs e) {
            InitializeSessionMedicalStruct(e.NewSelectedIndex);
        }

        /// <summary>
        /// Toggles the stored direction on every sort, whichever column is clicked. When no
        /// direction is stored, it starts as Ascending and is flipped at once, so the first sort is
        /// Descending. The Session list is sorted in place and rebound, and the grid keeps the
        /// stored selected index rather than following the row.
        /// </summary>
        protected void GVMedicalStruct_Sorting(object sender, GridViewSortEventArgs e) {
            if (Session["RefSortDirection"] == null) {
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            }
            if (Session["RefSortDirection"].ToString().Equals(SortDirection.Ascending.ToString())) {
                Session["RefSortDirection"] = SortDirection.Descending.ToString();
            } else {
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            }
            Session["SortExpression"] = e.SortExpression;
            ((List<Objects.Projects.MedicalStruct>)Session["InterveningWorkPlaceList"]).Sort(new Objects.Projects.MedicalStructCollection(Session["RefSortDirection"].ToString(), Session["SortExpression"].ToString()));
            FillGridViewMedicalStruct();
        }

        /// <summary>
        /// Applies the filter, then moves the selection to the first row of the filtered list.
        /// </summary>
        protected void ImgBtnMedicalStructFilter1_Click(object sender, ImageClickEventArgs e) {
            FilterGridViewMedicalStruct();
            InitializeSessionMedicalStruct(0);
        }
    }
}
