/*
 * Switches this data-visibility user control between fourteen views. A menu click is turned into
 * an index from 0 to 13, kept in Session["NumControl"] and passed to CheckMenu. CheckMenu hides
 * the panels and, if that index's submenu entry is visible, shows the one panel for the index. It
 * then runs that view's position and filter (or fill) methods and sets the title through
 * GetSelectedMenuItem. When the entry is hidden or the index is unknown,
 * InitializeDefaultSelectedMenuItem picks an index from Session["Numtraitement"] and calls
 * CheckMenu again. Both event handlers call SetVisibilityMenu before CheckMenu, and the checkbox
 * handler reuses the stored index to redraw the current view.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using skmMenu;
using System.Data.SqlTypes;
using System.Data.SqlClient;
using Anthem;

namespace Modules.Projects.Controls
{
public partial class Modules_Projects_Controls_DataVisibility : System.Web.UI.UserControl
{
    /// <summary>
    /// Shows exactly one panel for the menu index numControl and hides the rest. Valid indexes are
    /// 0 to 13, in the same order as the submenu entries of MnuVisibility.Items[0]. An index whose
    /// submenu entry is hidden, or any other value, falls back to
    /// InitializeDefaultSelectedMenuItem.
    /// </summary>
    private void CheckMenu(int numControl)
    {
        // Visible false pour tous les panels
        PnlVisibilityIntervenings.Visible = false;
        PnlVisibilityWorkPlaces.Visible = false;
        PnlVisibilitySectors.Visible = false;
        PnlVisibilityPatients.Visible = false;
        PnlVisibilityForms.Visible = false;
        PnlVisibilityFollowUps.Visible = false;
        PnlVisibilityEvents.Visible = false;
        // The reset covers eleven panels. PnlVisibilityQuotasPatients, RbtnMode and
        // ChkByReferencedData are not in it: they change only inside a matched case. On a path
        // that matches no case and no Numtraitement code, they keep whatever value they had before
        // this call.
        PnlDep.Visible = false;
        PnlDetailPatient.Visible = false;
        PnlPriseEnCharge.Visible = false;
        PnlFormDetail.Visible = false;

        // Paging, export and count controls start visible on every call. Only the detail cases (6,
        // 12, 13) hide them again, so switching back to a list brings them back.
        ImgBtnNextPage.Visible = true;
        ImgBtnPrevPage.Visible = true;
        ImgBtnDebut.Visible = true;
        ImgBtnFin.Visible = true;
        ImgBtnSuiv.Visible = true;
        ImgBtnPrés.Visible = true;
        // The export button and the three count labels follow the same rule as the pager buttons:
        // visible here, hidden again only by the detail cases.
        ImgBtnExport.Visible = true;
        LblStatus.Visible = true;
        LblNbrItem.Visible = true;
        LblSeparator.Visible = true;


        // Each case first checks that its submenu entry is visible, so a hidden entry cannot be
        // reached through a stale Session["NumControl"]. Items[0].SubItems must hold at least
        // numControl + 1 entries, or the indexer throws before the fallback is reached.
        switch (numControl)
        {
            #region Intervenant -> Docteur
            // Index 0 is what the "Doctor" command stores. Cases 0, 1 and 2 are identical except
            // for the role code written to MnuInterveningRole.
            case 0:
                // The test reads the submenu entry at the same position as the case number. Moving
                // an entry in the menu without moving its case makes the visibility check and the
                // title refer to a different view.
                if (MnuVisibility.Items[0].SubItems[0].Visible)
                {
                    // RbtnMode and the quotas panel are outside the reset at the top, so each case
                    // sets them itself. Here both are hidden.
                    RbtnMode.Visible = false;
                    PnlVisibilityQuotasPatients.Visible = false;
                    ChkByReferencedData.Visible = true;
                    // Only PnlVisibilityIntervenings is turned on. The false assignments around it
                    // repeat the reset above, so the outcome depends on this one true value.
                    PnlVisibilityIntervenings.Visible = true;
                    PnlVisibilityWorkPlaces.Visible = false;
                    PnlVisibilitySectors.Visible = false;
                    PnlVisibilityPatients.Visible = false;
                    PnlVisibilityForms.Visible = false;
                    PnlVisibilityFollowUps.Visible = false;
                    PnlVisibilityEvents.Visible = false;
                    PnlDep.Visible = false;
                    PnlDetailPatient.Visible = false;
                    PnlPriseEnCharge.Visible = false;
                    PnlFormDetail.Visible = false;

                    // MnuInterveningRole selects the caregiver role the grid filters on: "2" here,
                    // "3" and "4" in the next two cases. It must be set before the filter calls
                    // below run.
                    MnuInterveningRole = "2";
                    // In each list case the Position... call runs before the matching Filter...
                    // call, and GetSelectedMenuItem comes last so the title matches the panel just
                    // shown.
                    PositionFilterGVIntervening();
                    FilterGVIntervening();
                    // For index 0 the title becomes the text of SubItems[0], the same entry whose
                    // Visible flag was tested above.
                    GetSelectedMenuItem(numControl);
                }
                else
                    InitializeDefaultSelectedMenuItem();
                // After the fallback returns, the inner CheckMenu has already set the panels. This
                // call then only reaches the UpdateAfterCallBack block below, which runs a second
                // time with the same effect.
                break;
            #endregion
            #region Intervenant -> Educatrice
            // Index 1 comes from the "Educateur" command. It shows the same caregiver panel as
            // case 0, filtered on role "3".
            case 1:
                if (MnuVisibility.Items[0].SubItems[1].Visible)
                {
                    RbtnMode.Visible = false;
                    PnlVisibilityQuotasPatients.Visible = false;
                    ChkByReferencedData.Visible = true;
                    PnlVisibilityIntervenings.Visible = true;
                    PnlVisibilityWorkPlaces.Visible = false;
                    PnlVisibilitySectors.Visible = false;
                    PnlVisibilityPatients.Visible = false;
                    PnlVisibilityForms.Visible = false;
                    PnlVisibilityFollowUps.Visible = false;
                    PnlVisibilityEvents.Visible = false;
                    PnlDep.Visible = false;
                    PnlDetailPatient.Visible = false;
                    PnlPriseEnCharge.Visible = false;
                    PnlFormDetail.Visible = false;

                    MnuInterveningRole = "3";
                    PositionFilterGVIntervening();
                    FilterGVIntervening();
                    GetSelectedMenuItem(numControl);
                }
                else
                    InitializeDefaultSelectedMenuItem();

                break;
            #endregion
            #region Intervenant -> Coordinateur
            // Index 2 comes from the "Coordinateur" command, with the same caregiver panel and
            // role "4".
            case 2:
                if (MnuVisibility.Items[0].SubItems[2].Visible)
                {
                    RbtnMode.Visible = false;
                    PnlVisibilityQuotasPatients.Visible = false;
                    ChkByReferencedData.Visible = true;
                    PnlVisibilityIntervenings.Visible = true;
                    PnlVisibilityWorkPlaces.Visible = false;
                    PnlVisibilitySectors.Visible = false;
                    PnlVisibilityPatients.Visible = false;
                    PnlVisibilityForms.Visible = false;
                    PnlVisibilityFollowUps.Visible = false;
                    PnlVisibilityEvents.Visible = false;
                    PnlDep.Visible = false;
                    PnlDetailPatient.Visible = false;
                    PnlPriseEnCharge.Visible = false;
                    PnlFormDetail.Visible = false;

                    MnuInterveningRole = "4";
                    PositionFilterGVIntervening();
                    FilterGVIntervening();
                    GetSelectedMenuItem(numControl);
                }
                else
                    InitializeDefaultSelectedMenuItem();
                break;
            #endregion
            #region Lieu de travail -> gestion
            // Index 3 comes from the "WorkPlace" command. From this case on, MnuInterveningRole is
            // not written, so it keeps the role last set by cases 0 to 2.
            case 3:
                if (MnuVisibility.Items[0].SubItems[3].Visible)
                {
                    RbtnMode.Visible = false;
                    ChkByReferencedData.Visible = true;
                    PnlVisibilityQuotasPatients.Visible = false;
                    PnlVisibilityIntervenings.Visible = false;
                    PnlVisibilityWorkPlaces.Visible = true;
                    PnlVisibilitySectors.Visible = false;
                    PnlVisibilityPatients.Visible = false;
                    PnlVisibilityForms.Visible = false;
                    PnlVisibilityFollowUps.Visible = false;
                    PnlVisibilityEvents.Visible = false;
                    PnlDep.Visible = false;
                    PnlDetailPatient.Visible = false;
                    PnlPriseEnCharge.Visible = false;
                    PnlFormDetail.Visible = false;

                    // The workplace grid is positioned first and then filtered, following the same
                    // order as the other list views.
                    PositionFilterMedicalStruct();
                    FilterGridViewMedicalStruct();
                    GetSelectedMenuItem(numControl);
                }
                else
                    InitializeDefaultSelectedMenuItem();
                break;
            #endregion
            #region Secteur -> gestion
            // Index 4 comes from the "Sector" command and shows the sector panel with the
            // referencing checkbox available.
            case 4:
                if (MnuVisibility.Items[0].SubItems[4].Visible)
                {
                    RbtnMode.Visible = false;
                    PnlVisibilityQuotasPatients.Visible = false;
                    ChkByReferencedData.Visible = true;
                    PnlVisibilityIntervenings.Visible = false;
                    PnlVisibilityWorkPlaces.Visible = false;
                    PnlVisibilitySectors.Visible = true;
                    PnlVisibilityPatients.Visible = false;
                    PnlVisibilityForms.Visible = false;
                    PnlVisibilityFollowUps.Visible = false;
                    PnlVisibilityEvents.Visible = false;
                    PnlDep.Visible = false;
                    PnlDetailPatient.Visible = false;
                    PnlPriseEnCharge.Visible = false;
                    PnlFormDetail.Visible = false;

                    PositionFilterSectors();
                    FilterGridViewSectors();
                    GetSelectedMenuItem(numControl);
                }
                else
                    InitializeDefaultSelectedMenuItem();
                break;
            #endregion
            #region Patient
            // Index 5 comes from the "Patient" command. It is also where the fallback lands for
            // Numtraitement "0401" when InterveningRole is "6".
            case 5:
                if (MnuVisibility.Items[0].SubItems[5].Visible)
                {
                    RbtnMode.Visible = false;
                    PnlVisibilityQuotasPatients.Visible = false;
                    ChkByReferencedData.Visible = true;
                    PnlVisibilityIntervenings.Visible = false;
                    PnlVisibilityWorkPlaces.Visible = false;
                    PnlVisibilitySectors.Visible = false;
                    PnlVisibilityPatients.Visible = true;
                    PnlVisibilityForms.Visible = false;
                    PnlVisibilityFollowUps.Visible = false;
                    PnlVisibilityEvents.Visible = false;
                    PnlDep.Visible = false;
                    PnlDetailPatient.Visible = false;
                    PnlPriseEnCharge.Visible = false;
                    PnlFormDetail.Visible = false;

                    // The confidential-information step runs before the patient grid is positioned
                    // and filtered.
                    ShowConfidentialInformationPatient();
                    PositionFilterGridViewPatients();
                    FilterGridViewPatients();
                    GetSelectedMenuItem(numControl);
                }
                else
                    InitializeDefaultSelectedMenuItem();
                break;
            #endregion
            #region Detail Patient
            // Index 6 comes from the "DetailPatient" command. It is the fallback target for
            // Numtraitement codes "0402", "0403", "0404" and "0408", so it must stay visible for
            // those codes.
            case 6:
                if (MnuVisibility.Items[0].SubItems[6].Visible)
                {
                    RbtnMode.Visible = false;
                    PnlVisibilityQuotasPatients.Visible = false;
                    // The referencing checkbox is hidden on this detail view, as on cases 7, 8,
                    // 11, 12 and 13.
                    ChkByReferencedData.Visible = false;
                    PnlVisibilityIntervenings.Visible = false;
                    PnlVisibilityWorkPlaces.Visible = false;
                    PnlVisibilitySectors.Visible = false;
                    PnlVisibilityPatients.Visible = false;
                    PnlVisibilityForms.Visible = false;
                    PnlVisibilityFollowUps.Visible = false;
                    PnlVisibilityEvents.Visible = false;
                    PnlDep.Visible = false; ;
                    PnlDetailPatient.Visible = true;
                    PnlPriseEnCharge.Visible = false;
                    PnlFormDetail.Visible = false;

                    // Detail views have no paging, so the pager, export and count controls are
                    // hidden after the content is filled.
                    FillDetailPatient();
                    // GetSelectedMenuItem only sets LblTitle.Text, so placing it before or after
                    // the hiding lines gives the same result.
                    GetSelectedMenuItem(numControl);
                    // These ten controls were made visible at the top of the method. Setting them
                    // false here leaves them hidden for this view only, until the next call resets
                    // them.
                    ImgBtnNextPage.Visible = false;
                    ImgBtnPrevPage.Visible = false;
                    ImgBtnDebut.Visible = false;
                    ImgBtnFin.Visible = false;
                    ImgBtnSuiv.Visible = false;
                    ImgBtnPrés.Visible = false;
                    ImgBtnExport.Visible = false;
                    LblStatus.Visible = false;
                    LblNbrItem.Visible = false;
                    LblSeparator.Visible = false;
                }
                else
                    InitializeDefaultSelectedMenuItem();
                break;
            #endregion
            #region Prise en charge globale
            // Index 7 comes from the "Charge" command. Unlike the other list views, it hides the
            // referencing checkbox.
            case 7:
                if (MnuVisibility.Items[0].SubItems[7].Visible)
                {
                    RbtnMode.Visible = false;
                    PnlVisibilityQuotasPatients.Visible = false;
                    ChkByReferencedData.Visible = false;
                    PnlVisibilityIntervenings.Visible = false;
                    PnlVisibilityWorkPlaces.Visible = false;
                    PnlVisibilitySectors.Visible = false;
                    PnlVisibilityPatients.Visible = false;
                    PnlVisibilityForms.Visible = false;
                    PnlVisibilityFollowUps.Visible = false;
                    PnlVisibilityEvents.Visible = false;
                    PnlDep.Visible = false;
                    PnlDetailPatient.Visible = false;
                    PnlPriseEnCharge.Visible = true;
                    PnlFormDetail.Visible = false;

                    // Positioning runs before filtering, as in the other list views.
                    PositionFilterGridViewPriseEnCharge();
                    FilterGridViewPriseEnCharge();
                    GetSelectedMenuItem(numControl);
                }
                else
                    InitializeDefaultSelectedMenuItem();
                break;
            #endregion            
            #region Quota jour Patients
            // Index 8 comes from the "QuotasPatient" command. This is the only case that turns
            // PnlVisibilityQuotasPatients on, and the reset at the top does not cover that panel.
            case 8:
                if (MnuVisibility.Items[0].SubItems[8].Visible)
                {
                    RbtnMode.Visible = false;
                    PnlVisibilityQuotasPatients.Visible = true;
                    ChkByReferencedData.Visible = false;
                    PnlVisibilityIntervenings.Visible = false;
                    PnlVisibilityWorkPlaces.Visible = false;
                    PnlVisibilitySectors.Visible = false;
                    PnlVisibilityPatients.Visible = false;
                    PnlVisibilityForms.Visible = false;
                    PnlVisibilityFollowUps.Visible = false;
                    PnlVisibilityEvents.Visible = false;
                    PnlDep.Visible = false;
                    PnlDetailPatient.Visible = false;
                    PnlPriseEnCharge.Visible = false;
                    PnlFormDetail.Visible = false;

                    PositionFilterQuotasPatients();
                    FilterGridViewQuotasPatients();
                    GetSelectedMenuItem(numControl);
                }
                else
                    InitializeDefaultSelectedMenuItem();
                break;
            #endregion
            #region Form
            // Index 9 comes from the "Form" command and shows the form list with the referencing
            // checkbox.
            case 9:
                if (MnuVisibility.Items[0].SubItems[9].Visible)
                {
                    RbtnMode.Visible = false;
                    PnlVisibilityQuotasPatients.Visible = false;
                    ChkByReferencedData.Visible = true;
                    PnlVisibilityIntervenings.Visible = false;
                    PnlVisibilityWorkPlaces.Visible = false;
                    PnlVisibilitySectors.Visible = false;
                    PnlVisibilityPatients.Visible = false;
                    PnlVisibilityForms.Visible = true;
                    PnlVisibilityFollowUps.Visible = false;
                    PnlVisibilityEvents.Visible = false;
                    PnlDep.Visible = false;
                    PnlDetailPatient.Visible = false;
                    PnlPriseEnCharge.Visible = false;
                    PnlFormDetail.Visible = false;

                    PositionFilterForms();
                    FilterGridViewForms();
                    GetSelectedMenuItem(numControl);
                }
                else
                    InitializeDefaultSelectedMenuItem();
                break;
            #endregion
            #region Follow-up
            // Index 10 comes from the "FollowUp" command.
            case 10:
                if (MnuVisibility.Items[0].SubItems[10].Visible)
                {
                    // Follow-up is the only case where the mode radio list can show, and only when
                    // IsRbtnModeVisible allows it.
                    RbtnMode.Visible = IsRbtnModeVisible;
                    PnlVisibilityQuotasPatients.Visible = false;
                    ChkByReferencedData.Visible = true;
                    PnlVisibilityIntervenings.Visible = false;
                    PnlVisibilityWorkPlaces.Visible = false;
                    PnlVisibilitySectors.Visible = false;
                    PnlVisibilityPatients.Visible = false;
                    PnlVisibilityForms.Visible = false;
                    PnlVisibilityFollowUps.Visible = true;
                    PnlVisibilityEvents.Visible = false;
                    PnlDep.Visible = false;
                    PnlDetailPatient.Visible = false;
                    PnlPriseEnCharge.Visible = false;
                    PnlFormDetail.Visible = false;

                    // As in the patient list, the confidential-information step precedes
                    // positioning and filtering of the follow-up grid.
                    ShowConfidentialInformationFollowUps();
                    PositionFilterGridViewFollowUps();
                    FilterGridViewFollowUps();
                    GetSelectedMenuItem(numControl);
                }
                else
                    InitializeDefaultSelectedMenuItem();
                break;
            #endregion
            #region Event
            // Index 11 comes from the "Event" command. The event list keeps the pager but hides
            // the referencing checkbox.
            case 11:
                if (MnuVisibility.Items[0].SubItems[11].Visible)
                {
                    RbtnMode.Visible = false;
                    PnlVisibilityQuotasPatients.Visible = false;
                    ChkByReferencedData.Visible = false;
                    PnlVisibilityIntervenings.Visible = false;
                    PnlVisibilityWorkPlaces.Visible = false;
                    PnlVisibilitySectors.Visible = false;
                    PnlVisibilityPatients.Visible = false;
                    PnlVisibilityForms.Visible = false;
                    PnlVisibilityFollowUps.Visible = false;
                    PnlVisibilityEvents.Visible = true;
                    PnlDep.Visible = false;
                    PnlDetailPatient.Visible = false;
                    PnlPriseEnCharge.Visible = false;
                    PnlFormDetail.Visible = false;

                    PositionFilterGVEvents();
                    FilterGVEvents();
                    GetSelectedMenuItem(numControl);
                }
                else
                    InitializeDefaultSelectedMenuItem();
                break;
            #endregion
            #region ListDEP
            // Index 12 comes from the "ListDep" command. KeyWordDep is passed along with ValueDep
            // and is used only when ValueDep is set.
            case 12:
                if (MnuVisibility.Items[0].SubItems[12].Visible)
                {
                    RbtnMode.Visible = false;
                    PnlVisibilityQuotasPatients.Visible = false;
                    ChkByReferencedData.Visible = false;
                    PnlVisibilityIntervenings.Visible = false;
                    PnlVisibilityWorkPlaces.Visible = false;
                    PnlVisibilitySectors.Visible = false;
                    PnlVisibilityPatients.Visible = false;
                    PnlVisibilityForms.Visible = false;
                    PnlVisibilityFollowUps.Visible = false;
                    PnlVisibilityEvents.Visible = false;
                    PnlDep.Visible = true;
                    PnlDetailPatient.Visible = false;
                    PnlPriseEnCharge.Visible = false;
                    PnlFormDetail.Visible = false;

                    // The dependency list is filled only when ValueDep is set. Otherwise the panel
                    // shows whatever it already held.
                    if (ValueDep != null)
                        FillDep(ValueDep, KeyWordDep);
                    
                    // The title is set whether or not FillDep ran, so the heading changes even
                    // when the panel content does not.
                    GetSelectedMenuItem(numControl);
                    ImgBtnNextPage.Visible = false;
                    ImgBtnPrevPage.Visible = false;
                    ImgBtnDebut.Visible = false;
                    ImgBtnFin.Visible = false;
                    ImgBtnSuiv.Visible = false;
                    ImgBtnPrés.Visible = false;
                    ImgBtnExport.Visible = false;
                    LblStatus.Visible = false;
                    LblNbrItem.Visible = false;
                    LblSeparator.Visible = false;
                }
                else
                    InitializeDefaultSelectedMenuItem();
                break;
            #endregion
            #region Detail Form
            // Index 13 comes from the "FormDetail" command and shows PnlFormDetail.
            case 13:
                if (MnuVisibility.Items[0].SubItems[13].Visible)
                {
                    RbtnMode.Visible = false;
                    PnlVisibilityQuotasPatients.Visible = false;
                    ChkByReferencedData.Visible = false;
                    PnlVisibilityIntervenings.Visible = false;
                    PnlVisibilityWorkPlaces.Visible = false;
                    PnlVisibilitySectors.Visible = false;
                    PnlVisibilityPatients.Visible = false;
                    PnlVisibilityForms.Visible = false;
                    PnlVisibilityFollowUps.Visible = false;
                    PnlVisibilityEvents.Visible = false;
                    PnlDep.Visible = false;
                    PnlDetailPatient.Visible = false;
                    PnlPriseEnCharge.Visible = false;
                    PnlFormDetail.Visible = true;

                    // The detail is filled before the title is set and the pager is hidden, in the
                    // same order as the patient detail in case 6.
                    FillFormsDetail();
                    GetSelectedMenuItem(numControl);
                    ImgBtnNextPage.Visible = false;
                    ImgBtnPrevPage.Visible = false;
                    ImgBtnDebut.Visible = false;
                    ImgBtnFin.Visible = false;
                    ImgBtnSuiv.Visible = false;
                    ImgBtnPrés.Visible = false;
                    ImgBtnExport.Visible = false;
                    LblStatus.Visible = false;
                    LblNbrItem.Visible = false;
                    LblSeparator.Visible = false;
                }
                else
                    InitializeDefaultSelectedMenuItem();
                break;
            #endregion
            #region Default
            // Any index outside 0 to 13 lands here without touching SubItems. For example, -1 or
            // 14 goes straight to the Numtraitement-based fallback.
            default:
                InitializeDefaultSelectedMenuItem();
                break;
            #endregion
        }

        // Anthem sends only controls marked UpdateAfterCallBack back to the browser during a
        // callback. Without these lines the visibility changes above would not show without a full
        // postback.
        ImgBtnNextPage.UpdateAfterCallBack = true;
        ImgBtnPrevPage.UpdateAfterCallBack = true;
        ImgBtnDebut.UpdateAfterCallBack = true;
        ImgBtnFin.UpdateAfterCallBack = true;
        ImgBtnSuiv.UpdateAfterCallBack = true;
        ImgBtnPrés.UpdateAfterCallBack = true;
        ImgBtnExport.UpdateAfterCallBack = true;
        LblStatus.UpdateAfterCallBack = true;
        LblNbrItem.UpdateAfterCallBack = true;
        LblSeparator.UpdateAfterCallBack = true;
        // Every panel toggled in this method is marked here, including
        // PnlVisibilityQuotasPatients, which the reset at the top skips.
        PnlVisibilityIntervenings.UpdateAfterCallBack = true;
        PnlVisibilityWorkPlaces.UpdateAfterCallBack = true;
        PnlVisibilitySectors.UpdateAfterCallBack = true;
        PnlVisibilityPatients.UpdateAfterCallBack = true;
        PnlVisibilityForms.UpdateAfterCallBack = true;
        PnlVisibilityFollowUps.UpdateAfterCallBack = true;
        PnlVisibilityEvents.UpdateAfterCallBack = true;
        PnlVisibilityQuotasPatients.UpdateAfterCallBack = true;
        PnlFormDetail.UpdateAfterCallBack = true;
        PnlDep.UpdateAfterCallBack = true;
        PnlDetailPatient.UpdateAfterCallBack = true;
        PnlPriseEnCharge.UpdateAfterCallBack = true;
    }

    /// <summary>
    /// Fallback used when the requested submenu entry is hidden, or the index is out of range. It
    /// picks a starting panel from the session's Numtraitement code and calls CheckMenu again.
    /// </summary>
    private void InitializeDefaultSelectedMenuItem()
    {
        // Session["Numtraitement"] must be set before this runs: a missing entry throws on
        // ToString. Values not listed here change nothing, so every panel stays hidden as
        // CheckMenu left them.
        switch (Session["Numtraitement"].ToString())
        {
            // This mapping must only point at submenu entries that are visible for that code. If
            // the target is hidden, CheckMenu comes back here with the same code, and the two
            // calls recurse until the stack overflows.
            case "0302": CheckMenu(0);
                break;
            // Trace for this code: with InterveningRole "6" the result is CheckMenu(5), the
            // patient list. With InterveningRole "2" it is CheckMenu(3), the workplace list.
            case "0401":
                // Under code "0401", role "6" opens the patient list (index 5) and any other role
                // opens the workplace list (index 3).
                if (InterveningRole == "6")
                    CheckMenu(5);
                else
                    CheckMenu(3);
                break;
            // Codes "0402", "0403", "0404" and "0408" all open the patient detail at index 6. If
            // SubItems[6] is hidden for one of them, the mutual recursion described above applies.
            case "0402": CheckMenu(6);
                break;
            case "0403": CheckMenu(6);
                break;
            case "0404": CheckMenu(6);
                break;
            case "0408": CheckMenu(6);
                break;
            // An unlisted code also skips GetSelectedMenuItem, so LblTitle keeps the text it had
            // before this request.
            default:
                break;
        }
    }

    /// <summary>
    /// Slection menu dans le ctrl MnuVisibility
    /// </summary>
    private void GetSelectedMenuItem(int numcontrol)
    {
        // The index is checked against the submenu count, and a missing entry or null text gives
        // an empty title instead of an exception.
        if (MnuVisibility.Items[0].SubItems.Count > numcontrol)
            LblTitle.Text = MnuVisibility.Items[0].SubItems[numcontrol].Text ?? "";
        else
            LblTitle.Text = "";
    }

    /// <summary>
    /// Maps the clicked item's CommandName to its panel index and stores it in
    /// Session["NumControl"], so the choice survives later requests. An unknown CommandName leaves
    /// both the session value and the panels unchanged.
    /// </summary>
    protected void MnuVisibility_MenuItemClick(object sender, MenuItemClickEventArgs e)
    {
        // Menu entry visibility is refreshed before CheckMenu reads SubItems[n].Visible, so the
        // visibility test uses the current state.
        SetVisibilityMenu();
        // Each branch stores the index as a boxed int and then unboxes the same value, so the
        // argument always equals the literal. For example, "FollowUp" stores 10 and CheckMenu
        // takes case 10.
        switch (e.CommandName)
        {
            case "Doctor":
                // The index is stored before CheckMenu checks visibility. If the entry turns out
                // to be hidden, the session still holds the hidden index while the fallback shows
                // another view, and later redraws take the same fallback path.
                Session["NumControl"] = 0;
                CheckMenu((int)Session["NumControl"]);
                break;
            case "Educateur":
                Session["NumControl"] = 1;
                CheckMenu((int)Session["NumControl"]);
                break;
            case "Coordinateur":
                Session["NumControl"] = 2;
                CheckMenu((int)Session["NumControl"]);
                break;
            case "WorkPlace":
                Session["NumControl"] = 3;
                CheckMenu((int)Session["NumControl"]);
                break;
            case "Sector":
                Session["NumControl"] = 4;
                CheckMenu((int)Session["NumControl"]);
                break;
            case "Patient":
                Session["NumControl"] = 5;
                CheckMenu((int)Session["NumControl"]);
                break;
            case "DetailPatient":
                Session["NumControl"] = 6;
                CheckMenu((int)Session["NumControl"]);
                break;
            case "Charge":
                Session["NumControl"] = 7;
                CheckMenu((int)Session["NumControl"]);
                break;
            case "QuotasPatient":
                Session["NumControl"] = 8;
                CheckMenu((int)Session["NumControl"]);
                break;
            case "Form":
                Session["NumControl"] = 9;
                CheckMenu((int)Session["NumControl"]);
                break;
            case "FollowUp":
                Session["NumControl"] = 10;
                CheckMenu((int)Session["NumControl"]);
                break;
            case "Event":
                Session["NumControl"] = 11;
                CheckMenu((int)Session["NumControl"]);
                break;
            // "ListDep" maps to 12. What that view shows depends on ValueDep having been set
            // before the click.
            case "ListDep":
                Session["NumControl"] = 12;
                CheckMenu((int)Session["NumControl"]);
                break;
            // "FormDetail" maps to 13, the last index CheckMenu handles. Adding a command means
            // adding a case both here and in CheckMenu, at a matching submenu position.
            case "FormDetail":
                Session["NumControl"] = 13;
                CheckMenu((int)Session["NumControl"]);
                break;
        }
    }
    /// <summary>
    /// Stores the checkbox state in the session as a bool and also as the string flag "1" or "0",
    /// then redraws the current panel so its filter picks up the new flag.
    /// </summary>
    protected void ChkByReferencedData_CheckedChanged(object sender, EventArgs e)
    {
        // The session entry holds a bool, while ReferencementFlag holds "1" or "0". The filter
        // methods run by CheckMenu read whichever form they use, so both are updated before the
        // redraw.
        Session["ReferencementFlag"] = ChkByReferencedData.Checked;

        if (ChkByReferencedData.Checked)
        {
            ReferencementFlag = "1";
        }
        else
        {
            ReferencementFlag = "0";
        }

        // As in the menu click handler, menu entry visibility is refreshed before CheckMenu tests
        // SubItems[n].Visible for the stored index.
        SetVisibilityMenu();
        // Session["NumControl"] must already hold a boxed int from a menu click. If it is null,
        // this unboxing cast throws.
        CheckMenu((int)Session["NumControl"]);
    }
}
}
