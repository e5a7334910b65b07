/*
 * Shows a sorted list of reference keywords and publishes the selected code as KeyWord. KeyWord is
 * kept in session and is also given to connected web parts. On first load the full list is fetched
 * into session and bound. The filter button fetches the list again, removes matching labels,
 * rebinds it and selects the first remaining item. Export builds one report row for each reference
 * whose keyword is still in the displayed list. It prepares the export, then opens an options
 * popup or shows an alert when there are no rows.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

using Anthem;

using BLL;

using Objects.Commun;
using System.Web.UI.WebControls.WebParts;
using Objects.Editions;

namespace Modules.Commun.Controls
{
    public class Modules_Commun_Controls_ReferenceKeyWordReferenceList : System.Web.UI.UserControl, IPartageKeyWord
    {
        #region Déclaration Editions

        protected Anthem.ImageButton ImgBtnExport;

        protected Anthem.Panel PnlMenu;

        #endregion   

        #region Déclaration

        protected AnthemExtensions.FilterTextBox TxtFindRef;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected Anthem.ListBox lstRef;

        #endregion Déclaration

        #region Properties

        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }

        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }

        /// <summary>
        /// Stored in session under "P_ReferenceKeyWord" rather than view state, so the value
        /// outlives this page and is what consumers read through PartageKeyWord; returns "" when
        /// nothing has been stored yet.
        /// </summary>
        [Personalizable(false),
       WebBrowsable(false)]
        public string KeyWord
        {
            get
            {
                if (Session["P_ReferenceKeyWord"] != null)
                    return Session["P_ReferenceKeyWord"].ToString();
                return "";
            }
            set
            {
                Session["P_ReferenceKeyWord"] = value;
            }
        }
        #endregion Properties

        #region Methods

        /// <summary>
        /// Web-parts connection provider: returning the control itself lets any consumer connected
        /// on "FournisseurConsommateur" read KeyWord directly.
        /// </summary>
        [ConnectionProvider("FournisseurConsommateur")]
        public IPartageKeyWord PartageKeyWord()
        {
            return this;
        }

        protected void Page_Load(object sender, EventArgs e)
        {
            // Tooltips and hover effects are applied on every request, postbacks included, before
            // the first-load branch.
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;

            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;


            Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);

            Objects.Commun.Commun.AddSurvol(ImgBtnExport);

            

            if (!Page.IsPostBack)
            {

                // Only on the first load is the full list fetched and cached in session; later
                // postbacks keep the items the list already holds.
                Session["ReferenceKeyWordList"] = CommunManager.ReferencesList("AllKey", Profile.Culture, "", "REFERENCE");
                FillLst((List<Reference>)Session["ReferenceKeyWordList"]);
                if (!string.IsNullOrEmpty(KeyWord))
                {
                    // Writing and then reading SelectedValue back keeps KeyWord equal to the item
                    // the list actually shows as selected.
                    lstRef.SelectedValue = KeyWord;
                    KeyWord = lstRef.SelectedValue;

                }
                else
                    if (lstRef.Items.Count > 0)
                    {
                        // With no stored keyword, the first item in sorted order becomes the
                        // selection and is published to KeyWord.
                        lstRef.SelectedIndex = 0;

                        KeyWord = lstRef.SelectedValue;
                    }
            }
        }

        /// <summary>
        /// Rempli la liste
        /// </summary>
        private void FillLst(List<Reference> listobjref)
        {
            // Clearing first stops items from piling up on rebind. Label is the displayed text and
            // Code the value. SortLst reorders after binding, so index 0 is the first item in
            // sorted order, not in source order.
            lstRef.Items.Clear();
            lstRef.DataSource = listobjref;
            lstRef.DataTextField = "Label";
            lstRef.DataValueField = "Code";
            lstRef.DataBind();
            Objects.Commun.Commun.SortLst(lstRef, true);
            // Lets Anthem render the list again after a callback, which the filter button relies
            // on to show the new items.
            lstRef.AutoUpdateAfterCallBack = true;

        }

        /// <summary>
        /// Action lors du changement de sélection de la liste
        /// </summary>
        protected void lstRef_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Publishes the new selection to the shared session keyword that connected consumers
            // read.
            KeyWord = lstRef.SelectedValue;
            ((Reference)Session["ReferenceFilter"]).Flag = false;
        }

        #region Filtre
        private void FindRef()
        {
            // The list is fetched again on every filter, so each filter starts from the full set
            // instead of narrowing the previous result.
            Session["ReferenceKeyWordList"] = CommunManager.ReferencesList("AllKey", Profile.Culture, "", "REFERENCE");
            List<Reference> retifiedlistobjref = new List<Reference>();
            foreach (Reference reference in (List<Reference>)Session["ReferenceKeyWordList"])
            {
                // Flag starts true and is cleared when IsEquals matches the filter box against the
                // label; only references still flagged are kept. Flag is set on the objects cached
                // in session.
                reference.Flag = true;
                if (Objects.Commun.Commun.IsEquals(TxtFindRef, reference.Label))
                    reference.Flag = false;
                if (reference.Flag == true)
                    retifiedlistobjref.Add(reference);
            }
            FillLst(retifiedlistobjref);

        }

        /// <summary>
        /// Action de la fonction filtre
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FindRef();
            // The first remaining item becomes the selection; an empty result sets KeyWord to ""
            // so consumers get no keyword.
            if (lstRef.Items.Count != 0)
            {
                lstRef.SelectedValue = lstRef.Items[0].Value;
                KeyWord = lstRef.SelectedValue;
            }
            else
                KeyWord = "";
            TxtFindRef.AutoUpdateAfterCallBack = true;
        }

        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {

            // Export uses its own query, "AllKeyToExport", separate from the list's "AllKey"
            // query, and caches the result under its own session key.
            Session["AllReferenceList"] = CommunManager.ReferencesList("AllKeyToExport", Profile.Culture, "", "");
            

            List<EditionData> lstData;
            List<EditionFilter> lstFilter;
            string strPath;

            lstData = ReferencesListEdition((List<Reference>)Session["AllReferenceList"]);
            lstFilter = LstReferencesFilter();
            strPath = GetPath();

            // The export is prepared even when there are no rows; only the popup depends on the
            // row count.
            Edition.InitDataExport(GetTitle(), lstData, lstFilter, strPath, "", "", GetFileName());

            if (lstData.Count != 0)
            {
                Anthem.Manager.AddScriptForClientSideEval("gobjWin=window.open('/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
            }
            else
            {
                MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }


        }

        private string GetFileName()
        {
            // The user's temporary files are cleared before the new export name is made.
            Objects.Commun.Commun.ClearTemp(this.Page.User.Identity.Name);
            // Takes the text after the last colon of the page title, skipping one more character,
            // and prefixes the user name: a title "Lists: Refs" for user "u1" gives "u1_Refs".
            return this.Page.User.Identity.Name + "_" + this.Page.Title.Substring(this.Page.Title.LastIndexOf(':') + 2);
        }

        private string GetPath()
        {
            return System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Commun/ReferencesList.rpt");
        }

        private string GetTitle()
        {
            // The report title is looked up under the key made by appending "01" to
            // REFERENCETREAT, in the "SIMEDITION" table for the user's culture.
            string strTitle = Objects.Commun.Commun.REFERENCETREAT + "01";

            strTitle = CommunManager.ReferencesGetLabel("KeyCode", strTitle, "SIMEDITION", Profile.Culture);

            return strTitle;
        }

        private List<EditionFilter> LstReferencesFilter()
        {
            // Four column captions, in the same order as DataField1 to DataField4 in
            // ReferencesListEdition.
            List<EditionFilter> lstFilter = new List<EditionFilter>();
            lstFilter.Add(new EditionFilter(Resources.Commun.LblCode));
            lstFilter.Add(new EditionFilter(Resources.Commun.LblLabelFr));
            lstFilter.Add(new EditionFilter(Resources.Commun.LblLabelEn));
            lstFilter.Add(new EditionFilter(Resources.Commun.LblKeyWord));

            return lstFilter;
        }

        public List<EditionData> ReferencesListEdition(List<Reference> lstData)
        {
           

            List<EditionData> lstTemp = new List<EditionData>();
            EditionData tempEditionData;

            foreach (Reference reference in lstData)
            {
                // A reference is exported only when its KeyWord is a value in the list currently
                // displayed, so the export follows the active filter.
                if (lstRef.Items.FindByValue(reference.KeyWord) != null)
                {
                    tempEditionData = new EditionData();

                    tempEditionData.DataField1 = reference.Code;
                    tempEditionData.DataField2 = reference.LabelFr;
                    tempEditionData.DataField3 = reference.LabelEn;
                    // The keyword's label is looked up once per exported row in the user's
                    // culture; DataField10 carries the profile theme to the report.
                    tempEditionData.DataField4 = CommunManager.ReferencesGetLabel("KeyCode", reference.KeyWord, "REFERENCE", Profile.Culture);
                    tempEditionData.DataField10 = Profile.Theme;

                    lstTemp.Add(tempEditionData);
                }
            }

            return lstTemp;
        }
        #endregion Filtre

        #endregion Methods
    }
}
