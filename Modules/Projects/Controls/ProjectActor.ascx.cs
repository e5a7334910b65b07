/*
 * Manages which actors and medical units are attached to one project, using paired list boxes, and
 * exports the project's actor list. The project code and a list of distinct doctor workplaces live
 * in session. FillLstDECU reloads the project's actors into session and splits them by role code
 * into LstDoctor ("2") and LstSelectedUnit ("6"). The other lists are built by leaving out what
 * those two already hold, so FillLstDECU must run before FillLstIntervening and
 * FillLstMedicalStruct. Move buttons delete or insert actor rows through UpdateIntervening, refill
 * the lists and reload the opener window.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Objects.Commun;
using Objects.Messages;
using Objects.Editions;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_ProjectActor : System.Web.UI.UserControl
    {
        protected global::Anthem.ImageButton ImgBtnExport;
        protected global::Anthem.ImageButton ImgBtnCancel;
        protected global::Anthem.Label LblProjectManager;
        protected global::skmMenu.Menu MnuPrjIntervening;
        protected global::Anthem.Panel PnlAuthorization;
        protected global::Anthem.Label LblDoctor;
        protected global::Anthem.Label LblIntrevening;
        protected global::Anthem.ListBox LstDoctor;
        protected global::Anthem.ImageButton ImgBtnInterveningSelectDroite;
        protected global::Anthem.ImageButton ImgBtnInterveningSelectGauche;
        protected global::AnthemExtensions.FilterTextBox TxtFilterIntervening;
        protected global::Anthem.ImageButton ImgBtnFilter;
        protected global::Anthem.ListBox LstIntrevening;
        protected global::Anthem.Label LblSelectedUnit;
        protected global::Anthem.ListBox LstSelectedUnit;
        protected global::Anthem.ImageButton ImgBtnSelectDroite;
        protected global::Anthem.ImageButton ImgBtnSelectGauche;
        protected global::Anthem.Label LblUnit;
        protected global::Anthem.ListBox LstUnit;
        protected global::Anthem.Panel PnlBody;
        protected global::Anthem.Label LblDetail;
        protected global::Anthem.Panel PnlDetail;
        protected global::AnthemExtensions.GridView GvPrjIntrevening;
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        #region Properties
        /// <summary>
        /// Kept in session so it survives postbacks; when the key is missing it reads as empty, and
        /// Page_Load then writes a close script.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (Session["M_ProjectCode"] != null)
                    return Session["M_ProjectCode"].ToString();
                else
                    return "";
            }
            set
            {
                Session["M_ProjectCode"] = value;
            }
        }


        /// <summary>
        /// When the key is missing, the getter returns a fresh empty list that is not stored, so
        /// items added to it are lost; assign the property to keep a list.
        /// </summary>
        public List<Objects.Projects.WorkPlace> LstSessionWorkPlace
        {
            get
            {
                if (Session["M_LstSessionWorkPlace"] != null)
                    return (List<Objects.Projects.WorkPlace>)Session["M_LstSessionWorkPlace"];
                else
                    return new List<Objects.Projects.WorkPlace>();
            }
            set
            {
                Session["M_LstSessionWorkPlace"] = value;
            }
        }
        #endregion
       
        #region Page Event

        /// <summary>
        /// Hover effects are attached on every request; data loading and labels run only on the
        /// first request, with FillLstDECU first because the next two fills exclude what it loads.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();
            if (!IsPostBack)
            {
                // This query does not use the project code, so it can run first; FindDoctor later
                // replaces it with a filtered subset.
                LstSessionWorkPlace = BLL.ProjectManager.WorkPlacesList("DistinctDoctor", "", "", "", "","",Profile.Culture);
                if (Request.QueryString["ProjectCode"] != null)
                {
                    ProjectCode = Request.QueryString["ProjectCode"].ToString();
                }

                if (string.IsNullOrEmpty(ProjectCode))
                {
                    // Writes a close script when neither the query string nor the session gives a
                    // project code; the setup calls below still run on this request.
                    Response.Write("<body><script>window.close();</script></body>");
                }
                FillLstDECU();
                FillLstIntervening();
                FillLstMedicalStruct();
                InitializeGlobalisation();
                TxtFilterIntervening.Focus();
            }
        }

        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnCancel);
            Commun.AddSurvol(ImgBtnFilter);
            Commun.AddSurvol(ImgBtnExport);
            Commun.AddSurvol(ImgBtnInterveningSelectDroite);
            Commun.AddSurvol(ImgBtnInterveningSelectGauche);
            Commun.AddSurvol(ImgBtnSelectDroite);
            Commun.AddSurvol(ImgBtnSelectGauche);
        }


        private void InitializeGlobalisation()
        {
            //ToolTip
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            ImgBtnSelectDroite.ToolTip = Resources.Commun.LblSelectGauche;
            ImgBtnSelectGauche.ToolTip = Resources.Commun.LblSelectDroite;
            ImgBtnFilter.ToolTip = Resources.Commun.LblFilter;
            ImgBtnInterveningSelectDroite.ToolTip = Resources.Commun.LblSelectGauche;
            ImgBtnInterveningSelectGauche.ToolTip = Resources.Commun.LblSelectDroite;

            //Labels
            LblSelectedUnit.Text = Resources.Projects.LblSelectMedicalUnit;
            LblUnit.Text = Resources.Projects.LblMedicalUnit;

            //Button Export
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

            //Labels
            LblDoctor.Text = Resources.Projects.LblDoctorList;
            LblIntrevening.Text = Resources.Projects.LblInterveningList;

            //Grid
            GvPrjIntrevening.Columns[0].HeaderText = Resources.Projects.LblProjet;
            GvPrjIntrevening.Columns[1].HeaderText = Resources.Commun.LblIntervening;
            GvPrjIntrevening.Columns[2].HeaderText = Resources.Projects.LblRole;
            // The headers set here are also read by LstFilter as the export filter labels.
            GvPrjIntrevening.DataBind();
        }


        #endregion

        #region FillLst
        
        private void FillLstDECU()
        {
            LstDoctor.Items.Clear();
            LstSelectedUnit.Items.Clear();
            // Cached in session so the export handler and the grid can reuse it without another
            // query; each call to this method refreshes it.
            Session["ProjectActorList"] = BLL.ProjectManager.ProjectActorList("ProjectCode", ProjectCode, "", "", Profile.Culture);
            ((List<Objects.Projects.ProjectActor>)Session["ProjectActorList"]).Sort(new Objects.Projects.ProjectActorCollection(SortDirection.Descending.ToString(), "ActorName"));
            ListItem li;
            foreach (Objects.Projects.ProjectActor pja in (List<Objects.Projects.ProjectActor>)Session["ProjectActorList"])
            {
                li = new ListItem(pja.ActorName, pja.Actor);
                // ListItem equality compares both text and value, so an actor listed twice with
                // the same name and key is added once; roles other than "2" and "6" are ignored.
                if (pja.Role == "2" && !LstDoctor.Items.Contains(li))
                {
                    LstDoctor.Items.Add(li);
                }
                else if (pja.Role == "6" && !LstSelectedUnit.Items.Contains(li))
                {
                    LstSelectedUnit.Items.Add(li);
                }                
            }
            
            LstDoctor.AutoUpdateAfterCallBack = true;
            LstSelectedUnit.AutoUpdateAfterCallBack = true;
            Commun.SortLst(LstSelectedUnit, true);
            Commun.SortLst(LstDoctor, true);
        }

        private void FillLstIntervening()
        {
            LstIntrevening.Items.Clear();
            ListItem li;
            foreach (Objects.Projects.WorkPlace wp in LstSessionWorkPlace)
            {
                li = new ListItem(wp.InterveningName, wp.InterveningKey);
                // A workplace already shown as a project doctor, with the same name and key, is
                // left out, so this must run after FillLstDECU has refreshed LstDoctor.
                if (!LstDoctor.Items.Contains(li))
                {
                    LstIntrevening.Items.Add(li);
                }
            }

            LstIntrevening.AutoUpdateAfterCallBack = true;
            Commun.SortLst(LstIntrevening, true);
        }
        #endregion
        #region Fonctions
        protected void MnuPrjIntervening_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {

        }

        protected void ImgBtnIntrevening_Click(object sender, ImageClickEventArgs e)
        {
            // Removal goes ahead only when DependencyCount returns zero; otherwise an alert is
            // shown and nothing changes.
            int result = Commun.DependencyCount("00", "ACTOR", "2-" + LstDoctor.SelectedValue);
            if (result == 0)
            {
                UpdateIntervenings("0");
                FillLstMedicalStruct();
                // Assigning the opener's location to itself reloads the parent page so it shows
                // the changed actors.
                Anthem.Manager.AddScriptForClientSideEval(string.Format("window.opener.location=window.opener.location;"));
            }
            else BLL.MessageManager.AlertMsg(Resources.Messages.LblCantDeleted);
        }
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            // The grid is bound first so that Session["GridView"] holds a grid filled with the
            // current actor list.
            FillGridView();
            List<Objects.Editions.EditionData> lstEditionData = ListEdition((List<Objects.Projects.ProjectActor>)Session["ProjectActorList"]);
            List<Objects.Editions.EditionFilter> lstFilter = LstFilter();

            Objects.Editions.Edition.InitDataExport(GetTitle(), lstEditionData, lstFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());

            Session["GridView"] = GvPrjIntrevening;
            // The options popup opens only when there is at least one actor row; for an empty
            // project an alert is shown instead, though InitDataExport has already run.
            if (lstEditionData.Count != 0)
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            else
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
        }

        /// <summary>
        /// Clears the user's temp files first, then builds the user name, an underscore and the
        /// page title text that starts two characters after the last colon; for example, user
        /// "user1" and title "Projets : Acteurs" give "user1_Acteurs".
        /// </summary>
        private string GetFileName()
        {
            Commun.ClearTemp(Page.User.Identity.Name);
            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }

        private string GetPath()
        {
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/ProjectActors.rpt");
        }

        private string GetTitle()
        {
            // The title is looked up through ReferencesGetLabel with the key Commun.PROJECTTREAT
            // followed by "01", the category "SIMEDITION" and the profile culture.
            string strKeyCode = Commun.PROJECTTREAT + "01";
            return BLL.CommunManager.ReferencesGetLabel("KeyCode", strKeyCode, "SIMEDITION", Profile.Culture);
        }

        private List<EditionFilter> LstFilter()
        {
            List<EditionFilter> lstEditionFilter = new List<EditionFilter>();
            // Each filter takes a grid column header as its label and an empty value, in the same
            // order as DataField1 to DataField3 in ListEdition.
            lstEditionFilter.Add(new EditionFilter(GvPrjIntrevening.Columns[0].HeaderText, ""));
            lstEditionFilter.Add(new EditionFilter(GvPrjIntrevening.Columns[1].HeaderText, ""));
            lstEditionFilter.Add(new EditionFilter(GvPrjIntrevening.Columns[2].HeaderText, ""));
            return lstEditionFilter;
        }

        public List<EditionData> ListEdition(List<Objects.Projects.ProjectActor> lstData)
        {
            List<EditionData> lstEditionData = new List<EditionData>();
            EditionData editionData;
            foreach (Objects.Projects.ProjectActor pja in lstData)
            {
                editionData = new EditionData();
                editionData.DataField1 = pja.ProjectTitle;
                editionData.DataField2 = pja.ActorName;
                editionData.DataField3 = pja.RoleLabel;
                // DataField10 carries the user's theme on every row rather than actor data.
                editionData.DataField10 = Profile.Theme;
                lstEditionData.Add(editionData);
            }
            return lstEditionData;
        }



        private string GetFilterLabel()
        {
            return "";
        }

        private string GetFilterLabelForPDF()
        {
            return "";
        }
        #endregion

        /// <summary>
        /// Role "0" means no role in this class. With newRole "2", the selected LstIntrevening
        /// items are added as doctors and the doctor loop is skipped. With newRole "0", the
        /// intervening loop is skipped and each selected doctor is deleted. The lists are then
        /// refilled in their required order.
        /// </summary>
        private void UpdateIntervenings(string newRole)
        {
            if (newRole != "0")
            {
                foreach (ListItem li in LstIntrevening.Items)
                {
                    if (li.Selected)
                        UpdateIntervening(li.Value, "0", newRole);                   
                }
            }

            if (newRole != "2")
            {
                foreach (ListItem li in LstDoctor.Items)
                {
                    if (li.Selected)
                        UpdateIntervening(li.Value, "2", newRole);
                }
            }

            FillLstDECU();
            FillLstIntervening();
            Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
        }

        /// <summary>
        /// Moves one actor from oldRole to newRole in the current project; oldRole "0" means
        /// nothing is deleted and newRole "0" means nothing is inserted. For example, ("K","0","2")
        /// skips the delete and inserts with "Insert" and "AllStructForDoctor", while ("K","6","0")
        /// deletes with "Actor" and returns.
        /// </summary>
        private void UpdateIntervening(string Actor, string oldRole, string newRole)
        {
            Objects.Projects.ProjectActor pa = new Objects.Projects.ProjectActor();
            pa.ProjectCode = ProjectCode;
            pa.Actor = Actor;
            pa.Role = oldRole;
            pa.CreatedDate = System.DateTime.Now;
            pa.CreatedBy = Page.User.Identity.Name;
            pa.ModifiedDate = System.DateTime.Now;
            pa.ModifiedBy = Page.User.Identity.Name;
            pa.LastUpdate = System.DateTime.Now;

            // Checked before any delete, so an actor already listed as a doctor is neither removed
            // nor inserted again.
            if (newRole == "2" && LstDoctor.Items.FindByValue(Actor) != null)
                return;

            if (oldRole != "0")
            {
                if (oldRole == "2")
                    BLL.ProjectManager.ProjectActorDelete("Doctor", pa);
                else
                    BLL.ProjectManager.ProjectActorDelete("Actor", pa);
            }

            // Role changes only after the delete, because the delete call had to receive the old
            // role in pa.
            pa.Role = newRole;
            if (newRole == "0")
                return;

            // Role "6" gets only the plain insert; any other non-zero role also gets the
            // "AllStructForDoctor" insert.
            if (newRole == "6")
            {
                BLL.ProjectManager.ProjectActorInsert("Insert", pa);
            }
            else
            {
                BLL.ProjectManager.ProjectActorInsert("Insert", pa);
                BLL.ProjectManager.ProjectActorInsert("AllStructForDoctor", pa);
            }
        }

        private void FillGridView()
        {
            GvPrjIntrevening.DataSource = Session["ProjectActorList"];
            GvPrjIntrevening.DataBind();
            GvPrjIntrevening.UpdateAfterCallBack = true;
        }

        private void FillLstMedicalStruct()
        {
            LstUnit.Items.Clear();
            List<Objects.Projects.WorkPlace> lstWP = new List<Objects.Projects.WorkPlace>();
            lstWP = BLL.ProjectManager.WorkPlacesList("StructOfProject", ProjectCode, "", "", "", "", Profile.Culture);
            ListItem li;
            foreach (Objects.Projects.WorkPlace wp in lstWP)
            {
                li = new ListItem(wp.CorporateName, wp.FieldCode);
                // Skips units already selected for the project and units already in LstUnit, so
                // neither shows up here; this relies on FillLstDECU having refreshed
                // LstSelectedUnit.
                if (LstSelectedUnit.Items.FindByValue(wp.FieldCode) == null && LstUnit.Items.FindByValue(wp.FieldCode) == null)
                    LstUnit.Items.Add(li);
            }
            LstUnit.UpdateAfterCallBack = true;
            Commun.SortLst(LstUnit, true);
        }

        protected void ImgBtnSelectDroite_Click(object sender, ImageClickEventArgs e)
        {
            // The dependency key here joins the project code, "-6-" and the selected unit;
            // selected units are removed only when the count is zero.
            int result = Commun.DependencyCount("00", "ACTOR", ProjectCode + "-6-" + LstSelectedUnit.SelectedValue);
            if (result == 0)
            {
                foreach (ListItem li in LstSelectedUnit.Items)
                {
                    if (li.Selected)
                        UpdateIntervening(li.Value, "6", "0");
                }
                FillLstDECU();
                FillLstMedicalStruct();
                Anthem.Manager.AddScriptForClientSideEval(string.Format("window.opener.location=window.opener.location;"));
            }
            else
                BLL.MessageManager.AlertMsg(Resources.Messages.LblCantDeleted);
        }

        protected void ImgBtnSelectGauche_Click(object sender, ImageClickEventArgs e)
        {
            // Selected available units are inserted with role "6"; adding needs no dependency
            // check.
            foreach (ListItem li in LstUnit.Items)
            {
                if (li.Selected)
                {
                    UpdateIntervening(li.Value, "0", "6");
                }
            }
            FillLstDECU();
            FillLstMedicalStruct();
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.opener.location=window.opener.location;"));
        }


        protected void ImgBtnInterveningSelectDroite_Click(object sender, ImageClickEventArgs e)
        {
            int result = Commun.DependencyCount("00", "ACTOR", ProjectCode + "-2-" + LstDoctor.SelectedValue);
            if (result == 0)
            {
                UpdateIntervenings("0");
                FillLstMedicalStruct();
                Anthem.Manager.AddScriptForClientSideEval(string.Format("window.opener.location=window.opener.location;"));
            }
            else BLL.MessageManager.AlertMsg(Resources.Messages.LblCantDeleted);
        }

        protected void ImgBtnInterveningSelectGauche_Click(object sender, ImageClickEventArgs e)
        {
            // FillLstMedicalStruct runs afterwards so that the unit list matches the refreshed
            // selected units.
            UpdateIntervenings("2");
            FillLstMedicalStruct();
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.opener.location=window.opener.location;"));
        }




        /// <summary>
        /// Recherche du praticien
        /// </summary>
        private void FindDoctor()
        {
            // The full list is reloaded first, so each search starts from every workplace instead
            // of the previous result.
            LstSessionWorkPlace = BLL.ProjectManager.WorkPlacesList("DistinctDoctor", "", "", "", "", "", Profile.Culture);

            List<Objects.Projects.WorkPlace> lst = new List<Objects.Projects.WorkPlace>();

            foreach (Objects.Projects.WorkPlace wp in LstSessionWorkPlace)
            {
                // The Flag is set on the workplace objects themselves; an entry is kept only when
                // Commun.IsEquals returns false for it against the filter box.
                wp.Flag = true;
                if (Commun.IsEquals(TxtFilterIntervening, wp.InterveningName))
                {
                    wp.Flag = false;
                }
                if (wp.Flag)
                {
                    lst.Add(wp);
                }
            }
            // The kept entries replace the session copy, so FillLstIntervening and later postbacks
            // see only them until the next search or first load.
            LstSessionWorkPlace = lst;
            FillLstIntervening();
        }

        protected void ImgBtnFilter_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            FindDoctor();
        }

        protected void ImgBtnCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.close();"));
        }
    }
}
