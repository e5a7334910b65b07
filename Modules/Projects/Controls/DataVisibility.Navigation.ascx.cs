/*
 * Handles the pager and record-stepping buttons of a control that shows one of nine grids, each in
 * its own panel, and builds the "current item" counter label. Page buttons change a per-grid page
 * index kept in session under a key such as VisibilityPatientCurrentPageIndex and then call
 * FillPageGrid. Item buttons pass a neighbouring row index to the matching InitializeSession
 * method. Every handler tests each panel's Visible flag in turn, so the panel that is showing
 * decides which session key and grid are touched. The previous-page, next-page and last-page
 * handlers unbox these keys with an int cast, so the keys must already hold ints; a missing key
 * throws.
 */
using System.Collections.Generic;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Anthem;
using AnthemExtensions;
using CrystalDecisions.CrystalReports.Engine;
using Objects.Commun;
using Objects.Projects;
using Resources;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_DataVisibility : System.Web.UI.UserControl
    {
        #region Initializing

        /// <summary>
        /// Moves back one page for whichever grid's panel is visible. Each block reads its page
        /// index from session and, unless it is already 0, stores the index minus one and then
        /// calls FillPageGrid. For example, index 3 becomes 2, while index 0 leaves both the
        /// session and the grid untouched.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // The nine blocks are independent ifs, not else-ifs. If more than one panel were
            // visible, each would step its own index and FillPageGrid would run once per visible
            // panel.
            if (PnlVisibilityQuotasPatients.Visible)
            {
                // The int cast unboxes the session value, so this key must be set before the
                // button is clicked; a missing key throws a NullReferenceException here.
                if ((int)Session["VisibilityQuotasPatientCurrentPageIndex"] != 0)
                {
                    // The session is written before FillPageGrid runs, so any read of this key
                    // during that call sees the new page.
                    Session["VisibilityQuotasPatientCurrentPageIndex"] = (int)Session["VisibilityQuotasPatientCurrentPageIndex"] - 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilityIntervenings.Visible)
            {
                if ((int)Session["VisibilityInterveningCurrentPageIndex"] != 0)
                {
                    Session["VisibilityInterveningCurrentPageIndex"] = (int)Session["VisibilityInterveningCurrentPageIndex"] - 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilityWorkPlaces.Visible)
            {
                if ((int)Session["VisibilityWorkPlaceCurrentPageIndex"] != 0)
                {
                    Session["VisibilityWorkPlaceCurrentPageIndex"] = (int)Session["VisibilityWorkPlaceCurrentPageIndex"] - 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilitySectors.Visible)
            {
                if ((int)Session["VisibilitySectorCurrentPageIndex"] != 0)
                {
                    Session["VisibilitySectorCurrentPageIndex"] = (int)Session["VisibilitySectorCurrentPageIndex"] - 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilityPatients.Visible)
            {
                if ((int)Session["VisibilityPatientCurrentPageIndex"] != 0)
                {
                    Session["VisibilityPatientCurrentPageIndex"] = (int)Session["VisibilityPatientCurrentPageIndex"] - 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilityForms.Visible)
            {
                if ((int)Session["VisibilityFormCurrentPageIndex"] != 0)
                {
                    Session["VisibilityFormCurrentPageIndex"] = (int)Session["VisibilityFormCurrentPageIndex"] - 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilityFollowUps.Visible)
            {
                if ((int)Session["VisibilityFollowUpCurrentPageIndex"] != 0)
                {
                    Session["VisibilityFollowUpCurrentPageIndex"] = (int)Session["VisibilityFollowUpCurrentPageIndex"] - 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilityEvents.Visible)
            {
                if ((int)Session["VisibilityEventCurrentPageIndex"] != 0)
                {
                    Session["VisibilityEventCurrentPageIndex"] = (int)Session["VisibilityEventCurrentPageIndex"] - 1;
                    FillPageGrid();
                }
            }

            if (PnlPriseEnCharge.Visible)
            {
                if ((int)Session["VisibilityPriseEnChargeCurrentPageIndex"] != 0)
                {
                    Session["VisibilityPriseEnChargeCurrentPageIndex"] = (int)Session["VisibilityPriseEnChargeCurrentPageIndex"] - 1;
                    FillPageGrid();
                }
            }
        }

        /// <summary>
        /// Moves forward one page. The upper bound is the grid's own PageCount rather than a stored
        /// count. With PageCount 5 the last index is 4, so an index of 2 becomes 3 and an index of
        /// 4 is left alone.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            if (PnlVisibilityQuotasPatients.Visible)
            {
                // PageCount is read from GVQuotasPatients as the grid currently holds it, so the
                // bound follows whatever data that grid was last bound with.
                if ((int)Session["VisibilityQuotasPatientCurrentPageIndex"] != GVQuotasPatients.PageCount - 1)
                {
                    Session["VisibilityQuotasPatientCurrentPageIndex"] = (int)Session["VisibilityQuotasPatientCurrentPageIndex"] + 1;
                    // FillPageGrid is called only when the index actually changed, so clicking
                    // next on the last page causes no refill.
                    FillPageGrid();
                }
            }

            if (PnlVisibilityIntervenings.Visible)
            {
                if ((int)Session["VisibilityInterveningCurrentPageIndex"] != GVIntervening.PageCount - 1)
                {
                    Session["VisibilityInterveningCurrentPageIndex"] = (int)Session["VisibilityInterveningCurrentPageIndex"] + 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilityWorkPlaces.Visible)
            {
                // Work places are paged through GVMedicalStruct under the key
                // VisibilityWorkPlaceCurrentPageIndex, so the panel, key and grid names do not
                // line up. Any change must keep all three matched.
                if ((int)Session["VisibilityWorkPlaceCurrentPageIndex"] != GVMedicalStruct.PageCount -1)
                {
                    Session["VisibilityWorkPlaceCurrentPageIndex"] = (int)Session["VisibilityWorkPlaceCurrentPageIndex"] + 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilitySectors.Visible)
            {
                if ((int)Session["VisibilitySectorCurrentPageIndex"] != GVGeographicalSectors.PageCount - 1)
                {
                    Session["VisibilitySectorCurrentPageIndex"] = (int)Session["VisibilitySectorCurrentPageIndex"] + 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilityPatients.Visible)
            {
                if ((int)Session["VisibilityPatientCurrentPageIndex"] != GVPatient.PageCount - 1)
                {
                    Session["VisibilityPatientCurrentPageIndex"] = (int)Session["VisibilityPatientCurrentPageIndex"] + 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilityForms.Visible)
            {
                if ((int)Session["VisibilityFormCurrentPageIndex"] != GVForms.PageCount - 1)
                {
                    Session["VisibilityFormCurrentPageIndex"] = (int)Session["VisibilityFormCurrentPageIndex"] + 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilityFollowUps.Visible)
            {
                if ((int)Session["VisibilityFollowUpCurrentPageIndex"] != GVFollows.PageCount - 1)
                {
                    Session["VisibilityFollowUpCurrentPageIndex"] = (int)Session["VisibilityFollowUpCurrentPageIndex"] + 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilityEvents.Visible)
            {
                if ((int)Session["VisibilityEventCurrentPageIndex"] != GVEvents.PageCount - 1)
                {
                    Session["VisibilityEventCurrentPageIndex"] = (int)Session["VisibilityEventCurrentPageIndex"] + 1;
                    FillPageGrid();
                }
            }

            if (PnlPriseEnCharge.Visible)
            {
                // The PriseEnCharge panel name lacks the Visibility prefix, but its session key
                // has it; both must be named exactly as here.
                if ((int)Session["VisibilityPriseEnChargeCurrentPageIndex"] != GVPriseEnCharge.PageCount - 1)
                {
                    Session["VisibilityPriseEnChargeCurrentPageIndex"] = (int)Session["VisibilityPriseEnChargeCurrentPageIndex"] + 1;
                    FillPageGrid();
                }
            }
        }

        /// <summary>
        /// Jumps to the first page of the visible grid. Unlike the previous-page handler, it
        /// neither reads nor checks the stored index. For each visible panel it writes 0 and calls
        /// FillPageGrid, even when that grid is already on page 0.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            if (PnlVisibilityQuotasPatients.Visible)
            {
                // Writing the literal 0 needs no unboxing, so this handler works even when the key
                // has not been set yet.
                Session["VisibilityQuotasPatientCurrentPageIndex"] = 0;
                FillPageGrid();
            }

            if (PnlVisibilityIntervenings.Visible)
            {
                Session["VisibilityInterveningCurrentPageIndex"] = 0;
                FillPageGrid();
            }

            if (PnlVisibilityWorkPlaces.Visible)
            {
                Session["VisibilityWorkPlaceCurrentPageIndex"] = 0;
                FillPageGrid();
            }

            if (PnlVisibilitySectors.Visible)
            {
                Session["VisibilitySectorCurrentPageIndex"] = 0;
                FillPageGrid();
            }

            if (PnlVisibilityPatients.Visible)
            {
                Session["VisibilityPatientCurrentPageIndex"] = 0;
                FillPageGrid();
            }

            if (PnlVisibilityForms.Visible)
            {
                Session["VisibilityFormCurrentPageIndex"] = 0;
                FillPageGrid();
            }

            if (PnlVisibilityFollowUps.Visible)
            {
                Session["VisibilityFollowUpCurrentPageIndex"] = 0;
                FillPageGrid();
            }

            if (PnlVisibilityEvents.Visible)
            {
                Session["VisibilityEventCurrentPageIndex"] = 0;
                FillPageGrid();
            }

            if (PnlPriseEnCharge.Visible)
            {
                Session["VisibilityPriseEnChargeCurrentPageIndex"] = 0;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Selects the previous row on the current page of the visible grid. SelectedIndex counts
        /// the rows on the page shown, so with row 3 selected, the matching InitializeSession
        /// method receives 2. This handler itself never changes the stored page index.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            if (PnlVisibilityQuotasPatients.Visible)
            {
                // Both 0 and -1 are excluded. Row 0 has no row before it, and -1 means no row is
                // selected, where subtracting one would give -2.
                if (GVQuotasPatients.SelectedIndex != 0 && GVQuotasPatients.SelectedIndex != -1)
                {
                    InitializeSessionQuotasPatients(GVQuotasPatients.SelectedIndex - 1);
                }
            }

            if (PnlVisibilityIntervenings.Visible)
            {
                if (GVIntervening.SelectedIndex != 0 && GVIntervening.SelectedIndex != -1)
                {
                    // The intervening grid's row method is named InitializeSession with no suffix,
                    // unlike the other eight.
                    InitializeSession(GVIntervening.SelectedIndex - 1);
                }
            }

            if (PnlVisibilityWorkPlaces.Visible)
            {
                if (GVMedicalStruct.SelectedIndex != 0 && GVMedicalStruct.SelectedIndex != -1)
                {
                    InitializeSessionMedicalStruct(GVMedicalStruct.SelectedIndex - 1);
                }
            }

            if (PnlVisibilitySectors.Visible)
            {
                if (GVGeographicalSectors.SelectedIndex != 0 && GVGeographicalSectors.SelectedIndex != -1)
                {
                    InitializeSessionSectors(GVGeographicalSectors.SelectedIndex - 1);
                }
            }

            if (PnlVisibilityPatients.Visible)
            {
                if (GVPatient.SelectedIndex != 0 && GVPatient.SelectedIndex != -1)
                {
                    InitializeSessionPatients(GVPatient.SelectedIndex - 1);
                }
            }

            if (PnlVisibilityForms.Visible)
            {
                if (GVForms.SelectedIndex != 0 && GVForms.SelectedIndex != -1)
                {
                    InitializeSessionForms(GVForms.SelectedIndex - 1);
                }
            }

            if (PnlVisibilityFollowUps.Visible)
            {
                if (GVFollows.SelectedIndex != 0 && GVFollows.SelectedIndex != -1)
                {
                    InitializeSessionFollowUps(GVFollows.SelectedIndex - 1);
                }
            }

            if (PnlVisibilityEvents.Visible)
            {
                if (GVEvents.SelectedIndex != 0 && GVEvents.SelectedIndex != -1)
                {
                    InitializeSessionEvents(GVEvents.SelectedIndex - 1);
                }
            }

            if (PnlPriseEnCharge.Visible)
            {
                if (GVPriseEnCharge.SelectedIndex != 0 && GVPriseEnCharge.SelectedIndex != -1)
                {
                    InitializeSessionPriseEnCharge(GVPriseEnCharge.SelectedIndex - 1);
                }
            }
        }

        /// <summary>
        /// Selects the next row on the current page. The bound is Rows.Count, the rows rendered on
        /// this page, not the full list, so with 10 rows and row 9 selected nothing happens. With
        /// no selection, SelectedIndex is -1, which differs from Rows.Count - 1 whenever the page
        /// has rows. In that case -1 + 1 passes 0 and the first row is chosen. On an empty page,
        /// Rows.Count - 1 is also -1, so nothing is called.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            if (PnlVisibilityQuotasPatients.Visible)
            {
                if (GVQuotasPatients.SelectedIndex != GVQuotasPatients.Rows.Count - 1)
                {
                    InitializeSessionQuotasPatients(GVQuotasPatients.SelectedIndex + 1);
                }
            }

            if (PnlVisibilityIntervenings.Visible)
            {
                if (GVIntervening.SelectedIndex != GVIntervening.Rows.Count - 1)
                {
                    InitializeSession(GVIntervening.SelectedIndex + 1);
                }
            }

            if (PnlVisibilityWorkPlaces.Visible)
            {
                if (GVMedicalStruct.SelectedIndex != GVMedicalStruct.Rows.Count - 1)
                {
                    InitializeSessionMedicalStruct(GVMedicalStruct.SelectedIndex + 1);
                }
            }

            if (PnlVisibilitySectors.Visible)
            {
                if (GVGeographicalSectors.SelectedIndex != GVGeographicalSectors.Rows.Count - 1)
                {
                    InitializeSessionSectors(GVGeographicalSectors.SelectedIndex + 1);
                }
            }

            if (PnlVisibilityPatients.Visible)
            {
                if (GVPatient.SelectedIndex != GVPatient.Rows.Count - 1)
                {
                    InitializeSessionPatients(GVPatient.SelectedIndex + 1);
                }
            }

            if (PnlVisibilityForms.Visible)
            {
                if (GVForms.SelectedIndex != GVForms.Rows.Count - 1)
                {
                    InitializeSessionForms(GVForms.SelectedIndex + 1);
                }
            }

            if (PnlVisibilityFollowUps.Visible)
            {
                if (GVFollows.SelectedIndex != GVFollows.Rows.Count - 1)
                {
                    InitializeSessionFollowUps(GVFollows.SelectedIndex + 1);
                }
            }

            if (PnlVisibilityEvents.Visible)
            {
                if (GVEvents.SelectedIndex != GVEvents.Rows.Count - 1)
                {
                    InitializeSessionEvents(GVEvents.SelectedIndex + 1);
                }
            }

            if (PnlPriseEnCharge.Visible)
            {
                if (GVPriseEnCharge.SelectedIndex != GVPriseEnCharge.Rows.Count - 1)
                {
                    InitializeSessionPriseEnCharge(GVPriseEnCharge.SelectedIndex + 1);
                }
            }
        }

        /// <summary>
        /// Jumps to the last page, PageCount - 1, of the visible grid. The stored index is compared
        /// first, so a grid already on its last page touches neither the session nor FillPageGrid.
        /// With PageCount 6 and index 2, the index becomes 5.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if (PnlVisibilityQuotasPatients.Visible)
            {
                if ((int)Session["VisibilityQuotasPatientCurrentPageIndex"] != GVQuotasPatients.PageCount - 1)
                {
                    // The index is set directly from PageCount rather than incremented, so it
                    // lands on the last page however many pages lie between.
                    Session["VisibilityQuotasPatientCurrentPageIndex"] = GVQuotasPatients.PageCount - 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilityIntervenings.Visible)
            {
                if ((int)Session["VisibilityInterveningCurrentPageIndex"] != GVIntervening.PageCount - 1)
                {
                    Session["VisibilityInterveningCurrentPageIndex"] = GVIntervening.PageCount - 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilityWorkPlaces.Visible)
            {
                if ((int)Session["VisibilityWorkPlaceCurrentPageIndex"] != GVMedicalStruct.PageCount - 1)
                {
                    Session["VisibilityWorkPlaceCurrentPageIndex"] = GVMedicalStruct.PageCount - 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilitySectors.Visible)
            {
                if ((int)Session["VisibilitySectorCurrentPageIndex"] != GVGeographicalSectors.PageCount - 1)
                {
                    Session["VisibilitySectorCurrentPageIndex"] = GVGeographicalSectors.PageCount - 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilityPatients.Visible)
            {
                if ((int)Session["VisibilityPatientCurrentPageIndex"] != GVPatient.PageCount - 1)
                {
                    Session["VisibilityPatientCurrentPageIndex"] = GVPatient.PageCount - 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilityForms.Visible)
            {
                if ((int)Session["VisibilityFormCurrentPageIndex"] != GVForms.PageCount - 1)
                {
                    Session["VisibilityFormCurrentPageIndex"] = GVForms.PageCount - 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilityFollowUps.Visible)
            {
                if ((int)Session["VisibilityFollowUpCurrentPageIndex"] != GVFollows.PageCount - 1)
                {
                    Session["VisibilityFollowUpCurrentPageIndex"] = GVFollows.PageCount - 1;
                    FillPageGrid();
                }
            }

            if (PnlVisibilityEvents.Visible)
            {
                if ((int)Session["VisibilityEventCurrentPageIndex"] != GVEvents.PageCount - 1)
                {
                    Session["VisibilityEventCurrentPageIndex"] = GVEvents.PageCount - 1;
                    FillPageGrid();
                }
            }

            if (PnlPriseEnCharge.Visible)
            {
                if ((int)Session["VisibilityPriseEnChargeCurrentPageIndex"] != GVPriseEnCharge.PageCount - 1)
                {
                    Session["VisibilityPriseEnChargeCurrentPageIndex"] = GVPriseEnCharge.PageCount - 1;
                    FillPageGrid();
                }
            }
        }

        /// <summary>
        /// Builds the "current / total" text in LblNbrItem for the visible grid. The position is
        /// the result of GetIndex for the grid and its SelectedIndex, plus one. The total is the
        /// count of the session collection that backs that grid. For example, a result of 14 with
        /// 42 items in the list gives the resource text followed by " 15 / 42".
        /// </summary>
        private void FillLblCurrentItem()
        {
            // Cleared first so the label ends up empty when no panel is visible. Otherwise the
            // block for the visible panel overwrites this value.
            LblNbrItem.Text = "";

            if (PnlVisibilityQuotasPatients.Visible)
            {
                // Rows.Count covers only the current page, but it serves here as an emptiness
                // test. When the grid shows no rows, the text is "0 / 0" and the session list is
                // not read at all.
                if (GVQuotasPatients.Rows.Count > 0)
                {
                    // Casting a missing key yields null, and reading Count on it then throws; a
                    // value of another type makes the cast throw InvalidCastException. So
                    // QuotasPatientList must hold a List<QuotasPatient> whenever this grid has
                    // rows. Like GeographicalSectorList and PatientResponsibilitieList, this key
                    // has no Visibility prefix.
                    LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVQuotasPatients, GVQuotasPatients.SelectedIndex) + 1) + " / " + ((List<QuotasPatient>)Session["QuotasPatientList"]).Count;
                }
                else
                {
                    // The empty-grid text ends with a trailing space that the populated branch
                    // does not add.
                    LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
                }
            }

            if (PnlVisibilityIntervenings.Visible)
            {
                if (GVIntervening.Rows.Count > 0)
                {
                    LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVIntervening, GVIntervening.SelectedIndex) + 1) + " / " + ((List<Intervening>)Session["VisibilityInterveningList"]).Count;
                }
                else
                {
                    LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
                }
            }

            if (PnlVisibilityWorkPlaces.Visible)
            {
                if (GVMedicalStruct.Rows.Count > 0)
                {
                    // The work-places total comes from VisibilityMedicalStructList, which matches
                    // the GVMedicalStruct grid rather than the panel name.
                    LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVMedicalStruct, GVMedicalStruct.SelectedIndex) + 1) + " / " + ((List<MedicalStruct>)Session["VisibilityMedicalStructList"]).Count;
                }
                else
                {
                    LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
                }
            }

            if (PnlVisibilitySectors.Visible)
            {
                if (GVGeographicalSectors.Rows.Count > 0)
                {
                    LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVGeographicalSectors, GVGeographicalSectors.SelectedIndex) + 1) + " / " + ((List<GeographicalSector>)Session["GeographicalSectorList"]).Count;
                }
                else
                {
                    LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
                }
            }

            if (PnlVisibilityPatients.Visible)
            {
                if (GVPatient.Rows.Count > 0)
                {
                    LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVPatient, GVPatient.SelectedIndex) + 1) + " / " + ((List<Patient>)Session["VisibilityPatientList"]).Count;
                }
                else
                {
                    LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
                }
            }

            if (PnlVisibilityForms.Visible)
            {
                if (GVForms.Rows.Count > 0)
                {
                    LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVForms, GVForms.SelectedIndex) + 1) + " / " + ((List<FormHeader>)Session["VisibilityFormHeaderList"]).Count;
                }
                else
                {
                    LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
                }
            }

            if (PnlVisibilityFollowUps.Visible)
            {
                if (GVFollows.Rows.Count > 0)
                {
                    // Follow-ups are held in session as a DataTable, not a List, so the total is
                    // that table's Rows.Count. Storing a list under this key would make the cast
                    // throw InvalidCastException.
                    LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVFollows, GVFollows.SelectedIndex) + 1) + " / " + ((DataTable)Session["VisibilityFollowUpsList"]).Rows.Count;
                }
                else
                {
                    LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
                }
            }

            if (PnlVisibilityEvents.Visible)
            {
                if (GVEvents.Rows.Count > 0)
                {
                    LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVEvents, GVEvents.SelectedIndex) + 1) + " / " + ((List<Event>)Session["VisibilityEventList"]).Count;
                }
                else
                {
                    LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
                }
            }

            if (PnlPriseEnCharge.Visible)
            {
                if (GVPriseEnCharge.Rows.Count > 0)
                {
                    // The PriseEnCharge total is the count of PatientResponsibilitieList, a
                    // List<PatientResponsibilitie> stored under a key without the Visibility
                    // prefix.
                    LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVPriseEnCharge, GVPriseEnCharge.SelectedIndex) + 1) + " / " + ((List<PatientResponsibilitie>)Session["PatientResponsibilitieList"]).Count;
                }
                else
                {
                    LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
                }
            }
        }
        #endregion
    }
}
