/*
 * Builds the read-only patient summary and the filtered, paged list of forms for a data-visibility
 * user control. FillDetailPatient loads the patient, project, follow-ups, quotas and responsibles
 * from BLL.ProjectManager, then writes HTML into five labels, colouring each caption by the
 * profile theme. The forms grid keeps its state in Session: the form list, a FormHeader holding
 * the last filter, the selected row index and the page index. FilterGridViewForms reloads and
 * filters the list, then calls FillGridViewForms, which binds the grid and calls
 * InitializeSessionForms to restore the selection and page.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Anthem;
using System.Collections.Generic;
using System.Drawing;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_DataVisibility : System.Web.UI.UserControl
    {
        /// <summary>
        /// Fills LblDetail1 to LblDetail5 with caption/value pairs separated by line breaks, and
        /// marks all five for refresh on the Anthem callback. Values taken from data objects go
        /// through HttpUtility.HtmlEncode, while the captions come from the resource files and the
        /// markup around them is written as it stands.
        /// </summary>
        private void FillDetailPatient()
        {
            // The labels are cleared first because the later lines append with +=. Without this, a
            // second call in the same control lifetime would add a second copy of the details.
            LblDetail1.Text = "";
            LblDetail2.Text = "";
            LblDetail3.Text = "";
            LblDetail4.Text = "";
            LblDetail5.Text = "";
            string myColor = "";
            // Picks the caption colour from the profile theme: "GREEN" and "CREME" have their own
            // values, and "BLUE" or any other theme falls back to the blue value. Each caption
            // span passes this string through ColorTranslator.
            switch (Profile.Theme)
            {
                case "BLUE":
                    myColor = "#38ABE8";
                    break;
                case "GREEN":
                    myColor = "#b8d7b1";
                    break;
                case "CREME":
                    myColor = "#D6A34D";
                    break;
                default:
                    myColor = "#38ABE8";
                    break;
            }

            Objects.Projects.Patient myPatientObject = new Objects.Projects.Patient();
            myPatientObject = BLL.ProjectManager.PatientGet("PatientCode", ProjectCode, PatientCode, Profile.Culture);
            // The patient is treated as missing when its PatientCode comes back empty. The labels,
            // already cleared, are still flagged for callback update, so the client sees an
            // emptied panel rather than the previous patient's details.
            if (string.IsNullOrEmpty(myPatientObject.PatientCode))
            {
                LblDetail1.AutoUpdateAfterCallBack = true;
                LblDetail2.AutoUpdateAfterCallBack = true;
                LblDetail3.AutoUpdateAfterCallBack = true;
                LblDetail4.AutoUpdateAfterCallBack = true;
                LblDetail5.AutoUpdateAfterCallBack = true;
                return;
            }
            // The current user's record is looked up by the authenticated login name. Its
            // AccesCode controls whether identifying fields are shown.
            Objects.Users.User myUtilisateurObject = new Objects.Users.User();
            myUtilisateurObject = BLL.UserManager.UsersGet("UserName", this.Page.User.Identity.Name, Profile.Culture);

            LblDetail1.Text += "<span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblPatient + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.PatientCode);
            // Only a user whose AccesCode is exactly "1" sees the real name. Any other code,
            // including an empty one, gets the literal placeholder "##" after the caption.
            if (myUtilisateurObject.AccesCode == "1")
                LblDetail1.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblName + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.Name);
            else
                LblDetail1.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblName + " : </strong></span>##";

            // Same access rule as the name line, applied to the first name.
            if (myUtilisateurObject.AccesCode == "1")
                LblDetail1.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblFirstName + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.FirstName);
            else
                LblDetail1.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblFirstName + " : </strong></span>##";

            LblDetail1.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblAge + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.BirthDateLabel);
            LblDetail1.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblFamillySituation + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.FamilySituationLabel);
            LblDetail1.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblSexe + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.SexLabel);
            LblDetail1.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblSignFlag + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.SignFlagLabel);
            LblDetail1.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblSecurity + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.SecurityFlagLabel);

            LblDetail2.Text += "<span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblHospitalisationDate + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.HospitalizationDateLabel);
            LblDetail2.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblDeseaseDate + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.DeseaseDateLabel);
            LblDetail2.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblInscriptionDate + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.InscriptionDateLabel);
            // The treatment start date is a date value formatted with the current culture's short
            // date pattern, not a preformatted label like its neighbours.
            LblDetail2.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblBeginTreatement + " : </strong></span>" + myPatientObject.BeginTreatementDate.ToShortDateString();
            LblDetail2.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblActive + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.ActivityFlagLabel);

            // An EndOfProgrammFlagCode of "1" turns the programme caption red and appends the end
            // date after the LblLe resource text. Any other value shows only the status in the
            // theme colour.
            if (myPatientObject.EndOfProgrammFlagCode == "1")
            {
                LblDetail2.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.Red) + "'><strong>" + Resources.Projects.LblProgramm + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.StatusLabel) + " " + Resources.Projects.LblLe + " " + HttpUtility.HtmlEncode(myPatientObject.DateEndOfProgrammLabel);
            }
            else
            {
                LblDetail2.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblProgramm + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.StatusLabel);
            }
            // Break and stop lines appear only when the code is exactly "0". A patient whose code
            // is "1", or neither value (for example null), gets no break or stop line at all.
            if (myPatientObject.EndOfProgrammFlagCode == "0")
            {
                // A break flag of "1" shows a red caption with the break date and reason on a
                // second line. Otherwise the break flag label is shown in the theme colour.
                if (myPatientObject.BreakFlagCode == "1")
                {
                    LblDetail2.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.Red) + "'><strong>" + Resources.Projects.LblBreak + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.BreakDateLabel) + "</BR>" + HttpUtility.HtmlEncode(myPatientObject.BreakSubject);
                }
                else
                {
                    LblDetail2.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblBreak + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.BreakFlagLabel);
                }
                // Mirrors the break logic: a stop flag of "1" shows a red caption with the stop
                // date and label, and any other value shows the stop flag label.
                if (myPatientObject.StopFlagCode == "1")
                {
                    LblDetail2.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.Red) + "'><strong>" + Resources.Projects.LblStopFlag + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.StopDateLabel) + "</BR>" + HttpUtility.HtmlEncode(myPatientObject.StopLabel);
                }
                else
                {
                    LblDetail2.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblStopFlag + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.StopFlagLabel);
                }
            }

            // The project's ProportioningTypeCode decides below how the next-visit quantity and
            // the total offered quantity are computed.
            Objects.Projects.Project myProjectObject = new Objects.Projects.Project();
            myProjectObject = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
            Objects.Projects.FollowUp myFollowUpObject = new Objects.Projects.FollowUp();
            // The next visit counts as found only when the returned follow-up has a non-empty
            // PatientCode. Otherwise myTextNextVisite stays empty and the caption is shown with no
            // value.
            myFollowUpObject = BLL.ProjectManager.FollowUpGet("NextVisite", ProjectCode, "", PatientCode, "00", Profile.Culture);
            string myTextNextVisite = "";
            string myTextOfferedQuantity = "";
            if (!string.IsNullOrEmpty(myFollowUpObject.PatientCode))
            {
                // For type "2" the quantity in parentheses is the patient's NextOfferedQuantity.
                // For example, "Visit 3", a date, 2 and "boxes" give "Visit 3</BR>date (2 boxes)".
                if (myProjectObject.ProportioningTypeCode == "2")
                {
                    myTextNextVisite = HttpUtility.HtmlEncode(myFollowUpObject.FollowupLabel) + "</BR>" + HttpUtility.HtmlEncode(myFollowUpObject.FollowupDateLabel) + " (" + HttpUtility.HtmlEncode(myPatientObject.NextOfferedQuantity) + " " + HttpUtility.HtmlEncode(myProjectObject.FormatProductLabel) + ")";
                }
                else if (myProjectObject.ProportioningTypeCode == "1")
                {
                    // For type "1" the parenthesised value is the follow-up's EchantillonFlagCode
                    // rather than a patient quantity.
                    string strEchantillonFlagCode = "";
                    strEchantillonFlagCode = myFollowUpObject.EchantillonFlagCode;
                    myTextNextVisite = HttpUtility.HtmlEncode(myFollowUpObject.FollowupLabel) + "</BR>" + HttpUtility.HtmlEncode(myFollowUpObject.FollowupDateLabel) + " (" + HttpUtility.HtmlEncode(strEchantillonFlagCode) + " " + HttpUtility.HtmlEncode(myProjectObject.FormatProductLabel) + ")";
                }
                else
                {
                    // For any other proportioning type only the follow-up label and date are
                    // shown, with no quantity.
                    myTextNextVisite = HttpUtility.HtmlEncode(myFollowUpObject.FollowupLabel) + "</BR>" + HttpUtility.HtmlEncode(myFollowUpObject.FollowupDateLabel);
                }
            }

            Objects.Projects.FollowUp myFollowUp1Object = new Objects.Projects.FollowUp();
            // The last visit uses the same empty-PatientCode test as the next visit, but only its
            // label is displayed, with no date.
            myFollowUp1Object = BLL.ProjectManager.FollowUpGet("LastVisite", ProjectCode, "", PatientCode, "00", Profile.Culture);
            string myTextLastVisite = "";
            if (!string.IsNullOrEmpty(myFollowUp1Object.PatientCode))
            {
                myTextLastVisite = HttpUtility.HtmlEncode(myFollowUp1Object.FollowupLabel);
            }
            // myTextLastVisite and myTextNextVisite are appended without a further HtmlEncode
            // because their parts were already encoded when the strings were built. The raw </BR>
            // between label and date must stay as markup.
            LblDetail3.Text += "<span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblEndVisited + " : </strong></span>" + myTextLastVisite;
            LblDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblNextVisited + " : </strong></span>" + myTextNextVisite;

            // The total offered quantity follows the same type codes as the next visit. Type "2"
            // reads it from the patient, and type "1" sums the patient's quotas up to the current
            // time.
            if (myProjectObject.ProportioningTypeCode == "2")
            {
                myTextOfferedQuantity = myPatientObject.TotalOfferedQuantity.ToString();
            }
            else if (myProjectObject.ProportioningTypeCode == "1")
            {
                // The "SumQuotasPatientCode" query is called with DateTime.Now. The result's
                // OfferedQuantity is a double turned into text with the current culture.
                Objects.Projects.QuotasPatient myQuotasPatientObject = BLL.ProjectManager.QuotasPatientGet("SumQuotasPatientCode", ProjectCode, PatientCode, "", "", DateTime.Now, Profile.Culture);
                double myOffQuantity = myQuotasPatientObject.OfferedQuantity;
                myTextOfferedQuantity = myOffQuantity.ToString();
            }
            else
            {
                myTextOfferedQuantity = "";
            }
            // The total line is skipped only for type "3". Any other type outside "1" and "2"
            // still prints the caption and the format label, with an empty quantity.
            if (myProjectObject.ProportioningTypeCode != "3")
            {
                LblDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblTotalEchantiant + " : </strong></span>" + HttpUtility.HtmlEncode(myTextOfferedQuantity) + " " + HttpUtility.HtmlEncode(myProjectObject.FormatProductLabel);
            }
            // Appends an empty span after a line break, giving a blank separator before the
            // created/modified audit lines.
            LblDetail3.Text += " </BR> <span><strong></strong></span>";
            LblDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Commun.LblCreatedBy + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.CreatedBy);
            LblDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Commun.LblAt + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.CreatedDate);
            LblDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Commun.LblModifiedBy + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.ModifiedBy);
            LblDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Commun.LblAt + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.ModifiedDate);

            Objects.Projects.PatientResponsibilitie myPatientResponsibilitieObject = new Objects.Projects.PatientResponsibilitie();
            // Responsibles are fetched as of the current time through the "LastResponsibles"
            // query. Doctor, educator, coordinator, structure and sector values all come from this
            // one object.
            myPatientResponsibilitieObject = BLL.ProjectManager.PatientResponsibilitieGet("LastResponsibles", ProjectCode, PatientCode, DateTime.Now, Profile.Culture);
            Objects.Projects.Project myProjectsObject = new Objects.Projects.Project();
            myProjectsObject = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);

            LblDetail4.Text += "<span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblProjet + " : </strong></span>" + HttpUtility.HtmlEncode(ProjectCode);
            LblDetail4.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblProjectManager + " : </strong></span>" + HttpUtility.HtmlEncode(myProjectsObject.ProjectManagerFullName);
            LblDetail4.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblDoctor + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientResponsibilitieObject.DoctorName);
            LblDetail4.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LbEdicator + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientResponsibilitieObject.EducatorName);
            LblDetail4.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblCordinator + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientResponsibilitieObject.CoordinatorName);
            LblDetail4.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Projects.LblMedicalUnit + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientResponsibilitieObject.StructName);
            // The geographical sector value is printed only when StructCode is non-null. Otherwise
            // the caption is printed with nothing after it, so the line count of LblDetail4 stays
            // the same.
            if (myPatientResponsibilitieObject.StructCode != null)
            {
                LblDetail4.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Commun.LblGeographicalSector + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientResponsibilitieObject.GeographicalSectorLabel);
            }
            else LblDetail4.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Commun.LblGeographicalSector + " : </strong></span>";

            // The address label is assigned with = rather than +=. This has the same effect here
            // because it was cleared at the start.
            LblDetail5.Text = "<span style='color: " + System.Drawing.ColorTranslator.ToHtml(Color.FromName(myColor)) + "'><strong>" + Resources.Commun.LblAddress + " : </strong></span>" + HttpUtility.HtmlEncode(myPatientObject.AddressComplete);
            // Flags every label so Anthem re-renders it on the current callback. Without this, the
            // new text would not reach the browser during a callback.
            LblDetail1.AutoUpdateAfterCallBack = true;
            LblDetail2.AutoUpdateAfterCallBack = true;
            LblDetail3.AutoUpdateAfterCallBack = true;
            LblDetail4.AutoUpdateAfterCallBack = true;
            LblDetail5.AutoUpdateAfterCallBack = true;
        }

        /// <summary>
        /// Restores the three filter text boxes from the FormHeader stored in
        /// Session["VisibilityFormHeaderFilter"]. That session entry must already hold a
        /// FormHeader, since the cast is done without a null check.
        /// </summary>
        private void PositionFilterForms()
        {
            // On the stored filter object, Flag means "a filter has been applied".
            // FilterGridViewForms sets it to true, and while it is false the boxes are emptied.
            if (((Objects.Projects.FormHeader)Session["VisibilityFormHeaderFilter"]).Flag)
            {
                TxtFormFilterFormCode.Text = ((Objects.Projects.FormHeader)Session["VisibilityFormHeaderFilter"]).FormCode;
                TxtFormFilterFormLabel.Text = ((Objects.Projects.FormHeader)Session["VisibilityFormHeaderFilter"]).FormLabel;
                TxtFormFilterReducedLabel.Text = ((Objects.Projects.FormHeader)Session["VisibilityFormHeaderFilter"]).ReducedLabel;
            }
            else
            {
                TxtFormFilterFormCode.Text = "";
                TxtFormFilterFormLabel.Text = "";
                TxtFormFilterReducedLabel.Text = "";
            }
        }

        /// <summary>
        /// Applies the three text-box filters to a freshly loaded form list, saves the result and
        /// the filter values to Session, then rebinds the grid.
        /// </summary>
        private void FilterGridViewForms()
        {
            // Reloading first means each filter runs against the full sorted list from the BLL.
            // Filters are therefore not applied on top of an earlier filtered result.
            InitializeSessionListForms();

            List<Objects.Projects.FormHeader> myFormsHeaderCollection = new List<Objects.Projects.FormHeader>();
            foreach (Objects.Projects.FormHeader myFormsObject in (List<Objects.Projects.FormHeader>)Session["VisibilityFormHeaderList"])
            {
                // Each item's Flag is reused as a keep/drop marker. It starts true and becomes
                // false when Commun.IsEquals returns true for any one of the three boxes, so an
                // item is kept only when none of the three checks match.
                myFormsObject.Flag = true;
                if (Objects.Commun.Commun.IsEquals(TxtFormFilterFormCode, myFormsObject.FormCode)) myFormsObject.Flag = false;
                if (Objects.Commun.Commun.IsEquals(TxtFormFilterFormLabel, myFormsObject.FormLabel)) myFormsObject.Flag = false;
                if (Objects.Commun.Commun.IsEquals(TxtFormFilterReducedLabel, myFormsObject.ReducedLabel)) myFormsObject.Flag = false;
                if (myFormsObject.Flag)
                    myFormsHeaderCollection.Add(myFormsObject);
            }
            // The filtered list replaces the full list in Session, and the filter values are
            // copied into the stored FormHeader. PositionFilterForms can later restore them from
            // there.
            Session["VisibilityFormHeaderList"] = myFormsHeaderCollection;
            ((Objects.Projects.FormHeader)Session["VisibilityFormHeaderFilter"]).Flag = true;
            ((Objects.Projects.FormHeader)Session["VisibilityFormHeaderFilter"]).FormCode = TxtFormFilterFormCode.Text;
            ((Objects.Projects.FormHeader)Session["VisibilityFormHeaderFilter"]).FormLabel = TxtFormFilterFormLabel.Text;
            ((Objects.Projects.FormHeader)Session["VisibilityFormHeaderFilter"]).ReducedLabel = TxtFormFilterReducedLabel.Text;
            // Rebinding happens last so the grid shows the list that was just stored.
            FillGridViewForms();
        }

        /// <summary>
        /// Binds GVForms to the session list and restores the selected row and page. It then
        /// updates the scroll layout and the page status text.
        /// </summary>
        private void FillGridViewForms()
        {
            GVForms.DataSource = (List<Objects.Projects.FormHeader>)Session["VisibilityFormHeaderList"];
            GVForms.DataBind();

            // Session["VisibilityFormHeaderCurrentIndex"] and
            // Session["VisibilityFormCurrentPageIndex"] must already hold ints. Unboxing a missing
            // entry would throw.
            InitializeSessionForms((int)Session["VisibilityFormHeaderCurrentIndex"]);
            GVForms.UpdateAfterCallBack = true;

            Objects.Commun.Commun.ShowScroll(GVForms, Unit.Pixel(974), PnlFilterForms, TxtFormFilterReducedLabel, Unit.Pixel(400), 5);

            // With no rows the raw zero-based PageIndex is shown, so the text reads like "Page : 0
            // / 0". With rows it is shown one-based: PageIndex 2 of PageCount 5 gives "Page : 3 /
            // 5".
            if (GVForms.Rows.Count == 0) LblStatus.Text = " Page : " + GVForms.PageIndex.ToString() + " / " + GVForms.PageCount.ToString();
            else LblStatus.Text = " Page : " + (GVForms.PageIndex + 1).ToString() + " / " + GVForms.PageCount.ToString();

            FillLblCurrentItem();
        }

        private void InitializeSessionListForms()
        {
            // Loads the form list for the current project, patient and form code from the BLL and
            // stores it in Session. The sort that follows orders it ascending by FormCode.
            Session["VisibilityFormHeaderList"] = BLL.ProjectManager.VisibilityForms("Project", ReferencementFlag, 100, ProjectCode, PatientCode, FormCode);
            ((List<Objects.Projects.FormHeader>)Session["VisibilityFormHeaderList"]).Sort(new Objects.Projects.FormHeaderCollection(SortDirection.Ascending.ToString(), "FormCode"));
        }

        /// <summary>
        /// Sets the grid's selected row and records it in Session, then restores the saved page if
        /// it still exists.
        /// </summary>
        private void InitializeSessionForms(int value)
        {
            GVForms.SelectedIndex = value;
            Session["VisibilityFormHeaderCurrentIndex"] = value;

            // The saved page is reused only while it is below PageCount. For example, a saved page
            // 4 with only 3 pages after filtering keeps the grid's current PageIndex and writes
            // that back to Session.
            if ((int)Session["VisibilityFormCurrentPageIndex"] < GVForms.PageCount)
                GVForms.PageIndex = (int)Session["VisibilityFormCurrentPageIndex"];
            else
                Session["VisibilityFormCurrentPageIndex"] = GVForms.PageIndex;
            // The grid and the current-item label are refreshed so the new selection and page are
            // sent back on the Anthem callback.
            GVForms.UpdateAfterCallBack = true;
            FillLblCurrentItem();
        }
    }
}
