/*
 * Edits one project at a time in a window opened by another window, using a project list kept in
 * session together with a page index and a row index that must already be set. On first load it
 * works out the page count and fills the drop-down lists; FillEdit then copies the selected
 * project into the form and decides which fields stay locked. Navigation handlers move the session
 * indexes and call FillEdit again. Save reloads the project from the store, overwrites it with the
 * form values and updates it; InsertProjectManager then re-registers the manager actor and traces
 * each changed field against the session list entry. A second panel adds a new reference entry to
 * the unit or format list, and the session KeyWord records which list asked for it.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Collections.Generic;
using Objects.Commun;
using BLL;
using Objects.Projects;
using Resources;

namespace Modules.Projects.Controls
{
    /// <summary>
    /// User control behind the project edit form. All paging and selection state lives in session
    /// rather than in view state, so each handler reads it fresh and every change is visible to any
    /// other code using the same keys.
    /// </summary>
    public class Modules_Projects_Controls_ProjectEdit : System.Web.UI.UserControl
    {
        #region Controles
        /// <summary>
        /// Navigation buttons: first, previous page, previous row, next row, next page, last. They
        /// get hover behaviour on every load and tooltips only on the first load.
        /// </summary>
        protected ImageButton ImgBtnDebut;
        protected ImageButton ImgBtnPrevPage;
        protected ImageButton ImgBtnPrés;
        protected ImageButton ImgBtnSuiv;
        protected ImageButton ImgBtnNextPage;
        protected ImageButton ImgBtnFin;
        protected ImageButton ImgBtnNew;
        protected ImageButton ImgBtnSave;
        protected ImageButton ImgBtnCancel;
        protected Panel PanelEditMenu;
        protected Label LblTitleProject;
        protected Label LblProductCode;
        protected Anthem.DropDownList Drp_ProductCode;
        protected Label LblProjectCode;
        protected Anthem.TextBox TxtProjectCode;
        protected Anthem.Label LblDataStatusLabel;
        protected Anthem.RequiredFieldValidator Val0;
        protected Label LblProjectLabel;
        protected Anthem.TextBox TxtProjectLabel;
        protected Anthem.RequiredFieldValidator Val2;
        protected Label LblManager;
        protected Anthem.DropDownList DrpManager;
        protected Anthem.Label LblTimingFrequency;
        protected Anthem.DropDownList DrpTimingFrequency;
        protected Label LblLaunchDate;
        /// <summary>
        /// Date picker for the launch date. Save reads DateValue, but only after ImgBtnSave_Click
        /// has checked that TextValue parses as a date.
        /// </summary>
        protected Privetec.Web.Controls.DatePicker DTPLaunchDate;
        protected Label LblUnitCapacity;
        protected Anthem.TextBox TxtUnitCapacity;
        protected Anthem.RequiredFieldValidator Val3;
        protected Anthem.DropDownList DrpProprtioningUnit;
        protected Label LblIn;
        protected Anthem.DropDownList DrpFormatProduct;
        protected Label LblProportioningType;
        protected Anthem.DropDownList DrpProportioningType;
        protected Anthem.Label LblOffered;
        protected Anthem.TextBox TxtOfferedQuantity;
        protected Anthem.RequiredFieldValidator Val4;
        protected Anthem.Label LblOfferedQuantity;
        protected Anthem.TextBox TxtGivenQuantity;
        protected Anthem.RequiredFieldValidator Val5;
        protected Anthem.Label LblGivenQuantity;
        protected Anthem.Panel PnlQuantity;
        protected Anthem.Label LblAPHMailDeputy;
        protected Anthem.TextBox TxtAPHMailDeputy;
        protected Label LblImage;
        protected HtmlInputFile Upload;
        protected Anthem.Image ImgProject;
        protected Panel Pnl1;
        protected Label LblDetail;
        protected Panel PnlDetail;
        protected Anthem.Panel PnlEditProject;
        /// <summary>
        /// Controls of the second panel, which is shown in place of PnlEditProject while the user
        /// types the label of a new reference entry.
        /// </summary>
        protected Anthem.ImageButton ImgBtnReferencielSave;
        protected Anthem.ImageButton ImgBtnReferencielCancel;
        protected Panel PnlReferencielMenu;
        protected Anthem.Label LblTitle;
        protected Label LblLabel;
        protected TextBox TxtLabel;
        protected RequiredFieldValidator RequiredFieldValidator3;
        protected Panel Pnl;
        protected Anthem.Label LblDetailReferenciel;
        protected Panel PnlDetailReferenciel;
        protected Anthem.Panel PnlNewReferenciel;
        #endregion

        #region ObjetsWebPage
        /// <summary>
        /// Typed view of the ASP.NET profile; Theme and Culture drive list colouring, calendar skin
        /// and the language of the loaded lists.
        /// </summary>
        protected ProfileCommon Profile
        {
            // The cast assumes the site's profile type is ProfileCommon; it throws if another
            // profile type is configured.
            get { return (ProfileCommon)this.Context.Profile; }
        }
        //Linked to the global aspx page - Lié à la page globale
        protected ASP.global_asax ApplicationInstance
        {
            // Same pattern for the application instance, cast to the global application class.
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }
        #endregion

        #region Proprietes

        /// <summary>
        /// Projects shown in the edit window, in the same order as the list they were picked from;
        /// an absolute row index into this list identifies the project being edited.
        /// </summary>
        public List<Project> CurrentViewList
        {
            // Lazily stores an empty list when the key is missing, so callers never see null. They
            // can still see an empty list, in which case FillEdit fills nothing.
            get { if (Session["ProjectCurrentViewList"] != null) { return (List<Project>)Session["ProjectCurrentViewList"]; } Session["ProjectCurrentViewList"] = new List<Project>(); return(List<Project>)Session["ProjectCurrentViewList"]; }
            // Replaces the whole list in session; nothing in this control calls the setter.
            set { Session["ProjectCurrentViewList"] = value; }
        }

        /// <summary>
        /// Rows per page, stored in session so every postback uses the same page size. It is 0
        /// until Page_Load sets it.
        /// </summary>
        public Int32 RowByPage
        {
            // Convert.ToInt32 accepts the boxed value whatever numeric type it was stored as; a
            // missing key gives 0.
            get { if (Session["E_RowByPage"] != null) { return Convert.ToInt32(Session["E_RowByPage"]); } return 0; }
            set { Session["E_RowByPage"] = value; }
        }
        /// <summary>
        /// Total number of pages over CurrentViewList. The next-page and last-page buttons use it
        /// to find the last page index.
        /// </summary>
        public Int32 NumPage
        {
            // Missing key gives 0, which is also the value left when RowByPage is 0 on first load.
            get { if (Session["E_NumPage"] != null) { return Convert.ToInt32(Session["E_NumPage"]); } return 0; }
            set { Session["E_NumPage"] = value; }
        }
        /// <summary>
        /// Reference list that the "new entry" panel is adding to; it is set to PROPORTIONINGUNIT
        /// or FORMATPRODUCT when "NEW" is chosen.
        /// </summary>
        public String KeyWord
        {
            // Missing key gives an empty string. The default branches of the list handlers and
            // ImgBtnReferencielSave_Click then work with that empty keyword.
            get { if (Session["E_KeyWord"] != null) { return Session["E_KeyWord"].ToString(); } return ""; }
            set { Session["E_KeyWord"] = value; }
        }
        #endregion
        /// <summary>
        /// Hover effects, required-field messages and theme colours are applied on every request.
        /// Loading lists and the project, tooltips and the quantity panel happen only on the first
        /// request, because callbacks keep control state between requests.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e)
        {
            //Ajouter les saber aux contrôles
            AddSabierToControls();
            //Messages
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            // Resetting these labels on every load means a message set by a previous save or
            // reference insert does not carry over to the next response.
            LblDetailReferenciel.Text = Resources.Messages.MsgRequiredField;
            LblDetailReferenciel.ForeColor = System.Drawing.Color.White;
            LblDetail.ForeColor = System.Drawing.Color.White;

            // The block below needs Session["ProjectCurrentIndex"] and
            // Session["ProjectCurrentPageIndex"] to hold Int32 values already; the direct casts
            // throw if either is missing.
            if (!this.Page.IsPostBack)
            {
                //Nbre de lignes par page
                RowByPage = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);//Taille de pagination
                // Page count is a ceiling division. With 23 projects and 10 rows per page, 23 / 10
                // gives 2, the remainder 3 is not 0, so NumPage becomes 3. A page size of 0 or
                // less skips the division and leaves NumPage as it was.
                if (RowByPage > 0)
                {
                    //Affectation du compteur de page ( nombre total de pages)par rapport au nombre de lignes de la grille
                    NumPage = CurrentViewList.Count / RowByPage;
                    if ((CurrentViewList.Count % RowByPage) != 0)
                    {
                        NumPage = NumPage + 1;
                    }
                }
                //remplir les listes déroulantes
                FillDrps();
                //Préremplissage de du formulaire du produit chargé en mode éditon
                FillEdit((Int32)Session["ProjectCurrentIndex"]);
                //Initialisation globalisation
                InitializationGlobalisation();
                // FillDrps must run before FillEdit, because FillEdit selects values in those
                // lists and reads DrpFormatProduct.SelectedItem.
                TxtProjectLabel.Focus();
                Objects.Commun.Commun.ApplySkinToCalendar(DTPLaunchDate, Profile.Theme, Profile.Culture);
                //remplir la partie quantité selon le type de proportion
                PositionnerPnlQuantity();
            }
            //Definir les couleurs des controles
            SetItemsColors();
        }
        /// <summary>
        /// Definir les couleurs des Dropdowns selon la couleur du thème
        /// </summary>
        private void SetItemsColors()
        {
            // Only the unit and format lists are coloured. These are the two lists refilled by the
            // reference panel, so ImgBtnReferencielSave_Click calls this again after refilling.
            Objects.Commun.Commun.SetItemColor(DrpProprtioningUnit, Profile.Theme);
            Objects.Commun.Commun.SetItemColor(DrpFormatProduct, Profile.Theme);
        }
        /// <summary>
        /// Remplir les drops produits
        /// </summary>
        private void FillDrpProduct()
        {
            // Builds the product list from the store in the profile culture: the label is shown
            // and the product code is kept as the value FillEdit selects and Save stores.
            List<Product> L = new List<Product>();
            Drp_ProductCode.Items.Clear();
            L = ProjectManager.ProductsList("InternalProduct", Profile.Culture);
            foreach (Product O in L)
            {
                Drp_ProductCode.Items.Add(new ListItem(O.ProductLabel, O.ProductCode));
            }
            Objects.Commun.Commun.SortDrp(Drp_ProductCode, true);
        }
        /// <summary>
        /// Remplir les drops Project manager
        /// </summary>
        private void FillDrpManager()
        {
            // Same pattern for managers: full name shown, intervening key as value. The empty
            // filters are passed as they are to the manager call.
            List<Intervening> L = new List<Intervening>();
            DrpManager.Items.Clear();
            L = CommunManager.InterveningList("InternalIntervening", "", "", "", Profile.Culture);
            foreach (Intervening O in L)
            {
                DrpManager.Items.Add(new ListItem(O.FullName, O.InterveningKey));
            }
            Objects.Commun.Commun.SortDrp(DrpManager, true);
        }
        /// <summary>
        /// Liste déroulante des types de proportionnement
        /// </summary>
        private void FillDrps()
        {
            // Fills every list FillEdit selects into. The proportioning type list starts disabled,
            // and FillEdit alone re-enables it when the project allows it.
            FillDrpManager();
            FillDrpProduct();
            Objects.Commun.Commun.FillDrp("PROPORTIONINGTYPE", DrpProportioningType, Profile.Culture);
            Objects.Commun.Commun.SortDrp(DrpProportioningType, true);
            DrpProportioningType.Enabled = false;

            Objects.Commun.Commun.FillDrp("FREQUENCYTIMING", DrpTimingFrequency, Profile.Culture);
            Objects.Commun.Commun.SortDrp(DrpTimingFrequency, true);
            //Liste déroulante d'unités de proportionnement
            Objects.Commun.Commun.FillDrpReferenciel("PROPORTIONINGUNIT", DrpProprtioningUnit);
            Objects.Commun.Commun.SortDrp(DrpProprtioningUnit, true);
            // When the reference table has no unit entries, a single blank item with value "EMPTY"
            // is added, so the list is never empty before AddItemToDrp runs.
            if (DrpProprtioningUnit.Items.Count == 0)
            {
                DrpProprtioningUnit.Items.Add(new ListItem("", "EMPTY"));
            }
            // AddItemToDrp runs after sorting, so whatever it adds keeps the position it gives it
            // instead of being sorted in with the stored entries.
            Objects.Commun.Commun.AddItemToDrp(DrpProprtioningUnit, "F");
            //Liste déroulante Format de produit 
            Objects.Commun.Commun.FillDrpReferenciel("FORMATPRODUCT", DrpFormatProduct);
            Objects.Commun.Commun.SortDrp(DrpFormatProduct, true);
            // Same fallback for the format list. It also matters because FillEdit reads
            // DrpFormatProduct.SelectedItem.Text to build the offered-quantity caption.
            if (DrpFormatProduct.Items.Count == 0)
            {
                DrpFormatProduct.Items.Add(new ListItem("", "EMPTY"));
            }
            Objects.Commun.Commun.AddItemToDrp(DrpFormatProduct, "F");
        }

        /// <summary>
        /// Ajouter les sabiers aux contrôles
        /// </summary>
        private void AddSabierToControls()
        {
            // Runs on every load, including callbacks, for the navigation, save and cancel buttons
            // of both panels. ImgBtnNew gets no hover effect here.
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnReferencielCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnReferencielSave);
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
        }

        /// <summary>
        /// Initialiser variables Globales
        /// </summary>
        private void InitializationGlobalisation()
        {
            //Tooltip
            ImgBtnReferencielSave.ToolTip = Resources.Commun.ImgBtnSave;
            // Runs only on the first load. Tooltips and label texts are then kept by the controls'
            // state across callbacks.
            ImgBtnReferencielCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;

            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            //Lables
            LblProjectLabel.Text = Resources.Projects.LblProjectLabel;
            LblProductCode.Text = Resources.Projects.LblProduct;
            LblManager.Text = Resources.Projects.LblProjectManager;
            LblTitleProject.Text = Resources.Projects.LblTitleProject;
            LblLaunchDate.Text = Resources.Projects.LblLaunchDate;
            LblProportioningType.Text = Resources.Projects.LblProportioningType;
            LblGivenQuantity.Text = Resources.Projects.LblGiven;
            LblIn.Text = Resources.Projects.LblIn;
            LblUnitCapacity.Text = Resources.Projects.LblUnitCapacity;
            LblOffered.Text = Resources.Projects.LblOffred;
            LblTimingFrequency.Text = Resources.Projects.LblTimingFrequency;
            LblAPHMailDeputy.Text = Resources.Projects.LblAPHMailDeputy;
        }
        #region Fonctions associées aux actionneurs
        /// <summary>
        /// Préremplissage du formulaire du prjet chargé
        /// </summary>
        /// <param name="index"></param>
        private void FillEdit(Int32 index)
        {
            // Turns the row index within the current page into an absolute list index. With 10
            // rows per page, page 2 and row 3 give 3 + 2 * 10 = 23; page 0 leaves the index
            // unchanged.
            Int32 currentPageIndex = (Int32)Session["ProjectCurrentPageIndex"];
            if (currentPageIndex != 0)
            {
                index = index + (currentPageIndex * RowByPage);
            }
            DrpTimingFrequency.Enabled = false;
            DrpProportioningType.Enabled = false;
            // Both locks are set before the bounds check, so an index past the end of the list
            // leaves both lists disabled and the rest of the form unchanged.
            Project P= new Project();
            // An index outside the list fills nothing and raises no error, so the form keeps
            // whatever it showed before.
            if (CurrentViewList.Count > index)
            {
                // Each SelectedValue assignment below only selects an entry if the stored code
                // matches a value loaded by FillDrps.
                P = CurrentViewList[index];
                TxtProjectCode.Text = P.ProjectCode;
                TxtProjectLabel.Text = P.ProjectLabel;
                // Records the code of the project now shown under its own session key.
                Session["ProjectSelectedKey"] = P.ProjectCode;
                LblDataStatusLabel.Text = "(" + P.StatusLabel + ")";
                DTPLaunchDate.DateValue = P.LaunchDate;
                Drp_ProductCode.SelectedValue = P.ProductCode;
                DrpManager.SelectedValue = P.ProjectManagerCode;
                DrpProportioningType.SelectedValue = P.ProportioningTypeCode;
                DrpTimingFrequency.SelectedValue = P.TimingFrequencyCode;
                TxtAPHMailDeputy.Text = P.MailAPHDeputy;
                PnlQuantity.Visible= true;
                // Same visibility rule as PositionnerPnlQuantity, applied here from the loaded
                // project instead of from the list selection.
                if (P.ProportioningTypeCode == "3")
                {
                    PnlQuantity.Visible = false;
                }
                // Quantities are shown even when the panel is hidden; Save ignores them in that
                // case and stores 0.
                TxtGivenQuantity.Text = P.GivenQuantity.ToString();
                TxtOfferedQuantity.Text = P.OfferedQuantity.ToString();
                TxtUnitCapacity.Text = P.UnitCapacity.ToString(); ;
               
                // The format must be selected before the caption below reads SelectedItem;
                // otherwise the caption would use the previously selected format.
                DrpFormatProduct.SelectedValue = P.FormatProductCode;
                DrpProprtioningUnit.SelectedValue = P.ProportioningUnitCode; ;
                //Image du projet
                ImgProject.ImageUrl = "~/Modules/Commun/WebUI/ParameterPhoto.aspx?NumTraitement=ImgProject&ProjectCode=" + P.ProjectCode + "&ProductCode=" + P.ProductCode;
                ImgProject.Visible = true;
                // Caption built from the format's visible text, for example a format shown as
                // "Box" gives "Box " followed by the localised offered-for text.
                LblOfferedQuantity.Text = DrpFormatProduct.SelectedItem.Text + " " + Resources.Projects.LblOfferedFor;

                //En mode conception
                // If at least one action has launched then lock the frequency timing//S'il y a au moins une action de lancée ou terminée alors verrouiller la frequence de timing
                if (!(ProjectManager.ActionsCount("ProjectCode", P.ProjectCode, "", "")))
                {
                    // Timing frequency stays editable only while the action count check for this
                    // project returns false; otherwise it keeps the lock set at the top of the
                    // method.
                    DrpTimingFrequency.Enabled = true;
                }
                //If at least one follow-up has launched then lock the proportioning type//S'il y a au moins un suivi de lancé ou terminé alors verrouiller le type de proportion
                if (!(ProjectManager.FollowUpsCount("ProjectCode", P.ProjectCode, "", System.DateTime.Now, System.DateTime.Now)))
                {
                    // Proportioning type follows the same rule with follow-ups; the same current
                    // time is passed as both date arguments of the check.
                    DrpProportioningType.Enabled = true;
                }
                //Ajouter les restrictions anthème
                TxtProjectCode.UpdateAfterCallBack = true;
                // Anthem re-renders only controls flagged UpdateAfterCallBack. This is how
                // navigation through callbacks refreshes the form without a full postback; a field
                // missing from this list would keep showing the previous project.
                TxtProjectLabel.UpdateAfterCallBack = true;
                Drp_ProductCode.UpdateAfterCallBack = true;
                DrpManager.UpdateAfterCallBack = true;
                DrpProportioningType.UpdateAfterCallBack = true;
                TxtUnitCapacity.UpdateAfterCallBack = true;

                DrpFormatProduct.UpdateAfterCallBack = true;
                DrpProprtioningUnit.UpdateAfterCallBack = true;
                ImgProject.UpdateAfterCallBack = true;


                DrpTimingFrequency.UpdateAfterCallBack = true;
                TxtAPHMailDeputy.UpdateAfterCallBack = true;
            }
        }
        /// <summary>
        /// Ajout d'un nouveau projet
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnSave_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Page.IsValid runs the required-field validators on code, label, unit capacity and
            // both quantities. If any fails, only the alert is shown and nothing is saved.
            if (this.Page.IsValid)
            {
                // An unparsable launch date ends the save silently, with no message and no update.
                if (!Objects.Commun.Commun.IsDate(DTPLaunchDate.TextValue))
                {
                    return;
                }
                Save();
            }
            else
            {
                MessageManager.AlertMsg(Resources.Messages.MsgRequiredField);
            }
        }
        /// <summary>
        /// Sauvegarde de l'enregistrement en mode édition
        /// </summary>
        private void Save()
        {
            // Save uses the same absolute index as FillEdit, taken from the two session indexes,
            // so it updates the project that is on screen.
            Project P = new Project();
            Int32 index = Objects.Commun.Commun.GetIndex( (Int32)Session["ProjectCurrentPageIndex"],
                                   RowByPage,
                                   (Int32)Session["ProjectCurrentIndex"]);
       
            if (CurrentViewList.Count > index)
            {

                // P is read from the store, not taken from the session list, so the list entry keeps
                // the previous values that the trace compares with the saved ones.
                P = ProjectManager.ProjectsGet("ProjectCode", CurrentViewList[index].ProjectCode, "", Profile.Culture);
                // The two branches below do the same work; the first also validates the uploaded
                // file and replaces the stored logo, while the second keeps the logo read from the
                // store.
                if (Upload.PostedFile != null && Upload.PostedFile.ContentLength != 0)
                {
                    //Lecture de l'image
                    // Get size of uploaded file
                    int ImageSize = Upload.PostedFile.ContentLength;
                    // The extension is whatever follows the last dot: "photo.final.JPG" gives
                    // "JPG", and a name without a dot gives the whole name.
                    string ErrMsg = Upload.PostedFile.FileName;
                    string[] S;
                    string FileExtension = "";
                    S = ErrMsg.Split('.');
                    FileExtension = S[S.Length - 1].ToString();
                    if (!(Objects.Commun.Commun.ValidateImage(FileExtension)))
                    {
                        MessageManager.AlertMsg(Resources.Messages.MsgConfirmSaveImage);
                        return;
                    }


                    // Allocate a buffer for reading of the file
                    byte[] ImgDATA = new byte[ImageSize];
                    // Read uploaded file from the Stream
                    Upload.PostedFile.InputStream.Read(ImgDATA, 0, ImageSize);
                    // P only changes in memory here; every early return below comes before
                    // ProjectsUpadte, so a rejected form stores neither the logo nor any field.
                    P.Logo = ImgDATA;

                    P.ProjectLabel = TxtProjectLabel.Text;
                    P.ProductCode = Drp_ProductCode.SelectedValue;
                    P.ProjectManagerCode = DrpManager.SelectedValue;
                    P.ProportioningTypeCode = DrpProportioningType.SelectedValue;
                    P.ProportioningUnitCode = DrpProprtioningUnit.SelectedValue;
                    P.FormatProductCode = DrpFormatProduct.SelectedValue;
                    P.MailAPHDeputy = TxtAPHMailDeputy.Text;
                    P.TimingFrequencyCode = DrpTimingFrequency.SelectedValue;

                    // Unit capacity must be non-empty and numeric; otherwise the numeric-data
                    // message appears under the form and the save stops.
                    if ((!String.IsNullOrEmpty(TxtUnitCapacity.Text)) && (Objects.Commun.Commun.IsNumeric((TxtUnitCapacity.Text))))
                    {
                        P.UnitCapacity = Convert.ToInt32(TxtUnitCapacity.Text);
                    }
                    else
                    {
                        LblDetail.Text = Resources.Messages.LblDataMustNumeric;
                        LblDetail.Visible = true;
                        return;
                    }
                    // Quantities default to 0 and are read from the text boxes only while the
                    // quantity panel is visible. A hidden panel therefore stores 0 for both,
                    // whatever the boxes contain.
                    P.GivenQuantity = 0;
                    P.OfferedQuantity = 0;

                    // PnlQuantity.Visible reflects the last FillEdit or proportioning-type change,
                    // not the text box contents.
                    if (PnlQuantity.Visible == true)
                    {
                        if ((!String.IsNullOrEmpty(TxtGivenQuantity.Text)) && (Objects.Commun.Commun.IsNumeric((TxtGivenQuantity.Text))))
                        {
                            P.GivenQuantity = Convert.ToInt32(TxtGivenQuantity.Text);
                        }
                        else
                        {
                            LblDetail.Text = Resources.Messages.LblDataMustNumeric;
                            LblDetail.Visible = true;
                            return;
                        }
                        if ((!String.IsNullOrEmpty(TxtOfferedQuantity.Text)) && (Objects.Commun.Commun.IsNumeric((TxtOfferedQuantity.Text))))
                        {
                            P.OfferedQuantity = Convert.ToInt32(TxtOfferedQuantity.Text);
                        }
                        else
                        {
                            LblDetail.Text = Resources.Messages.LblDataMustNumeric;
                            LblDetail.Visible = true;
                            return;
                        }

                    }
                    // Created and modified stamps are both set to the current time and user on
                    // every save.
                    P.LaunchDate = DTPLaunchDate.DateValue;
                    P.CreatedDate = System.DateTime.Now;
                    P.CreatedBy = this.Page.User.Identity.Name;
                    P.ModifiedDate = System.DateTime.Now;
                    P.ModifiedBy = this.Page.User.Identity.Name;
                    P.LastUpdate = System.DateTime.Now;
                    // Update keyed on the project code. P came from the store, so fields not set
                    // from the form keep their stored values.
                    ProjectManager.ProjectsUpadte("ProjectCode", P);


                    // Must run after the update: it reads the project back and compares it with
                    // the untouched session list entry to build the change trace.
                    InsertProjectManager(P.ProjectCode);

                    //Image du projet

                    ImgProject.ImageUrl = "~/Modules/Commun/WebUI/ParameterPhoto.aspx?NumTraitement=ImgProject&ProjectCode=" + P.ProjectCode + "&ProductCode=" + P.ProductCode;
                    ImgProject.Visible = true;
                    // Reloads the window that opened this one so its list shows the saved values.
                    Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
                }
                else

                {

                    // Same field mapping as the upload branch; the logo read from the store is
                    // written back as it is.
                    P.ProjectLabel = TxtProjectLabel.Text;
                    P.ProductCode = Drp_ProductCode.SelectedValue;
                    P.ProjectManagerCode = DrpManager.SelectedValue;
                    P.ProportioningTypeCode = DrpProportioningType.SelectedValue;
                    P.ProportioningUnitCode = DrpProprtioningUnit.SelectedValue;
                    P.FormatProductCode = DrpFormatProduct.SelectedValue;
                    P.MailAPHDeputy = TxtAPHMailDeputy.Text;
                    P.TimingFrequencyCode = DrpTimingFrequency.SelectedValue;

                    // Same numeric check and early return as in the upload branch.
                    if ((!String.IsNullOrEmpty(TxtUnitCapacity.Text)) && (Objects.Commun.Commun.IsNumeric((TxtUnitCapacity.Text))))
                    {
                        P.UnitCapacity = Convert.ToInt32(TxtUnitCapacity.Text);
                    }
                    else
                    {
                        LblDetail.Text = Resources.Messages.LblDataMustNumeric;
                        LblDetail.Visible = true;
                        return;
                    }
                    // Same quantity defaults and panel rule as in the upload branch.
                    P.GivenQuantity = 0;
                    P.OfferedQuantity = 0;

                    // Hidden panel means both quantities stay 0.
                    if (PnlQuantity.Visible == true)
                    {
                        if ((!String.IsNullOrEmpty(TxtGivenQuantity.Text)) && (Objects.Commun.Commun.IsNumeric((TxtGivenQuantity.Text))))
                        {
                            P.GivenQuantity = Convert.ToInt32(TxtGivenQuantity.Text);
                        }
                        else
                        {
                            LblDetail.Text = Resources.Messages.LblDataMustNumeric;
                            LblDetail.Visible = true;
                            return;
                        }
                        if ((!String.IsNullOrEmpty(TxtOfferedQuantity.Text)) && (Objects.Commun.Commun.IsNumeric((TxtOfferedQuantity.Text))))
                        {
                            P.OfferedQuantity = Convert.ToInt32(TxtOfferedQuantity.Text);
                        }
                        else
                        {
                            LblDetail.Text = Resources.Messages.LblDataMustNumeric;
                            LblDetail.Visible = true;
                            return;
                        }

                    }
                    // Same stamps as in the upload branch.
                    P.LaunchDate = DTPLaunchDate.DateValue;
                    P.CreatedDate = System.DateTime.Now;
                    P.CreatedBy = this.Page.User.Identity.Name;
                    P.ModifiedDate = System.DateTime.Now;
                    P.ModifiedBy = this.Page.User.Identity.Name;
                    P.LastUpdate = System.DateTime.Now;
                    // Same update, trace and refresh sequence as the upload branch.
                    ProjectManager.ProjectsUpadte("ProjectCode", P);
                    InsertProjectManager(P.ProjectCode);
                    ImgProject.ImageUrl = "~/Modules/Commun/WebUI/ParameterPhoto.aspx?NumTraitement=ImgProject&ProjectCode=" + P.ProjectCode + "&ProductCode=" + P.ProductCode;
                    ImgProject.Visible = true;
                    Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
                }
            }
        }

        /// <summary>
        /// Inserer un projet_actor pour le manager de projet, le plus important c 'est la fonction CreateTrace 
        /// </summary>
        ///  /// <param name="projectCode"></param>
        private void InsertProjectManager(String projectCode)
        {
            // Reads the project as just stored, so the manager registered below is the one saved,
            // not necessarily the one in the list.
            Project Og = new Project();
            Og = ProjectManager.ProjectsGet("ProjectCode", projectCode, "", Profile.Culture);
            ProjectActor OActor = new ProjectActor();
            // Without a manager code no actor is touched. The trace below is written either way.
            if (!String.IsNullOrEmpty(Og.ProjectManagerCode))
            {
                OActor.ProjectCode = projectCode;
                OActor.Actor = Og.ProjectManagerCode;
                // Role "1" is deleted and then inserted again for this project, so each save
                // leaves one actor row with this role, pointing at the current manager.
                OActor.Role = "1";
                OActor.CreatedDate = System.DateTime.Now;
                OActor.CreatedBy = this.Page.User.Identity.Name;
                OActor.ModifiedDate = System.DateTime.Now;
                OActor.ModifiedBy = this.Page.User.Identity.Name;
                OActor.LastUpdate = System.DateTime.Now;
                ProjectManager.ProjectActorDelete("Role", OActor);
                ProjectManager.ProjectActorInsert("Insert", OActor);
            }
            // Recomputed from the session indexes; only Save calls this method, after checking
            // this index is inside CurrentViewList, so the list access below stays in range.
            Int32 index = Objects.Commun.Commun.GetIndex((Int32)Session["ProjectCurrentPageIndex"],
                                              RowByPage,
                                             (Int32)Session["ProjectCurrentIndex"]);

            // savedProject and the reload of Og above both read the stored project after the
            // update.
            Project savedProject;
            // savedProject is read after the update, so it holds the values as they are now stored.
            savedProject = ProjectManager.ProjectsGet("ProjectCode", projectCode, "", Profile.Culture);

            // Og now holds the list entry loaded before the edit. That entry is never replaced, so
            // a second save in the same session is compared against the original list values, not
            // the first save's.
            Og = CurrentViewList[index];

            // Each field string stays empty when unchanged and becomes "old-->new" when it
            // differs. A label changed from "Alpha" to "Beta" gives "Alpha-->Beta".
            String LaunchDateLabel = String.Empty;
            String StatusLabel = String.Empty;
            String ManagerFullName = String.Empty;
            String TimingFrequencyLabel = String.Empty;
            String Label = String.Empty;
            String ProductCode = String.Empty;
            String UnitCapacity = String.Empty;
            String ProportioningTypeLabel = String.Empty;
            // Labels and full names are compared rather than codes, so a change shows in the trace
            // in readable form. Only the product and unit capacity are compared by value.
            if (savedProject.LaunchDateLabel != Og.LaunchDateLabel)
            {
                LaunchDateLabel = Og.LaunchDateLabel + "-->" + savedProject.LaunchDateLabel;
            }
            if (savedProject.StatusLabel != Og.StatusLabel)
            {
                StatusLabel = Og.StatusLabel + "-->" + savedProject.StatusLabel;
            }
            if (savedProject.ProjectManagerFullName != Og.ProjectManagerFullName)
            {
                ManagerFullName = Og.ProjectManagerFullName + "-->" + savedProject.ProjectManagerFullName;
            }
            if (savedProject.TimingFrequencyLabel != Og.TimingFrequencyLabel)
            {
                TimingFrequencyLabel = Og.TimingFrequencyLabel + "-->" + savedProject.TimingFrequencyLabel;
            }
            if (savedProject.ProjectLabel != Og.ProjectLabel)
            {
                Label = Og.ProjectLabel + "-->" + savedProject.ProjectLabel;
            }
            if (savedProject.ProductCode != Og.ProductCode)
            {
                ProductCode = Og.ProductCode + "-->" + savedProject.ProductCode;
            }
            if (savedProject.UnitCapacity != Og.UnitCapacity)
            {
                UnitCapacity = Og.UnitCapacity + "-->" + savedProject.UnitCapacity;
            }
            if (savedProject.ProportioningTypeLabel != Og.ProportioningTypeLabel)
            {
                ProportioningTypeLabel = Og.ProportioningTypeLabel + "-->" + savedProject.ProportioningTypeLabel;
            }
            // Eight "caption :value" pairs joined by " ,", with no separator after the last.
            // Unchanged fields appear with an empty value after their caption.
            String traceFormat = "{0} :{1} ," +
                                   "{2} :{3} ," +
                                   "{4} :{5} ," +
                                   "{6} :{7} ," +
                                   "{8} :{9} ," +
                                   "{10} :{11} ," +
                                   "{12} :{13} ," +
                                   "{14} :{15}";
            // Arguments alternate caption and value in the order of the format slots; adding a
            // field means adding two arguments and two placeholders.
            String TraceSaveCase = String.Format(traceFormat, Resources.Projects.LblCode, Label, Resources.Commun.LblAt, LaunchDateLabel, Resources.Projects.LblStatus, StatusLabel, Resources.Projects.LblProjectManager, ManagerFullName, Resources.Projects.LblTimingFrequency, TimingFrequencyLabel, Resources.Projects.LblProduct, ProductCode, Resources.Projects.LblUnitCapacity, UnitCapacity, Resources.Projects.LblProportioningType, ProportioningTypeLabel); ;
            // Enregistrer la trace de la modification du projet
            Objects.Commun.Commun.CreateTrace("2", "2", TraceSaveCase, savedProject.ProjectCode, "", "", "");
        }
        #endregion
        #region Navigation : sélectionner suivant, précédent ,début ,fin
        /// <summary>
        ///Sélectionner projets suivants
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnSuiv_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Absolute index of the project shown, used to stop at the end of the whole list.
            Int32 index = Objects.Commun.Commun.GetIndex((Int32)Session["ProjectCurrentPageIndex"],
                                                  RowByPage,
                                                 (Int32)Session["ProjectCurrentIndex"]);

            // Moves forward only inside the current page. With 10 rows per page, row 9 cannot
            // advance, and neither can the last project of a short final page; the next-page
            // button is needed to go further.
            if (index < (CurrentViewList.Count - 1) && ((Int32)Session["ProjectCurrentIndex"] < RowByPage - 1))
            {
                // Only the row index changes; FillEdit adds the page offset itself.
                Session["ProjectCurrentIndex"] = (Int32)Session["ProjectCurrentIndex"] + 1;
                FillEdit((Int32)Session["ProjectCurrentIndex"]);
                Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
            }
        }
        /// <summary>
        // Sélectionner projets précédents
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnPrés_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Moves back only inside the current page: at row 0 nothing happens, and the
            // previous-page button is needed.
            if ((Int32)Session["ProjectCurrentIndex"] > 0)
            {
                Session["ProjectCurrentIndex"] = (Int32)Session["ProjectCurrentIndex"] - 1;
                FillEdit((Int32)Session["ProjectCurrentIndex"]);
                Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
            }

        }
        /// <summary>
        /// Page précédente
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnPrevPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Page 0 is the first page; anywhere else the page goes back by one and the row resets
            // to the first row of that page.
            if ((Int32)Session["ProjectCurrentPageIndex"] != 0)
            {
                Session["ProjectCurrentPageIndex"] = (Int32)Session["ProjectCurrentPageIndex"] - 1;
                // The row index is reset before FillEdit(0), so later saves and navigation use row
                // 0 of the new page.
                Session["ProjectCurrentIndex"] = 0;
                FillEdit(0);
                Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
            }
        }
        /// <summary>
        /// Page suivante
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnNextPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Stops on the last page, index NumPage - 1. With 3 pages, page indexes run 0 to 2.
            if ((Int32)Session["ProjectCurrentPageIndex"] != NumPage - 1)
            {
                // Lands on the first row of the next page, the same way the previous-page button
                // does.
                Session["ProjectCurrentPageIndex"] = (Int32)Session["ProjectCurrentPageIndex"] + 1;
                Session["ProjectCurrentIndex"] = 0;
                FillEdit(0);
                Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
            }
        }
        /// <summary>
        ///Début 
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnDebut_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Unconditional jump to page 0, row 0.
            Session["ProjectCurrentPageIndex"] = 0;
            Session["ProjectCurrentIndex"] = 0;
            FillEdit(0);
            // Unlike the other navigation buttons, which queue the reload through Anthem, this one
            // writes the reload script straight into the response.
            Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
        }

        /// <summary>
        /// Fin
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnFin_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Jumps to the first row of the last page; when already on the last page nothing is
            // reloaded.
            if ((Int32)Session["ProjectCurrentPageIndex"] != NumPage - 1)
            {
                Session["ProjectCurrentPageIndex"] = NumPage - 1;
                Session["ProjectCurrentIndex"] = 0;
                FillEdit(0);
                Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
            }
        }
        #endregion
        /// <summary>
        /// Annuler
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Closes the window without saving; unsaved form changes are dropped.
            Anthem.Manager.AddScriptForClientSideEval("window.close();");
        }
        /// <summary>
        /// Nouveau projet
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnNew_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Needs Session["SitePath"] to be set; a missing value makes ToString throw before the
            // redirect.
            Response.Redirect("/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ProjectsNew.aspx");
        }
        /// <summary>
        /// Sauvegarder un référenciel
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnReferencielSave_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Validators on the page decide; when invalid, nothing is inserted but the colours and
            // panels are still refreshed below.
            if (this.Page.IsValid)
            {
                // A label already present under the current KeyWord is refused with the
                // existing-data message; the check covers only that list, not the other.
                Referenciel O = new Referenciel();
                if (!CommunManager.ReferencielsCount("Label", TxtLabel.Text, KeyWord))
                {
                    // KeyWord says which reference list the entry belongs to; it was set when
                    // "NEW" was picked in one of the two lists.
                    O.KeyWord = KeyWord;
                    // The new entry's code comes from the REFERENCIEL counter, not from the label,
                    // so it is the value later stored on the project.
                    O.Code = CommunManager.CountersAllocNum("REFERENCIEL").ToString();
                    O.Label = TxtLabel.Text;
                    O.CreatedDate = System.DateTime.Now;
                    O.CreatedBy = this.Page.User.Identity.Name;
                    O.ModifiedDate = System.DateTime.Now;
                    O.ModifiedBy = this.Page.User.Identity.Name;
                    O.LastUpdate = System.DateTime.Now;
                    CommunManager.ReferencielsInsert("Insert", O);
                    // After a successful insert the form panel comes back. After a refused one the
                    // new-entry panel stays open with the message.
                    PnlEditProject.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    // Only the list that asked for the new entry is rebuilt, so the other lists
                    // keep the user's choices; FindByValue guards the selection in case the entry
                    // is not among the loaded items.
                    if (KeyWord == "PROPORTIONINGUNIT")
                    {
                        // Same fill, sort and extra item sequence as FillDrps, so the list looks
                        // as it did on first load with the new entry added.
                        Objects.Commun.Commun.FillDrpReferenciel("PROPORTIONINGUNIT", DrpProprtioningUnit);
                        Objects.Commun.Commun.SortDrp(DrpProprtioningUnit, true);
                        Objects.Commun.Commun.AddItemToDrp(DrpProprtioningUnit, "F");
                        if (DrpProprtioningUnit.Items.FindByValue(O.Code) != null)
                        {
                            DrpProprtioningUnit.SelectedValue = O.Code;
                        }
                    }
                    else if (KeyWord == "FORMATPRODUCT")
                    {
                        // Same refill for the format list. The offered-quantity caption is not
                        // rebuilt here.
                        Objects.Commun.Commun.FillDrpReferenciel("FORMATPRODUCT", DrpFormatProduct);
                        Objects.Commun.Commun.SortDrp(DrpFormatProduct, true);
                        Objects.Commun.Commun.AddItemToDrp(DrpFormatProduct, "F");
                        if (DrpFormatProduct.Items.FindByValue(O.Code) != null)
                        {
                            DrpFormatProduct.SelectedValue = O.Code;
                        }
                    }
                }
                else
                {
                    // Visible here because this panel's message is the one the user is looking at;
                    // Page_Load resets its text on the next request.
                    LblDetailReferenciel.Visible = true;
                    LblDetailReferenciel.Text = Resources.Messages.MsgExistData;
                }
            }
            // Runs after any refill so the rebuilt lists get the theme colouring again.
            SetItemsColors();
            PnlEditProject.UpdateAfterCallBack = true;
            PnlNewReferenciel.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// annuler l'ajout d'un référenciel
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnReferencielCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Cancelling resets the drop-down left on "NEW" to its first item, so the "NEW"
            // choice that opened the panel is no longer selected; the other keeps its choice.
            if (DrpProprtioningUnit.SelectedValue == "NEW")
            {
                // Items[0] is the first item after sorting and any added item, which may not be
                // the value selected before "NEW" was chosen.
                DrpProprtioningUnit.SelectedValue = DrpProprtioningUnit.Items[0].Value;
            }
            // Both lists are checked, since either one can have opened the panel.
            if (DrpFormatProduct.SelectedValue == "NEW")
            {
                DrpFormatProduct.SelectedValue = DrpFormatProduct.Items[0].Value;
            }
            // The panels are swapped back without clearing TxtLabel, so reopening the panel shows
            // the text last typed.
            PnlEditProject.Visible = true;
            PnlNewReferenciel.Visible = false;
            PnlEditProject.UpdateAfterCallBack = true;
            PnlNewReferenciel.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// Changement de l'unité de proportion
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void DrpProprtioningUnit_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Only the "NEW" entry opens the reference panel; any other choice keeps or restores
            // the form panel.
            switch (DrpProprtioningUnit.SelectedValue)//on appuie sur New ==> New Family
            {
                // KeyWord is stored in session so that ImgBtnReferencielSave_Click, on a later
                // callback, knows which list to insert into and refill.
                case "NEW":
                    KeyWord = "PROPORTIONINGUNIT";
                    LblTitle.Text = CommunManager.ReferencielsGetLabel("KeyCode", KeyWord, "TITLE");
                    PnlEditProject.Visible = false;
                    PnlNewReferenciel.Visible = true;
                    break;

                // KeyWord is not changed here, so the title is read for whatever keyword is still
                // in session, possibly empty or the other list's.
                default:
                    LblTitle.Text = CommunManager.ReferencielsGetLabel("KeyCode", KeyWord, "TITLE");
                    PnlEditProject.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    break;
            }
            PnlEditProject.UpdateAfterCallBack = true;
            PnlNewReferenciel.UpdateAfterCallBack = true;
            LblTitle.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// Changement du format du produit
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void DrpFormatProduct_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch (DrpFormatProduct.SelectedValue)//on appuie sur New ==> New Family
            {
                // Same as the unit list, with the format keyword.
                case "NEW":
                    KeyWord = "FORMATPRODUCT";
                    LblTitle.Text = CommunManager.ReferencielsGetLabel("KeyCode", KeyWord, "TITLE");
                    PnlEditProject.Visible = false;
                    PnlNewReferenciel.Visible = true;
                    break;

                // Choosing a real format also rebuilds the offered-quantity caption from the new
                // format's visible text.
                default:
                    LblTitle.Text = CommunManager.ReferencielsGetLabel("KeyCode", KeyWord, "TITLE");
                    LblOfferedQuantity.Text = DrpFormatProduct.SelectedItem.Text + " " + Resources.Projects.LblOfferedFor;
                    PnlEditProject.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    break;
            }
            PnlEditProject.UpdateAfterCallBack = true;
            PnlNewReferenciel.UpdateAfterCallBack = true;
            LblTitle.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// sélection d'un type de proportionnement
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void DrpProportioningType_SelectedIndexChanged(Object sender, System.EventArgs e)
        {
            // Only the panel's visibility changes; quantities already typed stay in the boxes but
            // Save ignores them while the panel is hidden.
            PositionnerPnlQuantity();
        }

        /// <summary>
        /// Positionner la partie quantité(pour un projet efficace et obligatoire)
        /// </summary>
        private void PositionnerPnlQuantity()
        {
            // A replicated project (type code "3") hides the quantity panel, as FillEdit does.
            if (DrpProportioningType.SelectedValue == "3")
            {
                // The visibility set here is what Save reads to decide whether to parse the
                // quantities or store 0.
                PnlQuantity.Visible = false;
            }
            else
            {
                // Any other type, including one not set, shows the panel, so both quantities must
                // then pass the numeric check to save.
                PnlQuantity.Visible = true;
            }
        }
    }
}
