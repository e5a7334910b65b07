/*
 * Shows one geographical sector's detail and the list of treatments that depend on it, and lets
 * the user switch between the two panels with a drop-down menu. A connected web part supplies the
 * sector code through Consommation, which stores it in session state and fills both the detail
 * list and the dependency label. Page_Load builds the menu on the first request, shows the panel
 * named by the treatment's default view code and enables menu entries from the user's
 * authorizations. The selected panel index is kept in session so that menu clicks and later
 * requests share it.
 */
namespace Modules.Projects.Controls
{
    using Objects.Commun;
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using System.Web;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using skmMenu;

    public class Modules_Projects_Controls_GeographicalSectorDetail : System.Web.UI.UserControl
    {
        protected Anthem.Label LblTitle;
        protected skmMenu.Menu MnuDetail;
        protected Anthem.Panel PnlMenu;
        protected Anthem.Label LblDetail;
        protected Anthem.DataList lstData;
        protected Anthem.Panel PnlView;
        protected Anthem.Panel PnlDetail;
        protected Anthem.Label LblDep;
        protected Anthem.Panel PnlDep;
        protected Anthem.Panel PnlGeographicalDetail;

        protected ProfileCommon Profile
        {
            get
            {
                return (ProfileCommon)Context.Profile;
            }
        }

        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }

        public string SectorCode
        {
            // Returns an empty string when the session has no value, so callers never get null.
            // The key is shared by every instance of this control in the same session.
            get { return (Session["D_SectorCode"] != null) ? Session["D_SectorCode"].ToString() : ""; }
            set { Session["D_SectorCode"] = value; }
        }

        /// <summary>
        /// Web part connection entry point: it stores the provider's sector code and then refreshes
        /// the detail and the dependency list for that code.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Projects.IPartageSectorCode c)
        {
            if (this.SectorCode != c.SectorCode)
                this.SectorCode = c.SectorCode;

            this.FillDetail();
            if (this.SectorCode != null)
                this.FillDep(this.SectorCode, "SECTORCODE");
        }

        #region Dep
        /// <summary>
        /// Sorts the caller's list in place and then returns each module code once, in the order
        /// first met. For example, modules B, A, B give A, B.
        /// </summary>
        private List<string> Nummodule(List<Treatment> lstobjtreat)
        {
            lstobjtreat.Sort(new TreatmentCollection("ModuleCode", SortDirection.Ascending.ToString()));
            List<string> lstmodule = new List<string>();
            foreach (Treatment o in lstobjtreat)
            {
                if (!lstmodule.Contains(o.ModuleCode))
                {
                    lstmodule.Add(o.ModuleCode);
                }
            }
            return lstmodule;
        }

        /// <summary>
        /// Returns the treatments whose module code equals the given one. The in-place sort also
        /// reorders the caller's list.
        /// </summary>
        private List<Treatment> GetTreatmentByModule(List<Treatment> lstobjtreat, string module)
        {
            lstobjtreat.Sort(new TreatmentCollection(SortDirection.Ascending.ToString(), "ModuleCode"));
            List<Treatment> lstobjtreatment = new List<Treatment>();
            foreach (Treatment o in lstobjtreat)
            {
                if (o.ModuleCode == module)
                {
                    lstobjtreatment.Add(o);
                }
            }
            return lstobjtreatment;
        }

        /// <summary>
        /// Renumbers Orderdep in place into consecutive levels, raising the level only when the
        /// value grows from one item to the next. For example, 0, 0, 2, 5 becomes 0, 0, 1, 2, and a
        /// list that starts at 3 begins at level 1. It expects the list to be sorted by Orderdep
        /// already.
        /// </summary>
        private void GetTreatmentPus(List<Treatment> lstobjtreat)
        {
            int u = 0;
            int prev = 0;
            foreach (Treatment o in lstobjtreat)
            {
                if (o.Orderdep > prev)
                {
                    u++;
                }
                prev = o.Orderdep;
                o.Orderdep = u;
            }
        }
        /// <summary>
        /// Builds the dependency text as HTML, grouped by module with entries styled by depth, or
        /// shows the empty message when no dependency comes back.
        /// </summary>
        private void FillDep(string code, string keyWord)
        {
            List<Treatment> lstobjtreat = new List<Treatment>();
            lstobjtreat = Objects.Commun.Commun.DependencyList("00", keyWord, code, this.Profile.Culture);
            if (lstobjtreat.Count > 0)
            {
                List<string> lstmodule = new List<string>();
                lstmodule = Nummodule(lstobjtreat);
                // This assignment resets the label, so each call replaces the previous sector's
                // list instead of appending to it. Treatment labels are HTML-encoded before they
                // are concatenated into the HTML.
                LblDep.Text = "<span style='color: #993333'><strong>" + Resources.Commun.LblNbUsedTreat + ": </strong></span></BR>";
                foreach (string module in lstmodule)
                {
                    List<Treatment> lstobjtreatment = new List<Treatment>();
                    lstobjtreatment = GetTreatmentByModule(lstobjtreat, module);
                    // The list is sorted by Orderdep before renumbering, because GetTreatmentPus
                    // relies on ascending order to produce the levels.
                    lstobjtreatment.Sort(new TreatmentCollection(SortDirection.Ascending.ToString(), "Orderdep"));
                    GetTreatmentPus(lstobjtreatment);
                    foreach (Treatment o in lstobjtreatment)
                    {
                        // Level 0 is bold, and deeper levels are indented and drawn in lighter
                        // colours. Entries whose level ends up above 3 match no case and are left
                        // out of the text.
                        switch (o.Orderdep)
                        {
                            case 0:
                                LblDep.Text += "<span style='color: #7E8296'><strong>-" + HttpUtility.HtmlEncode(o.TreatmentLabel) + "</strong></span></BR>";
                                break;
                            case 1:
                                LblDep.Text += "<span style='color: #7E8296'>&nbsp;-" + HttpUtility.HtmlEncode(o.TreatmentLabel) + "</span></BR>";
                                break;
                            case 2:
                                LblDep.Text += "<span style='color: #999EB6'>&nbsp;-" + HttpUtility.HtmlEncode(o.TreatmentLabel) + "</span></BR>";
                                break;
                            case 3:
                                LblDep.Text += "<span style='color: #BFC5E4'>&nbsp;-" + HttpUtility.HtmlEncode(o.TreatmentLabel) + "</span></BR>";
                                break;
                        }
                    }
                }
            }
            else
            {
                LblDep.Text = Resources.Messages.EmptyDepandancy;
            }
        }
        #endregion

        protected void Page_Load(object sender, EventArgs e)
        {
            // The menu and the initial panel are set only on the first request. Later postbacks
            // keep the menu items, and the panel choice in session is applied by the click
            // handler.
            if (!Page.IsPostBack)
            {
                this.FillMenu();

                // The treatment's default view code selects the initial panel: 0 shows the detail
                // and 1 shows the dependencies.
                Session["GeographicalSectorDetailNumControl"] = BLL.CommunManager.TreatmentsGet("TreatmentCode", Objects.Commun.Commun.GEOGRAPHICALSECTORTREAT, Profile.Theme, Profile.Culture).DefaultViewCode;
                this.CheckMenu((int)Session["GeographicalSectorDetailNumControl"]);

                this.MenuAutorization();
            }
        }

        /// <summary>
        /// Enables the first menu entry only when the user holds the UPDATE authorization for this
        /// treatment. FillMenu disables it by default, so FillMenu must run first.
        /// </summary>
        private void MenuAutorization()
        {
            List<Objects.Users.TreatmentAuthorization> lstobjautorization = new List<Objects.Users.TreatmentAuthorization>();

            lstobjautorization = BLL.UserManager.TreatmentAuthorizationList("UserTreat", this.Page.User.Identity.Name, Objects.Commun.Commun.GEOGRAPHICALSECTORTREAT, Profile.Culture);
            foreach (Objects.Users.TreatmentAuthorization o in lstobjautorization)
            {
                if (o.AuthorizationCode == "UPDATE")
                {
                    this.MnuDetail.Items[0].SubItems[0].Enabled = true;
                }
            }
        }

        /// <summary>
        /// The lookup yields at most one sector, and a result without a sector code counts as not
        /// found and hides the list. With a result, the caption labels inside the single bound item
        /// are filled from resources, and any caption missing from the template is skipped.
        /// </summary>
        private void FillDetail()
        {
            Objects.Projects.GeographicalSector geographicalsector = new Objects.Projects.GeographicalSector();
            List<Objects.Projects.GeographicalSector> lstobjgeographicalsector = new List<Objects.Projects.GeographicalSector>();

            geographicalsector = BLL.ProjectManager.GeographicalSectorGet("SectorCode", this.SectorCode, "", "", this.Profile.Culture);
            if (!string.IsNullOrEmpty(geographicalsector.SectorCode))
                lstobjgeographicalsector.Add(geographicalsector);

            if (lstobjgeographicalsector.Count != 0)
            {
                lstData.DataSource = lstobjgeographicalsector;
                lstData.DataBind();
                lstData.Visible = true;

                if (lstData.Items[0].FindControl("LblSectorCode") != null)
                    ((Label)lstData.Items[0].FindControl("LblSectorCode")).Text = Resources.Projects.LblCode + " : ";
                if (lstData.Items[0].FindControl("LblLabel") != null)
                    ((Label)lstData.Items[0].FindControl("LblLabel")).Text = Resources.Projects.LblLabel + " : ";
                if (lstData.Items[0].FindControl("LblIMS") != null)
                    ((Label)lstData.Items[0].FindControl("LblIMS")).Text = Resources.Projects.LblIMS + " : ";
                if (lstData.Items[0].FindControl("LblETMS") != null)
                    ((Label)lstData.Items[0].FindControl("LblETMS")).Text = Resources.Projects.LblETMS + " : ";
                if (lstData.Items[0].FindControl("LblCreatedBy") != null)
                    ((Label)lstData.Items[0].FindControl("LblCreatedBy")).Text = Resources.Commun.LblCreatedBy + " : ";
                if (lstData.Items[0].FindControl("LblCreatedDate") != null)
                    ((Label)lstData.Items[0].FindControl("LblCreatedDate")).Text = Resources.Commun.LblAt + " : ";
                if (lstData.Items[0].FindControl("LblModifiedBy") != null)
                    ((Label)lstData.Items[0].FindControl("LblModifiedBy")).Text = Resources.Commun.LblModifiedBy + " : ";
                if (lstData.Items[0].FindControl("LblModifiedDate") != null)
                    ((Label)lstData.Items[0].FindControl("LblModifiedDate")).Text = Resources.Commun.LblAt + " : ";
            }
            else
            {
                lstData.Visible = false;
            }
            // Marks the list for re-rendering after an Anthem callback, so the new data reaches
            // the browser even when no full postback occurs.
            this.lstData.UpdateAfterCallBack = true;
        }

        private void FillMenu()
        {
            Objects.Commun.Commun.SetStyleMnuCmd(this.MnuDetail);

            // One root item shows the arrow image. Its two sub-items are "Detail" at index 0 and
            // "ListDep" at index 1, and CheckMenu and GetSelectedMenuItem depend on these
            // positions.
            this.MnuDetail.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            this.MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuViewDetail, "Detail"));
            this.MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuDependencyList, "ListDep"));

            this.MnuDetail.Items[0].SubItems[0].Enabled = false;
        }

        /// <summary>
        /// Copies the text of the sub-item at the given index into the title. An index outside the
        /// sub-items, or a null text, gives an empty title.
        /// </summary>
        private void GetSelectedMenuItem(int numcontrol)
        {
            if (this.MnuDetail.Items[0].SubItems.Count > numcontrol)
                this.LblTitle.Text = this.MnuDetail.Items[0].SubItems[numcontrol].Text != null ? this.MnuDetail.Items[0].SubItems[numcontrol].Text : "";
            else
                this.LblTitle.Text = "";
        }

        /// <summary>
        /// Shows the panel for the index and hides the other one. Any other value leaves both
        /// panels as they were but still updates the title.
        /// </summary>
        private void CheckMenu(int numControl)
        {
            switch (numControl)
            {
                case 0:
                    this.PnlDetail.Visible = true;
                    this.PnlDep.Visible = false;
                    break;
                case 1:
                    this.PnlDetail.Visible = false;
                    this.PnlDep.Visible = true;
                    break;
            }
            GetSelectedMenuItem(numControl);
        }

        /// <summary>
        /// Stores the chosen panel index in session before applying it, so the same index is
        /// available to later code that reads it. Unknown commands return and change nothing.
        /// </summary>
        protected void MnuDetail_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            switch (e.CommandName)
            {
                case "Detail":
                    Session["GeographicalSectorDetailNumControl"] = 0;
                    this.CheckMenu((int)Session["GeographicalSectorDetailNumControl"]);
                    break;
                case "ListDep":
                    Session["GeographicalSectorDetailNumControl"] = 1;
                    this.CheckMenu((int)Session["GeographicalSectorDetailNumControl"]);
                    break;
                default:
                    return;
            }
        }
    }
}
