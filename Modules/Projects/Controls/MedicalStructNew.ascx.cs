/*
 * Creates a medical structure record and its address from a form, and lets the user add a new
 * structure type or geographical sector inline without leaving that form. Page_Load localizes the
 * labels and fills both dropdowns on the first request. Choosing NEW in either dropdown swaps
 * which of three panels is visible; the matching save handler inserts the new reference item,
 * refills the dropdown and selects the new entry. ImgBtnSave_Click builds and inserts the
 * structure, then AddressInsert stores the address fields under the same structure code. Outcomes
 * reach the browser as written script that either reloads the opener window or closes the current
 * one.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Xml.Linq;
using Objects.Commun;
using Objects.Projects;
using BLL;

/// <summary>
/// Summary description for Modules_Projects_Controls_MedicalStructNew
/// </summary>
namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public class Modules_Projects_Controls_MedicalStructNew : UserControl
    {
        #region "Controls"
        protected ImageButton ImgBtnSave;
        protected ImageButton ImgBtnCancel;
        protected Panel PnlMenu;
        protected Label LblCorporateName;
        protected TextBox TxtCorporateName;
        protected RequiredFieldValidator Val2;
        protected Label LblStructType;
        protected DropDownList DrpStructType;
        protected Label LblGeographicalSector;
        protected DropDownList DrpGeographicalSector;
        protected Label LblConfidentInfo;
        protected TextBox TxtConfidentInfo;
        protected Label LblComment;
        protected TextBox TxtComment;
        protected Label LblAdress;
        protected TextBox TxtAdress;
        protected Label LblCountry;
        protected TextBox TxtCountry;
        protected Label LblGovernorship;
        protected TextBox TxtGovernorship;
        protected Label LblCity;
        protected TextBox TxtCity;
        protected Label LblPostalCode;
        protected TextBox TxtPostalCode;
        protected Label LblPhone;
        protected TextBox TxtPhone;
        protected Label LblFax;
        protected TextBox TxtFax;
        protected Label LblEmail;
        protected TextBox TxtEmail;
        protected Label LblWebSite;
        protected TextBox TxtWebSite;
        protected Panel PnlMedicalStruct;
        protected Label LblDetail;
        protected Panel PnlDetail;
        /// <summary>
        /// Main structure form panel; the dropdown and save/cancel handlers toggle it against
        /// PnlNewReferenciel and PnlNewGeographicalStruct.
        /// </summary>
        protected Panel PnlNewMedicalStruct;
        protected ImageButton ImgBtnReferencielSave;
        protected ImageButton ImgBtnReferencielCancel;
        protected Panel PnlReferencielMenu;
        protected Label LblTitle;
        protected Label LblLabel;
        protected TextBox TxtLabel;
        protected RequiredFieldValidator RequiredFieldValidator3;
        protected Panel Pnl;
        protected Label LblDetailReferenciel;
        protected Panel PnlDetailReferenciel;
        protected Panel PnlNewReferenciel;
        protected ImageButton ImgBtnSaveGeographicalStruct;
        protected ImageButton ImgBtnCancelGeographicalStruct;
        protected Panel PanelEditMenu;
        protected Label LblCode;
        protected TextBox TxtCode;
        protected RequiredFieldValidator RfvCode;
        protected Label LblLabel1;
        protected TextBox TxtLabel1;
        protected RequiredFieldValidator RfvLabel;
        protected Label LblIMS;
        protected TextBox TxtIMS;
        protected Label LblETMS;
        protected TextBox TxtETMS;
        protected Panel Pnl1;
        protected Label LblDetailGeographicalStruct;
        protected Panel PnlDetailGeographicalStruct;
        protected Panel PnlNewGeographicalStruct;
        #endregion
        /// <summary>
        /// Runs before any click or change handler, so the texts set here are defaults that those
        /// handlers can overwrite for the same response.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();

            // The detail labels are reset to the required-field message on every request, so an
            // already-exists message written by a save handler lasts only until the next postback.
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetailReferenciel.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = System.Drawing.Color.White;
            LblDetailGeographicalStruct.Text = Resources.Messages.MsgRequiredField;
            LblDetailGeographicalStruct.ForeColor = System.Drawing.Color.White;
            // Filling and localization run only on the first request and rely on view state to
            // keep items and texts on postbacks; refilling on every postback would discard the
            // user's current selections.
            if (!IsPostBack)
            {
                // Client-side cap: once the comment holds 250 characters, further keypresses are
                // cancelled.
                TxtComment.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");

                FillDrpStructType();
                FillDrpGeographicalStruct();
                InitilizationGlobalization();
                // The popup title is the STRUCTTYPE reference label looked up by key code TITLE.
                LblTitle.Text = CommunManager.ReferencielsGetLabel("KeyCode", "STRUCTTYPE", "TITLE");
                Commun.TextBoxNumerique(TxtPostalCode);
                TxtCorporateName.Focus();
            }
            // Theme colors are reapplied on every request, including postbacks where the dropdowns
            // were not refilled.
            SetItemsColors();
        }
        /// <summary>
        /// Copies localized resource strings into labels and tooltips; most address labels get the
        /// " : " suffix appended here rather than from the resource.
        /// </summary>
        private void InitilizationGlobalization()
        {
            LblCorporateName.Text = Resources.Projects.LblCorporateName;
            LblStructType.Text = Resources.Projects.LblStructType;
            LblConfidentInfo.Text = Resources.Projects.LblConfidentialInfo;
            LblComment.Text = Resources.Commun.LblComment;
            LblPhone.Text = Resources.Commun.LblPhone + " : ";
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            LblLabel.Text = Resources.Commun.LblLabel;
            ImgBtnReferencielSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnReferencielCancel.ToolTip = Resources.Commun.ImgBtnCancel;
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
            // Later assignment wins, so LblLabel shows the Projects resource, not the Commun one
            // set above.
            LblLabel.Text = Resources.Projects.LblLabel;
            // Geographical structure
            LblCode.Text = Resources.Projects.LblCode;
            LblLabel1.Text = Resources.Projects.LblLabel;
            LblIMS.Text = Resources.Projects.LblIMS;
            LblETMS.Text = Resources.Projects.LblETMS;
        }
        /// <summary>
        /// Called on every request, postbacks included, before any handler runs.
        /// </summary>
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnCancel);
            Commun.AddSurvol(ImgBtnSave);
            Commun.AddSurvol(ImgBtnReferencielCancel);
            Commun.AddSurvol(ImgBtnReferencielSave);
            Commun.AddSurvol(ImgBtnCancelGeographicalStruct);
        }
        /// <summary>
        /// Written through Response.Write, so the script goes out ahead of the rendered markup and
        /// closes the browser window hosting the page.
        /// </summary>
        protected void ImgBtnCancel_Click(Object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Response.Write("<body><script>window.close();</script></body>");
        }
        /// <summary>
        /// Saves only when validators pass and the e-mail is accepted; the structure row is
        /// inserted first, then its address, then the form is cleared and the opener reloaded.
        /// </summary>
        protected void ImgBtnSave_Click(Object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (this.Page.IsValid)
            {
                if (Commun.ValidMail(TxtEmail.Text))
                {
                    // Returns with no message for the NEW option or for the EMPTY placeholder
                    // FillDrpStructType adds when no types exist; the check comes before
                    // CountersAllocNum, so no structure number is consumed.
                    if (DrpStructType.SelectedValue == "NEW" || DrpStructType.SelectedValue == "EMPTY" ) return;

                    MedicalStruct medicalStruct = new MedicalStruct();
                    // Takes the next MEDICALSTRUCT counter value, passes it through FillWithZero
                    // with width 5 and prefixes S; the same code keys the address row that
                    // AddressInsert writes.
                    medicalStruct.StructCode = "S" + Commun.FillWithZero(CommunManager.CountersAllocNum("MEDICALSTRUCT").ToString(), 5);
                    medicalStruct.CorporateName = TxtCorporateName.Text;
                    // Stored in session before the insert runs, so it already holds the new code
                    // if the insert below throws.
                    Session["MedicalStructSelectedStructKey"] = medicalStruct.StructCode;
                    medicalStruct.StructTypeCode = DrpStructType.SelectedValue;
                    medicalStruct.ConfidentialInformation = TxtConfidentInfo.Text;
                    medicalStruct.Phone = TxtPhone.Text;
                    medicalStruct.Comment = TxtComment.Text;
                    medicalStruct.CreatedDate = DateTime.Now;
                    medicalStruct.CreatedBy = this.Page.User.Identity.Name;
                    medicalStruct.ModifiedDate = DateTime.Now;
                    medicalStruct.ModifiedBy = this.Page.User.Identity.Name;
                    medicalStruct.LastUpdate = System.DateTime.Now;
                    // The structure must exist before its address is inserted under StructCode.
                    ProjectManager.MedicalStructInsert(medicalStruct);
                    AddressInsert(medicalStruct.StructCode);
                    // Clears the text boxes only; both dropdown selections stay as they were.
                    InitializeData();
                    // AddressInsert may already have written this same reload script when it
                    // inserted an address.
                    Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                }
                else
                {
                    // The #1 placeholder in the message is replaced by the address the user typed.
                    MessageManager.AlertMsgPost(Resources.Messages.LblInvalidMail.Replace("#1", TxtEmail.Text));
                } 
            }
        }
        /// <summary>
        /// Resets every text input of the structure and address form to empty.
        /// </summary>
        private void InitializeData()
        {
            TxtCorporateName.Text = string.Empty;
            TxtConfidentInfo.Text = string.Empty;
            TxtPhone.Text = string.Empty;
            TxtComment.Text = string.Empty; 
            TxtAdress.Text = string.Empty;
            TxtCountry.Text = string.Empty;
            TxtGovernorship.Text = string.Empty;
            TxtCity.Text = string.Empty;
            TxtPostalCode.Text = string.Empty;
            TxtFax.Text = string.Empty;
            TxtEmail.Text = string.Empty;
            TxtWebSite.Text = string.Empty;

        }
        #region "dll-items"
        /// <summary>
        /// Both dropdowns are recolored with the profile theme; called again after handlers refill
        /// a dropdown.
        /// </summary>
        private void SetItemsColors()
        {
            Commun.SetItemColor(DrpStructType, Profile.Theme);
            Commun.SetItemColor(DrpGeographicalSector, Profile.Theme);

        }
        /// <summary>
        /// Builds the type list from STRUCTTYPE reference rows; also called after a new type is
        /// saved, to pick it up.
        /// </summary>
        private void FillDrpStructType()
        {
            Commun.FillDrpReferenciel("STRUCTTYPE", DrpStructType);
            // The 00 entry is dropped from the list if present.
            ListItem toBeRemovedItem = DrpStructType.Items.FindByValue("00");
            if (toBeRemovedItem != null) { 
                DrpStructType.Items.Remove(toBeRemovedItem);    
            }
            Commun.SortDrp(DrpStructType, true);
            // An empty list gets a blank EMPTY item so the control has a value; ImgBtnSave_Click
            // refuses to save with it.
            if (DrpStructType.Items.Count == 0)
            {
                DrpStructType.Items.Add(new ListItem("", "EMPTY"));
            }
            // Runs after SortDrp, so whatever it adds is not reordered by the sort.
            Commun.AddItemToDrp(DrpStructType, "M");
        }
        /// <summary>
        /// Binds sectors with Label as text and SectorCode as value, for the profile culture.
        /// </summary>
        private void FillDrpGeographicalStruct()
        {
            List<GeographicalSector> dt = ProjectManager.GeographicalSectorsList("All", Profile.Culture);
            DrpGeographicalSector.DataSource = dt;
            DrpGeographicalSector.DataTextField = "Label";
            DrpGeographicalSector.DataValueField = "SectorCode";
            DrpGeographicalSector.DataBind();
            Commun.SortDrp(DrpGeographicalSector, true);
            Commun.AddItemToDrp(DrpGeographicalSector, "M");
            // Preselects sector 0 when such a code exists; otherwise the selection is left as
            // binding and AddItemToDrp leave it.
            if (DrpGeographicalSector.Items.FindByValue("0") != null)
            {
                DrpGeographicalSector.SelectedValue = "0";
            }
        }
        #endregion
        #region "ImgBtn-Event"
        
        /// <summary>
        /// Adds a new structure type from TxtLabel, returns to the main form and selects the new
        /// type in the refilled list.
        /// </summary>
        protected void ImgBtnReferencielSave_Click(Object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (this.Page.IsValid)
            {
                Referenciel referenciel = new Referenciel();
                // ReferencielsCount yields true when a STRUCTTYPE row with this label already
                // exists; a duplicate label shows MsgExistData instead.
                if (!CommunManager.ReferencielsCount("Label", TxtLabel.Text, "STRUCTTYPE"))
                {
                    referenciel.KeyWord = "STRUCTTYPE";
                    // The code is the raw REFERENCIEL counter value, with no prefix or padding,
                    // unlike the structure code.
                    referenciel.Code = CommunManager.CountersAllocNum("REFERENCIEL").ToString();
                    referenciel.Label = TxtLabel.Text;
                    referenciel.CreatedDate = DateTime.Now;
                    referenciel.CreatedBy = this.Page.User.Identity.Name;
                    referenciel.ModifiedDate = DateTime.Now;
                    referenciel.ModifiedBy = this.Page.User.Identity.Name;
                    referenciel.LastUpdate = System.DateTime.Now;
                    CommunManager.ReferencielsInsert("Insert", referenciel);
                    PnlNewMedicalStruct.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    // Refilling rebuilds the list from the database so the new row appears;
                    // selection is set only if the code is found.
                    FillDrpStructType();
                    if (DrpStructType.Items.FindByValue(referenciel.Code) != null)
                    {
                        DrpStructType.SelectedValue = referenciel.Code;
                    }

                }
                else
                {
                    LblDetailReferenciel.Visible = true;
                    LblDetailReferenciel.Text = Resources.Messages.MsgExistData;
                }
            }
            // Runs even when validation fails, after the dropdown may have been refilled above.
            SetItemsColors();
            
        }
        /// <summary>
        /// Abandons the new-type panel and moves the type selection off NEW to the first item.
        /// </summary>
        protected void ImgBtnReferencielCancel_Click(Object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (DrpStructType.Items.Count != 0)
            {
                DrpStructType.SelectedValue = DrpStructType.Items[0].Value;
            }
            PnlNewMedicalStruct.Visible = true;
            PnlNewReferenciel.Visible = false;
        }
        #endregion
        #region "DrpIndex-Event"
        /// <summary>
        /// NEW opens the new-type panel; any other value, EMPTY included, returns to the main form
        /// and hides both inline panels.
        /// </summary>
        protected void DrpStructType_SelectedIndexChanged(Object sender, System.EventArgs e)
        {
            switch (DrpStructType.SelectedValue)
            {
                case "NEW":
                    PnlNewGeographicalStruct.Visible = false;
                    PnlNewMedicalStruct.Visible = false;
                    PnlNewReferenciel.Visible = true;
                    break;
                default:
                    PnlNewGeographicalStruct.Visible = false;
                    PnlNewMedicalStruct.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    break;
            }
        }
        #endregion
        #region "Insert"
        /// <summary>
        /// Inserts at most one MEDICALSTRUCT address per structure code: when AddressesCount
        /// reports one already, nothing is written.
        /// </summary>
        private void AddressInsert(string structCode)
        {
            Addresses address = new Addresses();
            if (!CommunManager.AddressesCount("Count", structCode, "MEDICALSTRUCT", ""))
            {
                address.FieldCode = structCode;
                address.FieldName = "MEDICALSTRUCT";
                // Address rows take their own key from the ADRCODE counter; FieldCode and
                // FieldName link the row to the structure.
                address.AdrCode = CommunManager.CountersAllocNum("ADRCODE").ToString();
                address.CorporateName = TxtCorporateName.Text;
                address.Address = TxtAdress.Text;
                address.Country = TxtCountry.Text;
                address.Governorship = TxtGovernorship.Text;
                address.City = TxtCity.Text;
                address.PostalCode = TxtPostalCode.Text;
                // Stores whatever sector value is selected, including the default 0 set by
                // FillDrpGeographicalStruct.
                address.GeographicalSectorCode = DrpGeographicalSector.SelectedValue;
                address.Fax = TxtFax.Text;
                address.Phone = TxtPhone.Text;
                address.Email = TxtEmail.Text;
                address.WebSite = TxtWebSite.Text;
                address.CreatedDate = DateTime.Now;
                address.CreatedBy = this.Page.User.Identity.Name;
                address.ModifiedDate = DateTime.Now;
                address.ModifiedBy = this.Page.User.Identity.Name;
                address.LastUpdate = System.DateTime.Now;
                CommunManager.AddressesInsert("Insert", address);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }
        #endregion
        #region "GeographicalStruct"
        /// <summary>
        /// NEW opens the new-sector panel; any other value returns to the main form.
        /// </summary>
        protected void DrpGeographicalSector_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            switch (DrpGeographicalSector.SelectedValue)
            {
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
        #endregion
        #region "Save-GeographicalStructure"
        /// <summary>
        /// Adds a sector, refills the sector list, selects the new code, returns to the main form
        /// and clears the sector inputs.
        /// </summary>
        protected void ImgBtnSaveGeographicalStruct_Click(Object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (this.Page.IsValid)
            {
                // The existence check uses both the typed code and label; when it reports a match,
                // MsgExistData is shown and nothing is inserted.
                if (!ProjectManager.GeographicalSectorsCount("Label", TxtCode.Text, TxtLabel1.Text, ""))
                {
                    GeographicalSector geographicalSector = new GeographicalSector();
                    // Unlike structures and types, the sector code is whatever the user typed, not
                    // a counter value.
                    geographicalSector.SectorCode = TxtCode.Text;
                    geographicalSector.Label = TxtLabel1.Text;
                    geographicalSector.IMS = TxtIMS.Text;
                    geographicalSector.ETMS = TxtETMS.Text;
                    geographicalSector.CreatedDate = DateTime.Now;
                    geographicalSector.CreatedBy = this.Page.User.Identity.Name;
                    geographicalSector.ModifiedDate = DateTime.Now;
                    geographicalSector.ModifiedBy = this.Page.User.Identity.Name;
                    geographicalSector.LastUpdate = System.DateTime.Now;

                    ProjectManager.GeographicalSectorInsert("Insert", geographicalSector);
                    FillDrpGeographicalStruct();
                    if (DrpGeographicalSector.Items.FindByValue(geographicalSector.SectorCode) != null)
                    {
                        DrpGeographicalSector.SelectedValue = geographicalSector.SectorCode;
                    }
                    PnlNewGeographicalStruct.Visible = false;
                    PnlNewMedicalStruct.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    // Needed here because FillDrpGeographicalStruct rebuilt the list items just
                    // above.
                    SetItemsColors();
                    InitializGeographicalStructData();
                }
                else
                {
                    LblDetailGeographicalStruct.Visible = true;
                    LblDetailGeographicalStruct.Text = Resources.Messages.MsgExistData;
                } 
            }
        }

        /// <summary>
        /// Empties the four new-sector inputs so the panel opens blank next time.
        /// </summary>
        private void InitializGeographicalStructData()
        {
            TxtCode.Text = string.Empty;
            TxtLabel1.Text = string.Empty;
            TxtIMS.Text = string.Empty;
            TxtETMS.Text = string.Empty;
        }
        #endregion
        /// <summary>
        /// Moves the selection off NEW in two steps: first item, then sector 0 when it exists,
        /// matching the default FillDrpGeographicalStruct sets; the handler name is referenced
        /// wherever the event is wired.
        /// </summary>
        protected void ImgBtnCanceGeographicalStruct_Click(Object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (DrpGeographicalSector.Items.Count != 0)
            {
                DrpGeographicalSector.SelectedValue = DrpGeographicalSector.Items[0].Value;
            }
            if (DrpGeographicalSector.Items.FindByValue("0") != null)
            {
                DrpGeographicalSector.SelectedValue = "0";
            }
            PnlNewGeographicalStruct.Visible = false;
            PnlNewMedicalStruct.Visible = true;
            PnlNewReferenciel.Visible = false;
        }
        #region "Property"
        /// <summary>
        /// Typed access to the request's profile, read for Theme and Culture.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return ((ProfileCommon)(this.Context.Profile)); }
        }
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }

        #endregion
    } 
}
