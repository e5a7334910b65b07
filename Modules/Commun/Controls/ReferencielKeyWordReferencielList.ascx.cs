/*
 * Lists referential keywords in a list box and publishes the selected one through session and a
 * Web Parts provider connection. On first load, the full list is fetched, stored in session, bound
 * and sorted. The stored keyword, or else the first item, is then selected. The filter button
 * refetches the list, keeps the entries that Commun.IsEquals does not match against the filter
 * box, rebinds, and selects the first remaining item. Export builds report rows for every
 * referential whose keyword is in the list box, prepares the edition, and opens the export options
 * window when there are rows.
 */
using System;
using System.Collections.Generic;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Anthem;
using AnthemExtensions;
using BLL;
using Objects.Commun;
using Objects.Editions;
using Resources;

namespace Modules.Commun.Controls
{
    public class Modules_Commun_Controls_ReferencielKeyWordReferencielList : System.Web.UI.UserControl, IPartageKeyWord
    {
        #region Controls
        protected Anthem.ImageButton ImgBtnExport;
        protected Anthem.Panel PnlMenu;
        protected AnthemExtensions.FilterTextBox TxtFindRef;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected Anthem.ListBox lstRef;
        #endregion

        /// <summary>
        /// The selected keyword is stored in session and reads as an empty string when unset.
        /// </summary>
        [Personalizable(false), WebBrowsable(false)]
        public string KeyWord
        {
            get
            {
                if (Session["P_KeyWord"] != null)
                    return Session["P_KeyWord"].ToString();
                else
                    return "";
            }
            set
            {
                Session["P_KeyWord"] = value;
            }
        }
        #region "Web Parts Connection"
        /// <summary>
        /// Web Parts Connection.
        /// </summary>
        [ConnectionProvider("FournisseurConsommateur")]
        public IPartageKeyWord PartageKeyWord()
        {
            // The control is itself the provider, so consumers read KeyWord directly from it.
            return this;
        }
        #endregion
        #region Events
        protected void Page_Load(object sender, EventArgs e)
        {
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            if (!this.Page.IsPostBack)
            {
                // The full list goes into session under the same key that FindRef later
                // overwrites.
                Session["ReferencielKeyWordList"] = CommunManager.ReferencielsList("AllKey", "", "REFERENCIEL");
                this.FillLst((List<Referenciel>)Session["ReferencielKeyWordList"]);
                if (!string.IsNullOrEmpty(KeyWord))
                {
                    lstRef.SelectedValue = KeyWord;
                    KeyWord = lstRef.SelectedValue;
                }
                else if (lstRef.Items.Count > 0)
                {
                    lstRef.SelectedIndex = 0;
                    KeyWord = lstRef.SelectedValue;
                }
            }
        }

        private void FillLst(List<Referenciel> listReferenciel)
        {
            lstRef.Items.Clear();
            lstRef.DataSource = listReferenciel;
            lstRef.DataTextField = "Label";
            lstRef.DataValueField = "Code";
            lstRef.DataBind();
            // Sorting runs after DataBind, so the list box shows the order set by Commun.SortLst
            // rather than the source order.
            Objects.Commun.Commun.SortLst(lstRef, true);
            // Makes Anthem re-render the list box after callbacks, so filter results appear
            // without a full postback.
            lstRef.AutoUpdateAfterCallBack = true; 
        }
        protected void lstRef_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Session["ReferencielFilter"] must already hold a Referenciel, whose Flag is cleared
            // on every selection change.
            KeyWord = lstRef.SelectedValue;
            ((Referenciel)Session["ReferencielFilter"]).Flag = false;
        }

        #endregion

        #region Find
        /// <summary>
        /// Each entry starts flagged and is unflagged when Commun.IsEquals returns true for the
        /// filter box and its label; only the entries still flagged are bound. The Flag is set on
        /// the objects held in session.
        /// </summary>
        private void FindRef()
        {
            Session["ReferencielKeyWordList"] = CommunManager.ReferencielsList("AllKey", "", "REFERENCIEL");
            List<Referenciel> oWorkList = new List<Referenciel>();
            foreach (Referenciel objRef in (List<Referenciel>)Session["ReferencielKeyWordList"])
            {
                objRef.Flag = true;
                if (Objects.Commun.Commun.IsEquals(TxtFindRef, objRef.Label))
                    objRef.Flag = false;
                if (objRef.Flag)
                    oWorkList.Add(objRef);
            }
            this.FillLst(oWorkList);
        }
        #endregion

        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            // Export always starts from a fresh "AllToExport" fetch, which ReferencielsListEdition
            // then narrows to the keywords now in the list box.
            Session["AllReferencielList"] = CommunManager.ReferencielsList("AllToExport", "", "REFERENCIEL");
            List<EditionData> lstData = ReferencielsListEdition((List<Referenciel>)Session["AllReferencielList"]);
            List<EditionFilter> lstFilter = LstReferencielsFilter();
            Edition.InitDataExport(GetTitle(), lstData, lstFilter, GetPath(), "", "", GetFileName());
            // InitDataExport has already run at this point; the export window opens only when at
            // least one row was kept, and otherwise an alert is shown.
            if (lstData.Count != 0)
            {
                Anthem.Manager.AddScriptForClientSideEval("gobjWin=window.open('/" +
                Context.Session["SitePath"].ToString() +
                "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
            }
            else
                MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
        }

        /// <summary>
        /// Clears the user's temp files first, then builds the name from the user name, an
        /// underscore and the page title after its last colon and one more character. A title of
        /// "Admin: Keywords" gives "Keywords"; with no colon, LastIndexOf returns -1 and only the
        /// first character is dropped.
        /// </summary>
        private string GetFileName()
        {
            Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name);
            // Construire la valeur de FileName
            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }

        private string GetPath()
        {
            // Maps the report template path under the site root taken from session SitePath.
            return Context.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Commun/ReferencielsList.rpt");
        }

        private string GetTitle()
        {
            // Looks up the title label by the REFERENCIELTREAT prefix with "01" appended, in the
            // profile's culture.
            string typeLabel = Objects.Commun.Commun.REFERENCIELTREAT + "01";
            return CommunManager.ReferencesGetLabel("KeyCode", typeLabel, "SIMEDITION", Profile.Culture);
        }

        private List<EditionFilter> LstReferencielsFilter()
        {
            List<EditionFilter> lstFilter = new List<EditionFilter>();
            lstFilter.Add(new EditionFilter(Resources.Commun.LblCode));
            lstFilter.Add(new EditionFilter(Resources.Commun.LblLabel));
            lstFilter.Add(new EditionFilter(Resources.Commun.LblKeyWord));
            return lstFilter;
        }

        public List<EditionData> ReferencielsListEdition(List<Referenciel> lstData)
        {
            List<EditionData> lstReturnData = new List<EditionData>();
            foreach (Referenciel row in lstData)
            {
                // A row is kept only when its keyword is a value in the list box, so an active
                // filter narrows the export too.
                if (lstRef.Items.FindByValue(row.KeyWord) != null)
                {
                    EditionData report = new EditionData();
                    report.DataField1 = row.Code;
                    report.DataField2 = row.Label;
                    // The third field is the keyword's label, looked up once for each row.
                    report.DataField3 = CommunManager.ReferencielsGetLabel("KeyCode", row.KeyWord, "REFERENCIEL");
                    // DataField10 carries the user's theme.
                    report.DataField10 = Profile.Theme;
                    lstReturnData.Add(report);
                }
            }
            return lstReturnData;
        }
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FindRef();
            // After filtering, the first remaining item is selected; an empty result clears
            // KeyWord.
            if (lstRef.Items.Count != 0)
            {
                lstRef.SelectedValue = lstRef.Items[0].Value;
                KeyWord = lstRef.SelectedValue;
            }
            else
                KeyWord = "";
        }

        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }
    }
}
