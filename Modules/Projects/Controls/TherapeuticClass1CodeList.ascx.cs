/*
 * Lets the user pick a first-level therapeutic class code from a reference list, keeps that choice
 * in session under "P_TherapeuticClass1Code", and offers itself as a web part connection provider.
 * On first load the list is filled and the stored code is restored, or replaced by the first item.
 * Changing the selection writes the code back to session. The filter button reloads the list and
 * keeps only items for which Commun.IsEquals returns false against the filter text box. The export
 * button loads all classifications, keeps those whose first-level code is still listed, and opens
 * an export options window when any rows remain.
 */
namespace Modules.Projects.Controls
{
    #region Using Directives
    using System;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using Objects.Commun;
    using BLL;
    using System.Web.Profile;
    using Resources;
    using Anthem;
    using Objects.Projects;
    using Objects.Editions;
    using System.Collections.Generic;
    using Commun = Objects.Commun.Commun;
    #endregion
    /// <summary>
    /// Class of Modules_Projects_Controls_TherapeuticClass1CodeList.
    /// </summary>
    public class Modules_Projects_Controls_TherapeuticClass1CodeList : System.Web.UI.UserControl, IPartageTherapeuticClass1Code
    {
        #region Membres
        protected Anthem.ImageButton ImgBtnExport;
        protected Anthem.Panel PnlMenu;
        protected AnthemExtensions.FilterTextBox TxtTherapeuticClass1Code;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected Anthem.ListBox LstTherapeuticClass1Code;
        #endregion

        #region Propriétés
        /// <summary>
        /// Gets or sets the therapeutic class1 code id.
        /// </summary>
        [Personalizable(false)]
        [WebBrowsable(false)]
        public string TherapeuticClass1Code
        {
            // Returns an empty string rather than null when nothing is stored, so callers can test
            // with string.IsNullOrEmpty.
            get
            {
                if (Session["P_TherapeuticClass1Code"] != null)
                {
                    return Session["P_TherapeuticClass1Code"].ToString();
                }
                return "";
            }
            set
            {
                Session["P_TherapeuticClass1Code"] = value;
            }

        }
        #endregion

        /// <summary>
        /// Consumers connected through "FournisseurConsommateur" get this control itself, so they
        /// read the same session-backed code.
        /// </summary>
        [ConnectionProvider("FournisseurConsommateur")]
        public IPartageTherapeuticClass1Code PartageTherapeuticClass1Code()
        {
            return this;
        }

        #region Méthodes
        /// <summary>
        /// Load du user control
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Add a javascript method to controls
            AddSabierToControls();
            // The list is filled only on the first request; postback handlers work on the items
            // already shown, including a filtered set.
            if (!IsPostBack)
            {
                // init list
                FillLst();
                if (!string.IsNullOrEmpty(TherapeuticClass1Code))
                {
                    LstTherapeuticClass1Code.SelectedValue = TherapeuticClass1Code;
                }
            }
        }

        /// <summary>
        /// Adding a javascript survol methode to the controls
        /// </summary>
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnExport);

            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            Commun.AddSurvol(ImgBtnFilter1);
        }

        protected void LstTherapeuticClass1Code_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Persists the new choice at once so connected consumers see it on the same request.
            TherapeuticClass1Code = LstTherapeuticClass1Code.SelectedValue;
        }

        /// <summary>
        /// Fills the LST.
        /// </summary>
        private void FillLst()
        {
            // Loads the items of the "THERAPEUTICCLASS1" reference set.
            Commun.FillLstReferenciel("THERAPEUTICCLASS1", LstTherapeuticClass1Code);

            // Selects the first item, so a stored code that is missing from the list falls back to
            // it.
            if (LstTherapeuticClass1Code.Items.Count != 0)
            {
                // Default selection
                LstTherapeuticClass1Code.SelectedValue = LstTherapeuticClass1Code.Items[0].Value;
            }
            // Example: session holds "X" and the list is [A, B]; "X" is not found, so A stays
            // selected and session is overwritten with "A". On an empty list SelectedValue gives
            // an empty string, which is stored.
            if (!string.IsNullOrEmpty(TherapeuticClass1Code) && LstTherapeuticClass1Code.Items.FindByValue(TherapeuticClass1Code) != null)
            {
                LstTherapeuticClass1Code.SelectedValue = TherapeuticClass1Code;
            }
            else
            {
                TherapeuticClass1Code = LstTherapeuticClass1Code.SelectedValue;
            }

            // Makes Anthem send the refreshed list back to the browser after callbacks.
            LstTherapeuticClass1Code.AutoUpdateAfterCallBack = true;
        }

        private void FindRef()
        {
            // Kept items are gathered first because the Items collection cannot be changed while
            // it is being enumerated.
            List<ListItem> lstItemKeep = new List<ListItem>();

            // re init of the list
            FillLst();

            // Finding reference
            foreach (ListItem itemRef in LstTherapeuticClass1Code.Items)
            {
                if (!Commun.IsEquals(TxtTherapeuticClass1Code, itemRef.Text))
                {
                    lstItemKeep.Add(itemRef);
                }
            }
            // Rebuilds the list from the kept items only.
            LstTherapeuticClass1Code.Items.Clear();
            foreach (ListItem itemRef in lstItemKeep)
            {
                LstTherapeuticClass1Code.Items.Add(itemRef);
            }

            // The filter always resets the choice to the first remaining item, dropping any
            // earlier selection; no match clears the stored code.
            if (LstTherapeuticClass1Code.Items.Count != 0)
            {
                // Default selection
                LstTherapeuticClass1Code.SelectedValue = LstTherapeuticClass1Code.Items[0].Value;
                TherapeuticClass1Code = LstTherapeuticClass1Code.SelectedValue;
            }
            else
            {
                TherapeuticClass1Code = "";
            }
        }
        #endregion

        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FindRef();
        }

        #region Export

        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            // get data
            Session["ClassificationListAll"] = BLL.ProjectManager.ClassificationList("All", "", Profile.Culture);

            // init data
            List<EditionData> lstData = ListEdition((List<Classification>)Session["ClassificationListAll"]);

            // Both filter entries carry empty values; only their labels appear in the report.
            List<EditionFilter> lstFilter = LstFilter();
            // Init of the datasource of the report
            Edition.InitDataExport(GetTitle(), lstData, lstFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());

            // check if there is data to show
            if (lstData.Count != 0)
            {
                // The options window is opened on the client through Anthem, using the site path
                // held in session.
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            else
            {
                // With no rows, only an alert is shown.
                MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }

        private string GetFileName()
        {
            // **** Clear temp ***
            Commun.ClearTemp(Page.User.Identity.Name);
            // Clears the user's temp files, then names the file after the title text two
            // characters past the last ':'. Example: "Projects : List" has ':' at index 9, so the
            // text from index 11, "List", gives "user_List". A title without ':' loses only its
            // first character.
            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }

        private string GetPath()
        {
            // Maps the report file under the site path stored in session.
            return Context.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/AllClassifications.rpt");
        }

        private string GetTitle()
        {
            // The title key is the CLASSIFICATIONTREAT constant followed by "01", looked up in the
            // "SIMEDITION" references for the user's culture.
            string id = Commun.CLASSIFICATIONTREAT + "01";
            return CommunManager.ReferencesGetLabel("KeyCode", id, "SIMEDITION", Profile.Culture);
        }

        /// <summary>
        /// creat a filter.
        /// </summary>
        private List<EditionFilter> LstFilter()
        {
            List<EditionFilter> myFilters = new List<EditionFilter>();
            myFilters.Add(new EditionFilter(Resources.Projects.LblTherapeuticClass1, ""));
            myFilters.Add(new EditionFilter(Resources.Projects.LblTherapeuticClass2, ""));
            return myFilters;
        }

        /// <summary>
        /// Keeps only classifications whose first-level code is among the list's current items, so
        /// the export follows the active filter. Each row carries both class labels and the user's
        /// theme.
        /// </summary>
        public List<EditionData> ListEdition(List<Classification> lstData)
        {
            List<EditionData> lstTemp = new List<EditionData>();
            foreach (Classification classif in lstData)
            {
                if (LstTherapeuticClass1Code.Items.FindByValue(classif.TherapeuticClass1Code) != null)
                {
                    EditionData myData = new EditionData();
                    myData.DataField1 = classif.TherapeuticClass1Label;
                    myData.DataField2 = classif.TherapeuticClass2Label;
                    myData.DataField10 = Profile.Theme;
                    lstTemp.Add(myData);
                }
            }
            return lstTemp;
        }

        private string GetFilterLabel()
        {
            // Both filter labels are empty, so no filter text is passed to the export.
            return "";
        }

        private string GetFilterLabelForPDF()
        {
            return "";
        }

        #endregion

        #region Properties
        /// <summary>
        /// ProfileCommon properties
        /// </summary>
        protected ProfileCommon Profile
        {
            // Typed access to the current request's profile, used for culture and theme.
            get { return (ProfileCommon)Context.Profile; }
        }
        /// <summary>
        /// ASP.global_asax properties
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        }
        #endregion

    }
}
