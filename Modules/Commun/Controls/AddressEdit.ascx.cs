/*
 * Adds or edits the address of one record, identified by FieldCode and FieldName plus AdrCode for
 * providers, in a popup window whose opener is reloaded after saves and deletes. On first load,
 * Page_Load copies the query-string keys into ViewState and the corporate name into Session. It
 * then fills the geographical-sector list and calls FillEdit, which looks the address up and sets
 * TypeFormAdr to "EDIT" or "NEW". ImgBtnSave_Click reads TypeFormAdr to choose between update and
 * insert. A second panel lets the user create a geographical sector without leaving the form and
 * selects it afterwards. Delete goes through a confirmation delegate into AddresseDelete, which
 * removes linked work places before the address.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Resources;
using BLL;
using Objects.Commun;
using ASP;
using Objects.Projects;

namespace Modules.Commun.Controls
{
    using Messages = Resources.Messages;
    public partial class Modules_Commun_Controls_AddressEdit : System.Web.UI.UserControl
    {
        #region "Controls"
        protected Label LblDetail;
        protected Label LblDetailGeographicalSector;
        protected Label lblCorporateName;
        protected Panel PnlEdit;
        protected Label LblAdress;
        protected TextBox TxtAdress;
        protected Label LblCountry;
        protected TextBox TxtCountry;
        protected Label LblGovernorship;
        protected TextBox TxtGovernorship;
        protected Label LblPostalCode;
        protected TextBox TxtPostalCode;
        protected Label LblCity;
        protected TextBox TxtCity;
        protected Label LblPhone;
        protected TextBox TxtPhone;
        protected Label LblFax;
        protected TextBox TxtFax;
        protected Label LblEmail;
        protected TextBox TxtEmail;
        protected Label LblWebSite;
        protected TextBox TxtWebSite;
        protected Label LblGeographicalSector;
        protected DropDownList DrpGeographicalSector;
        protected ImageButton ImgBtnSave;
        protected ImageButton ImgBtnCancel;
        protected ImageButton ImgBtnDelete;
        protected Panel PnlEditGeographicalSector;
        protected Label LblCode;
        protected TextBox TxtCode;
        protected Label LblLabel;
        protected TextBox TxtLabel;
        protected Label LblIMS;
        protected TextBox TxtIMS;
        protected Label LblETMS;
        protected TextBox TxtETMS;
        protected ImageButton ImgBtnSaveGeographicalSector;
        protected ImageButton ImgBtnCancelGeographicalSector;
        #endregion

        #region "Proprirty"

        /// <summary>
        /// Typed view of the request's profile; Profile.Culture drives every lookup and
        /// Profile.Theme the dropdown colors.
        /// </summary>
        protected new ProfileCommon Profile
        {
            get
            {
                return (ProfileCommon)Context.Profile;
            }
        }

        protected new global_asax ApplicationInstance
        {
            get
            {
                return (global_asax)Context.ApplicationInstance;
            }
        }

        /// <summary>
        /// Get ou set corporate name
        /// </summary>
        public string CorporateName
        {
            // Kept in Session, not ViewState, so the value survives across pages of the same user
            // session; returns an empty string when never set.
            get
            {
                if (Session["A_CorporateName"] != null)
                    return Session["A_CorporateName"].ToString();
                else
                    return "";
            }
            set
            {
                Session["A_CorporateName"] = value;
            }
        }

        /// <summary>
        /// Get ou set AdrCode
        /// </summary>
        public string AdrCode
        {
            // Kept in ViewState, so it lives only across postbacks of this page; returns an empty
            // string when absent, which the non-provider lookups pass explicitly anyway.
            get
            {
                if (ViewState["A_AdrCode"] != null)
                    return ViewState["A_AdrCode"].ToString();
                else
                    return "";
            }
            set
            {
                ViewState["A_AdrCode"] = value;
            }
        }

        /// <summary>
        /// Get ou set FieldName
        /// </summary>
        public string FieldName
        {
            // The kind of record that owns the address; the values "PROVIDER" and "INTERVENING"
            // select special branches in loading, saving and deleting, and any other value takes
            // the general path.
            get
            {
                if (ViewState["A_FieldName"] != null)
                    return ViewState["A_FieldName"].ToString();
                else
                    return "";
            }
            set
            {
                ViewState["A_FieldName"] = value;
            }
        }

        /// <summary>
        /// Get ou set FieldCode
        /// </summary>
        public string FieldCode
        {
            // Key of the owning record; with FieldName it forms the lookup key for every address
            // call.
            get
            {
                if (ViewState["A_FieldCode"] != null)
                    return ViewState["A_FieldCode"].ToString();
                else
                    return "";
            }
            set
            {
                ViewState["A_FieldCode"] = value;
            }
        }

        /// <summary>
        /// Get ou set TypeFormAdr
        /// </summary>
        public string TypeFormAdr
        {
            // Set only by FillEdit, to "EDIT" when an address was found or "NEW" otherwise;
            // ImgBtnSave_Click does nothing if it holds neither. Being in Session, it is shared by
            // every page of the user's session rather than held per page.
            get
            {
                if (Session["A_TypeFormAdr"] != null)
                    return Session["A_TypeFormAdr"].ToString();
                else
                    return "";
            }
            set
            {
                Session["A_TypeFormAdr"] = value;
            }
        }
        #endregion

        #region "Events"
        /// <summary>
        /// The detail labels are reset on every request, so an error message shown by a save
        /// handler lasts only for that response.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();
            LblDetail.Text = Messages.MsgRequiredField;
            LblDetail.ForeColor = System.Drawing.Color.White;
            LblDetailGeographicalSector.Text = Messages.MsgRequiredField;
            LblDetailGeographicalSector.ForeColor = System.Drawing.Color.White;
            if (!Page.IsPostBack)
            {
                // Client-side length guard: a keypress is refused once the address box already
                // holds 250 characters.
                TxtAdress.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");
                Objects.Commun.Commun.TextBoxNumerique(TxtPostalCode);

                // Query-string keys are read only on the first load; afterwards the ViewState and
                // Session copies carry them through postbacks.
                if (Request.QueryString["AdrCode"] != null)
                    AdrCode = Request.QueryString["AdrCode"].ToString();
                if (Request.QueryString["FieldCode"] != null)
                    FieldCode = Request.QueryString["FieldCode"].ToString();
                if (Request.QueryString["FieldName"] != null)
                    FieldName = Request.QueryString["FieldName"].ToString();
                if (Request.QueryString["CorporateName"] != null)
                    CorporateName = Request.QueryString["CorporateName"].ToString();

                // FillDrp must run before FillEdit, because FillEdit sets the dropdown's
                // SelectedValue, which needs the sector items already bound.
                FillDrp();
                FillEdit();
                InitilizationGlobalization();
                // The corporate name comes from the query string or Session, so it is HTML-encoded
                // before it goes into the label.
                lblCorporateName.Text = HttpUtility.HtmlEncode(CorporateName);
                TxtAdress.Focus();
            }
            // Runs on postbacks too, so the item colors are applied again on each request.
            SetItemsColors();
        }

        /// <summary>
        /// Fills the captions and tooltips from the culture-specific resource classes; it runs only
        /// on the first load, and the control's state keeps the texts on postbacks.
        /// </summary>
        void InitilizationGlobalization()
        {
            LblAdress.Text = Resources.Commun.LblAddress;
            LblPostalCode.Text = Resources.Commun.LblPostalCode;
            LblCity.Text = Resources.Commun.LblCity;
            LblFax.Text = Resources.Commun.LblFax;
            LblPhone.Text = Resources.Commun.LblPhone;
            LblWebSite.Text = Resources.Commun.LblWebSite;
            LblEmail.Text = Resources.Commun.LblEmail;
            LblCountry.Text = Resources.Commun.LblCountry;
            LblGovernorship.Text = Resources.Commun.LblGouvernorShip;
            LblGeographicalSector.Text = Resources.Commun.LblGeographicalSector;

            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;

            LblCode.Text = Resources.Projects.LblCode;
            LblLabel.Text = Resources.Projects.LblLabel;
            LblIMS.Text = Resources.Projects.LblIMS;
            LblETMS.Text = Resources.Projects.LblETMS;

            ImgBtnSaveGeographicalSector.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancelGeographicalSector.ToolTip = Resources.Commun.ImgBtnCancel;

            ImgBtnDelete.ToolTip = Resources.Commun.MnuDelete;
        }

        /// <summary>
        /// Applies the shared hover behavior from Objects.Commun.Commun to the image buttons of
        /// both panels.
        /// </summary>
        void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
            Objects.Commun.Commun.AddSurvol(ImgBtnDelete);
            //Pour la controle de saisie globale
            Objects.Commun.Commun.AddSurvol(ImgBtnCancelGeographicalSector);
            Objects.Commun.Commun.AddSurvol(ImgBtnSaveGeographicalSector);
        }

        /// <summary>
        /// Binds the sectors for the "All" filter in the user's culture, with Label shown and
        /// SectorCode as value. It ensures a blank item of value "0", sorts the list and then adds
        /// the extra create item.
        /// </summary>
        void FillDrp()
        {
            List<GeographicalSector> geographicalSectors = new List<GeographicalSector>();
            // The empty list created above is replaced at once by the manager's result.
            geographicalSectors = ProjectManager.GeographicalSectorsList("All", Profile.Culture);
            DrpGeographicalSector.DataSource = geographicalSectors;
            DrpGeographicalSector.DataTextField = "Label";
            DrpGeographicalSector.DataValueField = "SectorCode";
            DrpGeographicalSector.DataBind();
            // The blank "0" item is added only when the source did not supply one, so no duplicate
            // appears.
            if (DrpGeographicalSector.Items.FindByValue("0") == null)
                DrpGeographicalSector.Items.Add(new ListItem("", "0"));
            Objects.Commun.Commun.SortDrp(DrpGeographicalSector, true);
            Objects.Commun.Commun.AddItemToDrp(DrpGeographicalSector, "F");//Permet d ajouter la possibiliter de crée un nouveau secteur géographique
        }

        /// <summary>
        /// Loads the stored address and switches the form between edit and new mode; it is also
        /// called after each save and delete so the form shows the current state.
        /// </summary>
        void FillEdit()
        {
            Addresses addresses = new Addresses();
            // Provider lookups include AdrCode; other kinds are keyed by FieldCode and FieldName
            // alone, with AdrCode passed as an empty string.
            if (FieldName == "PROVIDER")
                addresses = CommunManager.AddressesGet("ProviderAdressComplete", FieldCode, FieldName, AdrCode, Profile.Culture);
            else
                addresses = CommunManager.AddressesGet("AdressComplete", FieldCode, FieldName, "", Profile.Culture);

            // A record counts as found only when the returned object has both FieldCode and
            // FieldName non-empty; otherwise the form falls back to new mode.
            if (!string.IsNullOrEmpty(addresses.FieldCode) && !string.IsNullOrEmpty(addresses.FieldName))
            {
                Page.Title = Messages.PageTitle_LblEditAdr;
                // For an intervening party whose FunctionCode is "01" the delete button stays
                // visible but disabled; every other found address can be deleted.
                if (FieldName == "INTERVENING" && CommunManager.InterveningGet("Code", FieldCode, Profile.Culture).FunctionCode == "01")
                    ImgBtnDelete.Enabled = false;
                else
                    ImgBtnDelete.Enabled = true;

                ImgBtnDelete.Visible = true;
                ImgBtnDelete.Visible = true;
                TypeFormAdr = "EDIT";
                TxtAdress.Text = addresses.Address;
                TxtCountry.Text = addresses.Country;
                TxtGovernorship.Text = addresses.Governorship;
                TxtPostalCode.Text = addresses.PostalCode;
                TxtCity.Text = addresses.City;
                TxtFax.Text = addresses.Fax;
                TxtPhone.Text = addresses.Phone;
                TxtEmail.Text = addresses.Email;
                TxtWebSite.Text = addresses.WebSite;
                // The stored sector code must be one of the values FillDrp bound, since a
                // DropDownList rejects a SelectedValue that is not among its items.
                DrpGeographicalSector.SelectedValue = addresses.GeographicalSectorCode;
            }
            else
            {
                // New mode hides delete and blanks the text boxes; the sector dropdown keeps
                // whatever selection it already had.
                Page.Title = Messages.PageTitle_LblAddAdr;
                ImgBtnDelete.Visible = false;
                TypeFormAdr = "NEW";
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

        /// <summary>
        /// Saves only when page validators pass and ValidMail accepts the e-mail text; in edit mode
        /// it updates the stored address, and in new mode it inserts one.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            if (Page.IsValid)
            {
                if (Objects.Commun.Commun.ValidMail(TxtEmail.Text))
                {
                    if (TypeFormAdr == "EDIT")
                    {
                        // The record is fetched again rather than rebuilt, so fields the form does
                        // not show keep their stored values; providers replace it with the lookup
                        // keyed by AdrCode.
                        Addresses addresses = CommunManager.AddressesGet("AdressComplete", FieldCode, FieldName, "", Profile.Culture);
                        if (FieldName == "PROVIDER")
                            addresses = CommunManager.AddressesGet("ProviderAdressComplete", FieldCode, FieldName, AdrCode, Profile.Culture);

                        addresses.Address = TxtAdress.Text;
                        addresses.Country = TxtCountry.Text;
                        addresses.Governorship = TxtGovernorship.Text;
                        addresses.City = TxtCity.Text;
                        addresses.PostalCode = TxtPostalCode.Text;
                        addresses.Fax = TxtFax.Text;
                        addresses.Phone = TxtPhone.Text;
                        addresses.Fax = TxtFax.Text;
                        addresses.Email = TxtEmail.Text;
                        addresses.WebSite = TxtWebSite.Text;
                        addresses.GeographicalSectorCode = DrpGeographicalSector.SelectedValue;
                        // Only the modification stamps are set on update; the creation stamps stay
                        // as loaded.
                        addresses.ModifiedDate = DateTime.Now;
                        addresses.ModifiedBy = Page.User.Identity.Name;
                        addresses.LastUpdate = DateTime.Now;
                        CommunManager.AddressesUpadte("Update", addresses);
                        // Reloading after the update keeps the form in edit mode with the saved
                        // values.
                        FillEdit();
                        Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                    }
                    else if (TypeFormAdr == "NEW")
                    {
                        Addresses newAddresses = new Addresses();
                        // For intervening parties and all non-provider kinds, AddressesCount
                        // returning true means an address already exists, and the insert is
                        // refused with the LblHaveAdress message. The two branches run the same
                        // steps.
                        if (FieldName == "INTERVENING")
                        {
                            if (CommunManager.AddressesCount("Count", FieldCode, FieldName, "") == false)
                            {
                                newAddresses.FieldCode = FieldCode;
                                newAddresses.FieldName = FieldName;
                                // A fresh address code is taken from the "ADRCODE" counter for
                                // each insert.
                                newAddresses.AdrCode = CommunManager.CountersAllocNum("ADRCODE").ToString();
                                newAddresses.CorporateName = CorporateName;
                                newAddresses.Address = TxtAdress.Text;
                                newAddresses.Country = TxtCountry.Text;
                                newAddresses.Governorship = TxtGovernorship.Text;
                                newAddresses.City = TxtCity.Text;
                                newAddresses.PostalCode = TxtPostalCode.Text;
                                newAddresses.GeographicalSectorCode = DrpGeographicalSector.SelectedValue;
                                newAddresses.Fax = TxtFax.Text;
                                newAddresses.Phone = TxtPhone.Text;
                                newAddresses.Email = TxtEmail.Text;
                                newAddresses.WebSite = TxtWebSite.Text;
                                newAddresses.CreatedDate = DateTime.Now;
                                newAddresses.CreatedBy = Page.User.Identity.Name;
                                newAddresses.ModifiedDate = DateTime.Now;
                                newAddresses.ModifiedBy = Page.User.Identity.Name;
                                newAddresses.LastUpdate = DateTime.Now;
                                CommunManager.AddressesInsert("Insert", newAddresses);
                                // After the insert FillEdit finds the new record, so TypeFormAdr
                                // turns to "EDIT" and a second click updates instead of inserting
                                // again.
                                FillEdit();
                                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                            }
                            else
                                LblDetail.Text = Resources.Commun.LblHaveAdress;
                        }
                        else if (FieldName != "PROVIDER")
                        {
                            if (CommunManager.AddressesCount("Count", FieldCode, FieldName, "") == false)
                            {
                                newAddresses.FieldCode = FieldCode;
                                newAddresses.FieldName = FieldName;
                                newAddresses.AdrCode = CommunManager.CountersAllocNum("ADRCODE").ToString();
                                newAddresses.CorporateName = CorporateName;
                                newAddresses.Address = TxtAdress.Text;
                                newAddresses.Country = TxtCountry.Text;
                                newAddresses.Governorship = TxtGovernorship.Text;
                                newAddresses.City = TxtCity.Text;
                                newAddresses.PostalCode = TxtPostalCode.Text;
                                newAddresses.GeographicalSectorCode = DrpGeographicalSector.SelectedValue;
                                newAddresses.Fax = TxtFax.Text;
                                newAddresses.Phone = TxtPhone.Text;
                                newAddresses.Email = TxtEmail.Text;
                                newAddresses.WebSite = TxtWebSite.Text;
                                newAddresses.CreatedDate = DateTime.Now;
                                newAddresses.CreatedBy = Page.User.Identity.Name;
                                newAddresses.ModifiedDate = DateTime.Now;
                                newAddresses.ModifiedBy = Page.User.Identity.Name;
                                newAddresses.LastUpdate = DateTime.Now;
                                CommunManager.AddressesInsert("Insert", newAddresses);
                                FillEdit();
                                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                            }
                            else
                                LblDetail.Text = Resources.Commun.LblHaveAdress;
                        }
                        else
                        {
                            // Providers skip the existence check, so each save in new mode inserts
                            // another address with a new code.
                            newAddresses.FieldCode = FieldCode;
                            newAddresses.FieldName = FieldName;
                            newAddresses.AdrCode = CommunManager.CountersAllocNum("ADRCODE").ToString();
                            newAddresses.CorporateName = CorporateName;
                            newAddresses.Address = TxtAdress.Text;
                            newAddresses.Country = TxtCountry.Text;
                            newAddresses.Governorship = TxtGovernorship.Text;
                            newAddresses.PostalCode = TxtPostalCode.Text;
                            newAddresses.GeographicalSectorCode = DrpGeographicalSector.SelectedValue;
                            newAddresses.City = TxtCity.Text;
                            newAddresses.Fax = TxtFax.Text;
                            newAddresses.Phone = TxtPhone.Text;
                            newAddresses.Email = TxtEmail.Text;
                            newAddresses.WebSite = TxtWebSite.Text;
                            newAddresses.CreatedDate = DateTime.Now;
                            newAddresses.CreatedBy = Page.User.Identity.Name;
                            newAddresses.ModifiedDate = DateTime.Now;
                            newAddresses.ModifiedBy = Page.User.Identity.Name;
                            newAddresses.LastUpdate = DateTime.Now;
                            CommunManager.AddressesInsert("Insert", newAddresses);
                            FillEdit();
                            Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                        }
                    }
                }
            }
            // This reload script is written after every branch, including when validation or the
            // e-mail check failed.
            Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
        }

        /// <summary>
        /// Closes the popup without saving; nothing on the server changes.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            Response.Write("<body><script>window.close();</script></body>");
        }

        /// <summary>
        /// The delete is not run directly. AddresseDelete is wrapped in a BLL.Delegate and handed
        /// to MessageManager.ConfirmPost together with the confirm text, in which "#1" is replaced
        /// by the corporate name.
        /// </summary>
        protected void ImgBtnDelete_Click(object sender, ImageClickEventArgs e)
        {
            // Delegate
            BLL.Delegate d = new BLL.Delegate(AddresseDelete);
            // DoDel
            MessageManager.ConfirmPost(Messages.MsgConfirmDelete.Replace("#1", CorporateName), d);
            // The opener reload is written in this same response, independently of the
            // confirmation.
            HttpContext.Current.Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
        }

        /// <summary>
        /// Picking the "NEW" value swaps the address panel for the sector-creation panel; any other
        /// value shows the address panel again.
        /// </summary>
        protected void DrpGeographicalSector_SelectedIndexChanged(object sender, EventArgs e)
        {
            string DrpSelectedValue = DrpGeographicalSector.SelectedValue;
            switch (DrpSelectedValue)
            {
                case "NEW":
                    PnlEdit.Visible = false;
                    PnlEditGeographicalSector.Visible = true;
                    break;

                default: PnlEdit.Visible = true;
                    PnlEditGeographicalSector.Visible = false;
                    break;
            }
        }

        /// <summary>
        /// Colors the dropdown items according to the user's theme.
        /// </summary>
        void SetItemsColors()
        {
            Objects.Commun.Commun.SetItemColor(DrpGeographicalSector, Profile.Theme);
        }
        #region "Control de saisie globale"

        /// <summary>
        /// Creates a geographical sector from the second panel when validation passes and
        /// GeographicalSectorsCount, checked with the "Label" mode on the typed code and label,
        /// reports no existing match.
        /// </summary>
        protected void ImgBtnSaveGeographicalSector_Click(object sender, ImageClickEventArgs e)
        {
            if (Page.IsValid)
            {
                if (ProjectManager.GeographicalSectorsCount("Label", TxtCode.Text, TxtLabel.Text, "") == false)
                {
                    GeographicalSector geographicalSector = new GeographicalSector();
                    geographicalSector.SectorCode = TxtCode.Text;
                    geographicalSector.Label = TxtLabel.Text;
                    geographicalSector.IMS = TxtIMS.Text;
                    geographicalSector.ETMS = TxtETMS.Text;
                    geographicalSector.CreatedDate = DateTime.Now;
                    geographicalSector.CreatedBy = Page.User.Identity.Name;
                    geographicalSector.ModifiedDate = DateTime.Now;
                    geographicalSector.ModifiedBy = Page.User.Identity.Name;
                    geographicalSector.LastUpdate = DateTime.Now;
                    // After the insert FillDrp rebinds the list so the new sector appears, and it
                    // is selected only if its code is found among the rebound items.
                    ProjectManager.GeographicalSectorInsert("Insert", geographicalSector);
                    FillDrp();
                    if (DrpGeographicalSector.Items.FindByValue(geographicalSector.SectorCode) != null)
                        DrpGeographicalSector.SelectedValue = geographicalSector.SectorCode;

                    PnlEdit.Visible = true;
                    PnlEditGeographicalSector.Visible = false;
                    // FillDrp rebuilt the items after Page_Load had colored them, so the colors
                    // are applied again here.
                    SetItemsColors();
                }
                else
                {
                    // On a duplicate, the panel stays open and shows the exists message instead of
                    // inserting.
                    LblDetailGeographicalSector.Visible = true;
                    LblDetailGeographicalSector.Text = Messages.MsgExistData;
                }
            }
        }

        /// <summary>
        /// Leaves sector creation by selecting the first item of the sorted list, guarded against
        /// an empty list, and shows the address panel again.
        /// </summary>
        protected void ImgBtnCanceGeographicalSector_Click(object sender, ImageClickEventArgs e)
        {
            if (DrpGeographicalSector.Items.Count != 0)
                DrpGeographicalSector.SelectedValue = DrpGeographicalSector.Items[0].Value;
            PnlEdit.Visible = true;
            PnlEditGeographicalSector.Visible = false;
        }
        #endregion
        #endregion

        #region "Method"
        /// <summary>
        /// Runs only through the delegate handed to ConfirmPost. It loads the address with the same
        /// provider rule as the save, removes the work places tied to its AdrCode first and then
        /// deletes the address.
        /// </summary>
        void AddresseDelete()
        {
            Addresses addresses = new Addresses();
            addresses = CommunManager.AddressesGet("AdressComplete", FieldCode, FieldName, "", Profile.Culture);
            // Providers delete only the address with this AdrCode ("AdrCode" mode); every other
            // kind uses "DeleteAll" for the owning record.
            if (FieldName == "PROVIDER")
                addresses = CommunManager.AddressesGet("ProviderAdressComplete", FieldCode, FieldName, AdrCode, Profile.Culture);
            // Delete WorkPlaces
            ProjectManager.WorkPlacesDelete("AdrCode", addresses.FieldCode, "", "", addresses.AdrCode);
            // Delete Address
            CommunManager.AddressesDelete(FieldName == "PROVIDER" ? "AdrCode" : "DeleteAll", addresses);

            // With the record gone, FillEdit returns the form to new mode and hides the delete
            // button.
            FillEdit();
        }
        #endregion
}
}
