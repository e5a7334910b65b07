/*
 * Localises a data-visibility user control and builds and filters its visibility menu.
 * InitializeGlobalisation copies resource strings from the Commun and Projects resource classes
 * into image-button tooltips, radio-list items and grid column headers, all addressed by fixed
 * positions. FillMenuVisibility rebuilds MnuVisibility as one root item holding fourteen sub-items
 * in a fixed order. SetVisibilityMenu then shows or hides those sub-items by index, so it must run
 * after FillMenuVisibility. SetVisibilityMenu and SetInfoDep both branch on the string in
 * Session["Numtraitement"], and SetInfoDep turns it into a dependency keyword and a hyphen-joined
 * key value.
 */
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Data.SqlClient;
using System.Web.UI.WebControls;
using Anthem;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_DataVisibility : System.Web.UI.UserControl
    {

        #region "Globalisation"

        /// <summary>
        /// Assigns localised text to controls by position, so it depends on the layout declared for
        /// this control. If a grid's column count or order changes, the wrong headers appear. An
        /// index past the end of a Columns or Items collection throws ArgumentOutOfRangeException.
        /// </summary>
        private void InitializeGlobalisation()
        {
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
            // RbtnMode must already hold at least two items. Item 0 is labelled as the
            // current-action choice and item 1 as the all-actions choice.
            RbtnMode.Items[0].Text = Resources.Projects.LblCurrentAction;
            RbtnMode.Items[1].Text = Resources.Projects.LblAllAction;
            ChkByReferencedData.Text = Resources.Projects.LblReferencesData;
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter6.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter7.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter8.ToolTip = Resources.Commun.LblFilter;

            //Grille Intervening
            GVIntervening.Columns[1].HeaderText = Resources.Commun.LblName;
            // GVIntervening's column 0 gets no header text here, and its headers start at column
            // 1. Every other grid below starts at column 0.
            GVIntervening.Columns[2].HeaderText = Resources.Commun.LblFirstName;
            GVIntervening.Columns[3].HeaderText = Resources.Commun.LblSpeciality;
            GVIntervening.Columns[4].HeaderText = Resources.Commun.LblPhone;
            GVIntervening.Columns[5].HeaderText = Resources.Commun.LblType;
            GVIntervening.Columns[6].HeaderText = Resources.Commun.LblConfidentInfo;
            GVIntervening.Columns[7].HeaderText = Resources.Commun.LblAddress;
            // GVIntervening is the only grid this method data-binds. GVMedicalStruct, GVPatient
            // and GVForms instead set UpdateAfterCallBack. The remaining grids get neither call
            // here.
            GVIntervening.DataBind();

            //Grille MedicalStructure
            ImgBtnMedicalStructFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnMedicalStructFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnMedicalStructFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnMedicalStructFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnMedicalStructFilter5.ToolTip = Resources.Commun.LblFilter;
            GVMedicalStruct.Columns[0].HeaderText = Resources.Projects.LblCorporateName;
            GVMedicalStruct.Columns[1].HeaderText = Resources.Projects.LblStructType;
            GVMedicalStruct.Columns[2].HeaderText = Resources.Commun.LblPhone;
            GVMedicalStruct.Columns[3].HeaderText = Resources.Commun.LblGeographicalSector;
            GVMedicalStruct.Columns[4].HeaderText = Resources.Projects.LblAdr;
            // UpdateAfterCallBack is the Anthem flag that re-renders the control in a callback
            // response. Because it is set here, the new header text reaches the browser even when
            // the page is refreshed by a callback rather than a full postback.
            GVMedicalStruct.UpdateAfterCallBack = true;

            //Grille Patient
            ImgBtnPatientFilter0.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPatientFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPatientFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPatientFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPatientFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPatientFilter6.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPatientFilter7.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPatientFilter8.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPatientFilter9.ToolTip = Resources.Commun.LblFilter;
            // GVPatient needs at least nineteen columns, since the headers run from index 0 to
            // index 18.
            GVPatient.Columns[0].HeaderText = Resources.Projects.LblPatient;
            GVPatient.Columns[1].HeaderText = Resources.Projects.LblName;
            GVPatient.Columns[2].HeaderText = Resources.Projects.LblFirstName;
            GVPatient.Columns[3].HeaderText = Resources.Projects.LblBeginTreatement;
            GVPatient.Columns[4].HeaderText = Resources.Projects.LblInscriptionDate;
            GVPatient.Columns[5].HeaderText = Resources.Projects.LblProgramm;
            GVPatient.Columns[6].HeaderText = Resources.Projects.LblAge;
            GVPatient.Columns[7].HeaderText = Resources.Projects.LblSexe;
            GVPatient.Columns[8].HeaderText = Resources.Projects.LblFamillySituation;
            GVPatient.Columns[9].HeaderText = Resources.Projects.LblConfidentialInfo;
            GVPatient.Columns[10].HeaderText = Resources.Projects.LblAdr;
            GVPatient.Columns[11].HeaderText = Resources.Projects.LblBreak;
            GVPatient.Columns[12].HeaderText = Resources.Projects.LblBreakDate;
            GVPatient.Columns[13].HeaderText = Resources.Projects.LblBreakSubject;
            GVPatient.Columns[14].HeaderText = Resources.Projects.LblStopFlag;
            GVPatient.Columns[15].HeaderText = Resources.Projects.LblStopDate;
            GVPatient.Columns[16].HeaderText = Resources.Projects.LblStopSubject;
            GVPatient.Columns[17].HeaderText = Resources.Projects.LblCompletedProgramm;
            GVPatient.Columns[18].HeaderText = Resources.Projects.LblStopDate;
            GVPatient.UpdateAfterCallBack = true;

            //Grille Forms
            ImgBtnFormFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFormFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFormFilter3.ToolTip = Resources.Commun.LblFilter;
            GVForms.Columns[0].HeaderText = Resources.Projects.LblCode;
            GVForms.Columns[1].HeaderText = Resources.Projects.LblLabel;
            GVForms.Columns[2].HeaderText = Resources.Projects.LblReducedLabel;
            GVForms.UpdateAfterCallBack = true;

            //Grille Followups
            ImgBtnFollowUpFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFollowUpFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFollowUpFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFollowUpFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFollowUpFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFollowUpFilter6.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFollowUpFilter8.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFollowUpFilter9.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFollowUpFilter10.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFollowUpFilter11.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFollowUpFilter12.ToolTip = Resources.Commun.LblFilter;
            // GVFollows needs at least twelve columns. Column 5 is not given a header here, and
            // columns 3 and 4 both receive the patient label.
            GVFollows.Columns[0].HeaderText = Resources.Projects.LblFollowupDate;
            GVFollows.Columns[1].HeaderText = Resources.Projects.LblFollowupLabel;
            GVFollows.Columns[2].HeaderText = Resources.Projects.LblRoleDestinationLabel;
            GVFollows.Columns[3].HeaderText = Resources.Projects.LblPatient;
            GVFollows.Columns[4].HeaderText = Resources.Projects.LblPatient;
            GVFollows.Columns[6].HeaderText = Resources.Projects.LblStatus;
            GVFollows.Columns[7].HeaderText = Resources.Projects.LblExecutedDate;
            GVFollows.Columns[8].HeaderText = Resources.Projects.LblExecution;
            GVFollows.Columns[9].HeaderText = Resources.Projects.LblUserInitial;
            GVFollows.Columns[10].HeaderText = Resources.Projects.LblRetardNumber;
            GVFollows.Columns[11].HeaderText = Resources.Projects.LblEchantillonFlagLabel;

            //Grille Events
            GVEvents.Columns[0].HeaderText = Resources.Projects.LblEventDate;
            GVEvents.Columns[1].HeaderText = Resources.Projects.LblEventLabel;
            GVEvents.Columns[2].HeaderText = Resources.Projects.LblCallingActor;
            GVEvents.Columns[3].HeaderText = Resources.Projects.LblConcerningActor;
            GVEvents.Columns[4].HeaderText = Resources.Projects.LblCategory;
            GVEvents.Columns[5].HeaderText = Resources.Projects.LblEventType;
            GVEvents.Columns[6].HeaderText = Resources.Projects.LblComment;
            ImgBtnEventFilter0.ToolTip = Resources.Commun.LblFilter;
            ImgBtnEventFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnEventFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnEventFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnEventFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnEventFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnEventFilter6.ToolTip = Resources.Commun.LblFilter;

            //Grille PriseEnCharge
            GVPriseEnCharge.Columns[0].HeaderText = Resources.Projects.LblActive;
            GVPriseEnCharge.Columns[1].HeaderText = Resources.Projects.LblDoctor;
            GVPriseEnCharge.Columns[2].HeaderText = Resources.Projects.LblSelectWorkPlace;
            GVPriseEnCharge.Columns[3].HeaderText = Resources.Commun.LblGeographicalSector;
            GVPriseEnCharge.Columns[4].HeaderText = Resources.Projects.LbEdicator;
            GVPriseEnCharge.Columns[5].HeaderText = Resources.Projects.LblCordinator;
            GVPriseEnCharge.Columns[6].HeaderText = Resources.Projects.LblBeginDate;
            GVPriseEnCharge.Columns[7].HeaderText = Resources.Projects.LblEndDate;
            ImgBtnPriseEnChargeFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPriseEnChargeFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPriseEnChargeFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPriseEnChargeFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPriseEnChargeFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPriseEnChargeFilter6.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPriseEnChargeFilter7.ToolTip = Resources.Commun.LblFilter;

            //Grille Sectors
            ImgBtnSectorFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnSectorFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnSectorFilter3.ToolTip = Resources.Commun.LblFilter;
            // The sector grid has three labelled columns, and the three filter buttons above it
            // share one tooltip string.
            GVGeographicalSectors.Columns[0].HeaderText = Resources.Projects.LblLabel;
            GVGeographicalSectors.Columns[1].HeaderText = Resources.Projects.LblIMS;
            GVGeographicalSectors.Columns[2].HeaderText = Resources.Projects.LblETMS;

            //Grille QuotasPatient
            ImgBtnQuotasPatientFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnQuotasPatientFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnQuotasPatientFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnQuotasPatientFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnQuotasPatientFilter6.ToolTip = Resources.Commun.LblFilter;
            // GVQuotasPatients needs at least five columns, indices 0 to 4.
            GVQuotasPatients.Columns[0].HeaderText = Resources.Projects.LblDoctor;
            GVQuotasPatients.Columns[1].HeaderText = Resources.Projects.LblFollowupLabel;
            GVQuotasPatients.Columns[2].HeaderText = Resources.Projects.LblEchantillon;
            GVQuotasPatients.Columns[3].HeaderText = Resources.Projects.LblComment;
            GVQuotasPatients.Columns[4].HeaderText = Resources.Projects.LblLivredDate;

        }

        #endregion

        /// <summary>
        /// Shows or hides each of the fourteen MnuVisibility sub-items according to the processing
        /// code in Session["Numtraitement"], and sets IsRbtnModeVisible. The indices follow the
        /// order from FillMenuVisibility: 0 Doctor, 1 Educateur, 2 Coordinateur, 3 WorkPlace, 4
        /// Sector, 5 Patient, 6 DetailPatient, 7 Charge, 8 QuotasPatient, 9 Form, 10 FollowUp, 11
        /// Event, 12 ListDep, 13 FormDetail. FillMenuVisibility must run first, or Items[0] and its
        /// sub-items do not exist.
        /// </summary>
        private void SetVisibilityMenu()
        {

          // Decides whether sub-item 8 (QuotasPatient) may appear. It is only consulted by cases
          // 0402, 0403, 0404 and 0408.
          bool MnuVdoctor = true;

          Objects.Projects.Project ObjectValue;

          // Loads the current project by its code in the profile's culture. A
          // ProportioningTypeCode of "3" hides the QuotasPatient entry in every case that uses
          // MnuVdoctor; any other code leaves that entry visible in those cases.
          ObjectValue = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
          if (ObjectValue.ProportioningTypeCode == "3")
            MnuVdoctor = false;

          // ToString is called on the session value directly, so a missing Numtraitement entry
          // throws NullReferenceException. A code other than the six listed leaves
          // IsRbtnModeVisible and every sub-item as they were.
          switch (Session["Numtraitement"].ToString())
          {

            // Code 0302 is the only case that makes the mode radio list visible. It shows Doctor,
            // Educateur, Coordinateur, WorkPlace, Patient, Form, FollowUp and ListDep.
            case  "0302" :
              IsRbtnModeVisible = true;
              MnuVisibility.Items[0].SubItems[0].Visible = true;
              MnuVisibility.Items[0].SubItems[1].Visible = true;
              MnuVisibility.Items[0].SubItems[2].Visible = true;
              MnuVisibility.Items[0].SubItems[3].Visible = true;
              MnuVisibility.Items[0].SubItems[4].Visible = false;
              MnuVisibility.Items[0].SubItems[5].Visible = true;
              MnuVisibility.Items[0].SubItems[6].Visible = false;
              MnuVisibility.Items[0].SubItems[7].Visible = false;
              MnuVisibility.Items[0].SubItems[8].Visible = false;
              MnuVisibility.Items[0].SubItems[9].Visible = true;
              MnuVisibility.Items[0].SubItems[10].Visible = true;
              MnuVisibility.Items[0].SubItems[11].Visible = false;
              MnuVisibility.Items[0].SubItems[12].Visible = true;
              MnuVisibility.Items[0].SubItems[13].Visible = false;
              break;
            // For code 0401, MnuV is false only when InterveningRole is exactly "6", and it then
            // hides WorkPlace, FollowUp and Event. For example, role "6" leaves only Sector,
            // Patient and ListDep visible. Role "2" also shows WorkPlace, FollowUp and Event.
            case "0401":
              IsRbtnModeVisible = false;
              bool  MnuV = false;
              if (InterveningRole != "6")
                MnuV = true;
              MnuVisibility.Items[0].SubItems[0].Visible = false;
              MnuVisibility.Items[0].SubItems[1].Visible = false;
              MnuVisibility.Items[0].SubItems[2].Visible = false;
              MnuVisibility.Items[0].SubItems[3].Visible = MnuV;
              MnuVisibility.Items[0].SubItems[4].Visible = true;
              MnuVisibility.Items[0].SubItems[5].Visible = true;
              MnuVisibility.Items[0].SubItems[6].Visible = false;
              MnuVisibility.Items[0].SubItems[7].Visible = false;
              MnuVisibility.Items[0].SubItems[8].Visible = false;
              MnuVisibility.Items[0].SubItems[9].Visible = false;
              MnuVisibility.Items[0].SubItems[10].Visible = MnuV;
              MnuVisibility.Items[0].SubItems[11].Visible = MnuV;
              MnuVisibility.Items[0].SubItems[12].Visible = true;
              MnuVisibility.Items[0].SubItems[13].Visible = false;
              break;
            // Code 0402 shows DetailPatient, Charge, FollowUp, Event and ListDep. It also shows
            // QuotasPatient unless the project's proportioning type is "3".
            case  "0402" :
              IsRbtnModeVisible = false;
              MnuVisibility.Items[0].SubItems[0].Visible = false;
              MnuVisibility.Items[0].SubItems[1].Visible = false;
              MnuVisibility.Items[0].SubItems[2].Visible = false;
              MnuVisibility.Items[0].SubItems[3].Visible = false;
              MnuVisibility.Items[0].SubItems[4].Visible = false;
              MnuVisibility.Items[0].SubItems[5].Visible = false;
              MnuVisibility.Items[0].SubItems[6].Visible = true;
              MnuVisibility.Items[0].SubItems[7].Visible = true;
              MnuVisibility.Items[0].SubItems[8].Visible = MnuVdoctor;
              MnuVisibility.Items[0].SubItems[9].Visible = false;
              MnuVisibility.Items[0].SubItems[10].Visible = true;
              MnuVisibility.Items[0].SubItems[11].Visible = true;
              MnuVisibility.Items[0].SubItems[12].Visible = true;
              MnuVisibility.Items[0].SubItems[13].Visible = false;
              break;
            // Codes 0403, 0404 and 0408 set identical visibility. Each matches 0402 except that
            // ListDep is hidden and FormDetail (index 13) is shown.
            case "0403":
              IsRbtnModeVisible = false;
              MnuVisibility.Items[0].SubItems[0].Visible = false;
              MnuVisibility.Items[0].SubItems[1].Visible = false;
              MnuVisibility.Items[0].SubItems[2].Visible = false;
              MnuVisibility.Items[0].SubItems[3].Visible = false;
              MnuVisibility.Items[0].SubItems[4].Visible = false;
              MnuVisibility.Items[0].SubItems[5].Visible = false;
              MnuVisibility.Items[0].SubItems[6].Visible = true;
              MnuVisibility.Items[0].SubItems[7].Visible = true;
              MnuVisibility.Items[0].SubItems[8].Visible = MnuVdoctor;
              MnuVisibility.Items[0].SubItems[9].Visible = false;
              MnuVisibility.Items[0].SubItems[10].Visible = true;
              MnuVisibility.Items[0].SubItems[11].Visible = true;
              MnuVisibility.Items[0].SubItems[12].Visible = false;
              MnuVisibility.Items[0].SubItems[13].Visible = true;
              break;
            // Same settings as 0403. Changing one of these three cases without the others makes
            // them differ.
            case "0404":
              IsRbtnModeVisible = false;
              MnuVisibility.Items[0].SubItems[0].Visible = false;
              MnuVisibility.Items[0].SubItems[1].Visible = false;
              MnuVisibility.Items[0].SubItems[2].Visible = false;
              MnuVisibility.Items[0].SubItems[3].Visible = false;
              MnuVisibility.Items[0].SubItems[4].Visible = false;
              MnuVisibility.Items[0].SubItems[5].Visible = false;
              MnuVisibility.Items[0].SubItems[6].Visible = true;
              MnuVisibility.Items[0].SubItems[7].Visible = true;
              MnuVisibility.Items[0].SubItems[8].Visible = MnuVdoctor;
              MnuVisibility.Items[0].SubItems[9].Visible = false;
              MnuVisibility.Items[0].SubItems[10].Visible = true;
              MnuVisibility.Items[0].SubItems[11].Visible = true;
              MnuVisibility.Items[0].SubItems[12].Visible = false;
              MnuVisibility.Items[0].SubItems[13].Visible = true;
              break;
            // Same settings as 0403 and 0404.
            case  "0408" :
              IsRbtnModeVisible = false;
              MnuVisibility.Items[0].SubItems[0].Visible = false;
              MnuVisibility.Items[0].SubItems[1].Visible = false;
              MnuVisibility.Items[0].SubItems[2].Visible = false;
              MnuVisibility.Items[0].SubItems[3].Visible = false;
              MnuVisibility.Items[0].SubItems[4].Visible = false;
              MnuVisibility.Items[0].SubItems[5].Visible = false;
              MnuVisibility.Items[0].SubItems[6].Visible = true;
              MnuVisibility.Items[0].SubItems[7].Visible = true;
              MnuVisibility.Items[0].SubItems[8].Visible = MnuVdoctor;
              MnuVisibility.Items[0].SubItems[9].Visible = false;
              MnuVisibility.Items[0].SubItems[10].Visible = true;
              MnuVisibility.Items[0].SubItems[11].Visible = true;
              MnuVisibility.Items[0].SubItems[12].Visible = false ;
              MnuVisibility.Items[0].SubItems[13].Visible = true;
              break;
          }
        }

        /// <summary>
        /// Chooses a dependency keyword and builds a hyphen-joined key from the same session code
        /// that SetVisibilityMenu reads. For example, code 0302 with ProjectCode "P1" and FormCode
        /// "F2" gives KeyWordDep "ACTION" and ValueDep "P1-F2". Codes 0403, 0404 and 0408, and any
        /// unlisted code, leave both values unchanged. A missing session entry throws on ToString.
        /// </summary>
        private void SetInfoDep()
        {

          switch (Session["Numtraitement"].ToString())
          {

            case  "0302" :
              KeyWordDep = "ACTION";
              ValueDep = ProjectCode + "-" + FormCode;
              break;
            case "0401":
              // The actor key has three parts. For example, ProjectCode "P1", InterveningRole "6"
              // and InterveningKey "K9" give "P1-6-K9".
              KeyWordDep = "ACTOR";
              ValueDep = ProjectCode + "-" + InterveningRole + "-" + InterveningKey;
              break;
            case "0402":
              // The patient key joins only the project and patient codes. For example, "P1" and
              // "PA3" give "P1-PA3".
              KeyWordDep = "PATIENT";
              ValueDep = ProjectCode + "-" + PatientCode;
              break;

          }
        }

        /// <summary>
        /// Rebuilds the menu from scratch. Clearing first means repeated calls, such as one per
        /// request, do not stack duplicate root items.
        /// </summary>
        private void FillMenuVisibility()
        {
            MnuVisibility.Items.Clear();

            Objects.Commun.Commun.SetStyleMnuCmd(MnuVisibility);
            // The root item has empty text and shows only an image whose path is built from
            // Session["SitePath"]. For example, a SitePath of "app" gives
            // "/app/Images/img_mn_down.gif". A missing SitePath entry throws on ToString.
            MnuVisibility.Items.Add(Objects.Commun.Commun.AddMenuItem("", "",  "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));

            // Sub-items are added in a fixed order, and SetVisibilityMenu addresses them only by
            // index. Inserting, removing or reordering an entry here shifts every later index and
            // makes that method toggle the wrong entries. The second string given to AddMenuItem
            // differs for each entry.
            MnuVisibility.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuDoctorList, "Doctor"));
            MnuVisibility.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuEducateurList, "Educateur"));
            MnuVisibility.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuCoordinateurList, "Coordinateur"));
            MnuVisibility.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuWorkPlace, "WorkPlace"));
            MnuVisibility.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuZoneList, "Sector"));
            MnuVisibility.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuPatientList, "Patient"));
            MnuVisibility.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuDetailPatient, "DetailPatient"));
            MnuVisibility.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuPriseEnCharge, "Charge"));
            // QuotasPatient sits at index 8, the one entry whose visibility SetVisibilityMenu ties
            // to the project's proportioning type. It takes its label from the Projects resources,
            // unlike the neighbouring entries, which use Commun.
            MnuVisibility.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Projects.MnuQuotasPatient, "QuotasPatient"));
            MnuVisibility.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuFormList, "Form"));
            MnuVisibility.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuFollowUpList, "FollowUp"));
            MnuVisibility.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuEvent, "Event"));
            MnuVisibility.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuDependencyList, "ListDep"));
            // FormDetail is the last entry, at index 13. SetVisibilityMenu shows it only for codes
            // 0403, 0404 and 0408.
            MnuVisibility.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuFormDetail, "FormDetail"));
        }
    }
}
