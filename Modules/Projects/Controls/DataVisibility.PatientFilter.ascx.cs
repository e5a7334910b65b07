/*
 * Narrows the patient list held in session state to the patients that pass a set of per-column
 * filter checks, then redraws the grid. The filter image button's click handler calls
 * FilterGridViewPatients. That method runs InitializeSessionListPatients, tests each patient
 * against the filter text boxes through Commun.IsEquals or Commun.IsEqualsDate, saves the typed
 * filter values in the session "VisibilityPatientFilter" object, stores the kept patients under
 * "VisibilityPatientList" and calls FillGridViewPatients. Both session entries are shared with the
 * rest of the class, so their keys and stored types must stay in step.
 */
using System.Collections.Generic;

using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

using Objects;
using Objects.Commun;
using Objects.Projects;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_DataVisibility : UserControl
    {
        /// <summary>
        /// A patient is kept only when every one of the seventeen checks returns false, and any
        /// single true check drops it. Because each check can only clear the flag, the order of the
        /// checks does not change the result.
        /// </summary>
        private void FilterGridViewPatients()
        {
            // Runs before the loop, which casts Session["VisibilityPatientList"] to List<Patient>
            // and enumerates it with no null or type check.
            InitializeSessionListPatients();

            List<Patient> GlobalListPatientFilter = new List<Patient>();

            foreach (Patient GlobalPatient in (List<Patient>)Session["VisibilityPatientList"])
            {
                // The Patient objects live in the session list and keep Flag between runs, so it
                // is reset here. Without this line, a patient dropped by an earlier filter would
                // stay dropped even after its filter box is cleared.
                GlobalPatient.Flag = true;

                if (Commun.IsEquals(TxtPatientFilterPatientCode, GlobalPatient.PatientCode))
                {
                    GlobalPatient.Flag = false;
                }

                if (Commun.IsEquals(TxtPatientFilterName, GlobalPatient.Name))
                {
                    GlobalPatient.Flag = false;
                }

                if (Commun.IsEquals(TxtPatientFilterFirstName, GlobalPatient.FirstName))
                {
                    GlobalPatient.Flag = false;
                }

                // Date columns go through IsEqualsDate and are compared against the patient's
                // label strings rather than date values.
                if (Commun.IsEqualsDate(TxtPatientFilterBirthDate, GlobalPatient.BirthDateLabel))
                {
                    GlobalPatient.Flag = false;
                }

                if (Commun.IsEquals(TxtPatientFilterSexLabel, GlobalPatient.SexLabel))
                {
                    GlobalPatient.Flag = false;
                }

                if (Commun.IsEquals(TxtPatientFilterFamilySituationLabel, GlobalPatient.FamilySituationLabel))
                {
                    GlobalPatient.Flag = false;
                }

                if (Commun.IsEquals(TxtPatientFilterConfidentialData, GlobalPatient.ConfidentialData))
                {
                    GlobalPatient.Flag = false;
                }

                if (Commun.IsEquals(TxtPatientFilterAddressComplete, GlobalPatient.AddressComplete))
                {
                    GlobalPatient.Flag = false;
                }

                if (Commun.IsEqualsDate(TxtPatientFilterBeginTreatementDateLabel, GlobalPatient.BeginTreatementDateLabel))
                {
                    GlobalPatient.Flag = false;
                }

                if (Commun.IsEquals(TxtPatientFilterBreakFlag, GlobalPatient.BreakFlagLabel))
                {
                    GlobalPatient.Flag = false;
                }

                if (Commun.IsEqualsDate(TxtPatientFilterBreakDate, GlobalPatient.BreakDateLabel))
                {
                    GlobalPatient.Flag = false;
                }

                if (Commun.IsEqualsDate(TxtPatientFilterInscriptionDateLabel, GlobalPatient.InscriptionDateLabel))
                {
                    GlobalPatient.Flag = false;
                }

                if (Commun.IsEquals(TxtPatientFilterStopFlag, GlobalPatient.StopFlagLabel))
                {
                    GlobalPatient.Flag = false;
                }

                if (Commun.IsEqualsDate(TxtPatientFilterStopDate, GlobalPatient.StopDateLabel))
                {
                    GlobalPatient.Flag = false;
                }

                if (Commun.IsEquals(TxtFilterStatusLabel, GlobalPatient.StatusLabel))
                {
                    GlobalPatient.Flag = false;
                }

                if (Commun.IsEquals(TxtFilterEndOfProgrammFlagLabel, GlobalPatient.EndOfProgrammFlagLabel))
                {
                    GlobalPatient.Flag = false;
                }

                if (Commun.IsEqualsDate(TxtFilterDateEndOfProgramm, GlobalPatient.DateEndOfProgrammLabel))
                {
                    GlobalPatient.Flag = false;
                }

                // The kept entries are the same Patient references as in the session list, so the
                // Flag values set above stay visible through both lists.
                if (GlobalPatient.Flag)
                {
                    GlobalListPatientFilter.Add(GlobalPatient);
                }
            }

            ((Patient)Session["VisibilityPatientFilter"]).PatientCode = TxtPatientFilterPatientCode.Text;
            ((Patient)Session["VisibilityPatientFilter"]).Name = TxtPatientFilterName.Text;
            ((Patient)Session["VisibilityPatientFilter"]).FirstName = TxtPatientFilterFirstName.Text;
            ((Patient)Session["VisibilityPatientFilter"]).SexLabel = TxtPatientFilterSexLabel.Text;
            ((Patient)Session["VisibilityPatientFilter"]).FamilySituationLabel = TxtPatientFilterFamilySituationLabel.Text;
            ((Patient)Session["VisibilityPatientFilter"]).ConfidentialData = TxtPatientFilterConfidentialData.Text;
            ((Patient)Session["VisibilityPatientFilter"]).AddressComplete = TxtPatientFilterAddressComplete.Text;
            ((Patient)Session["VisibilityPatientFilter"]).BreakFlagLabel = TxtPatientFilterBreakFlag.Text;
            ((Patient)Session["VisibilityPatientFilter"]).StopFlagLabel = TxtPatientFilterStopFlag.Text;
            ((Patient)Session["VisibilityPatientFilter"]).StatusLabel = TxtFilterStatusLabel.Text;
            ((Patient)Session["VisibilityPatientFilter"]).DateEndOfProgrammLabel = TxtFilterDateEndOfProgramm.Text;
            ((Patient)Session["VisibilityPatientFilter"]).EndOfProgrammFlagLabel = TxtFilterEndOfProgrammFlagLabel.Text;
            // Replaces the stored list with the filtered one. Whether the next filter run starts
            // from all patients or only from these depends on what InitializeSessionListPatients
            // does with this entry.
            Session["VisibilityPatientList"] = GlobalListPatientFilter;
            // Called last, after both session entries and every patient's Flag have been updated.
            FillGridViewPatients();
        }

        #region "Events"
        /// <summary>
        /// Reruns the whole filter with the current text box values on every click.
        /// </summary>
        protected void ImgBtnPatientFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGridViewPatients();
        }
        #endregion
    }
}
