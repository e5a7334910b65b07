/*
 * A form for creating a new intervening record (name, first name, function, speciality, type,
 * optional image) and, when the function code is "01", an address and possibly a workplace linked
 * to it. On the first request Page_Load fills the dropdowns and labels, and it keeps a
 * query-string return path in session only if that path is accepted as local. Saving validates the
 * page, checks the e-mail and looks for a duplicate name pair. It then allocates a key from a
 * counter, inserts the intervening and then the address, and finally either redirects to the
 * return path or reloads the opener window. Picking "NEW" in the function or speciality dropdown
 * swaps the form panel for a panel that adds a new referenciel entry under the category held in
 * KeyWord. Saving that entry refills the matching dropdown and selects the new code.
 */
namespace Modules.Commun.Controls
{
    /// <summary>
    /// Description résumée de InterveningNew.
    /// </summary>
    public class Modules_Parameters_Controls_InterveningNew : System.Web.UI.UserControl
    {
        protected System.Web.UI.WebControls.ImageButton ImgBtnSave;
        protected System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        protected System.Web.UI.WebControls.Panel PanelEditMenu;
        protected System.Web.UI.WebControls.Label LblName;
        protected System.Web.UI.WebControls.TextBox TxtName;
        protected System.Web.UI.WebControls.RequiredFieldValidator RV1;
        protected System.Web.UI.WebControls.Image ImgIntervening;
        protected System.Web.UI.WebControls.Label LblFirstName;
        protected System.Web.UI.WebControls.TextBox TxtFirstName;
        protected System.Web.UI.WebControls.RequiredFieldValidator RV2;
        protected System.Web.UI.WebControls.Label LblFunction;
        protected System.Web.UI.WebControls.DropDownList DrpFunction;
        protected System.Web.UI.WebControls.Label LblSpeciality;
        protected System.Web.UI.WebControls.DropDownList DrpSpeciality;
        protected System.Web.UI.WebControls.Label LblType;
        protected System.Web.UI.WebControls.DropDownList DrpType;
        protected System.Web.UI.WebControls.Label LblConfidentInfo;
        protected System.Web.UI.WebControls.TextBox TxtConfidentInfo;
        protected System.Web.UI.WebControls.Label LblPhone;
        protected System.Web.UI.WebControls.TextBox TxtPhone;
        protected System.Web.UI.WebControls.Label LblComment;
        protected System.Web.UI.WebControls.TextBox TxtComment;
        protected System.Web.UI.WebControls.Label LblImage;
        /// <summary>
        /// Upload control for the optional image; its posted file length decides whether the save
        /// takes the image branch.
        /// </summary>
        protected Anthem.FileUpload Upload;
        protected System.Web.UI.WebControls.Label LblGeographicalSector;
        protected System.Web.UI.WebControls.DropDownList DrpGeographicalSector;
        protected System.Web.UI.WebControls.Label LblAdress;
        protected System.Web.UI.WebControls.TextBox TxtAdress;
        protected System.Web.UI.WebControls.Label LblCountry;
        protected System.Web.UI.WebControls.TextBox TxtCountry;
        protected System.Web.UI.WebControls.Label LblGovernorship;
        protected System.Web.UI.WebControls.TextBox TxtGovernorship;
        protected System.Web.UI.WebControls.Label LblCity;
        protected System.Web.UI.WebControls.TextBox TxtCity;
        protected System.Web.UI.WebControls.Label LblPostalCode;
        protected System.Web.UI.WebControls.TextBox TxtPostalCode;
        protected System.Web.UI.WebControls.Label LblFax;
        protected System.Web.UI.WebControls.TextBox TxtFax;
        protected System.Web.UI.WebControls.Label LblEmail;
        protected System.Web.UI.WebControls.TextBox TxtEmail;
        protected System.Web.UI.WebControls.Label LblWebSite;
        protected System.Web.UI.WebControls.TextBox TxtWebSite;
        /// <summary>
        /// Form panel whose height Page_Load sets to 475 px when a return path is kept and to 430
        /// px otherwise.
        /// </summary>
        protected System.Web.UI.WebControls.Panel PnlIntervening1;
        protected System.Web.UI.WebControls.Label LblDetail;
        protected System.Web.UI.WebControls.Panel PnlDetail;
        /// <summary>
        /// Container of the intervening form; shown whenever PnlNewReferenciel is hidden, and
        /// hidden while it is shown.
        /// </summary>
        protected System.Web.UI.WebControls.Panel PnlNewIntervening;
        protected System.Web.UI.WebControls.ImageButton ImgBtnReferencielSave;
        protected System.Web.UI.WebControls.ImageButton ImgBtnReferencielCancel;
        protected System.Web.UI.WebControls.Panel PnlReferencielMenu;
        protected System.Web.UI.WebControls.Label LblTitle;
        protected System.Web.UI.WebControls.Label LblLabel;
        /// <summary>
        /// Label typed for a new function or speciality entry; it is cleared after a successful
        /// referenciel save.
        /// </summary>
        protected System.Web.UI.WebControls.TextBox TxtLabel;
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator3;
        /// <summary>
        /// Sized together with PnlIntervening1 so both panels get the same height.
        /// </summary>
        protected System.Web.UI.WebControls.Panel Pnl;
        protected System.Web.UI.WebControls.Label LblDetailReferenciel;
        protected System.Web.UI.WebControls.Panel PnlDetailReferenciel;
        /// <summary>
        /// Panel for adding a referenciel entry; shown only after "NEW" is picked in the function
        /// or speciality dropdown.
        /// </summary>
        protected System.Web.UI.WebControls.Panel PnlNewReferenciel;

        #region Propriétés

        /// <summary>
        /// Key of the intervening being created. Because it lives in session, every instance of
        /// this control in the same session shares it. It reads as an empty string until the save
        /// allocates a value.
        /// </summary>
        private string SelectedKey
        {
            get
            {
                if (Session["InterveningSelectedKey"] != null)
                {
                    return Session["InterveningSelectedKey"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["InterveningSelectedKey"] = value;
            }
        }
        /// <summary>
        /// Referenciel category ("FUNCTION" or "SPECIALITY") chosen by picking "NEW". The
        /// referenciel save reads it to pick the category, the duplicate scope and which dropdown
        /// to refill. It reads as an empty string until first set.
        /// </summary>
        private string KeyWord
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
            set
            {
                Session["N_KeyWord"] = value;
            }
        }
        /// <summary>
        /// Path to go back to after save or cancel. An empty value means the form runs in a popup
        /// and answers with window scripts instead of redirects.
        /// </summary>
        private string ReturnPath
        {
            get
            {
                if (Session["N_ReturnPath"] != null)
                {
                    return Session["N_ReturnPath"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["N_ReturnPath"] = value;
            }
        }

        #endregion

        #region Initialisation

        /// <summary>
        /// Initialisation
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void Page_Load(object sender, System.EventArgs e)
        {
            // Runs on every request, before the first-request block, so the hover behaviour is
            // attached on postbacks too.
            AddSabierToControls();
            // Both detail labels are reset on every request, so the duplicate message set by the
            // referenciel save lasts only until the next postback.
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = System.Drawing.Color.White;
            LblDetailReferenciel.Text = Resources.Messages.MsgRequiredField;
            LblDetailReferenciel.ForeColor = System.Drawing.Color.White;

            // Dropdown items and labels are only built on the first request; later postbacks rely
            // on view state to keep them.
            if (!IsPostBack)
            {
                // Client-side limit: the keypress is cancelled once the comment already holds 250
                // or more characters.
                TxtComment.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");

                string returnPath = Request.QueryString["ReturnPath"];
                // Only a path that IsLocalUrl accepts is stored; otherwise ReturnPath keeps
                // whatever the session already holds.
                if (returnPath != null && IsLocalUrl(returnPath))
                {
                    ReturnPath = returnPath;
                    PnlIntervening1.Height = System.Web.UI.WebControls.Unit.Pixel(475);
                    Pnl.Height = System.Web.UI.WebControls.Unit.Pixel(475);
                }
                else
                {
                    PnlIntervening1.Height = System.Web.UI.WebControls.Unit.Pixel(430);
                    Pnl.Height = System.Web.UI.WebControls.Unit.Pixel(430);
                }

                // Fills the dropdowns before the labels are set and before focus goes to the name
                // box.
                FillDrps();
                InitilizationGlobalization();
                // Applied to the postal code box, which AddressInsert later copies into the
                // address.
                Objects.Commun.Commun.TextBoxNumerique(TxtPostalCode);
                TxtName.Focus();
            }
            // appliquer couleur du thème si c'est nécessaire à quelques items
            SetItemsColors();
        }

        /// <summary>
        /// Indique si l'adresse désigne une page de l'application
        /// </summary>
        private static bool IsLocalUrl(string url)
        {
            if (string.IsNullOrEmpty(url) || url.StartsWith("//") || url.StartsWith("/\\") || url.StartsWith("\\"))
            {
                return false;
            }
            System.Uri uri;
            // The string must parse as relative (on Mono a path from the root would parse as an
            // absolute file URI if absolute were allowed); an absolute URI such as one with a
            // scheme is refused.
            return System.Uri.TryCreate(url, System.UriKind.Relative, out uri);
        }

        /// <summary>
        /// Appliquer couleur du thème si c'est nécessaire à quelques items.
        /// Style sheet theme ne fonctionne pas sur des items calculés
        /// </summary>
        private void SetItemsColors()
        {
            // Only the function and speciality dropdowns get the theme colour, both taken from the
            // profile's Theme.
            Objects.Commun.Commun.SetItemColor(DrpFunction, Profile.Theme);
            Objects.Commun.Commun.SetItemColor(DrpSpeciality, Profile.Theme);
        }

        /// <summary>
        /// The list is sorted before AddItemToDrp runs, so whatever item that call adds is not
        /// moved by the sort.
        /// </summary>
        private void FillDrpFunction()
        {
            Objects.Commun.Commun.FillDrpReferenciel("FUNCTION", DrpFunction);
            Objects.Commun.Commun.SortDrp(DrpFunction, true);
            Objects.Commun.Commun.AddItemToDrp(DrpFunction, "F");
        }
        /// <summary>
        /// Same sequence as the function dropdown, using the "SPECIALITY" referenciel.
        /// </summary>
        private void FillDrpSpeciality()
        {
            Objects.Commun.Commun.FillDrpReferenciel("SPECIALITY", DrpSpeciality);
            Objects.Commun.Commun.SortDrp(DrpSpeciality, true);
            Objects.Commun.Commun.AddItemToDrp(DrpSpeciality, "F");
        }
        /// <summary>
        /// Filled by culture, and unlike function and speciality it gets no added item and has no
        /// change handler here.
        /// </summary>
        private void FillDrpType()
        {
            Objects.Commun.Commun.FillDrp("INTERVENINGTYPE", DrpType, Profile.Culture);
            Objects.Commun.Commun.SortDrp(DrpType, true);
        }


        /// <summary>
        /// Remplir les drops
        /// </summary>
        private void FillDrps()
        {
            // ShooAdrInfo must come after FillDrpFunction, because it reads the function
            // dropdown's selection to decide whether the address fields show.
            FillDrpFunction();
            ShooAdrInfo();
            FillDrpSpeciality();
            FillDrpType();
            FillDrpGeographicalStruct();
        }

        /// <summary>
        /// Remplir le drop Secteur Geographique
        /// </summary>
        private void FillDrpGeographicalStruct()
        {
            // Loads every sector for the profile culture; each item shows Label and carries
            // SectorCode as its value.
            System.Collections.Generic.List<Objects.Projects.GeographicalSector> geographicalSectorList = BLL.ProjectManager.GeographicalSectorsList("All", Profile.Culture);

            DrpGeographicalSector.DataSource = geographicalSectorList;
            DrpGeographicalSector.DataTextField = "Label";
            DrpGeographicalSector.DataValueField = "SectorCode";
            DrpGeographicalSector.DataBind();

            // Sorting runs before the default selection, so the "0" item is chosen wherever it
            // ends up.
            Objects.Commun.Commun.SortDrp(DrpGeographicalSector, true);

            // la valeur par défaut Carnet dentair = 0
            if (DrpGeographicalSector.Items.FindByValue("0") != null)
            {
                // Selected only if a "0" item exists; AddressInsert creates a workplace only when
                // the selected sector differs from "0".
                DrpGeographicalSector.SelectedValue = "0";
            }
        }

        /// <summary>
        /// Initialisation de la globalisation
        /// </summary>
        private void InitilizationGlobalization()
        {
            // Labels come from the Commun resources, so their text follows the current UI culture.
            LblFunction.Text = Resources.Commun.LblFunction;
            LblSpeciality.Text = Resources.Commun.LblSpeciality;
            LblType.Text = Resources.Commun.LblType;
            LblConfidentInfo.Text = Resources.Commun.LblConfidentInfo;
            LblImage.Text = Resources.Commun.LblImage;
            LblName.Text = Resources.Commun.LblName;
            LblFirstName.Text = Resources.Commun.LblFirstName;
            LblPhone.Text = Resources.Commun.LblPhone;

            // Adresse
            LblAdress.Text = Resources.Commun.LblAddress + ": ";
            // Address-block labels get ": " appended, unlike the labels above them.
            LblPostalCode.Text = Resources.Commun.LblPostalCode + ": ";
            LblCity.Text = Resources.Commun.LblCity + ": ";
            LblFax.Text = Resources.Commun.LblFax + ": ";
            LblWebSite.Text = Resources.Commun.LblWebSite + ": ";
            LblEmail.Text = Resources.Commun.LblEmail + ": ";
            LblCountry.Text = Resources.Commun.LblCountry + ": ";
            LblGovernorship.Text = Resources.Commun.LblGouvernorShip + ": ";
            LblGeographicalSector.Text = Resources.Commun.LblGeographicalSector;
            LblComment.Text = Resources.Commun.LblComment;
            // Only the save and cancel buttons of the intervening form get tooltips here.
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
        }

        /// <summary>
        /// Associer Les propriétés aux contrôls
        /// </summary>
        private void AddSabierToControls()
        {
            // Hover behaviour for the two buttons of the intervening form.
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
        }

        #endregion

        #region Button

        protected void ImgBtnSave_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Page.IsValid covers the required-field validators. The e-mail check runs whatever
            // the function is, even while the e-mail box is hidden.
            if (Page.IsValid && Objects.Commun.Commun.ValidMail(TxtEmail.Text))
            {
                // The duplicate check uses name and first name joined by a hyphen; for example,
                // name "A" and first name "B" are checked as "A-B".
                if (!BLL.CommunManager.InterveningCount("NameFisrtname", TxtName.Text + "-" + TxtFirstName.Text))
                {
                    // A length of 0 means no file was posted, which selects the branch without an
                    // image.
                    int ContentLength = Upload.PostedFile.ContentLength;

                    Objects.Commun.Intervening intervening = new Objects.Commun.Intervening();

                    // The key is allocated before the image type is checked, so a rejected image
                    // still uses up a counter value.
                    SelectedKey = BLL.CommunManager.CountersAllocNum("INTERVCODE").ToString();

                    if (ContentLength != 0)
                    {
                        // The extension is the text after the last dot; for example,
                        // "photo.min.jpg" splits into three parts and gives "jpg". A name without
                        // a dot gives the whole name.
                        string[] FileType = Upload.PostedFile.FileName.Split('.');
                        string fileType = FileType[(FileType.Length - 1)];

                        // On a rejected type the method returns before anything is inserted, and
                        // the form keeps its values.
                        if (!Objects.Commun.Commun.ValidateImage(fileType))
                        {
                            BLL.MessageManager.AlertMsg(Resources.Messages.MsgConfirmSaveImage);
                            return;
                        }
                        else
                        {
                            //On créé un tableau de by te pour stocker la photo et on récupère dans le tableau grâce à
                            //la methode Read
                            byte[] tableau = new byte[ContentLength];
                            // Reads the posted bytes into a buffer sized from ContentLength.
                            Upload.PostedFile.InputStream.Read(tableau, 0, ContentLength);

                            //Remplissage des parametres à envoyer vers le BLL

                            //On enregistre le tableau dans notre base
                            intervening.Image = tableau;
                            // Both branches fill the same fields; only the image branch sets Image
                            // as well.
                            intervening.InterveningKey = SelectedKey;
                            intervening.Name = TxtName.Text;
                            intervening.FirstName = TxtFirstName.Text;
                            intervening.FunctionCode = DrpFunction.SelectedValue;
                            intervening.SpecialityCode = DrpSpeciality.SelectedValue;
                            intervening.InterveningTypeCode = DrpType.SelectedValue;
                            intervening.ConfidentialInformation = TxtConfidentInfo.Text;
                            intervening.Phone = TxtPhone.Text;
                            intervening.Comment = TxtComment.Text;
                            intervening.CreatedDate = System.DateTime.Now;
                            intervening.CreatedBy = Page.User.Identity.Name;
                            intervening.ModifiedDate = System.DateTime.Now;
                            intervening.ModifiedBy = Page.User.Identity.Name;
                            intervening.LastUpdate = System.DateTime.Now;
                        }
                    }
                    else
                    {
                        // Fields are the same as in the image branch, but Image is left unset.
                        intervening.InterveningKey = SelectedKey;
                        intervening.Name = TxtName.Text;
                        intervening.FirstName = TxtFirstName.Text;
                        intervening.FunctionCode = DrpFunction.SelectedValue;
                        intervening.SpecialityCode = DrpSpeciality.SelectedValue;
                        intervening.InterveningTypeCode = DrpType.SelectedValue;
                        intervening.ConfidentialInformation = TxtConfidentInfo.Text;
                        intervening.Phone = TxtPhone.Text;
                        intervening.Comment = TxtComment.Text;
                        intervening.CreatedDate = System.DateTime.Now;
                        intervening.CreatedBy = Page.User.Identity.Name;
                        intervening.ModifiedDate = System.DateTime.Now;
                        intervening.ModifiedBy = Page.User.Identity.Name;
                        intervening.LastUpdate = System.DateTime.Now;
                    }

                    // The intervening is inserted before its address, and both are keyed by
                    // SelectedKey.
                    ImgIntervening.Visible = false;
                    BLL.CommunManager.InterveningInsert("Insert", intervening);
                    AddressInsert(SelectedKey);
                    // Clears only the five main text boxes; the address fields keep their text.
                    InitializData();

                    // Poup ou page normale
                    if (!string.IsNullOrEmpty(ReturnPath))
                    {
                        // Refreshes the FindIntervening data for the profile culture and makes the
                        // new key current before leaving the page.
                        Objects.Commun.FindIntervening.RefreshData(Profile.Culture);
                        Objects.Commun.FindIntervening.SetCurrentElement(intervening.InterveningKey);
                        Response.Redirect(ReturnPath);
                    }
                    else
                    {
                        // Popup mode: writes a script that reloads the window that opened this
                        // one, so that window shows the new record.
                        Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                    }
                }
                else
                {
                    // Nothing is allocated or inserted when the name pair already exists.
                    BLL.MessageManager.AlertMsgPost(Resources.Messages.MsgExistIntervening);
                }
            }
        }

        private void InitializData()
        {
            // Leaves the dropdowns and address fields untouched.
            TxtName.Text = "";
            TxtFirstName.Text = "";
            TxtConfidentInfo.Text = "";
            TxtPhone.Text = "";
            TxtComment.Text = "";
        }

        protected void ImgBtnCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Poup ou page normale
            if (!string.IsNullOrEmpty(ReturnPath))
            {
                // With a return path the cancel redirects; without one it closes the popup window.
                Response.Redirect(ReturnPath);
            }
            else
            {
                Response.Write("<body><script>window.close();</script></body>");
            }
        }

        #endregion

        #region Changement d'index dans les drops
        protected void DrpFunction_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            string selectedValue = DrpFunction.SelectedValue;
            // "NEW" switches to the referenciel panel and records the category; any other value
            // returns to the form and recomputes the address visibility.
            switch (selectedValue)
            {
                case "NEW":
                    KeyWord = "FUNCTION";
                    PnlNewIntervening.Visible = false;
                    PnlNewReferenciel.Visible = true;
                    break;

                default:
                    ShooAdrInfo();
                    PnlNewIntervening.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    break;
            }

            // Runs in both branches, so outside "NEW" the title is looked up with whatever KeyWord
            // the session already holds.
            LblTitle.Text = BLL.CommunManager.ReferencielsGetLabel("KeyCode", KeyWord, "TITLE");
        }
        #endregion

        private void ShooAdrInfo()
        {
            bool Visible = false;

            // Address fields show only for function code "01", the same test AddressInsert uses
            // before it saves an address.
            if (DrpFunction.SelectedValue == "01")
            {
                Visible = true;
            }

            // These are exactly the controls AddressInsert copies from, apart from the phone box,
            // which stays visible.
            LblGeographicalSector.Visible = Visible;
            DrpGeographicalSector.Visible = Visible;
            LblAdress.Visible = Visible;
            TxtAdress.Visible = Visible;
            LblCountry.Visible = Visible;
            TxtCountry.Visible = Visible;
            LblGovernorship.Visible = Visible;
            TxtGovernorship.Visible = Visible;
            LblCity.Visible = Visible;
            TxtCity.Visible = Visible;
            LblPostalCode.Visible = Visible;
            TxtPostalCode.Visible = Visible;
            LblFax.Visible = Visible;
            TxtFax.Visible = Visible;
            LblEmail.Visible = Visible;
            TxtEmail.Visible = Visible;
            LblWebSite.Visible = Visible;
            TxtWebSite.Visible = Visible;
        }

        protected void DrpSpeciality_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // Same panel switch as the function dropdown, but without touching the address
            // visibility.
            string selectedValue = DrpSpeciality.SelectedValue;
            switch (selectedValue)
            {
                case "NEW":
                    KeyWord = "SPECIALITY";
                    PnlNewIntervening.Visible = false;
                    PnlNewReferenciel.Visible = true;
                    break;

                default:
                    PnlNewIntervening.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    break;
            }

            // As with the function dropdown, the title follows the current KeyWord even when "NEW"
            // was not picked.
            LblTitle.Text = BLL.CommunManager.ReferencielsGetLabel("KeyCode", KeyWord, "TITLE");
        }
        protected void ImgBtnReferencielSave_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // When validation fails, only the theme colours are reapplied.
            if (Page.IsValid)
            {
                Objects.Commun.Referenciel referenciel = new Objects.Commun.Referenciel();
                // The duplicate check compares the typed label within the current KeyWord category
                // only.
                if (!BLL.CommunManager.ReferencielsCount("Label", TxtLabel.Text, KeyWord))
                {
                    referenciel.KeyWord = KeyWord;
                    // The new code comes from the "REFERENCIEL" counter, not from the typed label.
                    referenciel.Code = BLL.CommunManager.CountersAllocNum("REFERENCIEL").ToString();
                    referenciel.Label = TxtLabel.Text;
                    referenciel.CreatedDate = System.DateTime.Now;
                    referenciel.CreatedBy = Page.User.Identity.Name;
                    referenciel.ModifiedDate = System.DateTime.Now;
                    referenciel.ModifiedBy = Page.User.Identity.Name;
                    referenciel.LastUpdate = System.DateTime.Now;

                    BLL.CommunManager.ReferencielsInsert("Insert", referenciel);

                    // After a successful insert the view returns to the intervening form and the
                    // label box is cleared.
                    PnlNewIntervening.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    TxtLabel.Text = "";

                    // Any KeyWord other than "FUNCTION" is treated as speciality in the else
                    // branch.
                    if (KeyWord == "FUNCTION")
                    {
                        FillDrpFunction();
                        // The new code is selected only if the refilled list contains it.
                        if (DrpFunction.Items.FindByValue(referenciel.Code) != null)
                        {
                            DrpFunction.SelectedValue = referenciel.Code;
                        }
                    }
                    else
                    {
                        FillDrpSpeciality();
                        if (DrpSpeciality.Items.FindByValue(referenciel.Code) != null)
                        {
                            DrpSpeciality.SelectedValue = referenciel.Code;
                        }
                    }
                }
                else
                {
                    // The message stays on the referenciel panel; Page_Load replaces it on the
                    // next postback.
                    LblDetailReferenciel.Visible = true;
                    LblDetailReferenciel.Text = Resources.Messages.MsgExistData;
                }
            }
            // appliquer couleur du thème si c'est nécessaire à quelques items
            SetItemsColors();
        }

        protected void ImgBtnReferencielCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Only restores the panels; nothing is inserted and KeyWord keeps its value.
            PnlNewIntervening.Visible = true;
            PnlNewReferenciel.Visible = false;
        }

        /// <summary>
        /// structCode is the intervening key, which links the address and the workplace back to the
        /// record just inserted.
        /// </summary>
        private void AddressInsert(string structCode)
        {
            Objects.Commun.Addresses address = new Objects.Commun.Addresses();

            // Without function code "01" no address or workplace is written.
            if (DrpFunction.SelectedValue == "01")
            {
                // ajouter une adresse
                address.FieldCode = structCode;
                address.FieldName = "INTERVENING";
                // Allocates an address code that the workplace below reuses.
                address.AdrCode = BLL.CommunManager.CountersAllocNum("ADRCODE").ToString();
                // The corporate name joins name and first name with a space, unlike the hyphen
                // used in the duplicate check.
                address.CorporateName = TxtName.Text + " " + TxtFirstName.Text;
                address.Address = TxtAdress.Text;
                address.Country = TxtCountry.Text;
                address.Governorship = TxtGovernorship.Text;
                address.City = TxtCity.Text;
                address.PostalCode = TxtPostalCode.Text;
                address.GeographicalSectorCode = DrpGeographicalSector.SelectedValue;
                address.Fax = TxtFax.Text;
                address.Phone = TxtPhone.Text;
                address.Email = TxtEmail.Text;
                address.WebSite = TxtWebSite.Text;
                address.CreatedDate = System.DateTime.Now;
                address.CreatedBy = Page.User.Identity.Name;
                address.ModifiedDate = System.DateTime.Now;
                address.ModifiedBy = Page.User.Identity.Name;
                address.LastUpdate = System.DateTime.Now;

                BLL.CommunManager.AddressesInsert("Insert", address);

                // ajouter le lieu de travail
                if (DrpGeographicalSector.SelectedValue != "0")
                {
                    Objects.Projects.WorkPlace workplace = new Objects.Projects.WorkPlace();
                    workplace.InterveningKey = structCode;
                    workplace.StructTypeCode = "00"; // carnet dentaire obligatoire par défaut à l'ajout
                    workplace.Phone = TxtPhone.Text;
                    // The workplace points to the address through the same field name, field code
                    // and address code.
                    workplace.FieldName = address.FieldName;
                    workplace.FieldCode = address.FieldCode;
                    workplace.AdrCode = address.AdrCode;
                    workplace.CreatedDate = System.DateTime.Now;
                    workplace.CreatedBy = Page.User.Identity.Name;
                    workplace.ModifiedDate = System.DateTime.Now;
                    workplace.ModifiedBy = Page.User.Identity.Name;
                    workplace.LastUpdate = System.DateTime.Now;

                    BLL.ProjectManager.WorkPlacesInsert("Insert", workplace);
                }
            }
        }

        #region Propriétés de navigation
        /// <summary>
        /// Profile 
        /// </summary>
        protected ProfileCommon Profile
        {
            get
            {
                // Casts the context profile so that Theme and Culture can be read for the
                // dropdowns and the search refresh.
                return (ProfileCommon)this.Context.Profile;
            }
        }

        /// <summary>
        /// ASP.global_asax est la classe dans ASPNET qui représente global.asax
        /// Les contrôles ou les pages peuvent accèder aux méthodes et aux attributs de Global
        /// à l'aide de cette propriété
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                // Casts the running application instance to the type ASP.NET generates for
                // global.asax.
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }
        #endregion



    }
}
