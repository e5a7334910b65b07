/*
 * Lets a user link a doctor to a medical structure as a new work place, from a window opened by
 * another page. On first load it fills the structure types, then the doctor list, then the
 * structure list, because each list reads the value selected in the one before it. The doctor key
 * comes from the query string and is kept in session, so it survives postbacks. The structure list
 * shows only structures of the chosen type that the selected doctor is not yet linked to. Saving
 * inserts one work place, refreshes that list, and reloads the opening window.
 */
namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using Anthem;
    using Objects.Commun;
    using Objects.Projects;
    using BLL;

    public class Modules_Projects_Controls_WorkPlaceManagement : System.Web.UI.UserControl
    {
        #region Controls

        protected Anthem.ImageButton ImgBtnSave;
        protected Anthem.ImageButton ImgBtnCancel;
        protected Anthem.Panel PnlMenu;
        protected Anthem.RadioButtonList RbtnChoice;
        protected Anthem.DropDownList DrpDoctor;
        protected Anthem.DropDownList DrpStructType;
        protected Anthem.DropDownList DrpStruct;
        protected Anthem.Label LblDetailStruct;
        protected Anthem.Panel PnlBody;
        protected Anthem.Label LblDetail;
        protected System.Web.UI.WebControls.Panel PnlDetail;

        #endregion

        #region Properties

        /// <summary>
        /// Session-backed doctor key. A missing entry is stored as an empty string first, so the
        /// getter never returns null.
        /// </summary>
        private string InterveningKey
        {
            get
            {
                if (Session["N_InterveningKey"] == null)
                    Session["N_InterveningKey"] = string.Empty;
                return Session["N_InterveningKey"].ToString();
            }
            set { Session["N_InterveningKey"] = value; }
        }

        #endregion

        #region Events

        #region PageLoad

        protected void Page_Load(object sender, EventArgs e)
        {
            Commun.AddSurvol(ImgBtnCancel);
            Commun.AddSurvol(ImgBtnSave);

            // Labels and tooltips come from resources and the lists are filled only on the first
            // request. Later requests keep their values and selections.
            if (!IsPostBack)
            {
                RbtnChoice.Items[0].Text = Resources.Projects.LblDoctor;
                RbtnChoice.Items[1].Text = Resources.Projects.LblEmptyWorkPlace;
                RbtnChoice.Items[2].Text = Resources.Projects.LblAll;

                ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
                ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;

                // Must run before FillDrpDoctor, which uses this key for its "01" case and to
                // preselect a doctor.
                if (Request.QueryString["InterveningKey"] != null)
                    InterveningKey = Request.QueryString["InterveningKey"];

                Commun.FillDrpReferenciel("STRUCTTYPE", DrpStructType);
                Commun.SortDrp(DrpStructType, true);

                FillDrpDoctor();
                FillDrpStruct();
            }
        }

        #endregion

        #region Private Functions

        /// <summary>Get the adress of geographic sector code</summary>
        /// <returns>Return an adresss</returns>
        private Addresses GetGeographicalSectorCode()
        {
            // Despite its name, this returns the selected doctor's full address from the
            // INTERVENING table. ImgBtnSave_Click takes only its phone number.
            return CommunManager.AddressesGet("AdressComplete", DrpDoctor.SelectedValue, "INTERVENING", "", Profile.Culture);
        }

        /// <summary>Fill the DrpStruct</summary>
        private void FillDrpStruct()
        {
            DrpStruct.Items.Clear();
            // Loads the structures of the chosen type, along with the work places the selected
            // doctor already has. A structure is kept only if its code matches no work place
            // FieldCode. Example: structures A, B and C, with an existing work place whose
            // FieldCode is B, give the list A, C.
            List<MedicalStruct> lstMS = ProjectManager.MedicalStructList("HaveGeographicalSectorCodeByType", DrpStructType.SelectedValue, Profile.Culture);
            List<WorkPlace> lstWP = ProjectManager.WorkPlacesList("InterveningKey", DrpDoctor.SelectedValue, "","","", "", Profile.Culture);

            foreach (MedicalStruct ms in lstMS)
            {
                if (!ExistAdr(ms.StructCode, lstWP))
                    DrpStruct.Items.Add(new ListItem(ms.CorporateName, ms.StructCode));
            }

            // Refreshes the address label for the structure now selected, or clears it when the
            // filter left the list empty.
            FillLblDetailSector();

        }

        /// <summary>Verify the existence of an adress</summary>
        private bool ExistAdr(string structureCode, List<WorkPlace> lstwp)
        {
            // Linear scan using string equality, which is ordinal and case-sensitive. An empty
            // list returns false, so every structure is kept.
            foreach (WorkPlace wp in lstwp)
            {
                if (wp.FieldCode == structureCode)
                    return true;
            }

            return false;
        }

        #endregion

        #region ImgBtnCancel_Click

        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            // Closes the popup on the client side; nothing is saved.
            Anthem.Manager.AddScriptForClientSideEval("window.close();");
        }
        #endregion

        #region FillDrpDoctor

        private void FillDrpDoctor()
        {
            List<Intervening> lstI;

            // "01" shows only the doctor from InterveningKey, "02" queries with
            // "DoctorNotHaveAdr", and any other value queries with "DoctorList".
            switch (RbtnChoice.SelectedValue)
            {
                case "01":
                    // The result is used without a null check, so this case relies on the lookup
                    // finding the stored key.
                    Intervening intervening = CommunManager.InterveningGet("Code", InterveningKey, Profile.Culture);
                    DrpDoctor.Items.Clear();
                    DrpDoctor.Items.Add(new ListItem(intervening.FirstName + " " + intervening.Name, intervening.InterveningKey));
                    return;
                case "02":
                    lstI = CommunManager.InterveningList("DoctorNotHaveAdr", "", "", "", Profile.Culture);
                    break;
                default:
                    lstI = CommunManager.InterveningList("DoctorList", "", "", "", Profile.Culture);
                    break;
            }


            DrpDoctor.Items.Clear();
            DrpDoctor.DataSource = lstI;
            DrpDoctor.DataTextField = "FullName";
            DrpDoctor.DataValueField = "InterveningKey";
            DrpDoctor.DataBind();
            Commun.SortDrp(DrpDoctor, true);

            // Keeps the doctor from the query string selected when the list contains it. Otherwise
            // the first doctor after sorting is chosen, so FillDrpStruct always has a selected
            // value unless the list is empty.
            if (!string.IsNullOrEmpty(InterveningKey) && DrpDoctor.Items.FindByValue(InterveningKey) != null)
                DrpDoctor.SelectedValue = InterveningKey;
            else if (DrpDoctor.Items.Count > 0)
                DrpDoctor.SelectedValue = DrpDoctor.Items[0].Value;

            DrpDoctor.AutoUpdateAfterCallBack = true;
        }

        #endregion

        #region DrpStructType_SelectedIndexChanged

        /// <summary>
        /// Changing the type changes which structures are candidates, so the filtered list and its
        /// address label are rebuilt.
        /// </summary>
        protected void DrpStructType_SelectedIndexChanged(object sender, EventArgs e)
        {
            FillDrpStruct();
        }
        #endregion

        #region ImgBtnSave_Click

        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            // Both lists must have an item, or there is no structure or doctor to link, and
            // nothing is saved.
            if (DrpStruct.Items.Count == 0)
                return;

            if (DrpDoctor.Items.Count == 0)
                return;

            WorkPlace wp = new WorkPlace();
            string tableName = "MEDICALSTRUCT";

            // Type "00" means the selected value is a key in the INTERVENING table, not in
            // MEDICALSTRUCT. FillLblDetailSector makes the same choice.
            if (DrpStructType.SelectedValue == "00")
                tableName = "INTERVENING";

            Addresses ad = CommunManager.AddressesGet("AdressComplete", DrpStruct.SelectedValue, tableName, "", Profile.Culture);

            wp.InterveningKey = DrpDoctor.SelectedValue;
            wp.StructTypeCode = DrpStructType.SelectedValue;
            // The phone number stored on the work place is the doctor's own, while the name, code
            // and address code come from the structure's address.
            wp.Phone = GetGeographicalSectorCode().Phone;
            wp.FieldName = ad.FieldName;
            wp.FieldCode = ad.FieldCode;
            wp.AdrCode = ad.AdrCode;
            // Records the doctor and address of the new work place in session.
            Session["WorkPlaceInterveningSelectedKey"] = wp.InterveningKey;
            Session["WorkPlaceAdrSelectedKey"] = wp.AdrCode;
            wp.CreatedDate = DateTime.Now;
            wp.CreatedBy = Page.User.Identity.Name;
            wp.ModifiedDate = DateTime.Now;
            wp.ModifiedBy = Page.User.Identity.Name;
            wp.LastUpdate = DateTime.Now;

            ProjectManager.WorkPlacesInsert("Insert", wp);

            // Rebuilding the list after the insert drops the structure just linked, because
            // FillDrpStruct skips structures the doctor already has.
            FillDrpStruct();

            // Reloads the page that opened this window so it shows the new work place.
            Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
        }

        #endregion

        #region RbtnChoice_SelectedIndexChanged

        /// <summary>
        /// The doctor list changes with the choice, and the structure filter depends on the doctor.
        /// Both are rebuilt, in this order.
        /// </summary>
        protected void RbtnChoice_SelectedIndexChanged(object sender, EventArgs e)
        {
            FillDrpDoctor();
            FillDrpStruct();
        }
        #endregion

        #region FillLblDetailSector

        private void FillLblDetailSector()
        {
            if (DrpStruct.Items.Count == 0)
            {
                LblDetailStruct.Text = "";
                return;
            }

            string tableName = "MEDICALSTRUCT";

            if (DrpStructType.SelectedValue == "00")
                tableName = "INTERVENING";

            // Reads the address again from the same table that ImgBtnSave_Click uses, so the label
            // matches what would be saved.
            Addresses ad = CommunManager.AddressesGet("AdressComplete", DrpStruct.SelectedValue, tableName, "", Profile.Culture);

            // The address and phone are HTML-encoded, while the resource label and surrounding
            // markup are inserted as they are.
            LblDetailStruct.Text = "</BR> <span style='color: "
                                    + ColorTranslator.ToHtml(Color.FromName("#38ABE8"))
                                    + "'><strong>"
                                    + Resources.Commun.LblAddress
                                    + ": </strong></span>"
                                    + HttpUtility.HtmlEncode(ad.AddressComplete)
                                    + " "
                                    + HttpUtility.HtmlEncode(ad.Phone);
        }
        #endregion

        #region DrpDoctor_SelectedIndexChanged

        /// <summary>
        /// A different doctor has different existing work places, so the filtered structure list is
        /// rebuilt.
        /// </summary>
        protected void DrpDoctor_SelectedIndexChanged(object sender, EventArgs e)
        {
            FillDrpStruct();
        }
        #endregion

        #region DrpStruct_SelectedIndexChanged

        protected void DrpStruct_SelectedIndexChanged(object sender, EventArgs e)
        {
            FillLblDetailSector();
        }
        #endregion

        #endregion

        #region Webforms Properties

        /// <summary>
        /// Typed access to the user's profile, whose Culture is passed to every lookup in this
        /// control.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }

        /// <summary>
        /// Casts the running application instance to the site's generated global application class.
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        }

        #endregion
    }
}
