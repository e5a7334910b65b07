/*
 * Shows one adverse-event sheet in four views picked from a drop-down menu: detail, printable
 * sheet, treatments and diseases. The sheet's keys are kept in session, so they survive postbacks.
 * A web-part connection fills those keys. Page_Load, Consommation and menu clicks all pass the
 * view index stored in Session["EventReportDetailNumControl"] to CheckMenu, which fills that
 * view's data and shows only its panel. The sheet view first builds the session lists of detail
 * rows (FillFicheSession), then loads the report template and binds those lists to it
 * (FillFicheDataSource). Export goes through an option window that calls back a stored delegate,
 * and writes or opens the sheet according to the export options held in session.
 */
namespace Modules.Projects.Controls
{
    #region Using references

    using System;
    using System.Collections.Generic;
    using System.Web;
    using System.Web.UI;
    using Anthem;
    using BLL;
    using Objects.Commun;
    using Objects.Projects;
    using skmMenu;
    using System.Resources;
    using System.Data;
    using System.IO;
    using CrystalDecisions.CrystalReports.Engine;
    using CrystalDecisions.Shared;
    using Modules.Projects;

    #endregion
    
    /// <summary>
    /// Présentation détailléé d'une fiche événement indésirable
    /// </summary>
    public class Modules_Projects_Controls_EventSheetDetail : System.Web.UI.UserControl
    {
        #region Variables

        protected ImageButton ImgBtnExport;
        protected Label LblTitle;
        protected skmMenu.Menu MnuDetail;
        protected Panel PnlMenu;
        protected Label LblDetail;
        protected DataList lstData;
        /// <summary>
        /// Container shown by the detail view (index 0) for the single-report DataList.
        /// </summary>
        protected Panel PnlView;
        protected Panel PnlDetail;
        protected Anthem.Label LblMaladieTitle;
        protected Anthem.DataList LstMaladie;
        protected Anthem.Panel PnlMaladieView;
        protected Anthem.Panel PnlMaladie;
        protected Anthem.Label LblTitleTraitemnt;
        protected Anthem.DataList LstTraitemnt;
        protected Anthem.Panel PnlViewTraitemnt;
        protected Anthem.Panel PnlTraitemnt;
        /// <summary>
        /// Report viewer that renders the session-held report document; it is rebound on every
        /// request in Page_Load.
        /// </summary>
        protected CrystalDecisions.Web.CrystalReportViewer CRVSheet;
        /// <summary>
        /// Container shown by the sheet view (index 1), the only view where the export button is
        /// visible.
        /// </summary>
        protected Anthem.Panel PnlFiche;

        #endregion

        #region Properties

        /// <summary>
        /// Identifiant du projet pour ce patient
        /// </summary>
        public string ProjectCode
        {
            // Backed by session key "D_ProjectCode", so every instance of this control in the same
            // session shares the value; a missing entry reads as an empty string.
            get
            {
                return (Session["D_ProjectCode"] == null) ? "" : Session["D_ProjectCode"].ToString();
            }
            set
            {
                Session["D_ProjectCode"] = value;
            }
        }

        /// <summary>
        /// Code patient
        /// </summary>
        public string PatientCode
        {
            // Session-backed like ProjectCode; an empty string means no patient has been received
            // yet.
            get
            {
                return (Session["D_PatientCode"] == null) ? "" : Session["D_PatientCode"].ToString();
            }
            set
            {
                Session["D_PatientCode"] = value;
            }
        }

        /// <summary>
        /// Identifiant de la fiche événement indésirable
        /// </summary>
        public string ReportCode
        {
            // Session-backed; FillFicheDataSource binds report data only when this is non-empty,
            // and Consommation compares it to decide whether the incoming keys are new.
            get
            {
                return (Session["D_ReportCode"] == null) ? "" : Session["D_ReportCode"].ToString();
            }
            set
            {
                Session["D_ReportCode"] = value;
            }
        }

        /// <summary>
        /// Identifiant de fiche évènement type Effet indésirable
        /// </summary>
        public string EventCode
        {
            // Session-backed; FillDetail uses it as the lookup key only for sheets whose family
            // code is "EFFECT".
            get
            {
                return (Session["D_EventCode"] == null) ? "" : Session["D_EventCode"].ToString();
            }
            set
            {
                Session["D_EventCode"] = value;
            }
        }

        /// <summary>
        /// Stored as a boxed DateTime. The getter turns it into a string and parses it back with
        /// Convert.ToDateTime, using the current culture; a missing entry reads as
        /// DateTime.MinValue.
        /// </summary>
        public DateTime CallDate
        {
            get
            {
                return (Session["D_CallDate"] == null) ? DateTime.MinValue : Convert.ToDateTime(Session["D_CallDate"].ToString());
            }
            set
            {
                Session["D_CallDate"] = value;
            }
        }

        /// <summary>
        /// Code de la famille de fiche de suivi
        /// </summary>
        public string FicheTypeCode
        {
            // Session-backed family code; "EFFECT" switches FillDetail to the lookup by event code
            // and call date.
            get
            {
                return (Session["D_FicheTypeCode"] == null) ? "" : Session["D_FicheTypeCode"].ToString();
            }
            set
            {
                Session["D_FicheTypeCode"] = value;
            }
        }

        /// <summary>
        /// Report document held in session so it lasts across requests. The getter creates and
        /// stores a new document whenever the entry is null, so reading it never yields null;
        /// assigning null clears the entry, and the next read creates a fresh one.
        /// </summary>
        public ReportDocument Etat
        {
            get
            {
                if (Session["D_Etat"] != null)
                {
                    return (ReportDocument)Session["D_Etat"];
                }
                else
                {
                    Session["D_Etat"] = new ReportDocument();
                    return (ReportDocument)Session["D_Etat"];
                }
            }
            set
            {
                Session["D_Etat"] = value;
            }
        }
        #endregion

        #region Connecteur

        /// <summary>
        /// Web-part consumer end of the "FournisseurConsommateur" connection. The six keys are
        /// copied only when the incoming report code differs from the stored one; a repeat of the
        /// same report code keeps the old values. Either way, the current view is redrawn. The
        /// index in Session["EventReportDetailNumControl"] must already hold an int, or the cast
        /// throws.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Projects.IPartageEventReport c)
        {
            //Contrôle le changement de fiche
            if (ReportCode != c.ReportCode)
            {
                FicheTypeCode = c.FicheTypeCode;
                ProjectCode = c.ProjectCode;
                PatientCode = c.PatientCode;
                ReportCode = c.ReportCode;
                EventCode = c.EventCode;
                CallDate = c.CallDate;
            }
            CheckMenu((int)Session["EventReportDetailNumControl"]);
        }

        #endregion

        #region Chargement de la page

        /// <summary>
        /// AddSurvol runs on every request. The menu, the first view and the authorization step run
        /// only on the first load, because later requests arrive through menu or connection events
        /// that redraw the view themselves.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            if (!Page.IsPostBack)
            {
                ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
                FillMenu();
                CheckMenu((int)Session["EventReportDetailNumControl"]);
                MenuAutorization();
            }
            // Rebinds the viewer to the session document on every request, postbacks included, so
            // it renders the report last built by FillFicheDataSource.
            CRVSheet.ReportSource = Etat;
            CRVSheet.DataBind();
        }

        /// <summary>
        /// Controle de l'autorisation des différentes actions
        /// </summary>
        private void MenuAutorization()
        {
        }

        #endregion

        #region Methodes

        /// <summary>
        /// Loads the current sheet and stores it as the only entry of
        /// Session["EventReportSelected"], then binds it to lstData and fills the captions. The
        /// sheet view, the report and Export all read that list, so this must run before
        /// FillFicheSession.
        /// </summary>
        private void FillDetail()
        {
            EventReport c = new EventReport();
            // "EFFECT" sheets are looked up by event code plus call date. Every other family is
            // looked up by patient, with an empty event code and the current time.
            if (FicheTypeCode == "EFFECT")
            {
                c = ProjectManager.EventReportGet("EventCode", ProjectCode, PatientCode, FicheTypeCode, EventCode, CallDate, Profile.Culture);
            }
            else
            {
                c = ProjectManager.EventReportGet("PatientCode", ProjectCode, PatientCode, FicheTypeCode, "", DateTime.Now, Profile.Culture);
            }

            // Copies the page theme onto the report so the bound template and the report can use
            // it.
            c.Theme = Page.Theme;

            //Remplit la session contenant les informations générales de la fiche
            ((List<EventReport>)Session["EventReportSelected"]).Clear();
            // The list is only cleared here, not created, so Session["EventReportSelected"] must
            // already hold a list. A result with an empty report code leaves it empty, and the
            // list is then hidden.
            if (!string.IsNullOrEmpty(c.ReportCode))
            {
                ((List<EventReport>)Session["EventReportSelected"]).Add(c);
            }

            if (((List<EventReport>)Session["EventReportSelected"]).Count != 0)
            {
                lstData.DataSource = ((List<EventReport>)Session["EventReportSelected"]);
                lstData.DataBind();
                // The list holds at most one report, so lstData has exactly one item and Items[0]
                // is that report's row. Each caption below is set only when the template contains
                // that label, so templates without some labels still work.
                lstData.Visible = true;

                //Libelles des champs
                if (lstData.Items[0].FindControl("LblFicheType") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblFicheType")).Text = Resources.Projects.LblFicheType + " : ";
                }
                if (lstData.Items[0].FindControl("LblPatientCode") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblPatientCode")).Text = Resources.Projects.LblPatient + " : ";
                }
                if (lstData.Items[0].FindControl("LblAge") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblAge")).Text = Resources.Projects.LblAge + " : ";
                }
                if (lstData.Items[0].FindControl("LblSexe") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblSexe")).Text = Resources.Projects.LblSexe + " : ";
                }
                if (lstData.Items[0].FindControl("LblDoctorName") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblDoctorName")).Text = Resources.Projects.LblDoctor + " : ";
                }
                if (lstData.Items[0].FindControl("LblCallDate") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblCallDate")).Text = Resources.Projects.LblCallDate + " : ";
                }
                if (lstData.Items[0].FindControl("LblEventLabel") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblEventLabel")).Text = Resources.Projects.LblIndesirableEvent + " : ";
                }
                if (lstData.Items[0].FindControl("LblEventBeginDate") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblEventBeginDate")).Text = Resources.Projects.LblIndesirableEventBeginDate + " : ";
                }
                if (lstData.Items[0].FindControl("LblEventEndDate") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblEventEndDate")).Text = Resources.Projects.LblIndesirableEventEndDate + " : ";
                } 
                if (lstData.Items[0].FindControl("LblProductLabel") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblProductLabel")).Text = Resources.Projects.LblINCRIMINEPRODUIT + " : ";
                }
                if (lstData.Items[0].FindControl("LblProductBeginDate") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblProductBeginDate")).Text = Resources.Projects.LblProductBeginDate + " : ";
                }
                if (lstData.Items[0].FindControl("LblProductEndDate") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblProductEndDate")).Text = Resources.Projects.LblProductEndDate + " : ";
                }
                if (lstData.Items[0].FindControl("LblGraviteFlagLabel") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblGraviteFlagLabel")).Text = Resources.Projects.LblGravite + " : ";
                }
                if (lstData.Items[0].FindControl("LblStatusLabel") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblStatusLabel")).Text = Resources.Projects.LblStatus + " : ";
                }
                if (lstData.Items[0].FindControl("LblRelatedEffect") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblRelatedEffect")).Text = Resources.Projects.LblRelatedEffect + " : ";
                }
                //Date et auteur de saisie
                if (lstData.Items[0].FindControl("LblCreatedBy") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblCreatedBy")).Text = Resources.Commun.LblCreatedBy + " : ";
                }
                if (lstData.Items[0].FindControl("LblCreatedDate") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblCreatedDate")).Text = Resources.Commun.LblAt + " : ";
                }
                if (lstData.Items[0].FindControl("LblModifiedBy") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblModifiedBy")).Text = Resources.Commun.LblModifiedBy + " : ";
                }
                if (lstData.Items[0].FindControl("LblModifiedDate") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblModifiedDate")).Text = Resources.Commun.LblAt + " : ";
                }
            }
            else
            {
                lstData.Visible = false;
            }
            // Anthem flag that re-renders the list after an asynchronous callback; without it,
            // changes made during a callback would not reach the browser.
            lstData.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Remplit les informations de l'onglet maladie de la fiche
        /// </summary>
        private void FillDetailMaladie()
        {
            DataTable data = new DataTable();
            // Fetches the "Maladie" form choices for the session project and patient; the
            // remaining filters are passed as empty strings and 0.
            data = ProjectManager.FormDataChoicesList("Maladie", ProjectCode, PatientCode, "", 0, "", "", "", "");
            // No rows hides the list rather than showing an empty one.
            if (data.Rows.Count != 0)
            {
                LstMaladie.DataSource = data;
                LstMaladie.DataBind();

                LstMaladie.Visible = true;

            }
            else
            {
                LstMaladie.Visible = false;
            }
            // Re-renders after an Anthem callback, the same way as lstData.
            LstMaladie.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Remplit les informations de l'onglet traitment de la fiche
        /// </summary>
        private void FillDetailTraitement()
        {
            DataTable data = new DataTable();
            // Same query as FillDetailMaladie, but for the "Traitement" form choices.
            data = ProjectManager.FormDataChoicesList("Traitement", ProjectCode, PatientCode, "", 0, "", "", "", "");
            if (data.Rows.Count != 0)
            {
                LstTraitemnt.DataSource = data;
                LstTraitemnt.DataBind();

                LstTraitemnt.Visible = true;

            }
            else
            {
                LstTraitemnt.Visible = false;
            }
            // Re-renders after an Anthem callback.
            LstTraitemnt.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Builds one root item showing a down-arrow image, with four sub-items. Their command
        /// names match the cases in MnuDetail_MenuItemClick. Their order 0 to 3 matches the
        /// CheckMenu indices, which GetSelectedMenuItem also uses to read the title, so reordering
        /// them changes which caption is shown for a view. Session["SitePath"] must be set.
        /// </summary>
        private void FillMenu()
        {
            Objects.Commun.Commun.SetStyleMnuCmd(MnuDetail);

            //Ajout du menu racine
            MnuDetail.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));

            MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuViewDetail, "Detail"));
            MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Projects.MnuViewSheet, "Sheet"));
            MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Projects.MnuTraitement, "Traitement"));
            MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Projects.MnuMaladie, "Maladie"));
        }

        /// <summary>
        /// Uses the text of the sub-item at the same index as the view title. Example: index 2
        /// gives the treatment caption, and index 4 exceeds the four sub-items and gives an empty
        /// title.
        /// </summary>
        private void GetSelectedMenuItem(int numcontrol)
        {
            if (MnuDetail.Items[0].SubItems.Count > numcontrol)
            {
                LblTitle.Text = MnuDetail.Items[0].SubItems[numcontrol].Text ?? "";
            }
            else
            {
                LblTitle.Text = "";
            }
        }

        /// <summary>
        /// Fills the data of the requested view and makes its panel the only one visible. The
        /// export button is shown only on the sheet view. An index outside 0 to 3 changes no panel
        /// and only resets the title.
        /// </summary>
        private void CheckMenu(int numControl)
        {
            switch (numControl)
            {
                //Detail
                case 0:
                    FillDetail();

                    PnlDetail.Visible = true;
                    PnlFiche.Visible = false;
                    PnlMaladie.Visible = false;
                    PnlTraitemnt.Visible = false;

                    ImgBtnExport.Visible = false;
                    break;
                //Fiche
                case 1:
                    // Order matters here. FillDetail refreshes EventReportSelected,
                    // FillFicheSession builds detail rows for each report in it, and
                    // FillFicheDataSource binds both to the report.
                    FillDetail();
                    FillFicheSession();
                    FillFicheDataSource();

                    PnlFiche.Visible = true;

                    PnlDetail.Visible = false;
                    PnlMaladie.Visible = false;
                    PnlTraitemnt.Visible = false;

                    ImgBtnExport.Visible = true;
                    break;
           
                //Traitement
                case 2:
                    // The treatment and disease views do not call FillDetail, so
                    // EventReportSelected keeps whatever the last detail or sheet view loaded.
                    FillDetailTraitement();
                    PnlTraitemnt.Visible = true;

                    PnlMaladie.Visible = false;
                    PnlFiche.Visible = false;
                    PnlDetail.Visible = false;

                    ImgBtnExport.Visible = false;
                    break;
                //Maladie
                case 3:
                    FillDetailMaladie();
                    PnlMaladie.Visible = true;

                    PnlFiche.Visible = false;
                    PnlDetail.Visible = false;
                    PnlTraitemnt.Visible = false;

                    ImgBtnExport.Visible = false;
                    break;
            }
            GetSelectedMenuItem(numControl);
        }
        #endregion

        #region Evènements

        /// <summary>
        /// Stores the chosen index in session before drawing, so later loads and incoming
        /// connection data reopen the same view. An unknown command name changes nothing.
        /// </summary>
        protected void MnuDetail_MenuItemClick(object sender, MenuItemClickEventArgs e)
        {
            switch (e.CommandName)
            {
                case "Detail":
                    Session["EventReportDetailNumControl"] = 0;
                    CheckMenu((int)Session["EventReportDetailNumControl"]);
                    break;
                case "Sheet":
                    Session["EventReportDetailNumControl"] = 1;
                    CheckMenu((int)Session["EventReportDetailNumControl"]);
                    break;
                case "Traitement":
                    Session["EventReportDetailNumControl"] = 2;
                    CheckMenu((int)Session["EventReportDetailNumControl"]);
                    break;
                case "Maladie":
                    Session["EventReportDetailNumControl"] = 3;
                    CheckMenu((int)Session["EventReportDetailNumControl"]);
                    break;
            }
        }
        #endregion

        /// <summary>
        /// Writes reference labels into report text objects named "FieldName" plus the label's
        /// position in lstref, so the caller's sort order decides which label lands where.
        /// Positions not mapped below give no object and are skipped.
        /// </summary>
        private void FillFilters(CrystalDecisions.CrystalReports.Engine.ReportDocument etat, List<Objects.Commun.Reference> lstref)
        {
            // Position of the current reference in lstref; it advances once per item, on success
            // and on failure alike.
            int cmp = 0;
            foreach (Objects.Commun.Reference item in lstref)
            {
                try
                {

                    CrystalDecisions.CrystalReports.Engine.TextObject txt = null;



                    // These positions are text objects of the main report. Example: the third
                    // reference (position 2) sets main-report object "FieldName2", while the
                    // seventh (position 6) goes to subreport "ReportDetailSexe" object
                    // "FieldName6".
                    if (cmp == 0 || cmp == 1 || cmp == 2 || cmp == 3 || cmp == 4 || cmp == 5 || cmp == 7 || cmp == 8 || cmp == 9 || cmp == 10 || cmp == 12 || cmp == 13 || cmp == 14 || cmp == 15 || cmp == 20 || cmp == 21)
                    {

                        txt = (CrystalDecisions.CrystalReports.Engine.TextObject)etat.ReportDefinition.ReportObjects["FieldName" + cmp.ToString()];

                    }
                    else if (cmp == 6)
                    {

                        txt = (CrystalDecisions.CrystalReports.Engine.TextObject)etat.Subreports["ReportDetailSexe"].ReportDefinition.ReportObjects["FieldName" + cmp.ToString()];

                    }
                    else if (cmp == 11)
                    {

                        txt = (CrystalDecisions.CrystalReports.Engine.TextObject)etat.Subreports["ReportDetailEvolution"].ReportDefinition.ReportObjects["FieldName" + cmp.ToString()];

                    }
                    else if (cmp == 16 || cmp == 17 || cmp == 18)
                    {

                        txt = (CrystalDecisions.CrystalReports.Engine.TextObject)etat.Subreports["ReportDetailTratement"].ReportDefinition.ReportObjects["FieldName" + cmp.ToString()];

                    }
                    else if (cmp == 19)
                    {

                        txt = (CrystalDecisions.CrystalReports.Engine.TextObject)etat.Subreports["EventReportDetailMaladie"].ReportDefinition.ReportObjects["FieldName" + cmp.ToString()];

                    }
                    else if (cmp == 22)
                    {

                        txt = (CrystalDecisions.CrystalReports.Engine.TextObject)etat.Subreports["EventReportDetailEffet"].ReportDefinition.ReportObjects["FieldName" + cmp.ToString()];

                    }
                    // Stays null for any position 23 or higher, so extra references are ignored.
                    if (txt != null)
                    {
                        txt.Text = item.Label.ToString();
                    }
                    cmp = cmp + 1;

                }
                catch
                {
                    // A missing object, a failed cast or a null label is swallowed, and the
                    // position still advances so the following labels keep their slots.
                    cmp = cmp + 1;
                }
            }
        }

        /// <summary>
        /// Remplit la session contenant les données de la fiche de suivi
        /// </summary>
        private void FillFicheSession()
        {
            //Initialisation
            Session["EventReportDetailList"] = ProjectManager.EventReportsDetailList("ReportCode", ProjectCode, ReportCode, PatientCode, "", Profile.Culture);
            // The detail list was just reloaded from stored rows for this report. The effect list
            // restarts empty on each call, so repeated calls from CheckMenu and Export do not pile
            // up rows.
            Session["EventReportDetailEffetList"] = new List<Objects.Projects.EventReportsDetail>();

            //Charger la liste des mot-clés
            List<Objects.Commun.Reference> lref = new List<Objects.Commun.Reference>();
            // The five candidate lists are fetched once, before the loop: SEXE, OUINON and the
            // "AllEffectKey" EVENTFICHELABEL references, plus the EVOLUTION and GRAVITE
            // referentials.
            lref = CommunManager.ReferencesList("AllKey", Profile.Culture, "", "SEXE");

            //Charger la liste des mot-clés
            List<Objects.Commun.Referenciel> lrefl = new List<Objects.Commun.Referenciel>();
            lrefl = CommunManager.ReferencielsList("AllKey", "", "EVOLUTION");


            List<Objects.Commun.Reference> lrefS = new List<Objects.Commun.Reference>();
            lrefS = CommunManager.ReferencesList("AllKey", Profile.Culture, "", "OUINON");



            List<Objects.Commun.Reference> lrefm = new List<Objects.Commun.Reference>();
            lrefm = CommunManager.ReferencesList("AllEffectKey", Profile.Culture, "", "EVENTFICHELABEL");




            List<Objects.Commun.Referenciel> lreflo = new List<Objects.Commun.Referenciel>();
            lreflo = CommunManager.ReferencielsList("AllKey", "", "GRAVITE");





            //remplir dataList il faut prendre toutes les valeurs pour chaque patient(for)
            foreach (Objects.Projects.EventReport o in ((List<Objects.Projects.EventReport>)Session["EventReportSelected"]))
            {
                // For each selected report, rows holding the report's own values are added with
                // Flag false. Then every candidate choice is added with Flag true, unless a row
                // with the same project, report, patient, keyword and code already exists.
                o.Theme = Profile.Theme;
                DataTable data = new DataTable();
                // The query uses the control's session keys, not the loop report's, and runs again
                // on every pass of the loop.
                data = ProjectManager.FormDataChoicesList("Maladie", ProjectCode, PatientCode, "", 0, "", "", "", "");
                foreach (DataRow item in data.Rows)
                {
                    Objects.Projects.EventReportsDetail obj = new Objects.Projects.EventReportsDetail();
                    obj.ProjectCode = o.ProjectCode;
                    obj.PatientCode = o.PatientCode;
                    obj.ReportCode = o.ReportCode;
                    obj.KeyWord = "MALADIE";
                    obj.FieldCode = item["ChoiceCode"].ToString();
                    obj.FieldLabel = item["ChoiceValue"].ToString();
                    obj.Flag = false;
                    obj.Theme = Profile.Theme;
                    ((List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailList"]).Add(obj);

                }

                DataTable datat = new DataTable();
                datat = ProjectManager.FormDataChoicesList("Traitement", ProjectCode, PatientCode, "", 0, "", "", "", "");
                foreach (DataRow item in datat.Rows)
                {
                    Objects.Projects.EventReportsDetail obj = new Objects.Projects.EventReportsDetail();
                    obj.ProjectCode = o.ProjectCode;
                    obj.PatientCode = o.PatientCode;
                    obj.ReportCode = o.ReportCode;
                    obj.KeyWord = "TRAITEMENT";
                    obj.FieldCode = item["ChoiceCode"].ToString();
                    obj.FieldLabel = item["ChoiceValue"].ToString();
                    // Both dates are parsed from their string form, so a treatment row with an
                    // empty or unparsable date throws here and stops the fill.
                    obj.BeginDate = Convert.ToDateTime(item["FormDateBegin"].ToString());
                    obj.EndDate = Convert.ToDateTime(item["FormDateEnd"].ToString());
                    obj.Flag = false;
                    obj.Theme = Profile.Theme;
                    ((List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailList"]).Add(obj);

                }

                // Sex value recorded on the report, added unconditionally with Flag false.
                Objects.Projects.EventReportsDetail efa4 = new Objects.Projects.EventReportsDetail();
                efa4.ProjectCode = o.ProjectCode;
                efa4.PatientCode = o.PatientCode;
                efa4.ReportCode = o.ReportCode;
                efa4.KeyWord = "SEXE";
                efa4.FieldCode = o.SexCode;
                efa4.FieldLabel = o.SexLabel;
                efa4.Flag = false;
                efa4.Theme = Profile.Theme;
                ((List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailList"]).Add(efa4);

                //Reference Fille
                foreach (Objects.Commun.Reference item in lref)
                {
                    // Sex candidates. ExistField compares against the rows added so far, so only
                    // the first of any duplicate keyword and code pair is kept.
                    Objects.Projects.EventReportsDetail efr4 = new Objects.Projects.EventReportsDetail();
                    efr4.ProjectCode = o.ProjectCode;
                    efr4.PatientCode = o.PatientCode;
                    efr4.ReportCode = o.ReportCode;
                    efr4.KeyWord = item.KeyWord;
                    efr4.FieldCode = item.Code;
                    efr4.FieldLabel = item.Label;
                    efr4.Flag = true;
                    efr4.Theme = Profile.Theme;
                    if (!ExistField(efr4.ProjectCode, efr4.ReportCode, efr4.PatientCode, efr4.KeyWord, efr4.FieldCode))
                    {
                        ((List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailList"]).Add(efr4);
                    }
                }

                //Referenciel Fille
                foreach (Objects.Commun.Referenciel item in lrefl)
                {
                    // Evolution referential entries, added with Flag true under the same duplicate
                    // check.
                    Objects.Projects.EventReportsDetail efr4 = new Objects.Projects.EventReportsDetail();
                    efr4.ProjectCode = o.ProjectCode;
                    efr4.PatientCode = o.PatientCode;
                    efr4.ReportCode = o.ReportCode;
                    efr4.KeyWord = item.KeyWord;
                    efr4.FieldCode = item.Code;
                    efr4.FieldLabel = item.Label;
                    efr4.Flag = true;
                    efr4.Theme = Profile.Theme;
                    if (!ExistField(efr4.ProjectCode, efr4.ReportCode, efr4.PatientCode, efr4.KeyWord, efr4.FieldCode))
                    {
                        ((List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailList"]).Add(efr4);
                    }
                }

                // The report's gravity yes/no value, added unconditionally under keyword "OUINON"
                // with Flag false.
                Objects.Projects.EventReportsDetail efa4o = new Objects.Projects.EventReportsDetail();
                efa4o.ProjectCode = o.ProjectCode;
                efa4o.PatientCode = o.PatientCode;
                efa4o.ReportCode = o.ReportCode;
                efa4o.KeyWord = "OUINON";
                efa4o.FieldCode = o.GraviteFlagCode;
                efa4o.FieldLabel = o.GraviteFlagLabel;
                efa4o.Flag = false;
                efa4o.Theme = Profile.Theme;
                ((List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailList"]).Add(efa4o);

                foreach (Objects.Commun.Reference item in lrefS)
                {
                    // Yes/no candidates, deduplicated against the detail list.
                    Objects.Projects.EventReportsDetail efr4o = new Objects.Projects.EventReportsDetail();
                    efr4o.ProjectCode = o.ProjectCode;
                    efr4o.PatientCode = o.PatientCode;
                    efr4o.ReportCode = o.ReportCode;
                    efr4o.KeyWord = item.KeyWord;
                    efr4o.FieldCode = item.Code;
                    efr4o.FieldLabel = item.Label;
                    efr4o.Flag = true;
                    efr4o.Theme = Profile.Theme;
                    if (!ExistField(efr4o.ProjectCode, efr4o.ReportCode, efr4o.PatientCode, efr4o.KeyWord, efr4o.FieldCode))
                    {
                        ((List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailList"]).Add(efr4o);
                    }
                }

                //Referenciel Fille
                foreach (Objects.Commun.Referenciel item in lreflo)
                {
                    // Gravity referential entries, deduplicated the same way.
                    Objects.Projects.EventReportsDetail efr4 = new Objects.Projects.EventReportsDetail();
                    efr4.ProjectCode = o.ProjectCode;
                    efr4.PatientCode = o.PatientCode;
                    efr4.ReportCode = o.ReportCode;
                    efr4.KeyWord = item.KeyWord;
                    efr4.FieldCode = item.Code;
                    efr4.FieldLabel = item.Label;
                    efr4.Flag = true;
                    efr4.Theme = Profile.Theme;
                    if (!ExistField(efr4.ProjectCode, efr4.ReportCode, efr4.PatientCode, efr4.KeyWord, efr4.FieldCode))
                    {
                        ((List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailList"]).Add(efr4);
                    }
                }

                // The related-effect value goes to the separate effect list, which feeds subreport
                // 0, not to the main detail list.
                Objects.Projects.EventReportsDetail efa4oE = new Objects.Projects.EventReportsDetail();
                efa4oE.ProjectCode = o.ProjectCode;
                efa4oE.PatientCode = o.PatientCode;
                efa4oE.ReportCode = o.ReportCode;
                efa4oE.KeyWord = "EVENTFICHELABEL";
                efa4oE.FieldCode = o.RelatedEffectCode;
                efa4oE.FieldLabel = o.RelatedEffectLabel;
                efa4oE.Flag = false;
                efa4oE.Theme = Profile.Theme;
                ((List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailEffetList"]).Add(efa4oE);

                foreach (Objects.Commun.Reference item in lrefm)
                {
                    // Effect label candidates. They are checked with ExistEffectField, because
                    // duplicates must be tested against the effect list, not the detail list.
                    Objects.Projects.EventReportsDetail efr4E = new Objects.Projects.EventReportsDetail();
                    efr4E.ProjectCode = o.ProjectCode;
                    efr4E.PatientCode = o.PatientCode;
                    efr4E.ReportCode = o.ReportCode;
                    efr4E.KeyWord = item.KeyWord;
                    efr4E.FieldCode = item.Code;
                    efr4E.FieldLabel = item.Label;
                    efr4E.Flag = true;
                    efr4E.Theme = Profile.Theme;
                    if (!ExistEffectField(efr4E.ProjectCode, efr4E.ReportCode, efr4E.PatientCode, efr4E.KeyWord, efr4E.FieldCode))
                    {
                        ((List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailEffetList"]).Add(efr4E);
                    }
                }


            }
        }

        /// <summary>
        /// Linear scan of the effect list matching all five keys. It also rewrites the theme of
        /// every row it passes, so the profile theme ends up on every row scanned.
        /// </summary>
        private bool ExistEffectField(string projectCode, string reportCode, string patientCode, string keyWord, string filed)
        {
            foreach (Objects.Projects.EventReportsDetail o in (List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailEffetList"])
            {
                o.Theme = Profile.Theme;
                if (o.ProjectCode == projectCode && o.ReportCode == reportCode && o.PatientCode == patientCode && o.KeyWord == keyWord && o.FieldCode == filed)
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Same five-key scan over the main detail list, also rewriting the theme of each row
        /// scanned. Each call costs one pass, so building the list costs time that grows with the
        /// square of its size.
        /// </summary>
        private bool ExistField(string projectCode, string reportCode, string patientCode, string keyWord, string filed)
        {         
                foreach (Objects.Projects.EventReportsDetail o in (List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailList"])
                {
                    o.Theme = Profile.Theme;
                    if (o.ProjectCode == projectCode && o.ReportCode == reportCode && o.PatientCode == patientCode && o.KeyWord == keyWord && o.FieldCode == filed)
                    {
                        return true;
                    }
                }
                return false;
        }


        /// <summary>
        /// Reloads the sheet template into a fresh document and binds the session lists to it. This
        /// runs on every visit to the sheet view and before every file export.
        /// </summary>
        private void FillFicheDataSource()
        {          
            //Modele de l'etat
            String Mst;
            Mst = "/" + Session["SitePath"].ToString() + "/Reports/Projects/EventSheet.rpt";
            if (Etat != null)
            {
                // The previous document is closed and disposed before the reload. Setting it to
                // null clears the session entry, so the getter below creates a new document.
                Etat.Close();
                Etat.Dispose();
                Etat = null;
            }
            if (Etat == null)
            {
                Etat = new ReportDocument();
            }
            //Chemin physique du modele
            string Path;
            Path = Server.MapPath(Mst);
            // Load needs the physical path that MapPath gives, not the site-relative one.
            Etat.Load(Path);

            if (ReportCode != "")
            {
                // Data is bound only when a report code is known; otherwise the template is loaded
                // and the viewer is hidden.
                Etat.SetDataSource(((List<Objects.Projects.EventReport>)Session["EventReportSelected"]));
                // Subreport slots depend on the template's order: slot 0 takes the effect rows,
                // and slots 1 to 6 all take the same shared detail list.
                Etat.Subreports[0].SetDataSource(((List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailEffetList"]));
                Etat.Subreports[1].SetDataSource(((List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailList"]));
                Etat.Subreports[2].SetDataSource(((List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailList"]));
                Etat.Subreports[3].SetDataSource(((List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailList"]));
                Etat.Subreports[4].SetDataSource(((List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailList"]));
                Etat.Subreports[5].SetDataSource(((List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailList"]));
                Etat.Subreports[6].SetDataSource(((List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailList"]));
                //Charger la liste des mot-clés
                List<Objects.Commun.Reference> lref = new List<Objects.Commun.Reference>();
                // Fetches the EVENTFICHELABEL captions for the current culture.
                lref = CommunManager.ReferencesList("AllKey", Profile.Culture, "", "EVENTFICHELABEL");
                //Charger dans l'ordre des caractères
                lref.Sort(new Objects.Commun.ReferenceCollection(System.Web.UI.WebControls.SortDirection.Ascending.ToString(), "Code"));

                // The sort by Code just above fixes each label's position, which FillFilters maps
                // to the "FieldName" objects.
                FillFilters(Etat, lref);
                CRVSheet.Visible = true;
            }
            else
            {
                CRVSheet.Visible = false;
            }
            // Bound again here so a view change within a callback shows the new document without
            // waiting for the next Page_Load.
            CRVSheet.ReportSource = Etat;
            CRVSheet.DataBind();
        }

        /// <summary>
        /// Empties the effect list, then hands Export to OptionSheet as a delegate, so the option
        /// window can run it after the user picks the export settings.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            ((List<Objects.Projects.EventReportsDetail>)Session["EventReportDetailEffetList"]).Clear();

            BLL.Delegate Del = new BLL.Delegate(Export);
            OptionSheet(Del);
        }

        /// <summary>
        /// Stores the delegate on the session Message object, which must already exist, and marks
        /// it as "FUNCTION". The option window opens only when Session["EventReportList"] is
        /// non-empty; otherwise an alert says there is no data to print.
        /// </summary>
        public void OptionSheet(BLL.Delegate function)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Function = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTION";

            if (((List<Objects.Projects.EventReport>)Session["EventReportList"]).Count != 0)
            {
                // Opens the option window through Anthem client script, since a callback cannot
                // open a window directly.
                Anthem.Manager.AddScriptForClientSideEval("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ExportEventSheetOption.aspx','Option','left=300,top=150,width=350,height=215,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
                return;
            }
            else
            {
                MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
                return;
            }
        }

        /// <summary>
        /// Rebuilds the detail lists, applies the export options from session, then opens the
        /// export page or writes a file. SelectedIsEmpty, SelectedIsColor, SelectedIsSaveCopy and
        /// SelectedIsJoin must hold bools, or the casts throw.
        /// </summary>
        public void Export()
        {

            FillFicheSession();

            //Gérer couleur fiche vierge
            foreach (Objects.Projects.EventReport o in ((List<Objects.Projects.EventReport>)HttpContext.Current.Session["EventReportSelected"]))
            {
                // On the report, Flag is set both ways from SelectedIsEmpty; on detail rows it is
                // only ever raised to true. Example: empty=true and color=false gives every report
                // and row Flag true and Theme "WHITE".
                if ((bool)Session["SelectedIsEmpty"] == true)
                {
                    o.Flag = true;
                }
                else
                {
                    o.Flag = false;
                }

                if ((bool)Session["SelectedIsColor"] == false)
                {
                    o.Theme = "WHITE";
                }
            }

            //Gérer couleur champ vide
            foreach (Objects.Projects.EventReportsDetail o in ((List<Objects.Projects.EventReportsDetail>)HttpContext.Current.Session["EventReportDetailList"]))
            {
                if ((bool)Session["SelectedIsEmpty"] == true)
                {
                    o.Flag = true;
                }

                if ((bool)Session["SelectedIsColor"] == false)
                {
                    o.Theme = "WHITE";
                }
            }
              // Same option handling for the effect rows rebuilt by FillFicheSession.
              foreach (Objects.Projects.EventReportsDetail o in ((List<Objects.Projects.EventReportsDetail>)HttpContext.Current.Session["EventReportDetailEffetList"]))
              {
                if ((bool)Session["SelectedIsEmpty"] == true)
                {
                    o.Flag = true;
                }

                if ((bool)Session["SelectedIsColor"] == false)
                {
                    o.Theme = "WHITE";
                }
            }

              // The "CRYSTALREPORT" type only opens the export page in a new window and writes no
              // file here.
              if (Session["SelectedExportType"].ToString() == "CRYSTALREPORT")
              {
                  Anthem.Manager.AddScriptForClientSideEval("gobjWin=window.open(\"/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ExportSheet.aspx\",'Export','left=0,top=0,width=1000,height=700,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=1');");
              }
              else
              {
                  // Rebuilds the report so it uses the lists just adjusted for the empty and color
                  // options.
                  FillFicheDataSource();

                  string txtFileName = GetFileName();
                  // Name for the saved copy. Example: patient "P01" with PDF gives
                  // "1@PATIENT@P01@Fiche-Evenement-Indesirable.pdf".
                  string NewFileName = "1@PATIENT@" + PatientCode + "@Fiche-Evenement-Indesirable";

                  //Extension dépend du type d'export....
                  switch (Session["SelectedExportType"].ToString())
                  {
                      // "PRINT" also produces a PDF. An unknown type adds no extension and leaves
                      // the document's export format unchanged.
                      case "EXCEL":
                          txtFileName = txtFileName + ".xls";
                          NewFileName = NewFileName + ".xls";
                          break;
                      case "WORD":
                          txtFileName = txtFileName + ".doc";
                          NewFileName = NewFileName + ".doc";
                          break;
                      case "PDF":
                          txtFileName = txtFileName + ".pdf";
                          NewFileName = NewFileName + ".pdf";
                          break;
                      case "PRINT":
                          txtFileName = txtFileName + ".pdf";
                          NewFileName = NewFileName + ".pdf";
                          break;
                  }

                  // The temp file is written under Upload/Temp, and the optional copy goes under
                  // Upload/Doc/<ProjectCode> with the readable name.
                  txtFileName = Objects.Commun.Commun.CreateNameFile(txtFileName);

                  //Chemin du fichier export
                  string FicExport1 = "/" + HttpContext.Current.Session["SitePath"].ToString() + "/Upload/Temp/" + txtFileName;

                  //Chemin du fichier physique
                  string FicExport = HttpContext.Current.Server.MapPath(FicExport1);

                  //chemin de la copie
                  string CopyFile1 = "/" + HttpContext.Current.Session["SitePath"].ToString() + "/Upload/Doc/" + ProjectCode + "/" + NewFileName;

                  string CopyFile = HttpContext.Current.Server.MapPath(CopyFile1);

                  //Export
                  try
                  {
                      //Options de départ
                      ExportOptions CrExportOptions = new ExportOptions();
                      // The disk options are built separately and attached to the document's own
                      // export options below.
                      DiskFileDestinationOptions CrDiskFileDestinationOptions = new DiskFileDestinationOptions();
                      // Works on the document's own ExportOptions object, so the format and
                      // destination set below are the ones Etat.Export() uses.
                      CrExportOptions = Etat.ExportOptions;

                      //selon le type d'export
                      switch (Session["SelectedExportType"].ToString())
                      {
                          case "EXCEL":
                              CrExportOptions.ExportFormatType = ExportFormatType.Excel;
                              break;
                          case "WORD":
                              CrExportOptions.ExportFormatType = ExportFormatType.WordForWindows;
                              break;
                          case "PDF":
                              CrExportOptions.ExportFormatType = ExportFormatType.PortableDocFormat;
                              break;
                          case "PRINT":
                              CrExportOptions.ExportFormatType = ExportFormatType.PortableDocFormat;
                              break;
                      }

                      //Sur disque
                      CrExportOptions.ExportDestinationType = ExportDestinationType.DiskFile;

                      //Indiquer le chemin du fichier
                      CrDiskFileDestinationOptions.DiskFileName = FicExport;
                      CrExportOptions.DestinationOptions = CrDiskFileDestinationOptions;

                      //Export
                      Etat.Export();

                      //Suppression de la copie
                      if ((bool)Session["SelectedIsSaveCopy"] == true)
                      {
                          // File.Copy without overwrite throws when the target exists, so any
                          // earlier copy is deleted first. A missing Upload/Doc folder for the
                          // project throws instead, and the error is reported by the catch below.
                          File.Delete(CopyFile);
                      }

                      //Copie du fichier
                      if ((bool)Session["SelectedIsSaveCopy"] == true)
                      {
                          File.Copy(FicExport, CopyFile);
                      }


                      //Ouverture du fichier
                      if (Session["SelectedExportType"].ToString() != "CRYSTALREPORT")
                      {
                          // Without attaching to mail, the exported file is opened directly. With
                          // it, the JoinMail page is given the temp file name in a tiny window
                          // placed off screen.
                          if ((bool)Session["SelectedIsJoin"] == false)
                          {
                              Anthem.Manager.AddScriptForClientSideEval("window.open (\"" + FicExport1 + " \",'Excel','left=0,top=0,width=1000,height=700,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=1');");
                          }
                          else
                          {
                              //Redirection
                              Anthem.Manager.AddScriptForClientSideEval("window.open(\"/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/JoinMail.aspx?FileName=" + txtFileName + "\",'JoinMail','left=10000,top=10000,width=10,height=10,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
                          }
                      }
                  }
                  catch (Exception ex)
                  {
                      // Any export, delete or copy failure is reported to the user as an alert
                      // with the exception message, and is not rethrown.
                      MessageManager.AlertMsg(ex.Message);
                  }
              }
        }

        /// <summary>
        /// Calls ClearTemp for the user first, then returns the user name plus the page title text
        /// after the last colon, skipping the colon and the character after it. Example: user
        /// "user1" and title "Projets : Fiche" give "user1_Fiche". A title with no colon loses only
        /// its first character.
        /// </summary>
        private string GetFileName()
        {
            Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name);
            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }

        /// <summary>
        /// Typed access to the current profile, which supplies the culture for lookups and the
        /// theme copied onto rows.
        /// </summary>
        protected ProfileCommon Profile
        {
            get
            {
                return (ProfileCommon)this.Context.Profile;
            }
        }

        /// <summary>
        /// Typed access to the current application instance through the generated application
        /// class.
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }

    }
}
