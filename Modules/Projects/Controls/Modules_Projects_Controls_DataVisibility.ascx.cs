/*
 * Shows one of nine visibility grids for a project and exports the grid on display as a report.
 * Every method keys on which panel is visible. FillPageGrid rebinds the grid of each visible panel
 * from a list kept in Session and writes its page position to LblStatus. The export handler joins
 * GetTitle, GetPath and GetFileName, each chosen from the same panel flags, with the data and
 * filter lists, passes them to Edition.InitDataExport and then opens the export options window.
 * Each method tests the panels in the same fixed order, so if several were visible at once, the
 * last one tested would set LblStatus, the path and the title.
 */
using System;
using System.Collections.Generic;
using System.Web.UI;
using System.Web.UI.WebControls;
using AnthemExtensions;
using Objects.Editions;
using Objects.Commun;
using Objects.Projects;
using Anthem;
using System.Web.UI.HtmlControls;

/// <summary>
/// Page is used for visibility of patients part.
/// </summary>
namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_DataVisibility : System.Web.UI.UserControl
    {
        /// <summary>
        /// Function is used to page gridview.
        /// </summary>
        private void FillPageGrid()
        {
            // Visiblity quotaspatients
            if (PnlVisibilityQuotasPatients.Visible == true)
            {
                // The session initialiser runs before the list is read back from Session on the
                // next line, so the grid binds whatever it leaves under "QuotasPatientList".
                InitializeSessionQuotasPatients(0);
                // The cast throws InvalidCastException if the session entry holds another type; a
                // null entry binds as no data source.
                GVQuotasPatients.DataSource = (List<QuotasPatient>)Session["QuotasPatientList"];
                // DataBind must come before the status text, because Rows and PageCount are only
                // current after binding. A filled grid shows the one-based page: PageIndex 2 with
                // PageCount 5 gives " Page : 3 / 5". An empty grid shows the zero-based index
                // unchanged.
                GVQuotasPatients.DataBind();

                // Count record gridview
                if (GVQuotasPatients.Rows.Count == 0)
                    LblStatus.Text = " Page : " + GVQuotasPatients.PageIndex.ToString() + " / " + GVQuotasPatients.PageCount.ToString();
                else
                    LblStatus.Text = " Page : " + (GVQuotasPatients.PageIndex + 1).ToString() + " / " + GVQuotasPatients.PageCount.ToString();
            }

            // Visibility interverning
            if (PnlVisibilityIntervenings.Visible == true)
            {
                // The intervening grid follows the same initialise, read, bind and status steps,
                // using the "VisibilityInterveningList" session entry.
                InitializeSession(0);
                // The entry must hold a List<Intervening>, or the cast throws.
                GVIntervening.DataSource = (List<Intervening>)Session["VisibilityInterveningList"];
                GVIntervening.DataBind();

                // Count record gridview
                if (GVIntervening.Rows.Count == 0)
                    LblStatus.Text = " Page : " + GVIntervening.PageIndex.ToString() + " / " + GVIntervening.PageCount.ToString();
                else
                    LblStatus.Text = " Page : " + (GVIntervening.PageIndex + 1).ToString() + " / " + GVIntervening.PageCount.ToString();
            }

            // Visiblity work places
            if (PnlVisibilityWorkPlaces.Visible== true)
            {
                // The work places panel binds MedicalStruct items from
                // "VisibilityMedicalStructList", again after its own session initialiser has run.
                InitializeSessionMedicalStruct(0);
                GVMedicalStruct.DataSource = (List<MedicalStruct>)Session["VisibilityMedicalStructList"];
                GVMedicalStruct.DataBind();

                // Count record gridview
                if (GVMedicalStruct.Rows.Count == 0)
                    LblStatus.Text = " Page : " + GVMedicalStruct.PageIndex.ToString() + " / " + GVMedicalStruct.PageCount.ToString();
                else
                    LblStatus.Text = " Page : " + (GVMedicalStruct.PageIndex + 1).ToString() + " / " + GVMedicalStruct.PageCount.ToString();
            }

            // Visibility sectors
            if (PnlVisibilitySectors.Visible== true)
            {
                // The sectors panel reads GeographicalSector items from "GeographicalSectorList",
                // a key without the "Visibility" prefix that most other lists use.
                InitializeSessionSectors(0);
                GVGeographicalSectors.DataSource = (List<GeographicalSector>)Session["GeographicalSectorList"];
                GVGeographicalSectors.DataBind();

                // Count record gridview
                if (GVGeographicalSectors.Rows.Count == 0)
                    LblStatus.Text = " Page : " + GVGeographicalSectors.PageIndex.ToString() + " / " + GVGeographicalSectors.PageCount.ToString();
                else
                    LblStatus.Text = " Page : " + (GVGeographicalSectors.PageIndex + 1).ToString() + " / " + GVGeographicalSectors.PageCount.ToString();
            }

            // Visibility patients
            if (PnlVisibilityPatients.Visible == true)
            {
                // The patients panel is bound from "VisibilityPatientList" after
                // InitializeSessionPatients has run.
                InitializeSessionPatients(0);
                GVPatient.DataSource = (List<Patient>)Session["VisibilityPatientList"];
                GVPatient.DataBind();

                // Count record gridview
                if (GVPatient.Rows.Count == 0)
                    LblStatus.Text = " Page : " + GVPatient.PageIndex.ToString() + " / " + GVPatient.PageCount.ToString();
                else
                    LblStatus.Text = " Page : " + (GVPatient.PageIndex + 1).ToString() + " / " + GVPatient.PageCount.ToString();
            }

            // Visibility formulaire
            if (PnlVisibilityForms.Visible == true)
            {
                // The forms panel binds FormHeader items stored under "VisibilityFormHeaderList".
                InitializeSessionForms(0);
                GVForms.DataSource = (List<FormHeader>)Session["VisibilityFormHeaderList"];
                GVForms.DataBind();

                // Count record gridview
                if (GVForms.Rows.Count == 0)
                    LblStatus.Text = " Page : " + GVForms.PageIndex.ToString() + " / " + GVForms.PageCount.ToString();
                else
                    LblStatus.Text = " Page : " + (GVForms.PageIndex + 1).ToString() + " / " + GVForms.PageCount.ToString();
            }

            // Visibility follow-up
            if (PnlVisibilityFollowUps.Visible == true)
            {
                // The follow-up panel binds FollowUp items from "VisibilityFollowUpsList"; note
                // the plural "FollowUps" in the key.
                InitializeSessionFollowUps(0);
                GVFollows.DataSource = (List<FollowUp>)Session["VisibilityFollowUpsList"];
                GVFollows.DataBind();

                // Count record gridview
                if (GVFollows.Rows.Count == 0)
                    LblStatus.Text = " Page : " + GVFollows.PageIndex.ToString() + " / " + GVFollows.PageCount.ToString();
                else
                    LblStatus.Text = " Page : " + (GVFollows.PageIndex + 1).ToString() + " / " + GVFollows.PageCount.ToString();
            }

            // Visibility events
            if (PnlVisibilityEvents.Visible == true)
            {
                // The events panel binds Event items from "VisibilityEventList".
                InitializeSessionEvents(0);
                GVEvents.DataSource = (List<Event>)Session["VisibilityEventList"];
                GVEvents.DataBind();

                // Count record gridview
                if (GVEvents.Rows.Count == 0)
                    LblStatus.Text = " Page : " + GVEvents.PageIndex.ToString() + " / " + GVEvents.PageCount.ToString();
                else
                    LblStatus.Text = " Page : " + (GVEvents.PageIndex + 1).ToString() + " / " + GVEvents.PageCount.ToString();
            }

            // Visibility patient responsabilities
            if (PnlPriseEnCharge.Visible == true)
            {
                // The PnlPriseEnCharge panel is the last one tested, so if it is visible its page
                // text is the one left in LblStatus.
                InitializeSessionPriseEnCharge(0);
                // The list is read from "PatientResponsibilitieList", spelled as the
                // PatientResponsibilitie type is.
                GVPriseEnCharge.DataSource = (List<PatientResponsibilitie>)Session["PatientResponsibilitieList"];
                GVPriseEnCharge.DataBind();

                // Count record gridview
                if (GVPriseEnCharge.Rows.Count == 0)
                    LblStatus.Text = " Page : " + GVPriseEnCharge.PageIndex.ToString() + " / " + GVPriseEnCharge.PageCount.ToString();
                else
                    LblStatus.Text = " Page : " + (GVPriseEnCharge.PageIndex + 1).ToString() + " / " + GVPriseEnCharge.PageCount.ToString();
            }
        }

        /// <summary>
        /// Click Image export event
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            // The export first builds the data rows and filter lists with this control's helpers,
            // then registers them with the report title, .rpt path and file name.
            List<EditionData> lstData = null;
            List<EditionFilter> lstFiltres = null;

            // Initialise lst
            lstData = ListEdition();
            // The filter list is passed to InitDataExport with the data, in the argument after it.
            lstFiltres = LstFilter();

            // File
            Edition.InitDataExport(GetTitle(), lstData, lstFiltres, GetPath(), "", "", GetFileName());

            // The export data is handed to Edition.InitDataExport even when it is empty; only the
            // popup depends on having at least one row, and otherwise the MsgPrintDataIsNull alert
            // is shown. The popup URL is rooted at "/" plus Session["SitePath"], so a missing
            // SitePath throws NullReferenceException here.
            if (lstData.Count != 0)
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            else
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
        }

        /// <summary>
        /// Gets file name.
        /// </summary>
        /// <returns>Name of file</returns>
        private string GetFileName()
        {
            // ClearTemp is called with the current user name each time a file name is built, which
            // happens once per export click.
            Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name);

            // Initialise nameFile
            string nameFile = Page.User.Identity.Name;

            // A page title adds "_" and the text that starts two characters after its last colon.
            // For example, "Projet : Patients" has its last colon at index 7, Substring(9) gives
            // "Patients", and the name becomes the user name plus "_Patients". A title with no
            // colon has LastIndexOf -1, so only its first character is dropped.
            if (Page.Title.Length > 0)
                nameFile = nameFile + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
            // An empty page title leaves the bare user name as the file name.
            return nameFile;
        }

        /// <summary>
        /// Gets path.
        /// </summary>
        /// <returns>Path of file</returns>
        private string GetPath()
        {
            // Initialise chemin 
            string Chemin = "";

            // Each visible panel maps its own .rpt file under Reports/Projects of the site path to
            // a physical server path with MapPath; a later check overwrites an earlier one.
            if (PnlVisibilityQuotasPatients.Visible == true)
                Chemin = System.Web.HttpContext .Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/VisibilityQuotasPatients.rpt");

            // As with every branch here, Session["SitePath"] is converted with ToString, so it
            // must be set before an export.
            if (PnlVisibilityIntervenings.Visible == true)
                Chemin = System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/VisibilityIntervenings.rpt");

            // Visibility work place
            if (PnlVisibilityWorkPlaces.Visible == true)
                Chemin = System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/VisibilityWorkPlaces.rpt");

            // Visibility sector
            if (PnlVisibilitySectors.Visible == true)
                Chemin = System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/VisibilitySectors.rpt");

            // Visibility patient
            if (PnlVisibilityPatients.Visible == true)
                Chemin = System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/VisibilityPatients.rpt");

            // Visibility form
            if (PnlVisibilityForms.Visible == true)
                Chemin = System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/VisibilityForms.rpt");

            // Visibility follow up
            if (PnlVisibilityFollowUps.Visible == true)
                Chemin = System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/VisibilityFollowUps.rpt");

            // Visibility event
            if (PnlVisibilityEvents.Visible == true)
                Chemin = System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/VisibilityEvents.rpt");

            // Visibility patient responsability
            if (PnlPriseEnCharge.Visible == true)
                Chemin = System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/VisibilityPriseEnCharge.rpt");

            // Returns an empty string when none of the nine panels is visible, and that empty path
            // still reaches InitDataExport.
            return Chemin;
        }

        /// <summary>
        /// Gets title.
        /// </summary>
        /// <returns>Title of report</returns>
        private string GetTitle()
        {
            // Initialise titre
            string title = "";

            // Visibility quotas patients
            if (PnlVisibilityQuotasPatients.Visible == true)
                title = Resources.Commun.LblListOf + " " + MnuVisibility.Items[0].SubItems[(int)Session["NumControl"]].Text + " : " + ProjectCode + " : " + PatientCode;

            // Visibility interventions
            if (PnlVisibilityIntervenings.Visible == true)
                title = Resources.Commun.LblListOf + " " + MnuVisibility.Items[0].SubItems[(int)Session["NumControl"]].Text + " : " + ProjectCode;

            // Visibility work places
            if (PnlVisibilityWorkPlaces.Visible == true)
                title = Resources.Commun.LblListOf + " " + MnuVisibility.Items[0].SubItems[(int)Session["NumControl"]].Text + " : " + ProjectCode + " : " + BLL.CommunManager.InterveningGet("Code", InterveningKey, Profile.Culture).FullName;

            // Visibility sectors
            if (PnlVisibilitySectors.Visible == true)
                title = Resources.Commun.LblListOf + " " + MnuVisibility.Items[0].SubItems[(int)Session["NumControl"]].Text + " : " + ProjectCode + " : " + BLL.CommunManager.InterveningGet("Code", InterveningKey, Profile.Culture).FullName;

            // Visibility patients
            if (PnlVisibilityPatients.Visible == true)
            {
                // Visibility patients : action study
                if (Session["Numtraitement"].ToString() == Objects.Commun.Commun.ACTIONTREAT)
                    title = Resources.Commun.LblListOf + " " + MnuVisibility.Items[0].SubItems[(int)Session["NumControl"]].Text + " : " + ProjectCode;

                // Visibility patients : Intervening
                if (Session["Numtraitement"].ToString() == Objects.Commun.Commun.PRJINTERVENINGTREAT)
                    title = Resources.Commun.LblListOf + " " + MnuVisibility.Items[0].SubItems[(int)Session["NumControl"]].Text + " : " + ProjectCode + " : " + BLL.CommunManager.InterveningGet("Code", InterveningKey, Profile.Culture).FullName;
            }

            // Visibility forms
            if (PnlVisibilityForms.Visible == true)
                title = Resources.Commun.LblListOf + " " + MnuVisibility.Items[0].SubItems[(int)Session["NumControl"]].Text + " : " + ProjectCode;

            // Visibility follow-up
            if (PnlVisibilityFollowUps.Visible == true)
            {
                // Follow-up visibility : action study
                if (Session["Numtraitement"].ToString() == Objects.Commun.Commun.ACTIONTREAT)
                {
                    // For the action-study follow-up view, mode "01" appends the form's
                    // ReducedLabel, looked up by ProjectCode and FormCode; any other mode leaves
                    // the list label, the menu text and the project code.
                    if (RbtnMode.SelectedValue == "01")  // le formulaire
                        title = Resources.Commun.LblListOf + " " + MnuVisibility.Items[0].SubItems[(int)Session["NumControl"]].Text + " : " + ProjectCode + " : " + BLL.ProjectManager.FormHeadersGet("FormCode", ProjectCode, FormCode, Profile.Culture).ReducedLabel;
                    else
                        title = Resources.Commun.LblListOf + " " + MnuVisibility.Items[0].SubItems[(int)Session["NumControl"]].Text + " : " + ProjectCode;
                }

                // Follow-up visibility : intervening
                if (Session["Numtraitement"].ToString() == Objects.Commun.Commun.PRJINTERVENINGTREAT)
                    title = Resources.Commun.LblListOf + " " + MnuVisibility.Items[0].SubItems[(int)Session["NumControl"]].Text + " : " + ProjectCode + " : " + BLL.CommunManager.InterveningGet("Code", InterveningKey, Profile.Culture).FullName;

                // Follow-up visibility : patient
                if (Session["Numtraitement"].ToString() == Objects.Commun.Commun.PATIENTMANAGERTREAT)
                    title = Resources.Commun.LblListOf + " " + MnuVisibility.Items[0].SubItems[(int)Session["NumControl"]].Text + " : " + ProjectCode + " : " + PatientCode;
            }

            // Visibility event
            if (PnlVisibilityEvents.Visible == true)
            {
                // Event visibility : Intervening
                if (Session["Numtraitement"].ToString() == Objects.Commun.Commun.PRJINTERVENINGTREAT)
                    title = Resources.Commun.LblListOf + " " + MnuVisibility.Items[0].SubItems[(int)Session["NumControl"]].Text + " : " + ProjectCode + " : " + BLL.CommunManager.InterveningGet("Code", InterveningKey, Profile.Culture).FullName;

                // Event visibility : Patient
                if (Session["Numtraitement"].ToString() == Objects.Commun.Commun.PATIENTMANAGERTREAT)
                    title = Resources.Commun.LblListOf + " " + MnuVisibility.Items[0].SubItems[(int)Session["NumControl"]].Text + " : " + ProjectCode + " : " + PatientCode;

                // Event visibility : Callcenter
                if (Session["Numtraitement"].ToString() == Objects.Commun.Commun.CALLCENTERTREAT)
                    title = Resources.Commun.LblListOf + " " + MnuVisibility.Items[0].SubItems[(int)Session["NumControl"]].Text + " : " + ProjectCode + " : " + PatientCode + " " + BLL.ProjectManager.FormHeadersGet("FormCode", ProjectCode, FormCode, Profile.Culture).ReducedLabel;

                // Event visibility : Visite
                if (Session["Numtraitement"].ToString() == Objects.Commun.Commun.FOLLOWUPTREAT)
                    title = Resources.Commun.LblListOf + " " + MnuVisibility.Items[0].SubItems[(int)Session["NumControl"]].Text + " : " + ProjectCode + " : " + PatientCode + " " + BLL.ProjectManager.FormHeadersGet("FormCode", ProjectCode, FormCode, Profile.Culture).ReducedLabel;
            }

            // Visibility patient responsability
            if (PnlPriseEnCharge.Visible == true)
                title = Resources.Commun.LblListOf + " " + MnuVisibility.Items[0].SubItems[(int)Session["NumControl"]].Text + " : " + ProjectCode + " : " + PatientCode;

            // Every title starts with LblListOf and the text of the menu sub-item at
            // Session["NumControl"], which must be a boxed int within the range of the first menu
            // item's SubItems. When the visible panel's Numtraitement value matches none of the
            // cases tested, the empty string is returned unless an earlier panel set a title.
            return title;
        }
    }
}
