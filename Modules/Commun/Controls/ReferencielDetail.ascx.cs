/*
 * Shows one reference entry, chosen by code and keyword, together with the treatments that depend
 * on it, in two panels that a drop-down menu switches between. The code and keyword arrive through
 * the web part connection consumer Consommation and are kept in session, which then fills both the
 * detail list and the dependency label. On first load the menu is built and the visible panel
 * comes from a default view code, which is stored in session as 0 or 1 and later overwritten by
 * menu clicks. Dependencies are grouped by module code, ranked by Orderdep, and written as
 * indented, coloured HTML.
 */
using System;
using System.Collections.Generic;
using Anthem;
using Objects.Commun;
using BLL;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Commun.Controls
{
    public partial class Modules_Commun_Controls_ReferencielDetail : System.Web.UI.UserControl
    {
        protected global::Anthem.Label LblTitle;
        protected global::skmMenu.Menu MnuDetail;
        protected global::Anthem.Panel PnlMenu;
        protected global::Anthem.Label LblDetail;
        protected global::Anthem.DataList lstData;
        protected global::Anthem.Panel PnlDetail;
        protected global::Anthem.Label LblDep;
        protected global::Anthem.Panel PnlDep;
        protected global::Anthem.Panel PnlRefDetail;
        #region Properties

        /// <summary>
        /// To Get The Code
        /// </summary>
        public string Code
        {
            get
            {
                // The value lives in the session under "D_Code", so it survives postbacks and is
                // shared with anything else using that key; a missing entry reads as an empty
                // string.
                if (Session["D_Code"] != null)
                    return Session["D_Code"].ToString();
                else
                    return "";
            }

            set { Session["D_Code"] = value; }
        }

        public string KeyWord
        {
            get
            {
                // Same session pattern as Code, under "D_KeyWord".
                if (Session["D_KeyWord"] != null)
                    return Session["D_KeyWord"].ToString();
                else
                    return "";
            }

            set { Session["D_KeyWord"] = value; }
        }

        protected ProfileCommon Profile { get { return (ProfileCommon)this.Context.Profile; } }
        protected ASP.global_asax ApplicationInstance { get { return (ASP.global_asax)this.Context.ApplicationInstance; } }

        #endregion
        #region PageLoad


        protected void Page_Load(object sender, EventArgs e)
        {
            if (!Page.IsPostBack)
            {
                FillMenu();
                // The view code for the reference treatment, fetched with the user's theme and
                // culture, is kept in session so menu clicks can replace it. The unboxing cast on
                // the next line needs the stored value to be a boxed int.
                Session["ReferencielDetailNumControl"] = BLL.CommunManager.TreatmentsGet("TreatmentCode", Objects.Commun.Commun.REFERENCIELTREAT, Profile.Theme, Profile.Culture).DefaultViewCode;
                CheckMenu((int)Session["ReferencielDetailNumControl"]);
            }

        }
        #endregion

        #region connection
        /// <summary>
        /// Connection consumer to get Code and keyWord to show details
        /// </summary>
        /// <param name="c"></param>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageReference c)
        {

            // Both values are saved to session before filling, and both panels are filled
            // whichever one is visible, so switching panels later needs no new lookup.
            Code = c.Code;
            KeyWord = c.KeyWord;
            FillDetail(Code, KeyWord);
            FillDep(Code, KeyWord);


        }

        #endregion

        #region Methodes private

        /// <summary>
        /// return the list of numModule affected the treatments
        /// </summary>
        /// <param name="lstobjtreat"></param>
        /// <returns></returns>
        private List<string> Nummodule(List<Treatment> lstobjtreat)
        {
            // Sorts the caller's list in place, so the list FillDep holds is reordered too. Module
            // codes are then collected without duplicates in sorted order, e.g. A, A, B gives [A,
            // B].
            lstobjtreat.Sort(new TreatmentCollection("ModuleCode", SortDirection.Ascending.ToString()));
            List<string> lstNum = new List<string>();

            foreach (Treatment objtreat in lstobjtreat)
            {
                if (!lstNum.Contains(objtreat.ModuleCode))
                {
                    lstNum.Add(objtreat.ModuleCode);
                }
            }
            return lstNum;
        }

        /// <summary>
        /// return the list of treatment affected to the module
        /// </summary>
        /// <param name="lstobjtreat"></param>
        /// <returns></returns>
        private List<Treatment> GetTreatmentByModule(List<Treatment> lstobjtreat, string module)
        {

            // Sorts the shared list in place again before filtering; the returned list holds only
            // treatments whose ModuleCode equals module, and it is empty when none match.
            lstobjtreat.Sort(new TreatmentCollection(SortDirection.Ascending.ToString(), "ModuleCode"));
            List<Treatment> lsttreatns = new List<Treatment>();
            foreach (Treatment objtreat in lstobjtreat)
            {
                if (objtreat.ModuleCode == module)
                {
                    lsttreatns.Add(objtreat);
                }

            }
            return lsttreatns;
        }

        /// <summary>
        /// Return les treatments avec les pus
        /// </summary>
        /// <param name="lstobjtreat"></param>
        private void GetTreatmentPus(List<Objects.Commun.Treatment> lstobjtreat)
        {
            // Replaces each Orderdep with a dense rank that rises only when the value goes up from
            // the previous item. It relies on the ascending sort done by the caller. Example: 0,
            // 0, 2, 2, 5 becomes 0, 0, 1, 1, 2, and a list starting at 3, 3 becomes 1, 1, because
            // the first value is compared with 0.
            int pu = 0;
            int prev = 0;
            foreach (Treatment objtreat in lstobjtreat)
            {
                if (objtreat.Orderdep > prev)
                    pu++;
                prev = objtreat.Orderdep;
                objtreat.Orderdep = pu;
            }

        }

        /// <summary>
        /// fill dependancy for the currently selected referenciel data
        /// </summary>
        private void FillDep(string code, string keyWord)
        {
            List<Treatment> lstobjtreat = new List<Treatment>();
            // An empty result falls through to the "no dependency" message below.
            lstobjtreat = Objects.Commun.Commun.DependencyList("00", keyWord, code, Profile.Culture);
            if (lstobjtreat.Count > 0)
            {
                List<string> lstnummodule = new List<string>();
                lstnummodule = Nummodule(lstobjtreat);
                // Assigning (not appending) clears any text from an earlier selection; everything
                // after this appends.
                LblDep.Text = "<span style='color: #993333'><strong>" + Resources.Commun.LblNbUsedTreat + ": </strong></span></BR>";

                foreach (string nummodule in lstnummodule)
                {
                    List<Treatment> lstobjtreatbymodule = new List<Treatment>();
                    lstobjtreatbymodule = GetTreatmentByModule(lstobjtreat, nummodule);
                    // Orderdep must be ascending before GetTreatmentPus ranks it.
                    lstobjtreatbymodule.Sort(new TreatmentCollection(SortDirection.Ascending.ToString(), "Orderdep"));
                    this.GetTreatmentPus(lstobjtreatbymodule);
                    foreach (Treatment objtreat in lstobjtreatbymodule)
                    {
                        // Rank 0 to 3 picks the prefix and colour, growing lighter with depth;
                        // treatments ranked above 3 match no case and are not written.
                        switch (objtreat.Orderdep)
                        {
                            case 0:
                                LblDep.Text += "<span style='color: #7E8296'><strong>&nbsp;-" + objtreat.TreatmentLabel + "</strong></span></BR>";
                                break;
                            case 1:
                                LblDep.Text += "<span style='color: #7E8296'>&nbsp;~" + objtreat.TreatmentLabel + "</span></BR>";

                                break;
                            case 2:
                                LblDep.Text += "<span style='color: #999EB6'>&nbsp;." + objtreat.TreatmentLabel + "</span></BR>";
                                break;
                            case 3:
                                LblDep.Text += "<span style='color: #BFC5E4'>&nbsp;.." + objtreat.TreatmentLabel + "</span></BR>";
                                break;
                        }
                    }
                }
            }
            else
            {
                // Replaces any dependency text left from an earlier selection.
                LblDep.Text = Resources.Messages.EmptyDepandancy;
            }
        }

        /// <summary>
        /// Fill the currently selected referenciel data
        /// </summary>
        private void FillDetail(string code, string keyWord)
        {
            Referenciel referenciel = new Referenciel();

            // A result with an empty Code counts as not found, so the list holds at most one entry
            // and Items[0] exists whenever the count is non-zero.
            referenciel = CommunManager.ReferencielsGet("KeyCode", code, keyWord);
            List<Referenciel> lstreferenciel = new List<Referenciel>();
            if (!string.IsNullOrEmpty(referenciel.Code))
            {
                lstreferenciel.Add(referenciel);
            }
            if (lstreferenciel.Count != 0)
            {
                lstData.DataSource = lstreferenciel;
                lstData.DataBind();
                lstData.Visible = true;
                // Captions are set after DataBind because binding rebuilds the item controls. Each
                // FindControl check lets the item template omit any caption label without an
                // exception.
                if (lstData.Items[0].FindControl("LblKeyWord") != null)
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblKeyWord")).Text = Resources.Commun.LblKeyWord + " : ";
                if (lstData.Items[0].FindControl("LblCode") != null)
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblCode")).Text = Resources.Commun.LblCode + " : ";
                if (lstData.Items[0].FindControl("LblLabel") != null)
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblLabel")).Text = Resources.Commun.LblLabel + " : ";
                if (lstData.Items[0].FindControl("LblCreatedBy") != null)
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblCreatedBy")).Text = Resources.Commun.LblCreatedBy + " : ";
                if (lstData.Items[0].FindControl("LblCreatedDate") != null)
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblCreatedDate")).Text = Resources.Commun.LblAt + " : ";
                if (lstData.Items[0].FindControl("LblModifiedBy") != null)
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblModifiedBy")).Text = Resources.Commun.LblModifiedBy + " : ";
                if (lstData.Items[0].FindControl("LblModifiedDate") != null)
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblModifiedDate")).Text = Resources.Commun.LblAt + " : ";
            }
            else
            {
                lstData.Visible = false;
            }

            // Flags the list for Anthem to re-render in the callback response, so the detail
            // changes without a full postback.
            lstData.UpdateAfterCallBack = true;


        }

        #region Toolbar

        /// <summary>
        /// Fill The toolbar
        /// </summary>
        private void FillMenu()
        {
            Objects.Commun.Commun.SetStyleMnuCmd(MnuDetail);

            // The root item is only an image, and Session["SitePath"] must be set or ToString
            // throws. Sub-item order matters: index 0 is Detail and index 1 is ListDep, matching
            // the view numbers used by CheckMenu and GetSelectedMenuItem.
            MnuDetail.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuViewDetail, "Detail"));
            MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuDependencyList, "ListDep"));

        }

        /// <summary>
        /// Affiche les les pannels selon le numcontrol
        /// </summary>
        /// <param name="numControl"></param>
        private void CheckMenu(int numControl)
        {
            // Numbers other than 0 or 1 leave both panels as they were, but the title is still
            // updated below.
            if (numControl == 0)
            {
                PnlDetail.Visible = true;
                PnlDep.Visible = false;

            }
            else if (numControl == 1)
            {
                PnlDep.Visible = true;
                PnlDetail.Visible = false;
            }
            GetSelectedMenuItem(numControl);
        }

        /// <summary>
        /// Selectionne le bon MenuItem suivant le numcontrol
        /// </summary>
        /// <param name="numcontrol"></param>
        private void GetSelectedMenuItem(int numcontrol)
        {

            // Bounds check against the sub-item count: a view number with no matching sub-item
            // gives an empty title instead of an index exception.
            if (this.MnuDetail.Items[0].SubItems.Count > numcontrol)
                LblTitle.Text = this.MnuDetail.Items[0].SubItems[numcontrol].Text ?? "";
            else
                LblTitle.Text = "";

        }

        /// <summary>
        /// Manage Events
        /// </summary>
        protected void MnuDetail_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            // Command names must match the ones given to the sub-items in FillMenu; other commands
            // are ignored.
            switch (e.CommandName)
            {
                case "Detail":
                    Session["ReferencielDetailNumControl"] = 0;
                    CheckMenu((int)Session["ReferencielDetailNumControl"]);
                    break;
                case "ListDep":
                    Session["ReferencielDetailNumControl"] = 1;
                    CheckMenu((int)Session["ReferencielDetailNumControl"]);
                    break;
                default:
                    break;
            }
        }
        #endregion
        #endregion
    }
}
