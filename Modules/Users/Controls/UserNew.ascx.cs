/*
 * Creates a user account linked to an intervening party, chosen on a separate find page or stepped
 * through with first, previous, next and last buttons. The chosen key and the saved login are kept
 * in session through the InterveningKey and UserName properties, so they survive the redirect to
 * the find page and later postbacks. On the first request it fills the radio list, drop-downs and
 * labels. Saving builds a User from the form, inserts it, rewrites the access inheritance entry,
 * clears the text boxes and reloads the opener window. Choosing "NEW" in the profile list swaps to
 * a panel that creates a PROFILE referential entry, which is then reloaded and selected.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Objects.Users;
using Objects.Commun;
using Objects.Projects;
using BLL;

namespace Modules.Users.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Users_Controls_UserNew : System.Web.UI.UserControl
    {
        /// <summary>
        /// Image button setup, the detail labels and item colours run on every request, postbacks
        /// included. Because handlers run after Page_Load, a message set in a handler shows only in
        /// that handler's response.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = System.Drawing.Color.White;
            LblDetailProfile.Text = Resources.Messages.MsgRequiredField;
            LblDetailProfile.ForeColor = System.Drawing.Color.White;
            if (!IsPostBack)
            {
                Commun.FillRbt("ACCESMODECODE", "REFERENCE", RbtFollowUp, Profile.Culture);
                // Preselects the first follow-up option so the radio list always submits a value.
                if (RbtFollowUp.Items.Count != 0)
                    RbtFollowUp.SelectedValue = RbtFollowUp.Items[0].Value;
                // With accepted find results, the key is taken from the find list's current
                // element; otherwise it is cleared. Both branches refresh the name box.
                if (PrivetecSession.FindInterveningAcceptedList.Count != 0)
                {
                    InterveningKey = FindIntervening.GetCurrentElement();
                    FillData();
                }
                else
                {
                    InterveningKey = "";
                    FillData();
                }
                FillNew();
                InitializationGlobalisation();
            }
            SetItemsColors();            
        }

        

        /// <summary>
        /// Session-backed under "P_UserName"; returns "" rather than null when unset. It is only
        /// set after a successful save.
        /// </summary>
        public string UserName
        {
            get
            {
                if (Session["P_UserName"] != null)
                    return Session["P_UserName"].ToString();
                else
                    return "";
            }
            set { Session["P_UserName"] = value; }
        }

        /// <summary>
        /// Session-backed under "N_InterveningKey"; returns "" when unset. An empty key blocks
        /// saving in ImgBtnSave_Click.
        /// </summary>
        public string InterveningKey
        {
            get
            {
                if (Session["N_InterveningKey"] != null)
                    return Session["N_InterveningKey"].ToString();
                else
                    return "";
            }
            set { Session["N_InterveningKey"] = value; }
        }

        /// <summary>
        /// Applies the theme colours to the profile items. It is called again after a profile save,
        /// because FillDrpProfile rebuilds the list.
        /// </summary>
        private void SetItemsColors()
        {
            Commun.SetItemColor(DrpProfile, Profile.Theme);
        }

        private void InitializationGlobalisation()
        {
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            LblInterveningKey.Text = Resources.Commun.LblIntervening;
            LblUserName.Text = Resources.Users.User_LblLogin;
            LblConfident.Text = Resources.Users.UserList_GridLblConfidentiality;
            LblActivity.Text = Resources.Users.LblActivity;
            LblLanguage.Text = Resources.Users.UserList_GridLblLanguage;
            LblComment.Text = Resources.Users.UserList_LblComment;
            LblProfile.Text = Resources.Users.UserList_GridLblProfile;
            LblTheme.Text = Resources.Users.UserList_GridLblTheme;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Users.User_LblCancel;
            ImgBtnFind.ToolTip = Resources.Commun.LblSearch;
            ImgBtnProfileSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnProfileCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            LblLabel.Text = Resources.Commun.LblLabel;
            LblFollowUp.Text = Resources.Commun.LblAccesFollowUp;
        }

        /// <summary>
        /// Looks up the intervening party by "Code" and shows its FullName; an empty key clears the
        /// box.
        /// </summary>
        private void FillData()
        {
            if (!string.IsNullOrEmpty(InterveningKey))
            {
                Intervening oInter = CommunManager.InterveningGet("Code", InterveningKey,Profile.Culture);
                TxtIntervenant.Text = oInter.FullName;
            }
            else
                TxtIntervenant.Text = "";
        }

        /// <summary>
        /// Commun.AddSurvol is applied to each of the nine image buttons.
        /// </summary>
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnProfileCancel);
            Commun.AddSurvol(ImgBtnProfileSave);
            Commun.AddSurvol(ImgBtnCancel);
            Commun.AddSurvol(ImgBtnSave);
            Commun.AddSurvol(ImgBtnFind);
            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
        }
        
        /// <summary>
        /// Confidentiality and activity share the "OUINON" list. Activity defaults to "1" only when
        /// that value is present.
        /// </summary>
        private void FillDrps()
        {
            Commun.FillDrp("THEME", DrpTheme, Profile.Culture);
            Commun.FillDrp("PRJLANG", DrpLangue, Profile.Culture);
            Commun.FillDrp("OUINON", DrpConfident, Profile.Culture);
            Commun.FillDrp("OUINON", DrpActivity, Profile.Culture);
            if (DrpActivity.Items.FindByValue("1") != null) DrpActivity.SelectedValue = "1";
            FillDrpProfile();                   
        }

        /// <summary>
        /// Fills from the PROFILE referential and sorts it, then calls AddItemToDrp with "M". It is
        /// re-run after a new profile is saved.
        /// </summary>
        private void FillDrpProfile()
        {            
            Commun.FillDrpReferenciel("PROFILE", DrpProfile);
            Commun.SortDrp(DrpProfile, true);
            Commun.AddItemToDrp(DrpProfile, "M");
        }

        /// <summary>
        /// First-request setup of the login and password labels, followed by filling all
        /// drop-downs.
        /// </summary>
        private void FillNew()
        {
            LblUserName.Text = Resources.Users.User_LblLogin;
            LblPassword.Text = Resources.Users.User_LblPassword;
            LblConfirmPassword.Text = Resources.Users.LblConfirmPassword;
            LblLanguage.Text = Resources.Users.UserList_GridLblLanguage;
            LblConfident.Text = Resources.Users.UserList_GridLblConfidentiality;
            LblProfile.Text = Resources.Users.UserList_GridLblProfile;
            LblComment.Text = Resources.Users.UserList_LblComment;
            LblTheme.Text = Resources.Users.UserList_GridLblTheme;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Users.User_LblCancel;
            FillDrps();
        }

        /// <summary>
        /// Does nothing when validation fails or no intervening key is set. The Created, Modified
        /// and LastUpdate fields each read DateTime.Now separately.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            if (Page.IsValid)
            {
                User oUser = new User();
                if (string.IsNullOrEmpty(InterveningKey) == false)
                {
                    oUser.InterveningKey = InterveningKey;
                    oUser.UserName = TxtUsername.Text;                  
                    oUser.LanguageCode = DrpLangue.SelectedValue;
                    oUser.ThemeCode = DrpTheme.SelectedValue;
                    oUser.AccesCode = DrpConfident.SelectedValue;
                    oUser.Comment = TxtComment.Text;                  
                    oUser.ProfileCode = DrpProfile.SelectedValue;
                    oUser.IsActif = DrpActivity.SelectedValue;
                    oUser.IP = TxtIP.Text;
                    oUser.FollowUpFlagCode = RbtFollowUp.SelectedValue;
                    oUser.CreatedDate = DateTime.Now;
                    oUser.CreatedBy = Page.User.Identity.Name;
                    oUser.ModifiedDate = DateTime.Now;
                    oUser.ModifiedBy = Page.User.Identity.Name;
                    oUser.LastUpdate = DateTime.Now;
                    oUser.Password = TxtPassword.Text;
                    // A true result is handled as the login already existing: the encoded name is
                    // shown with " existe", and the method returns before any session, access or
                    // form change.
                    bool result=UserManager.UsersInsert("Insert", oUser,Profile.Culture);
                    if (result == true)
                    {
                        LblDetail.Visible = true;
                        LblDetail.Text = HttpUtility.HtmlEncode(oUser.UserName) + " existe";
                        return;
                    }                    
                    // Only reached when the insert returned false.
                    UserName = TxtUsername.Text;
                    HeritageAccesInsert(oUser.InterveningKey);                   
                    InitializeForm();                   
                    
                    // Assigning the opener's location to itself reloads the parent window.
                    Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                }
            }
        }
        
        /// <summary>
        /// Uses the same key for both InterveningKey and AccesKey. The delete matched on "AccesKey"
        /// runs before the insert, so the insert follows removal of any entry for that key.
        /// </summary>
        private void HeritageAccesInsert(string interveningKey)
        {
            HeritageAcces oHerAcce = new HeritageAcces();
            oHerAcce.InterveningKey = interveningKey;
            oHerAcce.AccesKey = interveningKey;
            oHerAcce.CreatedDate = DateTime.Now;
            oHerAcce.CreatedBy = Page.User.Identity.Name;
            oHerAcce.ModifiedDate = DateTime.Now;
            oHerAcce.ModifiedBy = Page.User.Identity.Name;
            oHerAcce.LastUpdate = DateTime.Now;
            ProjectManager.HeritageAccessDelete("AccesKey",oHerAcce);
            ProjectManager.HeritageAccesInsert("Insert", oHerAcce);
        }

        /// <summary>
        /// Only closes the popup in the browser; no session value is cleared.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            Response.Write("<body><script>window.close();</script></body>");
        }

        /// <summary>
        /// Clears the text boxes only; drop-down and radio selections keep their values for the
        /// next entry.
        /// </summary>
        private void InitializeForm()
        {
            TxtUsername.Text = "";
            TxtComment.Text = "";
            TxtIP.Text = "";
            TxtPassword.Text = "";
            TxtConfirmPassword.Text = "";
        }

        /// <summary>
        /// Passes this page's path as the ReturnPath query value. Response.Redirect ends the
        /// current response here.
        /// </summary>
        protected void ImgBtnFind_Click(object sender, ImageClickEventArgs e)
        {
            string ReturnPath = "/" + Session["SitePath"].ToString() + "/Modules/Users/WebUI/UserNew.aspx";
            Response.Redirect("/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/InterveningFind.aspx?ReturnPath=" + ReturnPath);
        }

        /// <summary>
        /// Each navigation button asks FindIntervening for an element of the find list, stores it
        /// as the key and refreshes the name.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            InterveningKey = FindIntervening.GetFirstElement();
            FillData();
        }

        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            InterveningKey = FindIntervening.GetPreviousElement();
            FillData();
        }

        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            InterveningKey = FindIntervening.GetNextElement();
            FillData();
        }

        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            InterveningKey = FindIntervening.GetLastElement();
            FillData();
        }

        /// <summary>
        /// The value "NEW" hides the user panel and shows the profile panel; any other value
        /// restores the user panel. The title is reloaded from the PROFILE referential on every
        /// change.
        /// </summary>
        protected void DrpProfile_SelectedIndexChanged(object sender, EventArgs e)
        {            
            switch (DrpProfile.SelectedValue)
            {                
                case "NEW":
                    PnlNewUser.Visible = false;
                    PnlNewProfile.Visible = true;                    
                    break;
                default:
                    PnlNewUser.Visible = true;
                    PnlNewProfile.Visible = false;
                    break;
            }
            LblTitle.Text = CommunManager.ReferencielsGetLabel("KeyCode", "PROFILE", "TITLE");         
        }

        /// <summary>
        /// A profile is created only when no PROFILE entry already has this label. Its code comes
        /// from the "REFERENCIEL" counter, and treatment authorisations are inserted for it. The
        /// list is then rebuilt and the new code selected if it is present. SetItemsColors runs
        /// whether or not the page was valid.
        /// </summary>
        protected void ImgBtnProfileSave_Click(object sender, ImageClickEventArgs e)
        {
            if (Page.IsValid)
            {
                Referenciel oRef = new Referenciel();
                if (CommunManager.ReferencielsCount("Label", TxtLabel.Text, "PROFILE") == false)
                {
                    oRef.KeyWord = "PROFILE";
                    oRef.Code = CommunManager.CountersAllocNum("REFERENCIEL").ToString();
                    oRef.Label = TxtLabel.Text;                                       
                    oRef.CreatedDate = DateTime.Now;
                    oRef.CreatedBy = Page.User.Identity.Name;
                    oRef.ModifiedDate = DateTime.Now;
                    oRef.ModifiedBy = Page.User.Identity.Name;
                    oRef.LastUpdate = DateTime.Now;
                   
                    CommunManager.ReferencielsInsert("Insert", oRef);
                    Commun.InsertTreatmentAuthorisations(oRef.Code);
                  
                    PnlNewUser.Visible = true;
                    PnlNewProfile.Visible = false;
                    FillDrpProfile();
                    if (DrpProfile.Items.FindByValue(oRef.Code) != null)
                        DrpProfile.SelectedValue = oRef.Code;
                }
                else
                {
                    LblDetail.Visible = true;
                    LblDetail.Text = Resources.Messages.MsgExistData;
                }
                
            }
            SetItemsColors();
        }

        /// <summary>
        /// Returns to the user panel and selects the first profile, so the selection no longer
        /// holds the value that opened the profile panel unless that value is first.
        /// </summary>
        protected void ImgBtnProfileCancel_Click(object sender, ImageClickEventArgs e)
        {
            PnlNewUser.Visible = true;
            PnlNewProfile.Visible = false;
            if (DrpProfile.Items.Count != 0)
                DrpProfile.SelectedValue = DrpProfile.Items[0].Value;
        }
    }
}
