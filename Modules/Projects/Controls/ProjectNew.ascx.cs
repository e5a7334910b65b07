/*
 * Creates a new project from a form shown in a popup window, and lets the user add values to two
 * lookup lists without leaving the form. On the first request it fills the dropdowns from the
 * business layer and copies the selected product's code and label into the project fields. Saving
 * checks the form, the date, and that the code is free among both live and archived projects. It
 * then inserts the project, an authorization row for each other user, the manager as an actor, and
 * a trace entry, and finally reloads the opener window. Choosing the value "NEW" in the
 * proportioning-unit or product-format list hides the project panel and shows the referenciel
 * panel. The session-backed KeyWord records which list asked for the new value, so its save
 * handler knows which list to refill.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;

using System.Collections.Generic;
using BLL;
using Objects;
using Resources;
using Objects.Commun;
using Objects.Projects;
using Objects.Users;
using Commun = Objects.Commun.Commun;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public class Modules_Projects_Controls_ProjectNew : System.Web.UI.UserControl
    {
        protected Anthem.ImageButton ImgBtnSave;
        protected Anthem.ImageButton ImgBtnCancel;
        protected Anthem.Panel PanelEditMenu;
        protected Anthem.Label LblTitleProject;
        protected Anthem.Label LblProductCode;
        protected Anthem.DropDownList DrpProductCode;
        protected Anthem.Label LblProjectCode;
        protected Anthem.TextBox TxtProjectCode;
        protected Anthem.RequiredFieldValidator Val0;
        protected Anthem.Label LblProjectLabel;
        protected Anthem.TextBox TxtProjectLabel;
        protected Anthem.RequiredFieldValidator Val2;
        protected Anthem.Label LblManager;
        protected Anthem.DropDownList DrpManager;
        protected Anthem.Label LblTimingFrequency;
        protected Anthem.DropDownList DrpTimingFrequency;
        protected Anthem.Label LblLaunchDate;
        protected Privetec.Web.Controls.DatePicker DTPLaunchDate;
        protected Anthem.Label LblUnitCapacity;
        protected Anthem.TextBox TxtUnitCapacity;
        /// <summary>
        /// Proportioning unit list; the KeyWord "PROPORTIONINGUNIT" refers to this list, both when
        /// it is filled and when the referenciel panel adds a new value to it.
        /// </summary>
        protected Anthem.DropDownList DrpProprtioningUnit;
        protected Anthem.RequiredFieldValidator val3;
        protected Anthem.Label LblIn;
        protected Anthem.DropDownList DrpFormatProduct;
        protected Anthem.Label LblProportioningType;
        protected Anthem.DropDownList DrpProportioningType;
        protected Anthem.Label LblOffered;
        protected Anthem.TextBox TxtOfferedQuantity;
        protected Anthem.RequiredFieldValidator Val4;
        protected Anthem.Label LblOfferedQuantity;
        protected Anthem.TextBox TxtGivenQuantity;
        protected Anthem.RequiredFieldValidator Val5;
        protected Anthem.Label LblGivenQuantity;
        /// <summary>
        /// Holds the given and offered quantity inputs. PositionnerPnlQuantity sets its visibility,
        /// and Save reads that visibility to decide whether the two quantities are parsed or left
        /// at zero.
        /// </summary>
        protected Anthem.Panel PnlQuantity;
        protected Anthem.Label LblAPHMailDeputy;
        protected Anthem.TextBox TxtAPHMailDeputy;
        protected System.Web.UI.WebControls.Label LblImage;
        protected Anthem.FileUpload Upload;
        protected Anthem.Image ImgProject;
        protected Anthem.Panel Pnl1;
        protected Anthem.Label LblDetail;
        protected Anthem.Panel PnlDetail;
        /// <summary>
        /// Project form panel. Its visibility is always the opposite of PnlNewReferenciel, because
        /// every handler that changes one also sets the other.
        /// </summary>
        protected Anthem.Panel PnlNewProject;
        protected Anthem.ImageButton ImgBtnReferencielSave;
        protected Anthem.ImageButton ImgBtnReferencielCancel;
        protected System.Web.UI.WebControls.Panel PnlReferencielMenu;
        protected Anthem.Label LblTitle;
        protected System.Web.UI.WebControls.Label LblLabel;
        protected Anthem.TextBox TxtLabel;
        protected Anthem.RequiredFieldValidator RequiredFieldValidator3;
        protected System.Web.UI.WebControls.Panel Pnl;
        protected Anthem.Label LblDetailReferenciel;
        protected System.Web.UI.WebControls.Panel PnlDetailReferenciel;
        /// <summary>
        /// Panel for adding a referenciel value; it is shown only while one of the two lookup lists
        /// has "NEW" selected.
        /// </summary>
        protected Anthem.Panel PnlNewReferenciel;

        /// <summary>
        /// Casts the request's profile to the generated ProfileCommon type. Its Theme and Culture
        /// values drive item colours, calendar skinning and the language of every localized lookup
        /// in this control.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }

        /// <summary>
        /// Gives typed access to the running application object through the generated global_asax
        /// class.
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }

        /// <summary>
        /// Kept in Session under "N_KeyWord", so the value lasts from the SelectedIndexChanged
        /// callback that sets it to the later referenciel save that reads it. When the key is
        /// absent, the getter returns an empty string instead of null.
        /// </summary>
        public string KeyWord
        {
            get
            {
                if (Session["N_KeyWord"] != null)
                {
                    return Session["N_KeyWord"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["N_KeyWord"] = value; }
        }

        #region Init-Events
        /// <summary>
        /// Runs on every request. The hover effects, the required-field message text and its white
        /// colour are therefore set again on each callback, while lists, labels and defaults are
        /// set only on the first request.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetailReferenciel.Text = Resources.Messages.MsgRequiredField;
            LblDetailReferenciel.ForeColor = System.Drawing.Color.White;
            LblDetail.ForeColor = System.Drawing.Color.White;
            if (!Page.IsPostBack)
            {
                // The lists must be filled before the product-derived defaults below, because
                // those read DrpProductCode.SelectedItem; at least one product must therefore come
                // back from the lookup.
                FillDrps();
                InitializationGlobalisation();
                DTPLaunchDate.DateValue = DateTime.Now;
                //Init TxtProjectCode et TxtProjectLabel
                TxtProjectLabel.Text = DrpProductCode.SelectedItem.Text;
                TxtProjectCode.Text = DrpProductCode.SelectedValue;
                TxtProjectCode.Focus();

                Commun.ApplySkinToCalendar(DTPLaunchDate,Profile.Theme,Profile.Culture);
                // Needs DrpProportioningType to be filled already, because the quantity panel's
                // visibility depends on its selected value.
                PositionnerPnlQuantity();
            }
            // Also runs on postbacks, and is called again by the referenciel save after it
            // rebuilds the unit or format list.
            SetItemsColors();
        }
        #endregion

        #region Methods
        private void SetItemsColors()
        {
            Commun.SetItemColor(DrpProprtioningUnit, Profile.Theme);
            Commun.SetItemColor(DrpFormatProduct, Profile.Theme);
        }

        /// <summary>
        /// Clears the product list, then loads the "InternalProduct" products in the user's culture
        /// as label/code pairs and sorts them. Calling it again never duplicates entries.
        /// </summary>
        private void FillDrpProduct()
        {
            List<Product> lstProject = new List<Product>();
            DrpProductCode.Items.Clear();
            lstProject = ProjectManager.ProductsList("InternalProduct", Profile.Culture);
            foreach (Product dr in lstProject)
            {
                DrpProductCode.Items.Add(new ListItem(dr.ProductLabel, dr.ProductCode));

            }
            Commun.SortDrp(DrpProductCode, true);
        }

        /// <summary>
        /// Builds the manager list from the "InternalIntervening" lookup, showing each person's
        /// full name with the intervening key as the value, then sorts it.
        /// </summary>
        private void FillDrpManager()
        {
            List<Intervening> lstProject = new List<Intervening>();
            DrpManager.Items.Clear();
            lstProject = CommunManager.InterveningList("InternalIntervening", "", "", "", Profile.Culture);
            foreach (Intervening dr in lstProject)
            {
                DrpManager.Items.Add(new ListItem(dr.FullName, dr.InterveningKey));
            }
            Commun.SortDrp(DrpManager, true);
        }
        /// <summary>
        /// Fills every dropdown. Two come from localized code tables, two from the referenciel
        /// table, and each list is sorted after it is filled.
        /// </summary>
        private void FillDrps()
        {
            FillDrpManager();
            FillDrpProduct();
            Commun.FillDrp("PROPORTIONINGTYPE", DrpProportioningType, Profile.Culture);
            Commun.SortDrp(DrpProportioningType, true);
            Commun.FillDrp("FREQUENCYTIMING", DrpTimingFrequency, Profile.Culture);
            Commun.SortDrp(DrpTimingFrequency, true);
            Commun.FillDrpReferenciel("PROPORTIONINGUNIT", DrpProprtioningUnit);
            Commun.SortDrp(DrpProprtioningUnit, true);
            // When the referenciel has no units, a blank item with the value "EMPTY" is added
            // before AddItemToDrp is called, so the list is never left empty by this step.
            if (DrpProprtioningUnit.Items.Count == 0)
            {
                DrpProprtioningUnit.Items.Add(new ListItem("", "EMPTY"));
            }
            Commun.AddItemToDrp(DrpProprtioningUnit, "F");

            Commun.FillDrpReferenciel("FORMATPRODUCT", DrpFormatProduct);
            Commun.SortDrp(DrpFormatProduct, true);
            if (DrpFormatProduct.Items.Count == 0)
            {
                DrpFormatProduct.Items.Add(new ListItem("", "EMPTY"));
            }
            Commun.AddItemToDrp(DrpFormatProduct, "F");
            // Builds the offered-quantity caption from the selected format. A selected format
            // "Box" gives "Box " followed by the localized LblOfferedFor text. The same caption is
            // rebuilt when the format changes.
            LblOfferedQuantity.Text = DrpFormatProduct.SelectedItem.Text + " " + Resources.Projects.LblOfferedFor;
        }

        /// <summary>
        /// Attaches the hover behaviour to the four image buttons through Commun.AddSurvol;
        /// Page_Load calls this on every request.
        /// </summary>
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnReferencielCancel);
            Commun.AddSurvol(ImgBtnReferencielSave);
            Commun.AddSurvol(ImgBtnCancel);
            Commun.AddSurvol(ImgBtnSave);
        }

        /// <summary>
        /// Sets the localized button tooltips and field captions. It runs only on the first
        /// request, because label text and tooltips are kept in view state afterwards.
        /// </summary>
        private void InitializationGlobalisation()
        {
            ImgBtnReferencielSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnReferencielCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;

            LblProjectLabel.Text = Resources.Projects.LblProjectLabel;
            LblProductCode.Text = Resources.Projects.LblProduct;
            LblManager.Text = Resources.Projects.LblProjectManager;

            LblTitleProject.Text = Resources.Projects.LblTitleProject;
            LblProportioningType.Text = Resources.Projects.LblProportioningType;
            LblGivenQuantity.Text = Resources.Projects.LblGiven;
            LblLaunchDate.Text = Resources.Projects.LblLaunchDate;
            LblIn.Text = Resources.Projects.LblIn;
            LblUnitCapacity.Text = Resources.Projects.LblUnitCapacity;
            LblOffered.Text = Resources.Projects.LblOffred;
            LblTimingFrequency.Text = Resources.Projects.LblTimingFrequency;
            LblAPHMailDeputy.Text = Resources.Projects.LblAPHMailDeputy;
        }

        /// <summary>
        /// Saves only when page validation passes and the launch date text parses as a date. An
        /// unparseable date returns without any message. Save reports numeric-input problems itself
        /// through LblDetail and returns no result to this handler.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            //Testing the validation of all the form
            if (Page.IsValid)
            {
                //Testing the format of the date
                if (Commun.IsDate(DTPLaunchDate.TextValue) == false)
                {
                    return;
                }
                // The code must be absent from both the live project set ("ProjectCode") and the
                // archived set ("ProjectCodeArchived"), so a code still held by an archived
                // project cannot be reused.
                if (ProjectManager.ProjectsCount("ProjectCode", TxtProjectCode.Text, "") == false && ProjectManager.ProjectsCount("ProjectCodeArchived", TxtProjectCode.Text, "") == false)
                {
                    Save();
                    Commun.SetProjectValue(TxtProjectCode.Text);
                }
                else
                {
                    // Both counts are checked before anything is stored, so a duplicate code
                    // leaves the database untouched and only shows the alert.
                    MessageManager.AlertMsg(Resources.Messages.LblProjectExist);
                }
            }
            else
            {
                MessageManager.AlertMsg(Resources.Messages.MsgRequiredField);
            }

        }

        /// <summary>
        /// Empties the unit-capacity, given-quantity and offered-quantity boxes. Save calls it
        /// after an insert made without an uploaded image; it is public so the host page can call
        /// it too.
        /// </summary>
        public void InitializeData()
        {
            TxtUnitCapacity.Text = "";
            TxtGivenQuantity.Text = "";
            TxtOfferedQuantity.Text = "";
        }
        /// <summary>
        /// Builds a Project from the form and inserts it, then adds authorizations, the manager
        /// actor and a trace. The two branches build the project the same way. They differ only in
        /// the Logo bytes and in the no-file branch clearing the numeric boxes afterwards. Session
        /// "ProjectSelectedKey" is set before the numeric checks, so it holds the typed code even
        /// when a check stops the save.
        /// </summary>
        private void Save()
        {

            string[] path;
            string extension = "";
            Project e = new Project();
            // When a file was posted, its bytes become the logo; otherwise (no file part, or the
            // empty one a browser sends) the else branch stores an empty byte array.
            if (Upload.PostedFile != null && Upload.PostedFile.ContentLength != 0)
            {
                //GET FILE LENGTH
                int FileLength = Upload.PostedFile.ContentLength;

                //GET FILE NAME
                string FileName = Upload.PostedFile.FileName;

                //GET EXTENSION FILE
                path = FileName.Split('.');
                // Takes the text after the last dot as the extension. "logo.final.png" gives
                // "png", and a name with no dot gives the whole name.
                extension = path[path.Length - 1].ToString();

                // An extension that Commun.ValidateImage rejects stops the save before anything is
                // stored.
                if (Commun.ValidateImage(extension) == false)
                {
                    MessageManager.AlertMsg(Resources.Messages.MsgConfirmSaveImage);
                    return;
                }
                // The buffer is sized from the posted content length.
                byte[] Image = new byte[FileLength];
                // Reads the upload into a buffer sized from the posted content length, and that
                // buffer becomes the project's Logo.
                Upload.PostedFile.InputStream.Read(Image, 0, FileLength);
                e.Logo = Image;


                e.ProjectCode = TxtProjectCode.Text;

                Session["ProjectSelectedKey"] = e.ProjectCode;
                e.ProjectLabel = TxtProjectLabel.Text;
                e.ProductCode = DrpProductCode.SelectedValue;
                e.ProjectManagerCode = DrpManager.SelectedValue;
                e.ProportioningTypeCode = DrpProportioningType.SelectedValue;
                e.ProportioningUnitCode = DrpProprtioningUnit.SelectedValue;
                e.FormatProductCode = DrpFormatProduct.SelectedValue;
                e.TimingFrequencyCode = DrpTimingFrequency.SelectedValue;
                e.MailAPHDeputy = TxtAPHMailDeputy.Text;

                // Unit capacity is required in both branches. Empty or non-numeric text shows
                // LblDataMustNumeric and stops before the insert; otherwise "250", for example, is
                // stored as 250.
                if (string.IsNullOrEmpty(TxtUnitCapacity.Text) == false && Commun.IsNumeric(TxtUnitCapacity.Text) == true)
                {
                    e.UnitCapacity = Convert.ToInt32(TxtUnitCapacity.Text);
                }
                else
                {
                    LblDetail.Text = Resources.Messages.LblDataMustNumeric;
                    LblDetail.Visible = true;
                    return;
                }
                // Both quantities default to zero, and that zero is what gets stored whenever the
                // quantity panel is hidden.
                e.GivenQuantity = 0;
                e.OfferedQuantity = 0;
                // The panel is hidden for proportioning type "3", so in that case neither box is
                // read and a blank entry does not block the save.
                if (PnlQuantity.Visible == true)
                {
                    if (String.IsNullOrEmpty(TxtGivenQuantity.Text) == false && Commun.IsNumeric(TxtGivenQuantity.Text) == true)
                    {
                        e.GivenQuantity = Convert.ToInt32(TxtGivenQuantity.Text);
                    }
                    else
                    {
                        LblDetail.Text = Resources.Messages.LblDataMustNumeric;
                        LblDetail.Visible = true;
                        return;
                    }
                    if (String.IsNullOrEmpty(TxtOfferedQuantity.Text) == false && Commun.IsNumeric(TxtOfferedQuantity.Text) == true)
                    {
                        e.OfferedQuantity = Convert.ToInt32(TxtOfferedQuantity.Text);
                    }
                    else
                    {
                        LblDetail.Text = Resources.Messages.LblDataMustNumeric;
                        LblDetail.Visible = true;
                        return;
                    }
                }
                // Each project created here starts with status code "1", and the created, modified
                // and last-update fields all take the current time and the signed-in user's name.
                e.StatusCode = "1";
                e.LaunchDate = DTPLaunchDate.DateValue;
                e.CreatedDate = System.DateTime.Now;
                e.CreatedBy = Page.User.Identity.Name;
                e.ModifiedDate = System.DateTime.Now;
                e.ModifiedBy = Page.User.Identity.Name;
                e.LastUpdate = System.DateTime.Now;
                // The project must be inserted first, because InsertProjectManager reads it back
                // by code to find the manager and build the trace text.
                ProjectManager.ProjectsInsert("Insert", e);
                InsertProjectAuthorization(e);
                InsertProjectManager(e.ProjectCode);
                // Points the image at ParameterPhoto.aspx, passing the project and product codes
                // in the query string so the stored logo is shown once the project is saved.
                ImgProject.ImageUrl = "~/Modules/Commun/WebUI/ParameterPhoto.aspx?NumTraitement=ImgProject&ProjectCode=" + e.ProjectCode + "&ProductCode=" + e.ProductCode;
                ImgProject.Visible = true;
                // Reloads the window that opened this popup so that its content reflects the new
                // project.
                Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
            }
            else
            {
                // Without an upload, the project is stored with an empty, non-null byte array as
                // its logo.
                byte[] Image = new byte[0];
                e.Logo = Image;

                e.ProjectCode = TxtProjectCode.Text;
                Session["ProjectSelectedKey"] = e.ProjectCode;
                e.ProjectLabel = TxtProjectLabel.Text;
                e.ProductCode = DrpProductCode.SelectedValue;
                e.ProjectManagerCode = DrpManager.SelectedValue;
                e.ProportioningTypeCode = DrpProportioningType.SelectedValue;
                e.ProportioningUnitCode = DrpProprtioningUnit.SelectedValue;
                e.FormatProductCode = DrpFormatProduct.SelectedValue;
                e.TimingFrequencyCode = DrpTimingFrequency.SelectedValue;
                e.MailAPHDeputy = TxtAPHMailDeputy.Text;

                if (string.IsNullOrEmpty(TxtUnitCapacity.Text) == false && Commun.IsNumeric(TxtUnitCapacity.Text) == true)
                {
                    e.UnitCapacity = Convert.ToInt32(TxtUnitCapacity.Text);
                }
                else
                {
                    LblDetail.Text = Resources.Messages.LblDataMustNumeric;
                    LblDetail.Visible = true;
                    return;
                }
                e.GivenQuantity = 0;
                e.OfferedQuantity = 0;
                if (PnlQuantity.Visible == true)
                {
                    if (String.IsNullOrEmpty(TxtGivenQuantity.Text) == false && Commun.IsNumeric(TxtGivenQuantity.Text) == true)
                    {
                        e.GivenQuantity = Convert.ToInt32(TxtGivenQuantity.Text);
                    }
                    else
                    {
                        LblDetail.Text = Resources.Messages.LblDataMustNumeric;
                        LblDetail.Visible = true;
                        return;
                    }
                    if (String.IsNullOrEmpty(TxtOfferedQuantity.Text) == false && Commun.IsNumeric(TxtOfferedQuantity.Text) == true)
                    {
                        e.OfferedQuantity = Convert.ToInt32(TxtOfferedQuantity.Text);
                    }
                    else
                    {
                        LblDetail.Text = Resources.Messages.LblDataMustNumeric;
                        LblDetail.Visible = true;
                        return;
                    }
                }
                e.StatusCode = "1";
                e.LaunchDate = DTPLaunchDate.DateValue;
                e.CreatedDate = System.DateTime.Now;
                e.CreatedBy = Page.User.Identity.Name;
                e.ModifiedDate = System.DateTime.Now;
                e.ModifiedBy = Page.User.Identity.Name;
                e.LastUpdate = System.DateTime.Now;
                ProjectManager.ProjectsInsert("Insert", e);
                InsertProjectAuthorization(e);
                InsertProjectManager(e.ProjectCode);
                ImgProject.ImageUrl = "~/Modules/Commun/WebUI/ParameterPhoto.aspx?NumTraitement=ImgProject&ProjectCode=" + e.ProjectCode + "&ProductCode=" + e.ProductCode;
                ImgProject.Visible = true;
                // Only this branch clears the numeric boxes after the insert, so the form is ready
                // for another entry.
                InitializeData();

                Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
            }

        }
        /// <summary>
        /// Loads every user ("All") and inserts a "DESABLED" authorization on the new project for
        /// each one whose intervening key differs from the project manager's. With users A, B and C
        /// and manager B, rows are written for A and C only. The manager is registered separately,
        /// as an actor, by InsertProjectManager.
        /// </summary>
        private void InsertProjectAuthorization(Project objProject)
        {

            List<User> lstUsers = new List<User>();
            lstUsers = UserManager.UsersList("All", "", Profile.Culture);
            ProjectAuthorization objPA;
            foreach (User dr in lstUsers)
            {

                if (objProject.ProjectManagerCode != dr.InterveningKey)
                {
                    objPA = new ProjectAuthorization();
                    objPA.ProjectCode = objProject.ProjectCode;
                    objPA.InterveningKey = dr.InterveningKey;
                    objPA.AuthorizationCode = "DESABLED";
                    objPA.CreatedDate = System.DateTime.Now;
                    objPA.CreatedBy = Page.User.Identity.Name;
                    objPA.ModifiedDate = System.DateTime.Now;
                    objPA.ModifiedBy = Page.User.Identity.Name;
                    objPA.LastUpdate = System.DateTime.Now;
                    UserManager.ProjectAuthorizationsInsert("UserName", objPA);
                }
            }


        }

        /// <summary>
        /// Closes the popup on the client through an Anthem callback script; nothing is saved or
        /// reset on the server.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            Anthem.Manager.AddScriptForClientSideEval("window.close();");
        }

        /// <summary>
        /// Overwrites the code and label boxes with the newly selected product's value and text,
        /// discarding anything the user had typed into them.
        /// </summary>
        protected void DrpProductCode_SelectedIndexChanged(object sender, EventArgs e)
        {
            TxtProjectLabel.Text = DrpProductCode.SelectedItem.Text;
            TxtProjectCode.Text = DrpProductCode.SelectedValue;
        }

        #endregion

        #region ReferencielMethods
        /// <summary>
        /// Adds the label typed in TxtLabel to the referenciel named by KeyWord, unless that label
        /// already exists there. The code comes from the "REFERENCIEL" counter. After the insert,
        /// the project panel comes back and the list that asked for the value is rebuilt. A
        /// duplicate label keeps the referenciel panel open and shows MsgExistData. A failed page
        /// validation inserts nothing, but the colours and panels are still refreshed.
        /// </summary>
        protected void ImgBtnReferencielSave_Click(object sender, ImageClickEventArgs e)
        {
            if (Page.IsValid)
            {
                Referenciel objRefenciel = new Referenciel();
                if (CommunManager.ReferencielsCount("Label", TxtLabel.Text, KeyWord) == false)
                {
                    objRefenciel.KeyWord = KeyWord;
                    // The counter returns a number, which is stored as a string so it can serve as
                    // the new list item's value.
                    objRefenciel.Code = CommunManager.CountersAllocNum("REFERENCIEL").ToString();
                    objRefenciel.Label = TxtLabel.Text;
                    objRefenciel.CreatedDate = System.DateTime.Now;
                    objRefenciel.CreatedBy = Page.User.Identity.Name;
                    objRefenciel.ModifiedDate = System.DateTime.Now;
                    objRefenciel.ModifiedBy = Page.User.Identity.Name;
                    objRefenciel.LastUpdate = System.DateTime.Now;
                    CommunManager.ReferencielsInsert("Insert", objRefenciel);
                    PnlNewProject.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    // Refilling the list that asked for the new value brings it in, after which it
                    // is selected there if present.
                    if (KeyWord == "PROPORTIONINGUNIT")
                    {
                        Commun.FillDrpReferenciel("PROPORTIONINGUNIT", DrpProprtioningUnit);
                        Commun.SortDrp(DrpProprtioningUnit, true);
                        Commun.AddItemToDrp(DrpProprtioningUnit, "F");
                        // Setting SelectedValue to a value that is not in the list throws, so the
                        // new code is selected only after FindByValue confirms the rebuilt list
                        // contains it.
                        if (DrpProprtioningUnit.Items.FindByValue(objRefenciel.Code) != null)
                        {
                            DrpProprtioningUnit.SelectedValue = objRefenciel.Code;
                        }
                    }
                    else if (KeyWord == "FORMATPRODUCT")
                    {
                        Commun.FillDrpReferenciel("FORMATPRODUCT", DrpFormatProduct);
                        Commun.SortDrp(DrpFormatProduct, true);
                        Commun.AddItemToDrp(DrpFormatProduct, "F");
                        if (DrpFormatProduct.Items.FindByValue(objRefenciel.Code) != null)
                        {
                            DrpFormatProduct.SelectedValue = objRefenciel.Code;
                        }
                    }
                }
                else
                {
                    LblDetailReferenciel.Visible = true;
                    LblDetailReferenciel.Text = Resources.Messages.MsgExistData;
                }
            }
            // The lists may have been rebuilt above, so the item colours are applied again.
            // UpdateAfterCallBack makes Anthem re-render both panels in the callback response.
            SetItemsColors();
            PnlNewProject.UpdateAfterCallBack = true;
            PnlNewReferenciel.UpdateAfterCallBack = true;
        }



        /// <summary>
        /// Returns both lookup lists to their first item, whichever list opened the panel, then
        /// swaps back to the project panel. Both lists are checked for items before selecting, so
        /// an empty list is left as it is.
        /// </summary>
        protected void ImgBtnReferencielCancel_Click(object sender, ImageClickEventArgs e)
        {
            if (DrpProprtioningUnit.Items.Count != 0)
            {
                DrpProprtioningUnit.SelectedValue = DrpProprtioningUnit.Items[0].Value;
            }
            if (DrpFormatProduct.Items.Count != 0)
            {
                DrpFormatProduct.SelectedValue = DrpFormatProduct.Items[0].Value;
            }
            PnlNewProject.Visible = true;
            PnlNewReferenciel.Visible = false;
            PnlNewProject.UpdateAfterCallBack = true;
            PnlNewReferenciel.UpdateAfterCallBack = true;
        }



        /// <summary>
        /// Choosing "NEW" records "PROPORTIONINGUNIT" in KeyWord and swaps to the referenciel
        /// panel. Any other value keeps or restores the project panel and leaves KeyWord unchanged.
        /// </summary>
        protected void DrpProprtioningUnit_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch (DrpProprtioningUnit.SelectedValue)
            {
                //the value of the item "Ajouter" es NEW.Testing if this value is selected.
                case "NEW":
                    KeyWord = "PROPORTIONINGUNIT";
                    PnlNewProject.Visible = false;
                    PnlNewReferenciel.Visible = true;
                    break;
                //Nothing is selected, so put again the old control.
                default:
                    PnlNewProject.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    break;
            }
            // The title is looked up for the current KeyWord, so in the default case it uses
            // whatever key the session last stored, or the empty string if none was stored.
            LblTitle.Text = CommunManager.ReferencielsGetLabel("KeyCode", KeyWord, "TITLE");
            PnlNewProject.UpdateAfterCallBack = true;
            PnlNewReferenciel.UpdateAfterCallBack = true;
            LblTitle.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Works like the unit handler, but records "FORMATPRODUCT". For any other value, it also
        /// rebuilds the offered-quantity caption from the new format's text.
        /// </summary>
        protected void DrpFormatProduct_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch (DrpFormatProduct.SelectedValue)
            {
                //the value of the item "Ajouter" es NEW.Testing if this value is selected.
                case "NEW":
                    KeyWord = "FORMATPRODUCT";
                    PnlNewProject.Visible = false;
                    PnlNewReferenciel.Visible = true;
                    break;
                //Nothing is selected, so put again the old control.
                default:
                    LblOfferedQuantity.Text = DrpFormatProduct.SelectedItem.Text + " " + Resources.Projects.LblOfferedFor;
                    PnlNewProject.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    break;
            }
            LblTitle.Text = CommunManager.ReferencielsGetLabel("KeyCode", KeyWord, "TITLE");
            PnlNewProject.UpdateAfterCallBack = true;
            PnlNewReferenciel.UpdateAfterCallBack = true;
            LblTitle.UpdateAfterCallBack = true;
        }
        #endregion

        /// <summary>
        /// Re-evaluates whether the quantity inputs apply whenever the proportioning type changes.
        /// </summary>
        protected void DrpProportioningType_SelectedIndexChanged(object sender, EventArgs e)
        {
            PositionnerPnlQuantity();
        }

        /// <summary>
        /// Only the value "3" hides the panel. Any other value, including an empty selection, shows
        /// it.
        /// </summary>
        private void PositionnerPnlQuantity()
        {
            // A replicated project (type code "3") hides the quantity panel, and Save then stores
            // zero for both given and offered quantity.
            if (DrpProportioningType.SelectedValue == "3")
            {
                PnlQuantity.Visible = false;
                return;
            }
            PnlQuantity.Visible = true;
        }


        /// <summary>
        /// Reads the saved project back by code. When it has a manager code, it deletes with the
        /// "Role" selector and then inserts that manager as an actor with role "1". It then reads
        /// the project again and writes a trace describing it.
        /// </summary>
        private void InsertProjectManager(string projectCode)
        {
            Project objProject = new Project();
            // Reading the project back gives the stored manager code, not the dropdown value, and
            // the second read supplies the display labels used in the trace text.
            objProject = ProjectManager.ProjectsGet("ProjectCode", projectCode, "", Profile.Culture);
            ProjectActor pa = new ProjectActor();
            if (string.IsNullOrEmpty(objProject.ProjectManagerCode) == false)
            {
                pa.ProjectCode = projectCode;
                pa.Actor = objProject.ProjectManagerCode;
                pa.Role = "1";
                pa.CreatedDate = System.DateTime.Now;
                pa.CreatedBy = Page.User.Identity.Name;
                pa.ModifiedDate = System.DateTime.Now;
                pa.ModifiedBy = Page.User.Identity.Name;
                pa.LastUpdate = System.DateTime.Now;
                ProjectManager.ProjectActorDelete("Role", pa);
                ProjectManager.ProjectActorInsert("Insert", pa);
            }
            objProject = ProjectManager.ProjectsGet("ProjectCode", projectCode, "", Profile.Culture);
            // Nine caption/value pairs (placeholders 0 to 17) in the form "caption :value ,", for
            // example "Code :W01 ,".
            string contentDetail = "{0} :{1} ,{2} :{3} ,{4} :{5} ,{6} :{7} ,{8} :{9} ,{10} :{11} ,{12} :{13} ,{14} :{15} ,{16} :{17}";
            contentDetail = String.Format(contentDetail, Resources.Projects.LblCode, objProject.ProjectCode, Resources.Commun.LblAt, objProject.LaunchDateLabel, 
                Resources.Projects.LblStatus, objProject.StatusLabel, Resources.Projects.LblProjectManager, objProject.ProjectManagerFullName, 
                Resources.Projects.LblTimingFrequency, objProject.TimingFrequencyLabel, Resources.Projects.LblProjectLabel, 
                objProject.ProjectLabel, Resources.Projects.LblProduct, objProject.ProductCode, Resources.Projects.LblUnitCapacity,
                objProject.UnitCapacity, Resources.Projects.LblProportioningType, objProject.ProportioningTypeLabel);

            // Records the formatted summary as a trace entry for the new project, using the fixed
            // codes "2" and "5".
            Commun.CreateTrace("2", "5", contentDetail, objProject.ProjectCode, "", "", "");
        }
    }
}
