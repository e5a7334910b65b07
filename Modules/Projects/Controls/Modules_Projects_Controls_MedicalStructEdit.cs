/*
 * Shows and edits one medical structure taken from a list held in session, together with its
 * address, inside a window opened by another page. The record's position comes from two session
 * integers, a row index within a page and a page index; FillEdit turns them into a list position
 * and loads the form, and AddressEdit fills the address fields. The navigation buttons change
 * those two integers, reload the form and reload the opener window. Save writes the edited record
 * and its address back through the BLL managers. Choosing "NEW" in either dropdown swaps in a
 * small subform that inserts a new structure type or geographical sector and then selects it.
 * Session["MedicalStructCurrentIndex"] and Session["MedicalStructCurrentPageIndex"] must already
 * hold ints before the first load, because they are cast directly.
 */
namespace Modules.Projects.Controls {
    
    
    public class Modules_Projects_Controls_MedicalStructEdit : System.Web.UI.UserControl {
        
        /// <summary>
        /// ImgBtnDebut, ImgBtnPrevPage, ImgBtnPrés, ImgBtnSuiv, ImgBtnNextPage and ImgBtnFin move
        /// through CurrentViewList. Each click handler changes the session page index and row
        /// index, refills the form and reloads the opener.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnDebut;
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnPrevPage;
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnPrés;
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnSuiv;
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnNextPage;
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnFin;
        
        /// <summary>
        /// ImgBtnNew redirects to the creation page, ImgBtnSave writes the current record and
        /// ImgBtnCancel closes the window without saving.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnNew;
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnSave;
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        
        protected global::System.Web.UI.WebControls.Panel PnlMenu;
        
        protected global::System.Web.UI.WebControls.Label LblCorporateName;
        
        protected global::System.Web.UI.WebControls.TextBox TxtCorporateName;
        
        protected global::System.Web.UI.WebControls.RequiredFieldValidator Val2;
        
        protected global::System.Web.UI.WebControls.Label LblStructType;
        
        /// <summary>
        /// Filled by FillDrpStructType. Selecting the value "NEW" hides the main panel and shows
        /// PnlNewReferenciel.
        /// </summary>
        protected global::System.Web.UI.WebControls.DropDownList DrpStructType;
        
        protected global::System.Web.UI.WebControls.Label LblGeographicalSector;
        
        /// <summary>
        /// Filled by FillDrpGeographicalStruct. Selecting the value "NEW" hides the main panel and
        /// shows PnlNewGeographicalStruct.
        /// </summary>
        protected global::System.Web.UI.WebControls.DropDownList DrpGeographicalSector;

        protected global::System.Web.UI.WebControls.Label LblConfidentInfo;
        
        protected global::System.Web.UI.WebControls.TextBox TxtConfidentInfo;
        
        protected global::System.Web.UI.WebControls.Label LblComment;
        
        protected global::System.Web.UI.WebControls.TextBox TxtComment;
        
        protected global::System.Web.UI.WebControls.Label LblAdress;
        
        protected global::System.Web.UI.WebControls.TextBox TxtAdress;
        
        protected global::System.Web.UI.WebControls.Label LblCountry;
        
        protected global::System.Web.UI.WebControls.TextBox TxtCountry;
        
        protected global::System.Web.UI.WebControls.Label LblGovernorship;
        
        protected global::System.Web.UI.WebControls.TextBox TxtGovernorship;
        
        protected global::System.Web.UI.WebControls.Label LblCity;
        
        protected global::System.Web.UI.WebControls.TextBox TxtCity;
        
        protected global::System.Web.UI.WebControls.Label LblPostalCode;
        
        protected global::System.Web.UI.WebControls.TextBox TxtPostalCode;
        
        protected global::System.Web.UI.WebControls.Label LblPhone;
        
        protected global::System.Web.UI.WebControls.TextBox TxtPhone;
        
        protected global::System.Web.UI.WebControls.Label LblFax;
        
        protected global::System.Web.UI.WebControls.TextBox TxtFax;
        
        protected global::System.Web.UI.WebControls.Label LblEmail;
        
        protected global::System.Web.UI.WebControls.TextBox TxtEmail;
        
        protected global::System.Web.UI.WebControls.Label LblWebSite;
        
        protected global::System.Web.UI.WebControls.TextBox TxtWebSite;
        
        protected global::System.Web.UI.WebControls.Panel PnlMedicalStruct;
        
        protected global::System.Web.UI.WebControls.Label LblDetail;

        protected global::System.Web.UI.WebControls.Panel PnlDetail;
        
        /// <summary>
        /// PnlNewMedicalStruct, PnlNewReferenciel and PnlNewGeographicalStruct are swapped by the
        /// dropdown handlers and the subform save and cancel handlers, so that the main form or one
        /// subform is showing.
        /// </summary>
        protected global::System.Web.UI.WebControls.Panel PnlNewMedicalStruct;
        
        /// <summary>
        /// The structure-type subform: TxtLabel holds the new label and these buttons insert it or
        /// restore the main form.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnReferencielSave;
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnReferencielCancel;
        
        protected global::System.Web.UI.WebControls.Panel PnlReferencielMenu;
        
        protected global::System.Web.UI.WebControls.Label LblTitle;
        
        protected global::System.Web.UI.WebControls.Label LblLabel;
        
        protected global::System.Web.UI.WebControls.TextBox TxtLabel;
        
        protected global::System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator3;
        
        protected global::System.Web.UI.WebControls.Panel Pnl;
        
        protected global::System.Web.UI.WebControls.Label LblDetailReferenciel;

        protected global::System.Web.UI.WebControls.Panel PnlDetailReferenciel;

        protected global::System.Web.UI.WebControls.Panel PnlNewReferenciel;
        
        /// <summary>
        /// The geographical-sector subform: TxtCode, TxtLabel1, TxtIMS and TxtETMS become the new
        /// sector's fields.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnSaveGeographicalStruct;
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnCancelGeographicalStruct;
        
        protected global::System.Web.UI.WebControls.Panel PanelEditMenu;
        
        protected global::System.Web.UI.WebControls.Label LblCode;
        
        protected global::System.Web.UI.WebControls.TextBox TxtCode;
        
        protected global::System.Web.UI.WebControls.RequiredFieldValidator RfvCode;
        
        protected global::System.Web.UI.WebControls.Label LblLabel1;
        
        protected global::System.Web.UI.WebControls.TextBox TxtLabel1;
        
        protected global::System.Web.UI.WebControls.RequiredFieldValidator RfvLabel;
        
        protected global::System.Web.UI.WebControls.Label LblIMS;
        
        protected global::System.Web.UI.WebControls.TextBox TxtIMS;
        
        protected global::System.Web.UI.WebControls.Label LblETMS;
        
        protected global::System.Web.UI.WebControls.TextBox TxtETMS;
        
        protected global::System.Web.UI.WebControls.Panel Pnl1;
        
        protected global::System.Web.UI.WebControls.Label LblDetailGeographicalStruct;

        protected global::System.Web.UI.WebControls.Panel PnlDetailGeographicalStruct;

        protected global::System.Web.UI.WebControls.Panel PnlNewGeographicalStruct;

        /// <summary>
        /// Rows per page, kept in session under "E_RowByPage" and read as 0 when absent. It is set
        /// once on first load and used as a divisor and multiplier for paging, so 0 turns paging
        /// off.
        /// </summary>
        private int RowByPage {
            get {
                if ((Session["E_RowByPage"] != null)) {
                    return System.Convert.ToInt32(Session["E_RowByPage"]);
                }
                return 0;
            }
            set {
                Session["E_RowByPage"] = value;
            }
        }
        
        /// <summary>
        /// Number of pages, kept in session under "E_NumPage" and read as 0 when absent. It is only
        /// computed on first load and only when RowByPage is not 0, so otherwise it keeps whatever
        /// value the session already had.
        /// </summary>
        private int NumPage {
            get {
                if ((Session["E_NumPage"] != null)) {
                    return System.Convert.ToInt32(Session["E_NumPage"]);
                }
                return 0;
            }
            set {
                Session["E_NumPage"] = value;
            }
        }
        
        /// <summary>
        /// The list of structures being browsed. When the session key is absent, the getter stores
        /// a new empty list so callers never receive null. This control only reads entries and
        /// edits their fields; it never adds or removes items.
        /// </summary>
        private System.Collections.Generic.List<Objects.Projects.MedicalStruct> CurrentViewList {
            get {
                if ((Session["MedicalStructSectorCurrentViewList"] != null)) {
                    return ((System.Collections.Generic.List<Objects.Projects.MedicalStruct>)(Session["MedicalStructSectorCurrentViewList"]));
                }
                Session["MedicalStructSectorCurrentViewList"] = new System.Collections.Generic.List<Objects.Projects.MedicalStruct>();
                return ((System.Collections.Generic.List<Objects.Projects.MedicalStruct>)(Session["MedicalStructSectorCurrentViewList"]));
            }
            set {
                Session["MedicalStructSectorCurrentViewList"] = value;
            }
        }
        
        /// <summary>
        /// Structure code kept in session under "E_StructCode", read as an empty string when
        /// absent. It is set from the "StructCode" query string on first load.
        /// </summary>
        private string StructCode {
            get {
                if ((Session["E_StructCode"] != null)) {
                    return (Session["E_StructCode"].ToString());
                }
                return "";
            }
            set {
                Session["E_StructCode"] = value;
            }
        }

        /// <summary>
        /// Runs on every request. Hover effects, the required-field message and item colors are
        /// applied each time. Paging setup, dropdown filling, record loading and label texts happen
        /// only on the first, non-postback request.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e) {
            AddSabierToControls();
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetailReferenciel.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = System.Drawing.Color.White;
            if (!IsPostBack) {
                // Client-side guard: a keypress is refused once the comment already holds 250 or
                // more characters.
                this.TxtComment.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");
                // Rows per page come from the parameter looked up with "Code" and "03".
                // Convert.ToInt32 throws if the value is not numeric.
                this.RowByPage = System.Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                // The page count is a ceiling division. For example, 23 items at 10 per page give
                // 23 / 10 = 2, and the remainder 3 adds one page, for 3 pages.
                if ((RowByPage != 0)) {
                    this.NumPage = (this.CurrentViewList.Count / this.RowByPage);
                }
                if (((this.RowByPage != 0) 
                            && (this.CurrentViewList.Count % this.RowByPage != 0))) {
                    NumPage = (NumPage + 1);
                }
                if ((Request.QueryString["StructCode"] != null)) {
                    StructCode = Request.QueryString["StructCode"];
                }
                // Both dropdowns must be filled before FillEdit, because FillEdit and AddressEdit
                // select a value only when it is already among the items.
                FillDrpStructType();
                FillDrpGeographicalStruct();
                // Loads the row given by the session row index. The direct int cast requires that
                // session value to exist.
                FillEdit(((int)(Session["MedicalStructCurrentIndex"])));
                InitilizationGlobalization();
                LblTitle.Text = BLL.CommunManager.ReferencielsGetLabel("KeyCode", "STRUCTTYPE", "TITLE");
                Objects.Commun.Commun.TextBoxNumerique(TxtPostalCode);
                TxtCorporateName.Focus();
            }
            // Reapplied on postbacks too, after every first-load fill.
            SetItemsColors();
        }
        
        /// <summary>
        /// Styles the items of both dropdowns according to the user's profile theme. Handlers that
        /// refill a dropdown call this again because refilling replaces the styled items.
        /// </summary>
        private void SetItemsColors() {
            Objects.Commun.Commun.SetItemColor(DrpGeographicalSector, Profile.Theme);
            Objects.Commun.Commun.SetItemColor(DrpStructType, Profile.Theme);
        }
        
        /// <summary>
        /// Index is the row within the current page. Adding page index × RowByPage gives the list
        /// position: row 3 on page 2 with 10 rows per page gives 23. Out-of-range positions leave
        /// the form untouched. Any exception, including a missing session page index, is caught and
        /// ignored, and fields filled before the failure keep their new values.
        /// </summary>
        private void FillEdit(int index) {
            try {
                int numPage = ((int)(Session["MedicalStructCurrentPageIndex"]));
                if ((numPage != 0)) {
                    index = (index + (numPage * RowByPage));
                }
                if (CurrentViewList.Count > index) {
                    Objects.Projects.MedicalStruct medicalStruct = CurrentViewList[index];
                    TxtCorporateName.Text = medicalStruct.CorporateName;
                    TxtConfidentInfo.Text = medicalStruct.ConfidentialInformation;
                    TxtComment.Text = medicalStruct.Comment;
                    // Records which structure is shown, under a separate session key.
                    Session["MedicalStructSelectedStructKey"] = medicalStruct.StructCode;
                    TxtPhone.Text = medicalStruct.Phone;
                    // Selecting a value that is not among the items is skipped, so an unknown type
                    // code leaves the current selection.
                    if ((DrpStructType.Items.FindByValue(medicalStruct.StructTypeCode) != null)) {
                        DrpStructType.SelectedValue = medicalStruct.StructTypeCode;
                    }
                    // Runs after TxtPhone was set from the structure, so the address's phone is
                    // what ends up displayed.
                    AddressEdit(medicalStruct.StructCode);
                }
            }
            catch {}
        }

        /// <summary>
        /// Sets label texts and button tooltips from the resource classes. It is called only from
        /// the first-load branch of Page_Load.
        /// </summary>
        private void InitilizationGlobalization() {
            ImgBtnReferencielSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnReferencielCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            LblCorporateName.Text = Resources.Projects.LblCorporateName;
            LblStructType.Text = Resources.Projects.LblStructType;
            LblConfidentInfo.Text = Resources.Projects.LblConfidentialInfo;
            LblComment.Text = Resources.Commun.LblComment;
            LblPhone.Text = Resources.Commun.LblPhone + " : ";
            ImgBtnNew.ToolTip = Resources.Commun.LblNew;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnSaveGeographicalStruct.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancelGeographicalStruct.ToolTip = Resources.Commun.ImgBtnCancel;

            LblAdress.Text = Resources.Commun.LblAddress + " : ";
            LblPostalCode.Text = Resources.Commun.LblPostalCode + " : ";
            LblCity.Text = Resources.Commun.LblCity + " : ";

            LblFax.Text = Resources.Commun.LblFax + " : ";
            LblWebSite.Text = Resources.Commun.LblWebSite + " : ";
            LblEmail.Text = Resources.Commun.LblEmail + " : ";
            LblCountry.Text = Resources.Commun.LblCountry + " : ";
            LblGovernorship.Text = Resources.Commun.LblGouvernorShip + " : ";
            LblGeographicalSector.Text = Resources.Commun.LblGeographicalSector + " : ";

            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            LblLabel.Text = Resources.Projects.LblLabel;
            LblCode.Text = Resources.Projects.LblCode;
            LblLabel1.Text = Resources.Projects.LblLabel;
            LblIMS.Text = Resources.Projects.LblIMS;
            LblETMS.Text = Resources.Projects.LblETMS;
        }

        // Methode pour ajouter la fonction sur les img quand on passe la souri sur l'image
        private void AddSabierToControls() {
            // Called at the start of every Page_Load, before any click handler runs.
            Objects.Commun.Commun.AddSurvol(ImgBtnReferencielCancel);            
            Objects.Commun.Commun.AddSurvol(ImgBtnReferencielSave);            
            Objects.Commun.Commun.AddSurvol(ImgBtnCancelGeographicalStruct);            
            Objects.Commun.Commun.AddSurvol(ImgBtnCancelGeographicalStruct);            
            Objects.Commun.Commun.AddSurvol(ImgBtnNew);            
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);            
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);            
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);            
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);            
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);            
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
        }

        /// <summary>
        /// Writes a script that closes the browser window. Nothing is saved.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            Response.Write("<body><script>window.close();</script></body>");         
        }

        /// <summary>
        /// Saves only when the page validators pass and the email passes ValidMail. The structure
        /// is updated first, and then its address, both keyed by its StructCode.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if (this.Page.IsValid) {
                if (Objects.Commun.Commun.ValidMail(TxtEmail.Text)) {
                    // List position of the record shown, computed by GetIndex from the session
                    // page index, RowByPage and the session row index.
                    int index = Objects.Commun.Commun.GetIndex((int)Session["MedicalStructCurrentPageIndex"], RowByPage, (int)Session["MedicalStructCurrentIndex"]);
                    // An out-of-range position makes the save do nothing and show no message.
                    if (CurrentViewList.Count > index) {
                        Objects.Projects.MedicalStruct medicalStruct = CurrentViewList[index];
                        medicalStruct.CorporateName = TxtCorporateName.Text;
                        medicalStruct.StructTypeCode = DrpStructType.SelectedValue;
                        medicalStruct.ConfidentialInformation = TxtConfidentInfo.Text;
                        medicalStruct.Phone = TxtPhone.Text;
                        medicalStruct.Comment = TxtComment.Text;
     
                        // Created and modified stamps are both set to the current time and user on
                        // every save.
                        medicalStruct.CreatedDate = System.DateTime.Now;
                        medicalStruct.CreatedBy = this.Page.User.Identity.Name;
                        medicalStruct.ModifiedDate = System.DateTime.Now;
                        medicalStruct.ModifiedBy = this.Page.User.Identity.Name;
                        medicalStruct.LastUpdate = System.DateTime.Now;

                        BLL.ProjectManager.MedicalStructUpdate("StructCode", medicalStruct);
                        AddressUpdate(medicalStruct.StructCode);

                        // Assigning the opener's location to itself reloads the parent page so its
                        // list shows the new values.
                        Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                    }
                }
                else {
                    // The message's "#1" placeholder is replaced by the email that was entered.
                    BLL.MessageManager.AlertMsgPost(Resources.Messages.LblInvalidMail.Replace("#1", TxtEmail.Text));
                }
            }
        }

        /// <summary>
        /// Refills the structure-type list from the "STRUCTTYPE" referential, removes the item
        /// whose value is "00", sorts the rest, and adds a placeholder with value "EMPTY" when
        /// nothing is left. AddItemToDrp with "F" runs last, after sorting.
        /// </summary>
        private void FillDrpStructType() {
            Objects.Commun.Commun.FillDrpReferenciel("STRUCTTYPE", DrpStructType);
            System.Web.UI.WebControls.ListItem element = DrpStructType.Items.FindByValue("00");
            if ((element != null)) {
                DrpStructType.Items.Remove(element);
            }
            Objects.Commun.Commun.SortDrp(DrpStructType, true);
            if ((DrpStructType.Items.Count == 0)) {
                DrpStructType.Items.Add(new System.Web.UI.WebControls.ListItem("", "EMPTY"));
            }
            Objects.Commun.Commun.AddItemToDrp(DrpStructType, "F");
        }

        /// <summary>
        /// Navigates this window to the creation page under the site path held in session. For
        /// example, a SitePath of "app" gives "/app/Modules/Projects/WebUI/MedicalStructNew.aspx".
        /// </summary>
        protected void ImgBtnNew_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            Response.Redirect("/" + Session["SitePath"] + "/Modules/Projects/WebUI/MedicalStructNew.aspx");
        }

        /// <summary>
        /// Moves to the next row only while the list position is before the last item and the row
        /// index is below RowByPage - 1. It never crosses into the next page; ImgBtnNextPage does
        /// that.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if ((Objects.Commun.Commun.GetIndex((int)Session["MedicalStructCurrentPageIndex"], RowByPage, (int)Session["MedicalStructCurrentIndex"]) < (this.CurrentViewList.Count - 1)
                 && (int)Session["MedicalStructCurrentIndex"] < (RowByPage - 1))) {
                Session["MedicalStructCurrentIndex"] = (int)Session["MedicalStructCurrentIndex"] + 1;
                FillEdit((int)Session["MedicalStructCurrentIndex"]);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// Moves back one row only when the row index is above 0, so it stops at the first row of
        /// the current page.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if ((int)Session["MedicalStructCurrentIndex"] > 0) {
                Session["MedicalStructCurrentIndex"] = (int)Session["MedicalStructCurrentIndex"] - 1;
                FillEdit((int)Session["MedicalStructCurrentIndex"]);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// Goes to the first row of the previous page. Nothing happens on page 0.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if ((int)Session["MedicalStructCurrentPageIndex"] != 0) {
                Session["MedicalStructCurrentPageIndex"] = (int)Session["MedicalStructCurrentPageIndex"] - 1;
                Session["MedicalStructCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// Goes to the first row of the next page unless the current page is NumPage - 1. With 3
        /// pages, a click on page 2 does nothing.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if ((int)Session["MedicalStructCurrentPageIndex"] != NumPage - 1) {
                Session["MedicalStructCurrentPageIndex"] = (int)Session["MedicalStructCurrentPageIndex"] + 1;
                Session["MedicalStructCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// Jumps unconditionally to the first row of page 0.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            Session["MedicalStructCurrentPageIndex"] = 0;
            Session["MedicalStructCurrentIndex"] = 0;
            FillEdit(0);
            Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
        }

        /// <summary>
        /// Jumps to the first row of the last page, NumPage - 1, unless that page is already shown.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if ((int)Session["MedicalStructCurrentPageIndex"] != NumPage - 1) {
                Session["MedicalStructCurrentPageIndex"] = NumPage - 1;
                Session["MedicalStructCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// Adds a new structure type when TxtLabel passes validation and the label does not already
        /// exist under "STRUCTTYPE". Otherwise the subform stays open with the existing-data
        /// message.
        /// </summary>
        protected void ImgBtnReferencielSave_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if (Page.IsValid) {
                Objects.Commun.Referenciel referenciel = new Objects.Commun.Referenciel();
                if (!BLL.CommunManager.ReferencielsCount("Label", TxtLabel.Text, "STRUCTTYPE")) {
                    referenciel.KeyWord = "STRUCTTYPE";
                    // The new code is the next number from the "REFERENCIEL" counter, stored as a
                    // string.
                    referenciel.Code = BLL.CommunManager.CountersAllocNum("REFERENCIEL").ToString();
                    referenciel.Label = TxtLabel.Text;
                    referenciel.CreatedDate = System.DateTime.Now;
                    referenciel.CreatedBy = Page.User.Identity.Name;
                    referenciel.ModifiedDate = System.DateTime.Now;
                    referenciel.ModifiedBy = Page.User.Identity.Name;
                    referenciel.LastUpdate = System.DateTime.Now;
                    BLL.CommunManager.ReferencielsInsert("Insert", referenciel);
                    // Back to the main form, then the list is refilled so the new code exists
                    // before it is selected.
                    PnlNewMedicalStruct.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    FillDrpStructType();
                    if ((DrpStructType.Items.FindByValue(referenciel.Code) != null)) {
                        DrpStructType.SelectedValue = referenciel.Code;
                    }
                }
                else {
                    LblDetailReferenciel.Visible = true;
                    LblDetailReferenciel.Text = Resources.Messages.MsgExistData;
                }
            }
            // The refill replaced the items styled during Page_Load, which runs before this
            // handler, so colors are applied again.
            SetItemsColors();
        }

        /// <summary>
        /// Leaves the type subform. The dropdown is set back to the shown record's type code,
        /// replacing the "NEW" choice, using the same page-times-rows position formula as FillEdit.
        /// </summary>
        protected void ImgBtnReferencielCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            int numPage = ((int)(Session["MedicalStructCurrentPageIndex"]));
            int index = (int)Session["MedicalStructCurrentIndex"];
            if ((numPage != 0)) {
                index = (index + (numPage * RowByPage));
            }
            if ((CurrentViewList.Count > index) && DrpStructType.Items.Count != 0) {
                DrpStructType.SelectedValue = CurrentViewList[index].StructTypeCode;
            }
            PnlNewMedicalStruct.Visible = true;
            PnlNewReferenciel.Visible = false;
        }

        /// <summary>
        /// Any value other than "NEW" shows the main form and hides the type subform.
        /// </summary>
        protected void DrpStructType_SelectedIndexChanged(object sender, System.EventArgs e) {
            string value = DrpStructType.SelectedValue;
            switch (value) {
                case "NEW":
                    PnlNewMedicalStruct.Visible = false;
                    PnlNewReferenciel.Visible = true;
                    break;
                default:
                    PnlNewMedicalStruct.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    break;
            }
        }
        
        /// <summary>
        /// Inserts a new geographical sector when validation passes and GeographicalSectorsCount
        /// reports no match for the entered code and label. Otherwise the subform stays open with
        /// the existing-data message.
        /// </summary>
        protected void ImgBtnSaveGeographicalStruct_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if (Page.IsValid) {
                if (!BLL.ProjectManager.GeographicalSectorsCount("Label", TxtCode.Text, TxtLabel1.Text, "")) {
                    Objects.Projects.GeographicalSector geographicalSector = new Objects.Projects.GeographicalSector();
                    geographicalSector.SectorCode = TxtCode.Text;
                    geographicalSector.Label = TxtLabel1.Text;
                    geographicalSector.IMS = TxtIMS.Text;
                    geographicalSector.ETMS = TxtETMS.Text;
                    geographicalSector.CreatedDate = System.DateTime.Now;
                    geographicalSector.CreatedBy = Page.User.Identity.Name;
                    geographicalSector.ModifiedDate = System.DateTime.Now;
                    geographicalSector.ModifiedBy = Page.User.Identity.Name;
                    geographicalSector.LastUpdate = System.DateTime.Now;
                    BLL.ProjectManager.GeographicalSectorInsert("Insert", geographicalSector);
                    // Refilled before selecting, so the new SectorCode is present in the list.
                    FillDrpGeographicalStruct();
                    if ((DrpGeographicalSector.Items.FindByValue(geographicalSector.SectorCode) != null)) {
                        DrpGeographicalSector.SelectedValue = geographicalSector.SectorCode;
                    }
                    PnlNewGeographicalStruct.Visible = false;
                    PnlNewMedicalStruct.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    // Colors are reapplied because the refill replaced the styled items.
                    SetItemsColors();
                }
                else {
                    LblDetailGeographicalStruct.Visible = true;
                    LblDetailGeographicalStruct.Text = Resources.Messages.MsgExistData;
                }
            }
        }

        /// <summary>
        /// Leaves the sector subform, puts back the shown record's sector code in place of the
        /// "NEW" choice, and returns to the main form.
        /// </summary>
        protected void ImgBtnCanceGeographicalStruct_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            int numPage = ((int)(Session["MedicalStructCurrentPageIndex"]));
            int index = (int)Session["MedicalStructCurrentIndex"];
            if ((numPage != 0)) {
                index = (index + (numPage * RowByPage));
            }
            if ((CurrentViewList.Count > index) && DrpGeographicalSector.Items.Count != 0) {
                // Only runs when the position is in range and the list has items.
                DrpGeographicalSector.SelectedValue = CurrentViewList[index].GeographicalSectorCode;
            }
            PnlNewGeographicalStruct.Visible = false;
            PnlNewMedicalStruct.Visible = true;
            PnlNewReferenciel.Visible = false;
        }

        /// <summary>
        /// Binds all sectors for the profile culture, with Label as the text and SectorCode as the
        /// value, then sorts and passes the list to AddItemToDrp with "F".
        /// </summary>
        private void FillDrpGeographicalStruct() {
            System.Collections.Generic.List<Objects.Projects.GeographicalSector> geographicalSectorList = BLL.ProjectManager.GeographicalSectorsList("All", Profile.Culture);
            DrpGeographicalSector.DataSource = geographicalSectorList;
            DrpGeographicalSector.DataTextField = "Label";
            DrpGeographicalSector.DataValueField = "SectorCode";
            DrpGeographicalSector.DataBind();
            Objects.Commun.Commun.SortDrp(DrpGeographicalSector, true);
            Objects.Commun.Commun.AddItemToDrp(DrpGeographicalSector, "F");
        }

        /// <summary>
        /// Loads the structure's stored address for the "MEDICALSTRUCT" kind, overwrites its fields
        /// from the form and saves it.
        /// </summary>
        private void AddressUpdate(string structCode) {
            Objects.Commun.Addresses addresses = BLL.CommunManager.AddressesGet("AdressComplete", structCode, "MEDICALSTRUCT", "", Profile.Culture);
            // Kept to detect a sector change after the form values overwrite the address.
            string oldGeographicalSector = addresses.GeographicalSectorCode;
            addresses.CorporateName = TxtCorporateName.Text;
            addresses.Address = TxtAdress.Text;
            addresses.Country = TxtCountry.Text;
            addresses.Governorship = TxtGovernorship.Text;
            addresses.City = TxtCity.Text;
            addresses.PostalCode = TxtPostalCode.Text;
            addresses.GeographicalSectorCode = DrpGeographicalSector.SelectedValue;
            addresses.Fax = TxtFax.Text;
            addresses.Phone = TxtPhone.Text;
            addresses.Email = TxtEmail.Text;
            addresses.WebSite = TxtWebSite.Text;
            addresses.CreatedDate = System.DateTime.Now;
            addresses.CreatedBy = this.Page.User.Identity.Name;
            addresses.ModifiedDate = System.DateTime.Now;
            addresses.ModifiedBy = this.Page.User.Identity.Name;
            addresses.LastUpdate = System.DateTime.Now;
            BLL.CommunManager.AddressesUpadte("Update", addresses);
            // A second update of the "GeographicalSectorChanged" kind runs only when the sector
            // differs. For example, "S1" changed to "S2" triggers it; re-saving with "S1" does
            // not.
            if ((oldGeographicalSector != addresses.GeographicalSectorCode)) {
                BLL.CommunManager.AddressesUpadte("GeographicalSectorChanged", addresses);
            }
            Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
        }

        /// <summary>
        /// Fills the address fields from the stored address of the given structure. The sector is
        /// selected only when its code is in the dropdown.
        /// </summary>
        private void AddressEdit(string structCode) {
            Objects.Commun.Addresses address = BLL.CommunManager.AddressesGet("AdressComplete", structCode, "MEDICALSTRUCT", "" , Profile.Culture);
            TxtAdress.Text = address.Address;
            TxtCountry.Text = address.Country;
            TxtGovernorship.Text = address.Governorship;
            TxtCity.Text = address.City;
            TxtPostalCode.Text = address.PostalCode;
            if ((DrpGeographicalSector.Items.FindByValue(address.GeographicalSectorCode) != null)) {
                DrpGeographicalSector.SelectedValue = address.GeographicalSectorCode;
            }
            TxtFax.Text = address.Fax;
            // Replaces the phone FillEdit took from the structure record.
            TxtPhone.Text = address.Phone;
            TxtEmail.Text = address.Email;
            TxtWebSite.Text = address.WebSite;
        }

        /// <summary>
        /// "NEW" shows only the sector subform. Any other value shows the main form and hides both
        /// subforms.
        /// </summary>
        protected void DrpGeographicalSector_SelectedIndexChanged(object sender, System.EventArgs e) {
            string value = DrpGeographicalSector.SelectedValue;
            switch (value) {
                case "NEW":
                    PnlNewMedicalStruct.Visible = false;
                    PnlNewReferenciel.Visible = false;
                    PnlNewGeographicalStruct.Visible = true;
                    break;
                default:
                    PnlNewMedicalStruct.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    PnlNewGeographicalStruct.Visible = false;
                    break;
            }
        }
        
        /// <summary>
        /// The current user's profile, typed as ProfileCommon, which supplies the Theme and Culture
        /// used above.
        /// </summary>
        protected global::ProfileCommon Profile {
            get {
                return ((global::ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// The running application object, typed as the site's global_asax class.
        /// </summary>
        protected global::ASP.global_asax ApplicationInstance {
            get {
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
    }
}
