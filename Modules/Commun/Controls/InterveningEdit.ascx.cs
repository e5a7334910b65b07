/*
 * Edits one intervening record picked from a list kept in session, and lets the user walk that
 * list by row and by page. The list, the page size, the page count and the current page and row
 * positions all live in session keys, so every handler reads and writes the same shared position.
 * On first load the dropdowns are filled before the record is shown, because selecting a value
 * needs the item to exist. Saving validates the form, rejects a duplicate name, optionally stores
 * an uploaded image, updates the intervening, then creates or updates its address and workplace.
 * Most actions end by writing a script that reloads the opener window. Choosing the "NEW" entry in
 * the function or speciality list swaps in a small panel that adds a referential label and then
 * selects it.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Drawing;
using Objects.Commun;
using Objects.Projects;
using BLL;

namespace Modules.Commun.Controls
{
    public partial class Modules_Commun_Controls_InterveningEdit : System.Web.UI.UserControl
    {
        /// <summary>
        /// Current user's profile, cast from Context.Profile; its Theme colours the function and
        /// speciality items, and its Culture picks the language of the type, sector and address
        /// lists.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        /// <summary>
        /// Control fields bound to the markup by ID; Upload is an Anthem FileUpload whose
        /// PostedFile is read by the save handler.
        /// </summary>
        protected System.Web.UI.WebControls.ImageButton ImgBtnDebut;
        protected System.Web.UI.WebControls.ImageButton ImgBtnPrevPage;
        protected System.Web.UI.WebControls.ImageButton ImgBtnPrés;
        protected System.Web.UI.WebControls.ImageButton ImgBtnSuiv;
        protected System.Web.UI.WebControls.ImageButton ImgBtnNextPage;
        protected System.Web.UI.WebControls.ImageButton ImgBtnFin;
        protected System.Web.UI.WebControls.ImageButton ImgBtnNew;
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
        protected global::Anthem.FileUpload Upload;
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
        protected System.Web.UI.WebControls.Panel PnlIntervening1;
        protected System.Web.UI.WebControls.Label LblDetail;
        protected System.Web.UI.WebControls.Panel PnlDetail;
        protected System.Web.UI.WebControls.Panel PnlNewIntervening;
        protected System.Web.UI.WebControls.ImageButton ImgBtnReferencielSave;
        protected System.Web.UI.WebControls.ImageButton ImgBtnReferencielCancel;
        protected System.Web.UI.WebControls.Panel PnlReferencielMenu;
        protected System.Web.UI.WebControls.Label LblTitle;
        protected System.Web.UI.WebControls.Label LblLabel;
        protected System.Web.UI.WebControls.TextBox TxtLabel;
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator3;
        protected System.Web.UI.WebControls.Panel Pnl;
        protected System.Web.UI.WebControls.Label LblDetailReferenciel;
        protected System.Web.UI.WebControls.Panel PnlDetailReferenciel;
        protected System.Web.UI.WebControls.Panel PnlNewReferenciel;


        #region Properties
        // *** Key du commun selectionnee
        private string SelectedKey
        {
            // Returns an empty string when nothing is stored yet; the save handler copies this key
            // into the record it updates.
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
            // Written from the query string on first load and again by FillEdit with the key of
            // the record actually shown.
            set { Session["InterveningSelectedKey"] = value; }
        }

        // *** Nombre de lignes par page en session
        private int RowByPage
        {
            // Zero when absent; a zero page size makes Page_Load skip the page count computation,
            // leaving NumPage at its previous session value.
            get { if (Session["E_RowByPage"] != null) { return Convert.ToInt32(Session["E_RowByPage"]); } else { return 0; } }
            set { Session["E_RowByPage"] = value; }
        }

        // *** Numero de page en session
        private int NumPage
        {
            // Count of pages of CurrentViewList; the next page and last page buttons stop at
            // NumPage - 1.
            get { if (Session["E_NumPage"] != null) { return Convert.ToInt32(Session["E_NumPage"]); } else { return 0; } }
            set { Session["E_NumPage"] = value; }
        }

        // *** Liste des Communs sur la page utilisee par Next et Prev
        private List<Intervening> CurrentViewList
        {
            // Never returns null: a missing entry is replaced by a new empty list stored in
            // session. This control never adds to the list; it only reads entries by absolute
            // position.
            get
            {
                if (Session["InterveningCurrentViewList"] != null)
                {
                    return (List<Intervening>)Session["InterveningCurrentViewList"];
                }
                else
                {
                    Session["InterveningCurrentViewList"] = new List<Intervening>();
                    return (List<Intervening>)Session["InterveningCurrentViewList"];
                }
            }
            set { Session["InterveningCurrentViewList"] = value; }
        }

        /// <summary>
        /// Names the referential the inline new-label panel adds to, "FUNCTION" or "SPECIALITY";
        /// set by the dropdown handlers and read by ImgBtnReferencielSave_Click.
        /// </summary>
        private string KeyWord
        {
            get
            {
                if (Session["E_KeyWord"] != null)
                {
                    return Session["E_KeyWord"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["E_KeyWord"] = value; }
        }
        #endregion

        #region Page Events
        /// <summary>
        /// Hover setup, label reset and colouring run on every request, while filling lists and
        /// loading the record happens only on the first request; postbacks keep the values the user
        /// posted.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();
            // Reset on every request so a message set by an earlier save or duplicate check does
            // not linger.
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = Color.White;
            LblDetailReferenciel.Text = Resources.Messages.MsgRequiredField;
            LblDetailReferenciel.ForeColor = Color.White;
            if (!Page.IsPostBack)
            {
                // *** Initialisation de RowByPage
                RowByPage = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
                if (RowByPage != 0)
                {
                    // Ceiling division for the page count: 23 records with 10 rows per page give
                    // 23 / 10 = 2, and the remainder 3 adds one page, so 3; 20 records give
                    // exactly 2.
                    NumPage = CurrentViewList.Count / RowByPage;
                }
                if ((RowByPage != 0) && (CurrentViewList.Count % RowByPage != 0))
                {
                    NumPage += 1;
                }
                // A key from the query string only survives when FillEdit finds no record at the
                // stored position, since FillEdit overwrites SelectedKey otherwise.
                if (Request.QueryString["SelectedKey"] != null)
                {
                    SelectedKey = Request.QueryString["SelectedKey"];
                }
                // Must run before FillEdit: setting SelectedValue on a DropDownList to a value
                // missing from its items throws ArgumentOutOfRangeException.
                FillDrps();
                // Session["InterveningCurrentIndex"] is the row within the current page and must
                // be set before this control loads; unboxing a missing entry throws.
                FillEdit((int)Session["InterveningCurrentIndex"]);

                // *** Internationalisation de la page.
                InitilizationGlobalization();
                LblTitle.Text = CommunManager.ReferencielsGetLabel("KeyCode", "SPECIALITE", "TITLE");
                Objects.Commun.Commun.TextBoxNumerique(TxtPostalCode);
                TxtName.Focus();
            }
            // Runs on postbacks too; it is called again after a referential save because refilling
            // a list recreates its items.
            SetItemsColors();

        }

        private void SetItemsColors()
        {
            Objects.Commun.Commun.SetItemColor(DrpFunction, Profile.Theme);
            Objects.Commun.Commun.SetItemColor(DrpSpeciality, Profile.Theme);
        }
        #endregion

        #region FillDrps
        /// <summary>
        /// Sorting happens before AddItemToDrp, so the item it adds is not moved by the sort.
        /// </summary>
        private void FillDrpFunction()
        {
            // *** Function
            Objects.Commun.Commun.FillDrpReferenciel("FUNCTION", DrpFunction);
            Objects.Commun.Commun.SortDrp(DrpFunction, true);
            Objects.Commun.Commun.AddItemToDrp(DrpFunction, "F");
        }

        private void FillDrpSpeciality()
        {
            // *** Specialty
            Objects.Commun.Commun.FillDrpReferenciel("SPECIALITY", DrpSpeciality);
            Objects.Commun.Commun.SortDrp(DrpSpeciality, true);
            Objects.Commun.Commun.AddItemToDrp(DrpSpeciality, "F");
        }

        /// <summary>
        /// Unlike function and speciality, the type list is filled per culture and gets no extra
        /// item.
        /// </summary>
        private void FillDrpType()
        {
            // *** Type
            Objects.Commun.Commun.FillDrp("INTERVENINGTYPE", DrpType,Profile.Culture);
            Objects.Commun.Commun.SortDrp(DrpType, true);
        }

        /// <summary>
        /// ShooAdrInfo runs before the sector list is bound, so on first load its reset to "0"
        /// usually finds no item; FillDrpGeographicalStruct applies that "0" selection itself.
        /// </summary>
        private void FillDrps()
        {
            FillDrpFunction();
            ShooAdrInfo();
            FillDrpSpeciality();
            FillDrpType();
            FillDrpGeographicalStruct();
        }

        private void FillDrpGeographicalStruct()
        {
            // Binds every sector, shown by Label and valued by SectorCode, then preselects "0"
            // only when such an item exists.
            List<GeographicalSector> Sectors = ProjectManager.GeographicalSectorsList("All", Profile.Culture);
            DrpGeographicalSector.DataSource = Sectors;
            DrpGeographicalSector.DataTextField = "Label";
            DrpGeographicalSector.DataValueField = "SectorCode";
            DrpGeographicalSector.DataBind();
            Objects.Commun.Commun.SortDrp(DrpGeographicalSector, true);
            if (DrpGeographicalSector.Items.FindByValue("0") != null)
            {
                DrpGeographicalSector.SelectedValue = "0";
            }
        }
        #endregion


        #region  Page Globalization
        private void InitilizationGlobalization()
        {
            LblName.Text = Resources.Commun.LblName;
            LblFirstName.Text = Resources.Commun.LblFirstName;
            LblFunction.Text = Resources.Commun.LblFunction;
            LblSpeciality.Text = Resources.Commun.LblSpeciality;
            LblType.Text = Resources.Commun.LblType;
            LblConfidentInfo.Text = Resources.Commun.LblConfidentInfo;
            LblPhone.Text = Resources.Commun.LblPhone;
            LblComment.Text = Resources.Commun.LblComment;
            LblImage.Text = Resources.Commun.LblImage;
            ImgBtnNew.ToolTip = Resources.Commun.LblNew;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            LblAdress.Text = Resources.Commun.LblAddress + ": ";
            LblPostalCode.Text = Resources.Commun.LblPostalCode + ": ";
            LblCity.Text = Resources.Commun.LblCity + ": ";
            LblFax.Text = Resources.Commun.LblFax + ": ";
            LblWebSite.Text = Resources.Commun.LblWebSite + ": ";
            LblEmail.Text = Resources.Commun.LblEmail + ": ";
            LblCountry.Text = Resources.Commun.LblCountry + ": ";
            LblGovernorship.Text = Resources.Commun.LblGouvernorShip + ": ";
            LblGeographicalSector.Text = Resources.Commun.LblGeographicalSector;
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
        }
        #endregion


        #region  Page SABIER Control's Adding Code
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnNew);
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
        }
        #endregion

        #region Fill Edit
        /// <summary>
        /// The index is a row within the page and is turned into an absolute position: page 2 with
        /// 10 rows per page and row 3 gives 3 + 2 * 10 = 23. When the position is past the end of
        /// the list, the form is left unchanged.
        /// </summary>
        private void FillEdit(int index)
        {
            // Session["InterveningCurrentPageIndex"] must already hold an int; it is set by the
            // navigation handlers and by whatever opens this control.
            int PageIndex = (int)Session["InterveningCurrentPageIndex"];
            if (PageIndex != 0)
            {
                index += PageIndex * RowByPage;
            }
            if (CurrentViewList.Count > index)
            {
                Intervening Item = CurrentViewList[index];
                SelectedKey = Item.InterveningKey;
                TxtName.Text = Item.Name;
                TxtFirstName.Text = Item.FirstName;
                TxtComment.Text = Item.Comment;
                TxtConfidentInfo.Text = Item.ConfidentialInformation;
                TxtPhone.Text = Item.Phone;
                // Throws if the record's function code is not among the loaded items; the same
                // holds for speciality and type below.
                DrpFunction.SelectedValue = Item.FunctionCode;
                // When the function code is "01" and this count is nonzero, function and sector
                // are both locked so they cannot be changed from this form; any other case unlocks
                // them.
                int dependance = Objects.Commun.Commun.DependencyCount("00", "DOCTOR", Item.InterveningKey);
                if ((Item.FunctionCode == "01") && (dependance != 0))
                {
                    DrpFunction.Enabled = false;
                    DrpGeographicalSector.Enabled = false;
                }
                else
                {
                    DrpFunction.Enabled = true;
                    DrpGeographicalSector.Enabled = true;
                }
                DrpSpeciality.SelectedValue = Item.SpecialityCode;
                DrpType.SelectedValue = Item.InterveningTypeCode;
                ImgIntervening.Visible = true;
                // The picture is not embedded here; ParameterPhoto.aspx serves it using the key in
                // the query string.
                ImgIntervening.ImageUrl = "~/Modules/Commun/WebUI/ParameterPhoto.aspx?NumTraitement=ImgInterv&InterveningKey=" + Item.InterveningKey;
                // Address fields are loaded and shown only for function code "01"; for any other
                // code this intervening's own address is loaded into the hidden fields and its phone is kept.
                if (DrpFunction.SelectedValue == "01")
                {
                    FillEditAdr(Item.InterveningKey);
                    // ShooAdrInfo runs after FillEditAdr, so for a function other than "01" the
                    // sector just loaded from the address is reset to "0".
                    ShooAdrInfo();
                }
                else
                {
                    FillEditAdr(Item.InterveningKey);
                    TxtPhone.Text = Item.Phone;
                    ShooAdrInfo();
                }
            }
        }

        /// <summary>
        /// The address only counts as present when both FieldCode and FieldName are non-empty;
        /// otherwise every text field, phone included, is cleared, but the sector selection is left
        /// as it was. The returned object is used without a null check.
        /// </summary>
        private void FillEditAdr(string intervening)
        {
            Addresses Item = CommunManager.AddressesGet("AdressComplete", intervening, "INTERVENING", "", Profile.Culture);
            if (!string.IsNullOrEmpty(Item.FieldCode) && !string.IsNullOrEmpty(Item.FieldName))
            {
                TxtAdress.Text = Item.Address;
                TxtCountry.Text = Item.Country;
                TxtGovernorship.Text = Item.Governorship;
                TxtPostalCode.Text = Item.PostalCode;
                TxtCity.Text = Item.City;
                TxtFax.Text = Item.Fax;
                TxtPhone.Text = Item.Phone;
                TxtEmail.Text = Item.Email;
                TxtWebSite.Text = Item.WebSite;
                // Throws if the stored sector code is not in the sector list.
                DrpGeographicalSector.SelectedValue = Item.GeographicalSectorCode;
            }
            else
            {
                TxtAdress.Text = "";
                TxtCountry.Text = "";
                TxtGovernorship.Text = "";
                TxtPostalCode.Text = "";
                TxtCity.Text = "";
                TxtFax.Text = "";
                TxtPhone.Text = "";
                TxtEmail.Text = "";
                TxtWebSite.Text = "";
            }
        }
        #endregion

        #region  Events
        /// <summary>
        /// Does nothing unless the validators pass and the email check succeeds. It then rejects a
        /// renamed duplicate, applies the form to the record at the current position, stores an
        /// image if one was sent, and updates the address before reloading the opener.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            if (Page.IsValid)
            {



                // Checked even when the email field is hidden; when it fails, nothing is saved and
                // this handler shows no message.
                if (Objects.Commun.Commun.ValidMail(TxtEmail.Text))
                {
                    // ContentLength is 0 when no file was chosen, which selects the branch without
                    // an image.
                    int fileLength = Upload.PostedFile.ContentLength;
                    // GetIndex gets the page index, rows per page and row, the same inputs
                    // FillEdit uses to compute the absolute position.
                    int index = Objects.Commun.Commun.GetIndex((int)Session["InterveningCurrentPageIndex"], RowByPage, (int)Session["InterveningCurrentIndex"]);
                    if (CurrentViewList.Count > index)
                    {
                        Intervening Item = CurrentViewList[index];

                        // The duplicate check runs only when the name or first name changed, so
                        // saving an unchanged name does not match the record itself. The lookup
                        // value joins them with a dash, e.g. "Doe" and "Jane" give "Doe-Jane".
                        if (Item.Name != TxtName.Text || Item.FirstName != TxtFirstName.Text)
                        {
                            if (CommunManager.InterveningCount("NameFisrtname", TxtName.Text + "-" + TxtFirstName.Text))
                            {
                                MessageManager.AlertMsgPost(Resources.Messages.MsgExistIntervening);
                                return;
                            }
                        }


                        if (fileLength != 0)
                        {
                            string fileName = Upload.PostedFile.FileName;
                            // The extension is the last dot-separated part: "photo.v2.JPG" gives
                            // "JPG", and a name with no dot yields the whole name.
                            string[] filePath = fileName.Split('.');
                            string extention = filePath[filePath.Length - 1];
                            if (!Objects.Commun.Commun.ValidateImage(extention))
                            {
                                // With a rejected extension the record is not updated here, yet
                                // AddressManager and the opener reload below still run.
                                MessageManager.AlertMsg(Resources.Messages.MsgConfirmSaveImage);
                            }
                            else
                            {
                                byte[] picture = new Byte[fileLength];
                                // Reads fileLength bytes from the upload stream into the buffer
                                // assigned to Item.Image.
                                Upload.PostedFile.InputStream.Read(picture, 0, fileLength);
                                Item.Image = picture;
                                Item.InterveningKey = SelectedKey;
                                Item.Name = TxtName.Text;
                                Item.FirstName = TxtFirstName.Text;
                                Item.FunctionCode = DrpFunction.SelectedValue;
                                Item.SpecialityCode = DrpSpeciality.SelectedValue;
                                Item.InterveningTypeCode = DrpType.SelectedValue;
                                Item.ConfidentialInformation = TxtConfidentInfo.Text;
                                Item.Phone = TxtPhone.Text;
                                Item.Comment = TxtComment.Text;
                                Item.ModifiedDate = DateTime.Now;
                                Item.ModifiedBy = Page.User.Identity.Name;
                                Item.LastUpdate = DateTime.Now;
                                CommunManager.InterveningUpadte("Update", Item);
                            }
                        }
                        else
                        {
                            // Same field mapping as the image branch, without touching Item.Image.
                            Item.InterveningKey = SelectedKey;
                            Item.Name = TxtName.Text;
                            Item.FirstName = TxtFirstName.Text;
                            Item.FunctionCode = DrpFunction.SelectedValue;
                            Item.SpecialityCode = DrpSpeciality.SelectedValue;
                            Item.InterveningTypeCode = DrpType.SelectedValue;
                            Item.ConfidentialInformation = TxtConfidentInfo.Text;
                            Item.Phone = TxtPhone.Text;
                            Item.Comment = TxtComment.Text;
                            Item.ModifiedDate = DateTime.Now;
                            Item.ModifiedBy = Page.User.Identity.Name;
                            Item.LastUpdate = DateTime.Now;
                            CommunManager.InterveningUpadte("Update", Item);
                        }
                        // Runs after the intervening update, whichever branch was taken, and
                        // writes the address from the form fields, hidden or not.
                        AddressManager(Item.InterveningKey);
                        // Reloads the opener page by reassigning its own location, so the list
                        // there reflects the saved values.
                        Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                    }
                }

            }
        }

        /// <summary>
        /// Saves nothing; the script only closes this popup window.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            Response.Write("<body><script>window.close();</script></body>");
        }

        /// <summary>
        /// Both scripts go into one response: the first closes this window and the second opens
        /// InterveningNew.aspx under the path from Session["SitePath"] in a fixed-size window.
        /// </summary>
        protected void ImgBtnNew_Click(object sender, ImageClickEventArgs e)
        {
            Response.Write("<body><script>window.close();</script></body>");

            Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"] + "/Modules/Commun/WebUI/InterveningNew.aspx\",");
            Response.Write("'InterveningNew','left=300,top=150,width=323,height=480,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
        }

        /// <summary>
        /// Moves one row forward only when the absolute position is not the last record and the row
        /// is not the last on the page. With 10 rows per page, row 9 does not move; the next page
        /// button is needed.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            if (Objects.Commun.Commun.GetIndex((int)Session["InterveningCurrentPageIndex"], RowByPage, (int)Session["InterveningCurrentIndex"]) < CurrentViewList.Count - 1)// *** Pour ne depasser le nbre de Common
            {
                if ((int)Session["InterveningCurrentIndex"] < RowByPage - 1)// *** Pour ne depasser le nbre de ligne qui s'affichent
                {
                    Session["InterveningCurrentIndex"] = (int)Session["InterveningCurrentIndex"] + 1;
                    FillEdit((int)Session["InterveningCurrentIndex"]);
                    Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                }
            }
        }

        /// <summary>
        /// Moves back only inside the current page; at row 0 it does nothing and does not go to the
        /// previous page.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["InterveningCurrentIndex"] > 0)
            {
                Session["InterveningCurrentIndex"] = (int)Session["InterveningCurrentIndex"] - 1;
                FillEdit((int)Session["InterveningCurrentIndex"]);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// Goes to the first row of the previous page; on page 0 it does nothing.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["InterveningCurrentPageIndex"] != 0)
            {
                Session["InterveningCurrentPageIndex"] = (int)Session["InterveningCurrentPageIndex"] - 1;
                Session["InterveningCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// With 3 pages the page indexes run 0 to 2, so from page 2 nothing happens; otherwise it
        /// goes to the first row of the next page.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["InterveningCurrentPageIndex"] != NumPage - 1)
            {
                Session["InterveningCurrentPageIndex"] = (int)Session["InterveningCurrentPageIndex"] + 1;
                Session["InterveningCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// Always jumps to row 0 of page 0, with no check on the list size.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["InterveningCurrentPageIndex"] = 0;
            Session["InterveningCurrentIndex"] = 0;
            FillEdit(0);
            Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
        }

        /// <summary>
        /// Goes to the first row of the last page, not to the last record: 23 records with 10 rows
        /// per page land on page 2, row 0, absolute position 20.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["InterveningCurrentPageIndex"] != NumPage - 1)
            {
                Session["InterveningCurrentPageIndex"] = NumPage - 1;
                Session["InterveningCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// The address block is shown only for function "01". For any other function the sector is
        /// reset to "0" when that item exists, and the hidden text boxes keep their text, which
        /// AddressManager still saves.
        /// </summary>
        private void ShooAdrInfo()
        {
            bool show = false;
            if (DrpFunction.SelectedValue == "01")
            {
                show = true;
            }
            else
            {
                if (DrpGeographicalSector.Items.FindByValue("0") != null)
                {
                    DrpGeographicalSector.SelectedValue = "0";
                }
            }
            LblGeographicalSector.Visible = show;
            DrpGeographicalSector.Visible = show;
            LblAdress.Visible = show;
            TxtAdress.Visible = show;
            LblCountry.Visible = show;
            TxtCountry.Visible = show;
            LblGovernorship.Visible = show;
            TxtGovernorship.Visible = show;
            LblCity.Visible = show;
            TxtCity.Visible = show;
            LblPostalCode.Visible = show;
            TxtPostalCode.Visible = show;
            LblFax.Visible = show;
            TxtFax.Visible = show;
            LblEmail.Visible = show;
            TxtEmail.Visible = show;
            LblWebSite.Visible = show;
            TxtWebSite.Visible = show;
        }

        /// <summary>
        /// The "NEW" value swaps to the referential entry panel and remembers FUNCTION; any other
        /// value shows or hides the address block for the new function.
        /// </summary>
        protected void DrpFunction_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch (DrpFunction.SelectedValue)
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
        }

        /// <summary>
        /// Works like the function handler but leaves the address block alone, since the speciality
        /// does not affect it.
        /// </summary>
        protected void DrpSpeciality_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch (DrpSpeciality.SelectedValue)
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
        }

        /// <summary>
        /// Adds a label to the referential named by KeyWord when that label is not already there.
        /// It then refills the matching list and selects the new code. The default branch covers
        /// SPECIALITY and any other keyword.
        /// </summary>
        protected void ImgBtnReferencielSave_Click(object sender, ImageClickEventArgs e)
        {
            if (Page.IsValid)
            {
                Referenciel Item = new Referenciel();
                // A true result means the label already exists for this keyword, which leads to
                // the message branch.
                if (CommunManager.ReferencielsCount("Label", TxtLabel.Text, KeyWord) == false)
                {
                    Item.KeyWord = KeyWord;
                    // The new code is the next number from the "REFERENCIEL" counter, turned into
                    // a string so it can match the list item values.
                    Item.Code = CommunManager.CountersAllocNum("REFERENCIEL").ToString();
                    Item.Label = TxtLabel.Text;
                    Item.CreatedDate = DateTime.Now;
                    Item.CreatedBy = Page.User.Identity.Name;
                    Item.ModifiedDate = DateTime.Now;
                    Item.ModifiedBy = Page.User.Identity.Name;
                    Item.LastUpdate = DateTime.Now;
                    CommunManager.ReferencielsInsert("Insert", Item);
                    PnlNewIntervening.Visible = true;
                    PnlNewReferenciel.Visible = false;

                    switch (KeyWord)
                    {
                        case "FUNCTION":
                            {
                                FillDrpFunction();
                                // The new code is selected only if the refilled list contains it,
                                // which avoids the exception from selecting a missing value.
                                if (DrpFunction.Items.FindByValue(Item.Code) != null)
                                {
                                    DrpFunction.SelectedValue = Item.Code;
                                }
                            }
                            break;
                        default:
                            {
                                FillDrpSpeciality();
                                if (DrpSpeciality.Items.FindByValue(Item.Code) != null)
                                {
                                    DrpSpeciality.SelectedValue = Item.Code;
                                }
                            }
                            break;
                    }
                }
                else
                {
                    // The entry panel stays open, and this message replaces the required-field
                    // text set by Page_Load for this response.
                    LblDetailReferenciel.Visible = true;
                    LblDetailReferenciel.Text = Resources.Messages.MsgExistData; ;
                }
            }
            // Runs whether or not the save happened, since the lists may have been refilled.
            SetItemsColors();
        }

        /// <summary>
        /// Only swaps the panels back; the dropdown keeps whatever value was selected.
        /// </summary>
        protected void ImgBtnReferencielCancel_Click(object sender, ImageClickEventArgs e)
        {
            PnlNewIntervening.Visible = true;
            PnlNewReferenciel.Visible = false;
        }
        #endregion
        #region Functions
        /// <summary>
        /// A non-empty AdrCode means the address exists: its workplaces are deleted and one is
        /// recreated if needed, then the address is updated. Without one, a new address and
        /// optional workplace are inserted, unless the count says an address is already there.
        /// </summary>
        private void AddressManager(string intervenningKey)
        {
            Addresses Item = CommunManager.AddressesGet("AdressComplete", intervenningKey, "INTERVENING", "", Profile.Culture);
            // Captured before the form values overwrite Item, so a sector change can be detected
            // after the update.
            string oldGeoSectorKey = Item.GeographicalSectorCode;
            if (!string.IsNullOrEmpty(Item.AdrCode))
            {
                // Deleting first means a function other than "01" or a sector of "0" leaves no
                // workplace for this address.
                ProjectManager.WorkPlacesDelete("AdrCode", Item.FieldCode, "", "", Item.AdrCode);
                // A workplace with structure type "00" is created only for function "01" with a
                // real sector chosen.
                if (DrpGeographicalSector.SelectedValue != "0" && DrpFunction.SelectedValue == "01")
                {
                    WorkPlace Workplace = new WorkPlace();
                    Workplace.InterveningKey = intervenningKey;
                    Workplace.StructTypeCode = "00";
                    Workplace.Phone = TxtPhone.Text;
                    Workplace.FieldName = Item.FieldName;
                    Workplace.FieldCode = Item.FieldCode;
                    Workplace.AdrCode = Item.AdrCode;
                    Workplace.CreatedDate = DateTime.Now;
                    Workplace.CreatedBy = Page.User.Identity.Name;
                    Workplace.ModifiedDate = DateTime.Now;
                    Workplace.ModifiedBy = Page.User.Identity.Name;
                    Workplace.LastUpdate = DateTime.Now;
                    ProjectManager.WorkPlacesInsert("Insert", Workplace);
                }
                Item.Address = TxtAdress.Text;
                Item.Country = TxtCountry.Text;
                Item.Governorship = TxtGovernorship.Text;
                Item.City = TxtCity.Text;
                Item.PostalCode = TxtPostalCode.Text;
                Item.GeographicalSectorCode = DrpGeographicalSector.SelectedValue;
                Item.Fax = TxtFax.Text;
                Item.Phone = TxtPhone.Text;
                Item.Fax = TxtFax.Text;
                Item.Email = TxtEmail.Text;
                Item.WebSite = TxtWebSite.Text;
                Item.ModifiedDate = DateTime.Now;
                Item.ModifiedBy = Page.User.Identity.Name;
                Item.LastUpdate = DateTime.Now;
                CommunManager.AddressesUpadte("Update", Item);
                // A second update with "GeographicalSectorChanged" is issued only when the sector
                // code differs from the one loaded.
                if (oldGeoSectorKey != Item.GeographicalSectorCode)
                {
                    CommunManager.AddressesUpadte("GeographicalSectorChanged", Item);
                }

            }
            //*** Si L'adresse n'existe pas s'en tenir de la creation sinon alert msg 'This intervening have already an adress'
            else
            {
                // A true count means an address already exists even though AdrCode was empty, so
                // nothing is inserted.
                if (!CommunManager.AddressesCount("Count", intervenningKey, "INTERVENING", ""))
                {
                    Item.FieldCode = intervenningKey;
                    Item.FieldName = "INTERVENING";
                    // The new address gets the next "ADRCODE" counter value, and its corporate
                    // name is first name, space, name, e.g. "Jane Doe".
                    Item.AdrCode = CommunManager.CountersAllocNum("ADRCODE").ToString();
                    Item.CorporateName = TxtFirstName.Text + " " + TxtName.Text;
                    Item.Address = TxtAdress.Text;
                    Item.Country = TxtCountry.Text;
                    Item.Governorship = TxtGovernorship.Text;
                    Item.City = TxtCity.Text;
                    Item.PostalCode = TxtPostalCode.Text;
                    Item.GeographicalSectorCode = DrpGeographicalSector.SelectedValue;
                    Item.Fax = TxtFax.Text;
                    Item.Phone = TxtPhone.Text;
                    Item.Email = TxtEmail.Text;
                    Item.WebSite = TxtWebSite.Text;
                    Item.CreatedDate = DateTime.Now;
                    Item.CreatedBy = Page.User.Identity.Name;
                    Item.ModifiedDate = DateTime.Now;
                    Item.ModifiedBy = Page.User.Identity.Name;
                    Item.LastUpdate = DateTime.Now;
                    CommunManager.AddressesInsert("Insert", Item);
                    // Same workplace rule as the update branch, using the freshly allocated
                    // AdrCode.
                    if (DrpGeographicalSector.SelectedValue != "0" && DrpFunction.SelectedValue == "01")
                    {
                        WorkPlace Workplace = new WorkPlace();
                        Workplace.InterveningKey = intervenningKey;
                        Workplace.StructTypeCode = "00";
                        Workplace.Phone = TxtPhone.Text;
                        Workplace.FieldName = Item.FieldName;
                        Workplace.FieldCode = Item.FieldCode;
                        Workplace.AdrCode = Item.AdrCode;
                        Workplace.CreatedDate = DateTime.Now;
                        Workplace.CreatedBy = Page.User.Identity.Name;
                        Workplace.ModifiedDate = DateTime.Now;
                        Workplace.ModifiedBy = Page.User.Identity.Name;
                        Workplace.LastUpdate = DateTime.Now;
                        ProjectManager.WorkPlacesInsert("Insert", Workplace);
                    }
                }
                else
                {
                    // Nothing is inserted in this case; the message is shown in the detail label,
                    // and the save handler still writes the opener reload script.
                    LblDetail.Text = Resources.Commun.LblHaveAdress;
                }
            }


        }
        #endregion
    }
}
