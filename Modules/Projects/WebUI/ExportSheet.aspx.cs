/*
 * Shows an event sheet as a Crystal report built from session data. On first load,
 * FillFicheDataSource disposes any report left in session and loads the .rpt file. It feeds the
 * main report and six subreports from session lists, then sets field captions through FillFilters
 * from culture-specific references sorted by code. The ReportDocument lives in session through
 * _etat, and every load binds the viewer to it, so postbacks reuse the report built on first load.
 */
namespace Modules.Projects.WebUI
{
    using System;
    using System.Collections.Generic;
    using System.Web;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using Crystal = CrystalDecisions.CrystalReports.Engine;
    using Objects.Commun;
    using Objects.Projects;



    public class Modules_Projects_WebUI_ExportSheet : System.Web.UI.Page, IRequiresSessionState
    {
        protected CrystalDecisions.Web.CrystalReportViewer CrystalReportViewer1;
        protected Panel Panel1;
       
        /// <summary>
        /// Held in the session, so the viewer's postbacks show this user's report.
        /// </summary>
        Crystal.ReportDocument _etat
        {
            // This returns null when nothing is stored yet, and the cast throws if another type
            // sits under this key.
            get { return (Crystal.ReportDocument)Session["ExportSheet.Report"]; }
            set { Session["ExportSheet.Report"] = value; }
        }

        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }

        protected global::ASP.global_asax ApplicationInstance
        {
            get { return (global::ASP.global_asax)this.Context.ApplicationInstance; }
        }
        
        protected void Page_Load(object sender, EventArgs e)
        {
            // Only the first request rebuilds the report; postbacks keep the session copy, which
            // holds the session lists as they were at that time.
            if (!IsPostBack)
            {
                FillFicheDataSource();
            }
            // The viewer is bound on every load, postbacks included, to the report held in
            // session.
            this.CrystalReportViewer1.ReportSource = _etat;
            this.CrystalReportViewer1.DataBind();
        }

        /// <summary>
        /// Remplit les labels des champs sur le rapport
        /// </summary>
        /// <param name="etat">Etat</param>
        /// <param name="lstref">liste des references à mettre sur les champs de l'etat</param>
        private void FillFilters(Crystal.ReportDocument etat, List<Reference> lstref)
        {
            // i is the reference's position in the sorted list and selects the text object named
            // "FieldName" plus i.
            int i = 0;
            foreach(Reference ref1 in lstref)
            {
                try
                {
                    Crystal.TextObject objtext = null;
                    // The positions listed here live on the main report, while 6, 11, 16 to 18 and
                    // 19 live in named subreports. Any other position, 22 and up, leaves objtext
                    // null and sets no caption. Example: the seventh reference (i = 6) captions
                    // FieldName6 in ReportDetailSexe.
                    if (i == 0 || i == 1 || i == 2 || i == 3 || i == 4 || i == 5 || i == 7 || i == 8 || i == 9 || i == 10 ||
                        i == 12 || i == 13 || i == 14 || i == 15 || i == 20 || i == 21)
                    {
                        objtext = (Crystal.TextObject)etat.ReportDefinition.ReportObjects["FieldName" + i.ToString()];
                    }
                    else if (i == 6)
                    {
                        objtext = (Crystal.TextObject)
                        etat.Subreports["ReportDetailSexe"].ReportDefinition.ReportObjects["FieldName" + i.ToString()];
                    }
                    else if (i == 11)
                    {
                        objtext = (Crystal.TextObject)
                        etat.Subreports["ReportDetailEvolution"].ReportDefinition.ReportObjects["FieldName" + i.ToString()];

                    }
                    else if (i == 16 || i == 17 || i == 18)
                    {
                        objtext = (Crystal.TextObject)
                        etat.Subreports["ReportDetailTratement"].ReportDefinition.ReportObjects["FieldName" + i.ToString()];
                    }
                    else if (i == 19)
                    {
                        objtext = (Crystal.TextObject)
                        etat.Subreports["EventReportDetailMaladie"].ReportDefinition.ReportObjects["FieldName" + i.ToString()];
                    }

                    if (objtext != null)
                        objtext.Text = ref1.Label.ToString();
                    // i advances after each reference, so captions map by position, not by code
                    // value.
                    i++;
                }
                catch {i++;}
            }

           

        }

        /// <summary>
        /// Sources des données
        /// </summary>
        private void FillFicheDataSource()
        {
            // This requires Session["SitePath"] to be set, because ToString on a missing value
            // throws; for example, SitePath "app" gives "/app/Reports/Projects/EventSheet.rpt".
            string i = "/" + Session["SitePath"].ToString() + "/Reports/Projects/EventSheet.rpt";

            if (_etat != null)
            {
                // The previous report is closed and disposed before it is replaced, so its
                // resources are released.
                _etat.Close();
                _etat.Dispose();
                _etat = null;
            }

            if (_etat == null)
                _etat = new Crystal.ReportDocument();

            string Etat_path = Server.MapPath(i);
            _etat.Load(Etat_path);
            // Session["EventReportSelected"] must hold a List<EventReport>, which becomes the main
            // report's data.
            _etat.SetDataSource((List<EventReport>) Session["EventReportSelected"]);
            // Subreports 0 to 5 all receive the same detail list, so the .rpt must contain at
            // least six subreports.
            _etat.Subreports[0].SetDataSource((List<EventReportsDetail>) Session["EventReportDetailList"]);
            _etat.Subreports[1].SetDataSource((List<EventReportsDetail>)Session["EventReportDetailList"]);
            _etat.Subreports[2].SetDataSource((List<EventReportsDetail>)Session["EventReportDetailList"]);
            _etat.Subreports[3].SetDataSource((List<EventReportsDetail>)Session["EventReportDetailList"]);
            _etat.Subreports[4].SetDataSource((List<EventReportsDetail>)Session["EventReportDetailList"]);
            _etat.Subreports[5].SetDataSource((List<EventReportsDetail>)Session["EventReportDetailList"]);
            
           
            List<Reference> lstref = new List<Reference>();
            // References of type EVENTFICHELABEL in the user's culture supply the caption texts.
            lstref = BLL.CommunManager.ReferencesList("AllKey", Profile.Culture, "", "EVENTFICHELABEL");
            //Ordre l'affiche la liste 
            lstref.Sort(new ReferenceCollection(SortDirection.Ascending.ToString(), "Code"));
            
            FillFilters(_etat, lstref);
            
            // The new report is bound right away; Page_Load then binds it again from session.
            this.CrystalReportViewer1.ReportSource = _etat;
            this.CrystalReportViewer1.DataBind();


        }
    }
}
