/*
 * Provides a three-tab pop-up editor, switched by a vertical menu, for registering a new patient
 * in a project, assigning the patient's care team and work place, and recording one address for
 * that patient. The project code, the current patient code and the role being picked are kept in
 * session, so a patient created on the first tab is the one the responsibility and address tabs
 * act on. Saving a patient builds a code from the name initials and stores it in session. The
 * responsibility tab fills the doctor, work place, educator and coordinator lists, lets the user
 * add a new actor or structure through a shared list box, and saves a new active responsibility
 * while updating the patient and its follow-ups. Most handlers run inside Anthem callbacks, so
 * each changed control is flagged to be re-rendered, and successful saves reload the window that
 * opened the pop-up.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Data;
using System.Collections.Generic;

namespace Modules.Projects.Controls
{
    /// <summary>
    /// User control behind the patient pop-up; state between requests lives in session or in
    /// control state, not in instance fields of this class.
    /// </summary>
    public class Modules_Projects_Controls_PatientAdvancedParameter : System.Web.UI.UserControl
    {
        #region Controls
        protected skmMenu.Menu MnuPatientAdvancedParameter;
        protected Anthem.ImageButton ImgBtnCancel;
        protected Anthem.ImageButton ImgBtnSaveNew;
        protected Anthem.ImageButton ImgBtnSaveIntervenning;
        protected Anthem.ImageButton ImgBtnCancelIntervenning;
        protected Anthem.ImageButton ImgBtnNewResponsqbilitie;
        protected Anthem.ImageButton ImgBtnSaveResponsqbilitie;
        protected Anthem.ImageButton ImgBtnSaveAddress;
        protected Anthem.Label LblInfoPatient;
        protected Anthem.Panel PnlMenu;
        protected Anthem.Label LblTitle;
        protected Label LblAdress;
        protected TextBox TxtAdress;
        protected Label LblCountry;
        protected TextBox TxtCountry;
        protected Label LblGovernorship;
        protected TextBox TxtGovernorship;
        protected Label LblCity;
        protected TextBox TxtCity;
        protected Label LblPostalCode;
        protected TextBox TxtPostalCode;
        protected Label LblPhone;
        protected TextBox TxtPhone;
        protected Label LblFax;
        protected TextBox TxtFax;
        protected Label LblEmail;
        protected TextBox TxtEmail;
        protected Label LblWebSite;
        protected TextBox TxtWebSite;
        protected Anthem.Panel PnlAddress;
        /// <summary>
        /// Grid of the patient's responsibilities; its seven columns get their headers by index 0
        /// to 6 in InitilizationGlobalization, so the column order in markup must match those
        /// indexes.
        /// </summary>
        protected AnthemExtensions.GridView GVPatient;
        protected Anthem.DropDownList DrpCoordinatorName;
        protected Anthem.DropDownList DrpDoctorName;
        protected Anthem.DropDownList DrpEducatorName;
        /// <summary>
        /// Despite its prefix this is a label: FillBeginDate writes the proposed start date into
        /// it, and the responsibility save parses its text back with Convert.ToDateTime, so the
        /// text must be readable in the current culture.
        /// </summary>
        protected Anthem.Label TxtBeginDate;
        protected Anthem.DropDownList DrpWorkPlace;
        protected Anthem.Label LblFooterSector;
        /// <summary>
        /// Holds the geographical sector code of the selected work place; it is passed on when the
        /// educator and coordinator lists are rebuilt after an actor is added.
        /// </summary>
        protected Anthem.Label LblFooterSectorCode;
        /// <summary>
        /// Footer visibility marks an open responsibility entry: the new-responsibility button
        /// shows it, the save handler returns early while it is hidden and hides it again after
        /// saving, and FillFooter fills nothing while it is hidden.
        /// </summary>
        protected Anthem.Panel PnlFooter;
        /// <summary>
        /// Shown while the responsibility fields are edited; it is swapped with
        /// PnlSelectIntervenning whenever a 'NEW' entry opens the picker.
        /// </summary>
        protected Anthem.Panel PnlResponsablityPatient;
        protected Label LblFunction;
        protected Anthem.DropDownList DrpFunction;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected Label LblInterveningName;
        protected AnthemExtensions.FilterTextBox TxtInterveninName;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected Label LblInterveningFirstName;
        protected AnthemExtensions.FilterTextBox TxtInterveningFirstName;
        protected Anthem.ImageButton ImgBtnFilter0;
        /// <summary>
        /// Name and function filter for the person picker; it is hidden in the work place flow,
        /// where PnlFiterStructType is shown.
        /// </summary>
        protected Anthem.Panel PnlFiterIntervenning;
        protected Label LblStructType;
        protected Anthem.DropDownList DrpStructType;
        protected Anthem.Panel PnlFiterStructType;
        /// <summary>
        /// Single picker shared by all 'NEW' flows; whether its items are doctors, educators,
        /// coordinators or structures depends on Role at the moment it was filled.
        /// </summary>
        protected Anthem.ListBox LstIntervenning;
        protected Anthem.Panel PnlSelectIntervenning;
        protected Anthem.Panel PnlResponsibilities;
        protected Label LblName;
        protected TextBox TxtName;
        protected Label LblFirstName;
        protected TextBox TxtFirstName;
        protected Label LblAge;
        protected Privetec.Web.Controls.DatePicker DTPBirthDate;
        protected Label LblSitiation;
        protected DropDownList DrpSitiation;
        protected Label LblSexe;
        protected DropDownList DrpSexe;
        protected Label LblDesease;
        protected Privetec.Web.Controls.DatePicker DTPDeseaseDate;
        protected Label LblHospitalization;
        protected Privetec.Web.Controls.DatePicker DTPHospitalizationDate;
        protected Label LblInscription;
        protected Privetec.Web.Controls.DatePicker DTPInscriptionDate;
        protected Label LblBeginTreatement;
        protected Privetec.Web.Controls.DatePicker DTPBeginTreatementDate;
        protected Label LblConfidentInfo;
        protected TextBox TxtConfidentInfo;
        /// <summary>
        /// Stored on the new patient as SignFlagCode '1' when checked and '0' otherwise.
        /// </summary>
        protected CheckBox ChkSign;
        /// <summary>
        /// Its visibility and default state are set by PositionnerCheckBox from the project's
        /// proportioning type.
        /// </summary>
        protected CheckBox ChkSecurity;
        protected RequiredFieldValidator RequiredFieldValidator3;
        protected RequiredFieldValidator RequiredFieldValidator2;
        protected RequiredFieldValidator RequiredFieldValidator5;
        protected RequiredFieldValidator RequiredFieldValidator6;
        protected RequiredFieldValidator RequiredFieldValidator1;
        protected Anthem.Panel PnlNew;
        protected Anthem.Label LblDetail;
        protected Anthem.Panel PnlDetail;
        #endregion
        #region Custom Property
        /// <summary>
        /// Typed view of the request profile; its Culture and Theme are passed to the lookups, list
        /// fillers and skin calls in this control.
        /// </summary>
        protected ProfileCommon Profile
        { get { return (ProfileCommon)this.Context.Profile; } }
        /// <summary>
        /// Typed access to the application object of the current request.
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        { get { return (ASP.global_asax)this.Context.ApplicationInstance; } }

        /// <summary>
        /// Project the pop-up works on, kept in session so callbacks after the first request still
        /// know it. Page_Load sets it from the ProjectCode query parameter on the first request,
        /// and an absent session value reads as an empty string, which blocks the patient and
        /// responsibility saves.
        /// </summary>
        private string ProjectCode
        {
            get
            {
                if (Session["PRA_ProjectCode"] != null)
                {
                    return Session["PRA_ProjectCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["PRA_ProjectCode"] = value;
            }
        }
        /// <summary>
        /// Code of the patient created in this pop-up, read and written through session. It is
        /// empty until Save stores one, and it is emptied again by the 'New' tab and after an
        /// address is saved; the responsibility and address handlers do not save while it is empty.
        /// </summary>
        private string PatientCode
        {
            get
            {
                if (Session["PRA_PatientCode"] != null)
                {
                    return Session["PRA_PatientCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["PRA_PatientCode"] = value;
            }
        }
        /// <summary>
        /// Which picker flow is open: '2' for a doctor, '3' for an educator, '4' for a coordinator
        /// and '6' for a work place, set when the matching drop-down chooses 'NEW'. The filter,
        /// cancel and save-intervening handlers branch on it.
        /// </summary>
        private string Role
        {
            get
            {
                if (Session["PRA_Role"] != null)
                {
                    return Session["PRA_Role"].ToString();
                }
                return "";
            }
            set
            {
                Session["PRA_Role"] = value;
            }
        }
        #endregion
        #region Load
        protected void Page_Load(object sender, EventArgs e)
        {
            // The detail label is reset to the required-field hint on each request, so a message
            // such as the existing-address notice lasts only for the response that set it.
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = System.Drawing.Color.White;
            // Hover behaviour for the image buttons is attached on postbacks and callbacks too,
            // ahead of the first-request setup.
            AddSabierToControls();
            if (!IsPostBack)
            {
                // Client-side limit: a key press is refused once the box already holds 250
                // characters.
                this.TxtConfidentInfo.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");
                this.TxtAdress.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");
                CreateMenuPrincipale();
                // The query string is read only on the first request; later requests rely on the
                // session copy, and without the parameter the value already in session is kept.
                if (Request.QueryString["ProjectCode"] != null)
                {
                    ProjectCode = Request.QueryString["ProjectCode"];
                }
                FillDrpsNewPatient();
                FillDrpStructType();
                InitilizationGlobalization();
                // Inscription and treatment start default to today; the disease, hospitalization
                // and birth pickers are left as they start.
                DTPInscriptionDate.DateValue = System.DateTime.Now;
                DTPBeginTreatementDate.DateValue = System.DateTime.Now;
                Objects.Commun.Commun.ApplySkinToCalendar(this.DTPInscriptionDate, this.Profile.Theme, this.Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(this.DTPBeginTreatementDate, this.Profile.Theme, this.Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(this.DTPDeseaseDate, this.Profile.Theme, this.Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(this.DTPHospitalizationDate, this.Profile.Theme, this.Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(this.DTPBirthDate, this.Profile.Theme, this.Profile.Culture);
                TxtName.Focus();
                LblTitle.Text = Resources.Commun.LblCreatePatient;
                // Reads the project through ProjectCode, so it must run after the query string has
                // been copied into session.
                PositionnerCheckBox();
            }
            // Colours of the 'NEW' entries in the care-team lists are reapplied on every request,
            // not only the first.
            SetItemsColors();

        }
        /// <summary>
        /// For projects whose proportioning type code is '3' the security option is unchecked and
        /// hidden, so Save records SecurityFlagCode '0'; for any other type it is shown and checked
        /// by default.
        /// </summary>
        private void PositionnerCheckBox()
        {
            Objects.Projects.Project objProject = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
            if (objProject.ProportioningTypeCode == "3")
            {
                ChkSecurity.Checked = false;
                ChkSecurity.Visible = false;
            }
            else
            {
                ChkSecurity.Checked = true;
                ChkSecurity.Visible = true;
            }

        }
        /// <summary>
        /// Fills captions, tooltips and grid headers from the resource files; the grid headers are
        /// addressed by column index, so the grid must have at least seven columns.
        /// </summary>
        private void InitilizationGlobalization()
        {
            LblAdress.Text = Resources.Commun.LblAddress;
            LblPostalCode.Text = Resources.Commun.LblPostalCode;
            LblCity.Text = Resources.Commun.LblCity;
            LblFax.Text = Resources.Commun.LblFax;
            LblPhone.Text = Resources.Commun.LblPhone;
            LblWebSite.Text = Resources.Commun.LblWebSite;
            LblEmail.Text = Resources.Commun.LblEmail;
            LblCountry.Text = Resources.Commun.LblCountry;
            LblGovernorship.Text = Resources.Commun.LblGouvernorShip;
            this.ImgBtnSaveAddress.ToolTip = Resources.Commun.ImgBtnSave;

            LblName.Text = Resources.Projects.LblName;
            LblFirstName.Text = Resources.Projects.LblFirstName;
            LblAge.Text = Resources.Projects.LblAge;
            LblSitiation.Text = Resources.Projects.LblFamillySituation;
            LblSexe.Text = Resources.Projects.LblSexe;
            LblHospitalization.Text = Resources.Projects.LblHospitalisationDate;
            LblDesease.Text = Resources.Projects.LblDeseaseDate;
            LblConfidentInfo.Text = Resources.Projects.LblConfidentialInfo;
            ChkSign.Text = Resources.Projects.LblSignFlag;
            LblBeginTreatement.Text = Resources.Projects.LblBeginTreatement;
            this.ChkSecurity.Text = Resources.Projects.LblSecurity;
            ImgBtnSaveNew.ToolTip = Resources.Commun.ImgBtnSave;
            this.ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;

            this.ImgBtnNewResponsqbilitie.ToolTip = Resources.Commun.LblNew;
            this.ImgBtnSaveResponsqbilitie.ToolTip = Resources.Commun.ImgBtnSave;
            this.ImgBtnSaveIntervenning.ToolTip = Resources.Commun.ImgBtnSave;
            this.ImgBtnCancelIntervenning.ToolTip = Resources.Commun.ImgBtnCancel;

            this.GVPatient.Columns[0].HeaderText = Resources.Projects.LblActive;
            this.GVPatient.Columns[1].HeaderText = Resources.Projects.LblCordinator;
            this.GVPatient.Columns[2].HeaderText = Resources.Projects.LblDoctor;
            this.GVPatient.Columns[3].HeaderText = Resources.Projects.LbEdicator;
            this.GVPatient.Columns[4].HeaderText = Resources.Commun.LblPeriode;
            this.GVPatient.Columns[5].HeaderText = Resources.Projects.LblSelectWorkPlace;
            this.GVPatient.Columns[6].HeaderText = Resources.Commun.LblGeographicalSectorShort;

            LblInterveningFirstName.Text = Resources.Commun.LblName;
            LblInterveningName.Text = Resources.Commun.LblFirstName;
            LblFunction.Text = Resources.Commun.LblFunction;
        }
        /// <summary>
        /// Attaches hover behaviour through the shared helper to the seven image buttons of this
        /// control.
        /// </summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnSaveAddress);
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSaveNew);
            Objects.Commun.Commun.AddSurvol(ImgBtnNewResponsqbilitie);
            Objects.Commun.Commun.AddSurvol(ImgBtnSaveResponsqbilitie);
            Objects.Commun.Commun.AddSurvol(ImgBtnSaveIntervenning);
            Objects.Commun.Commun.AddSurvol(ImgBtnCancelIntervenning);
        }
        #endregion
        #region Menu
        /// <summary>
        /// Builds the three tabs once; each item carries a command name ('New', 'Responsible',
        /// 'Adr') that the click handler switches on, and only the first item starts with the
        /// 'Actif' class.
        /// </summary>
        private void CreateMenuPrincipale()
        {
            this.MnuPatientAdvancedParameter.Layout = skmMenu.MenuLayout.Vertical;
            this.MnuPatientAdvancedParameter.DefaultMouseOverCssClass = "mouseover1";
            this.MnuPatientAdvancedParameter.DefaultMouseUpCssClass = "mouseup1";
            this.MnuPatientAdvancedParameter.HighlightTopMenu = true;
            MnuPatientAdvancedParameter.Opacity = "100";
            MnuPatientAdvancedParameter.zIndex = 100;
            this.MnuPatientAdvancedParameter.Items.Clear();
            this.MnuPatientAdvancedParameter.Items.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuInfoPatient, "New"));
            this.MnuPatientAdvancedParameter.Items.Add(Objects.Commun.Commun.AddMenuItem(Resources.Projects.MnuPatientResponsibilitie, "Responsible"));
            this.MnuPatientAdvancedParameter.Items.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuAddress, "Adr"));


            MnuPatientAdvancedParameter.Items[0].CssClass = "Actif";
            MnuPatientAdvancedParameter.Items[1].CssClass = "InActif";
            MnuPatientAdvancedParameter.Items[2].CssClass = "InActif";

            // Flags the menu panel so Anthem sends the rebuilt menu back in a callback response.
            PnlMenu.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Switches tabs by marking one item 'Actif', showing one of the three panels and the save
        /// button that belongs to it. The command names must match those set in
        /// CreateMenuPrincipale; an unknown name only hides the picker buttons below.
        /// </summary>
        protected void MnuPatientAdvancedParameter_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            switch (e.CommandName)
            {
                case "New":
                    MnuPatientAdvancedParameter.Items[0].CssClass = "Actif";
                    MnuPatientAdvancedParameter.Items[1].CssClass = "InActif";
                    MnuPatientAdvancedParameter.Items[2].CssClass = "InActif";
                    this.LblTitle.Text = Resources.Commun.LblCreatePatient;
                    this.TxtName.Text = "";
                    this.TxtFirstName.Text = "";
                    this.DTPBirthDate.DateValue = DateTime.Now;
                    // Clearing the session patient code starts a fresh registration:
                    // FillInfoPatient then blanks the header, and the other tabs do not save until
                    // a new patient is saved.
                    PatientCode = "";
                    FillInfoPatient();
                    this.DTPInscriptionDate.DateValue = System.DateTime.Now;
                    this.DTPBeginTreatementDate.DateValue = System.DateTime.Now; 
                    this.ImgBtnSaveAddress.Visible = false;
                    this.ImgBtnSaveNew.Visible = true;
                    this.ImgBtnSaveResponsqbilitie.Visible = false;
                    this.ImgBtnNewResponsqbilitie.Visible = false;
                    PnlNew.Visible = true;
                    PnlResponsibilities.Visible = false;
                    PnlAddress.Visible = false;
                    TxtName.Focus();
                    break;
                case "Responsible":
                    MnuPatientAdvancedParameter.Items[0].CssClass = "InActif";
                    MnuPatientAdvancedParameter.Items[1].CssClass = "Actif";
                    MnuPatientAdvancedParameter.Items[2].CssClass = "InActif";
                    this.LblTitle.Text = Resources.Commun.LblCreateResponsabilitie;
                    this.ImgBtnSaveNew.Visible = false;
                    this.ImgBtnSaveAddress.Visible = false;
                    this.ImgBtnSaveResponsqbilitie.Visible = true;
                    this.ImgBtnNewResponsqbilitie.Visible = true;
                    PnlNew.Visible = false;
                    PnlResponsibilities.Visible = true;
                    PnlAddress.Visible = false;
                    PositionFilterGridViewPatient();
                    // Reloads the responsibility grid for the session patient from the database
                    // before the tab is shown.
                    FilterGridViewPatient();
                    FillInfoPatient();
                    break;
                case "Adr":
                    MnuPatientAdvancedParameter.Items[0].CssClass = "InActif";
                    MnuPatientAdvancedParameter.Items[1].CssClass = "InActif";
                    MnuPatientAdvancedParameter.Items[2].CssClass = "Actif";
                    this.LblTitle.Text = Resources.Commun.LblCreateAdr;
                    this.ImgBtnSaveNew.Visible = false;
                    this.ImgBtnSaveAddress.Visible = true;
                    this.ImgBtnSaveResponsqbilitie.Visible = false;
                    this.ImgBtnNewResponsqbilitie.Visible = false;
                    PnlNew.Visible = false;
                    PnlResponsibilities.Visible = false;
                    PnlAddress.Visible = true;
                    TxtAdress.Focus();
                    FillInfoPatient();
                    break;
            }
            // Whatever tab is chosen, any half-finished actor selection is abandoned by hiding its
            // save and cancel buttons.
            this.ImgBtnSaveIntervenning.Visible = false;
            this.ImgBtnCancelIntervenning.Visible = false;

            // Anthem only re-renders controls flagged with UpdateAfterCallBack, so each control
            // whose visibility may have changed above is flagged.
            ImgBtnSaveIntervenning.UpdateAfterCallBack = true;
            ImgBtnCancelIntervenning.UpdateAfterCallBack = true;
            ImgBtnSaveAddress.UpdateAfterCallBack = true;
            PnlNew.UpdateAfterCallBack = true;
            PnlResponsibilities.UpdateAfterCallBack = true;
            PnlAddress.UpdateAfterCallBack = true;
            ImgBtnSaveNew.UpdateAfterCallBack = true;
            ImgBtnSaveResponsqbilitie.UpdateAfterCallBack = true;
            ImgBtnNewResponsqbilitie.UpdateAfterCallBack = true;
        }
        #endregion
        #region New
        /// <summary>
        /// Closes the pop-up in the browser through a script run after the callback; nothing is
        /// saved.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.close();"));
        }
        /// <summary>
        /// Situation values come from the referential helper and sex values from a culture-specific
        /// list; both lists are sorted afterwards.
        /// </summary>
        private void FillDrpsNewPatient()
        {
            Objects.Commun.Commun.FillDrpReferenciel("SITUATION", this.DrpSitiation);
            Objects.Commun.Commun.FillDrp("SEXE", this.DrpSexe, this.Profile.Culture);
            Objects.Commun.Commun.SortDrp(this.DrpSitiation, true);
            Objects.Commun.Commun.SortDrp(this.DrpSexe, true);
        }
        /// <summary>
        /// Checks the four date pickers in a fixed order and stops at the first failure: each text
        /// must be a date, none may precede the project launch date, and inscription and treatment
        /// start must not precede the disease or hospitalization date. Only the launch-date and
        /// ordering failures post an alert; an unreadable date returns false without a message.
        /// Example: launch 01/03, disease 05/03 and inscription 04/03 pass the launch check but
        /// fail with the inscription-before-disease message.
        /// </summary>
        private bool IsValidateDate()
        {
            if (!Objects.Commun.Commun.IsDate(DTPBeginTreatementDate.TextValue))
            {
                return false;
            }
            if (!Objects.Commun.Commun.IsDate(DTPDeseaseDate.TextValue))
            {
                return false;
            }
            if (!Objects.Commun.Commun.IsDate(DTPHospitalizationDate.TextValue))
            {
                return false;
            }
            if (!Objects.Commun.Commun.IsDate(DTPInscriptionDate.TextValue))
            {
                return false;
            }

            // The project is loaded here to read its launch date; '#date' in the alert is replaced
            // by that date in short format.
            Objects.Projects.Project objProject = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
            if ((objProject.LaunchDate > System.Convert.ToDateTime(DTPBeginTreatementDate.TextValue)) || (objProject.LaunchDate > System.Convert.ToDateTime(DTPDeseaseDate.TextValue))
                    || (objProject.LaunchDate > System.Convert.ToDateTime(DTPHospitalizationDate.TextValue)) || (objProject.LaunchDate > System.Convert.ToDateTime(DTPInscriptionDate.TextValue)))
            {
                BLL.MessageManager.AlertMsgPost(Resources.Messages.MsgAlertDatesMustBeSupLaunchDate.Replace("#date", objProject.LaunchDate.ToShortDateString()));

                return false;
            }

            //date inscription > date dbt maladie
            if (System.Convert.ToDateTime(DTPInscriptionDate.TextValue) < System.Convert.ToDateTime(DTPDeseaseDate.TextValue))
            {
                BLL.MessageManager.AlertMsgPost(Resources.Messages.MsgAlertDateInscritMustBeSupDeseaseDate);

                return false;
            }

            if (System.Convert.ToDateTime(DTPInscriptionDate.TextValue) < System.Convert.ToDateTime(DTPHospitalizationDate.TextValue))
            {
                BLL.MessageManager.AlertMsgPost(Resources.Messages.MsgAlertDateInscritMustBeSupHospDate);

                return false;
            }
            if (System.Convert.ToDateTime(DTPBeginTreatementDate.TextValue) < System.Convert.ToDateTime(DTPDeseaseDate.TextValue))
            {
                BLL.MessageManager.AlertMsgPost(Resources.Messages.MsgAlertDateBeginTreatMustBeSupDeseaseDate);

                return false;
            }
            if (System.Convert.ToDateTime(DTPBeginTreatementDate.TextValue) < System.Convert.ToDateTime(DTPHospitalizationDate.TextValue))
            {
                BLL.MessageManager.AlertMsgPost(Resources.Messages.MsgAlertDateBeginTreatMustBeSupHospDate);

                return false;
            }

            return true;
        }
        /// <summary>
        /// Builds and inserts a new patient from the 'New' tab, then records an automatic event and
        /// resets the form. It is called either directly or through the confirmation delegate when
        /// a namesake exists, so it reads everything it needs from the controls and session itself.
        /// </summary>
        private void Save()
        {
            // Date used for fields that are not set yet (break, return, stop): taken from
            // parameter '11' when that value parses as a date, otherwise from a fixed fallback
            // date.
            System.DateTime noDate;
            if (Objects.Commun.Commun.IsDate(BLL.CommunManager.ParametersGet("Code", "11").Value))
            {
                noDate = System.Convert.ToDateTime(BLL.CommunManager.ParametersGet("Code", "11").Value);
            }
            else
            {
                noDate = System.DateTime.Parse("01/01/2040");
            }
            #region Get Patient Code
            // This local PatientCode hides the session property of the same name, so
            // 'this.PatientCode' is needed below to reach session. The code starts as the
            // upper-cased first letters of name and first name, e.g. a name starting with M and a
            // first name starting with A give 'MA'.
            string PatientCode = (TxtName.Text.Substring(0, 1).ToUpper() + TxtFirstName.Text.Substring(0, 1).ToUpper());
            // The allocation result plus one becomes the suffix: a result of -1 gives 0, which
            // leaves the bare initials 'MA', while a result of 2 gives 'MA_3'.
            int lastCode = BLL.ProjectManager.PatientCodeAllocation(ProjectCode, PatientCode) + 1;
            if (lastCode != 0)
                PatientCode = PatientCode + "_" + lastCode.ToString();
            #endregion
            #region Patient
            Objects.Projects.Patient objPatient = new Objects.Projects.Patient();
            objPatient.ProjectCode = ProjectCode;
            objPatient.PatientCode = PatientCode;
            // Storing the code in session makes this patient the target of the responsibility and
            // address tabs; it is also written under the 'PatientSelectedPatientKey' session
            // entry.
            this.PatientCode = objPatient.PatientCode;
            Session["PatientSelectedPatientKey"] = this.PatientCode;
            objPatient.Name = TxtName.Text;
            // A new patient starts with status 'OPENED' and with its end-of-program, activity,
            // break and stop flags at '0'.
            objPatient.EndOfProgrammFlagCode = "0";
            objPatient.StatusCode = "OPENED";
            objPatient.DateEndOfProgramm = System.DateTime.Parse("01/01/2040");
            objPatient.FirstName = TxtFirstName.Text;
            objPatient.BirthDate = DTPBirthDate.DateValue;
            objPatient.FamilySituationCode = this.DrpSitiation.SelectedValue;
            objPatient.SexCode = this.DrpSexe.SelectedValue;

            // An empty hospitalization date stores the fixed fallback date; a non-empty text that
            // is not a date stops the save with an alert naming the text.
            if (string.IsNullOrEmpty(DTPHospitalizationDate.TextValue))
            {
                objPatient.HospitalizationDate = System.Convert.ToDateTime("01/01/2040");
            }
            else
            {
                if (Objects.Commun.Commun.IsDate(DTPHospitalizationDate.TextValue))

                    objPatient.HospitalizationDate = System.Convert.ToDateTime(DTPHospitalizationDate.TextValue);
                else
                {
                    BLL.MessageManager.AlertMsg(Resources.Messages.MsgInvalidDate.Replace("#1", DTPHospitalizationDate.TextValue));
                    return;
                }
            }


            // Same rule for the disease date: empty gives the fallback date, unreadable text stops
            // the save.
            if (string.IsNullOrEmpty(DTPDeseaseDate.TextValue))
            {
                objPatient.DeseaseDate = System.Convert.ToDateTime("01/01/2040");
            }
            else
            {
                if (Objects.Commun.Commun.IsDate(DTPDeseaseDate.TextValue))
                    objPatient.DeseaseDate = System.Convert.ToDateTime(DTPDeseaseDate.TextValue);
                else
                {
                    BLL.MessageManager.AlertMsg(Resources.Messages.MsgInvalidDate.Replace("#1", DTPDeseaseDate.TextValue));
                    return;
                }
            }

            objPatient.ActivityFlagCode = "0";
            objPatient.ConfidentialData = TxtConfidentInfo.Text;
            // Inscription date gets no default for empty text; it must pass the date check or the
            // save stops with an alert.
            if (Objects.Commun.Commun.IsDate(DTPInscriptionDate.TextValue))
                objPatient.InscriptionDate = System.Convert.ToDateTime(DTPInscriptionDate.TextValue);
            else
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgInvalidDate.Replace("#1", DTPInscriptionDate.TextValue));
                return;
            }
            if (ChkSign.Checked)
            {
                objPatient.SignFlagCode = "1";
            }
            else
            {
                objPatient.SignFlagCode = "0";
            }

            objPatient.BreakFlagCode = "0";
            // Break and return dates take the placeholder from parameter '11' or its fallback, and
            // the break subject starts empty.
            objPatient.BreakDate = noDate;
            objPatient.ReturnDate = noDate;
            objPatient.BreakSubject = "";
            if (Objects.Commun.Commun.IsDate(DTPBeginTreatementDate.TextValue))
                objPatient.BeginTreatementDate = System.Convert.ToDateTime(DTPBeginTreatementDate.TextValue);
            else
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgInvalidDate.Replace("#1", DTPBeginTreatementDate.TextValue));
                return;
            }
            // Follows PositionnerCheckBox: for proportioning type '3' the box is unchecked and
            // hidden, so this stores '0'.
            if (ChkSecurity.Checked)
            {
                objPatient.SecurityFlagCode = "1";
            }
            else
            {
                objPatient.SecurityFlagCode = "0";
            }
            objPatient.StopFlagCode = "0";
            objPatient.StopDate = noDate;
            objPatient.StopCode = "";
            objPatient.LastValidateFormCode = "";
            // Prescription and offered quantity counters start at zero for a new patient.
            objPatient.LastPrescriptionQuantity = 0;
            objPatient.TotalPrescriptionQuantity = 0;
            objPatient.TotalOfferedQuantity = 0;
            objPatient.NextOfferedQuantity = 0;
            objPatient.NeededOfferedQuantity = 0;
            objPatient.CreatedDate = System.DateTime.Now;
            objPatient.CreatedBy = this.Page.User.Identity.Name;
            objPatient.ModifiedDate = System.DateTime.Now;
            objPatient.ModifiedBy = this.Page.User.Identity.Name;
            objPatient.LastUpdate = System.DateTime.Now;

            // The patient is inserted first, then an automatic 'PATIENT' event with codes '11' and
            // '5' is recorded, keyed by 'project|patient' and dated with the inscription picker.
            BLL.ProjectManager.PatientInsert("Insert", objPatient);
            BLL.ProjectManager.EventsInsertAuto("PATIENT", ProjectCode, "11", "", "", "5", objPatient.PatientCode, ProjectCode + "|" + objPatient.PatientCode, "", this.Page.User.Identity.Name, DTPInscriptionDate.DateValue);
            #endregion
            // Clears name, first name, the disease, hospitalization and birth dates and the
            // confidential text for the next entry; the inscription and treatment start pickers
            // keep their values.
            TxtName.Text = "";
            TxtFirstName.Text = "";
            DTPHospitalizationDate.DateValue = System.DateTime.MinValue;
            DTPDeseaseDate.DateValue = System.DateTime.MinValue;
            DTPBirthDate.DateValue = System.DateTime.MinValue;
            TxtConfidentInfo.Text = "";
            PnlNew.UpdateAfterCallBack = true;
            // The header now shows the patient just saved, because the session code was set above.
            FillInfoPatient();
            // Reloads the window that opened the pop-up.
            Anthem.Manager.AddScriptForClientSideEval(String.Format("window.opener.location=window.opener.location;"));

        }
        /// <summary>
        /// Saves only when the page validators pass and a project is known. A patient with the same
        /// name and first name, found with the 'GetByName&amp;FirstName' lookup, leads to a
        /// confirmation carrying Save as its delegate instead of a direct save; the message gets
        /// the full name for '#1' and the existing patient's project for '#2'.
        /// </summary>
        protected void ImgBtnSaveNew_Click(object sender, ImageClickEventArgs e)
        {
            if (this.Page.IsValid && !String.IsNullOrEmpty(ProjectCode))
            {
                #region controle de saisie
                Objects.Projects.Patient objPatient = BLL.ProjectManager.PatientGet("GetByName&FirstName", "", "", this.TxtName.Text, this.TxtFirstName.Text, this.Profile.Culture);
                if (string.IsNullOrEmpty(objPatient.PatientCode))
                {
                    Save();
                }
                else
                {
                    BLL.Delegate objDelegate = new BLL.Delegate(Save);
                    BLL.MessageManager.Confirm(Resources.Messages.MsgExistPatient.Replace("#1", TxtName.Text + " " + TxtFirstName.Text).Replace("#2", objPatient.ProjectCode), objDelegate);
                }

                #endregion

            }
        }
        /// <summary>
        /// Stores one address for the session patient. When ValidMail rejects the e-mail text
        /// nothing is saved and no message is shown; when the patient already has an address the
        /// notice goes to LblDetail instead of inserting.
        /// </summary>
        protected void ImgBtnSaveAddress_Click(object sender, ImageClickEventArgs e)
        {

            if (!string.IsNullOrEmpty(PatientCode))
            {
                if (Objects.Commun.Commun.ValidMail(TxtEmail.Text))
                {
                    #region insertion patient
                    Objects.Commun.Addresses objAdresses = new Objects.Commun.Addresses();
                    if (!BLL.CommunManager.AddressesCount("Count", PatientCode, "PATIENT", ""))
                    {
                        objAdresses.FieldCode = PatientCode;
                        objAdresses.FieldName = "PATIENT";
                        // A new address code comes from the 'ADRCODE' counter; the patient code
                        // doubles as corporate name and the geographical sector is set to '0'.
                        objAdresses.AdrCode = BLL.CommunManager.CountersAllocNum("ADRCODE").ToString();
                        objAdresses.CorporateName = PatientCode;
                        objAdresses.Address = TxtAdress.Text;
                        objAdresses.Country = TxtCountry.Text;
                        objAdresses.Governorship = TxtGovernorship.Text;
                        objAdresses.City = TxtCity.Text;
                        objAdresses.PostalCode = TxtPostalCode.Text;
                        objAdresses.GeographicalSectorCode = "0";
                        objAdresses.Fax = TxtFax.Text;
                        objAdresses.Phone = TxtPhone.Text;
                        objAdresses.Email = TxtEmail.Text;
                        objAdresses.WebSite = TxtWebSite.Text;
                        objAdresses.CreatedDate = System.DateTime.Now;
                        objAdresses.CreatedBy = this.Page.User.Identity.Name;
                        objAdresses.ModifiedDate = System.DateTime.Now;
                        objAdresses.ModifiedBy = this.Page.User.Identity.Name;
                        objAdresses.LastUpdate = System.DateTime.Now;

                        BLL.CommunManager.AddressesInsert("Insert", objAdresses);
                        // After the insert the session patient is cleared, so a second address
                        // save alerts that a patient must be created first, and the address boxes
                        // are emptied.
                        PatientCode = "";
                        InitializeData();
                        Anthem.Manager.AddScriptForClientSideEval(String.Format("window.opener.location=window.opener.location;"));
                    }
                    else
                    {
                        LblDetail.Text = Resources.Commun.LblHaveAdress;
                    }
                    #endregion
                }

            }
            else
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.LblMustCreatePatient);

            }
        }

        /// <summary>
        /// Empties the nine address boxes after a successful save.
        /// </summary>
        private void InitializeData()
        {
            TxtAdress.Text = "";
            TxtCountry.Text = "";
            TxtGovernorship.Text = "";
            TxtCity.Text = "";
            TxtPostalCode.Text = "";
            TxtFax.Text = "";
            TxtPhone.Text = "";
            TxtEmail.Text = "";
            TxtWebSite.Text = "";
        }
        #endregion
        #region Responsability
        /// <summary>
        /// Proposes the start of a new responsibility. Without any responsibility it is the
        /// inscription date; otherwise it is the day after the date GetDate returns. Example:
        /// inscription 10/03 and a last non-open follow-up on 15/03 give 16/03.
        /// </summary>
        private void FillBeginDate()
        {
            Objects.Projects.Patient objPatient = BLL.ProjectManager.PatientGet("PatientCode", ProjectCode, PatientCode, Profile.Culture);
            bool has = BLL.ProjectManager.PatientResponsibilitieCount("PatientHaveResponsibilities", ProjectCode, PatientCode);
            if (!has)//// patient don't have responsibilitie
            {
                TxtBeginDate.Text = objPatient.InscriptionDate.ToShortDateString();
            }
            else
            {
                System.DateTime lastfollowDate = GetDate(objPatient);
                TxtBeginDate.Text = lastfollowDate.AddDays(1).ToShortDateString();
            }
        }
        /// <summary>
        /// True when every follow-up row has status '00', and also when the table has no rows.
        /// </summary>
        private bool IsAllFupOpened(System.Data.DataTable lstFups)
        {
            foreach (System.Data.DataRow drFup in lstFups.Rows)
            {
                if (drFup["FollowUpStatusCode"].ToString() != "00")
                {
                    return false;
                }
            }
            return true;
        }
        /// <summary>
        /// Walks the patient's follow-ups in the order the list returns them and keeps the date of
        /// the last row before the first row with status '00'. It starts from the day before
        /// inscription, so when all rows are '00', the table is empty or the first row is '00', the
        /// day FillBeginDate adds lands back on the inscription date. Example: rows '10' on 15/03,
        /// '10' on 20/03 and '00' on 25/03 return 20/03.
        /// </summary>
        private System.DateTime GetDate(Objects.Projects.Patient objPatient)
        {

            System.Data.DataTable lstFups = BLL.ProjectManager.FollowUpList("AllFupPatientCode", 0, ProjectCode, "", "", "", "", "", "%", "", "", "", "", "%", "", PatientCode, "", "", "", System.DateTime.Now, System.DateTime.Now, System.DateTime.Now, "00", "", "", "%", "", "", "", "", "", 0, "", "", Profile.Culture);
            System.DateTime countDate = objPatient.InscriptionDate.AddDays(-1);

            if (IsAllFupOpened(lstFups))
            {
                return countDate;
            }
            foreach (System.Data.DataRow drFup in lstFups.Rows)
            {
                if (drFup["FollowUpStatusCode"].ToString() == "00")
                {
                    return countDate;
                }
                // The date is read back from its string form, so it goes through a
                // culture-dependent parse.
                countDate = System.Convert.ToDateTime(drFup["FollowUpDate"].ToString());
            }
            return countDate;

        }
        /// <summary>
        /// Writes the header line for the session patient. Users whose AccesCode is '1' see code,
        /// name, first name, birth date and sex; others see only code, birth date and sex. With no
        /// session patient the header is blank.
        /// </summary>
        private void FillInfoPatient()
        {
            if (!string.IsNullOrEmpty(PatientCode))
            {
                Objects.Projects.Patient objPatient = BLL.ProjectManager.PatientGet("PatientCode", ProjectCode, PatientCode, Profile.Culture);
                Objects.Users.User objuser = BLL.UserManager.UsersGet("UserName", this.Page.User.Identity.Name, Profile.Culture);

                if (objuser.AccesCode == "1")
                {
                    LblInfoPatient.Text = objPatient.PatientCode + "  "
                                            + objPatient.Name + " "
                                            + objPatient.FirstName + " "
                                            + objPatient.BirthDateLabel + " / "
                                            + objPatient.SexLabel;
                }
                else
                {
                    LblInfoPatient.Text = objPatient.PatientCode + "  "
                                            + objPatient.BirthDateLabel + " / "
                                            + objPatient.SexLabel;
                }
            }
            else
            {
                LblInfoPatient.Text = "";
            }
        }
        /// <summary>
        /// Function filter list with an extra 'ALL' entry, which the picker fillers turn into a
        /// match-anything '%' pattern.
        /// </summary>
        private void FillDrpFunction()
        {
            Objects.Commun.Commun.FillDrpReferenciel("FUNCTION", this.DrpFunction);
            DrpFunction.Items.Add(new ListItem(Resources.Commun.FilterAll, "ALL"));
            Objects.Commun.Commun.SortDrp(this.DrpFunction, true);
        }
        /// <summary>
        /// Struct type list for the work place picker, filled once on the first request.
        /// </summary>
        private void FillDrpStructType()
        {
            Objects.Commun.Commun.FillDrpReferenciel("STRUCTTYPE", this.DrpStructType);
            Objects.Commun.Commun.SortDrp(DrpStructType, true);

        }
        /// <summary>
        /// The argument is overwritten: the grid always selects its last row, e.g. three rows
        /// select index 2, and that index is stored in session. With no rows the index becomes -1.
        /// </summary>
        private void InitializeSession(int value)
        {
            value = this.GVPatient.Rows.Count - 1;
            this.GVPatient.SelectedIndex = value;
            Session["PatientResponsibilitieCurrentIndex"] = value;
            this.GVPatient.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// Reloads the patient's responsibilities into session; FilterGridViewPatient and
        /// FillGridViewPatient read them from there.
        /// </summary>
        private void InitializeSessionList()
        {
            Session["PatientResponsibilitieList"] = BLL.ProjectManager.PatientResponsibilitieList("PatientCode", ProjectCode,
                PatientCode, "", "", "", "", Profile.Culture);

        }
        /// <summary>
        /// Binds the session list to the grid and then selects the last row through
        /// InitializeSession; the current-index session entry must already hold an int for the
        /// cast.
        /// </summary>
        private void FillGridViewPatient()
        {
            this.GVPatient.ShowHeader = true;
            this.GVPatient.DataSource = Session["PatientResponsibilitieList"];
            GVPatient.DataBind();
            InitializeSession((int)Session["PatientResponsibilitieCurrentIndex"]);
            this.GVPatient.UpdateAfterCallBack = true;

        }
        private void PositionFilterGridViewPatient()
        {
            bool flag = ((Objects.Projects.Patient)Session["PatientFilter"]).Flag;

        }
        /// <summary>
        /// Reloads the list, keeps the items whose Flag is set, writes the kept list back to
        /// session and rebinds the grid. Flag is set to true on each item just before the test, so
        /// each loaded item is kept.
        /// </summary>
        private void FilterGridViewPatient()
        {
            this.InitializeSessionList();
            System.Collections.Generic.List<Objects.Projects.PatientResponsibilitie> objPatientResponsibilitieCollection = new List<Objects.Projects.PatientResponsibilitie>();
            foreach (Objects.Projects.PatientResponsibilitie objPatientResponsibilitie in (System.Collections.Generic.List<Objects.Projects.PatientResponsibilitie>)Session["PatientResponsibilitieList"])
            {
                objPatientResponsibilitie.Flag = true;
                if (objPatientResponsibilitie.Flag)

                    objPatientResponsibilitieCollection.Add(objPatientResponsibilitie);
            }
            Session["PatientResponsibilitieList"] = objPatientResponsibilitieCollection;

            this.FillGridViewPatient();

        }
        /// <summary>
        /// Saves a new active responsibility for the session patient. It needs a project, a patient
        /// and an open footer; an 'EMPTY' work place, educator or coordinator stops it with an
        /// alert, while the doctor is not checked here. It then rewrites the patient's follow-ups
        /// and, if the doctor changed, runs a batch treatment for the old and new doctor.
        /// </summary>
        protected void ImgBtnSaveResponsqbilitie_Click(object sender, ImageClickEventArgs e)
        {
            if (!string.IsNullOrEmpty(ProjectCode))
            {
                if (!string.IsNullOrEmpty(PatientCode))
                {
                    if (!PnlFooter.Visible)
                    {
                        return;
                    }
                    if (DrpWorkPlace.SelectedValue == "EMPTY" ||
                        DrpEducatorName.SelectedValue == "EMPTY" ||
                        DrpCoordinatorName.SelectedValue == "EMPTY")
                    {
                        BLL.MessageManager.AlertMsg(Resources.Messages.MsgPatientMustHavePriseEnCharge);
                        return;
                    }
                    #region Active
                    // Loads the responsibility active now and reuses that object as the template
                    // for the new row; its doctor is kept first so a change of doctor can be
                    // detected later.
                    Objects.Projects.PatientResponsibilitie objPatientResponsibilitie = BLL.ProjectManager.PatientResponsibilitieGet("Active", ProjectCode, PatientCode, System.DateTime.Now, Profile.Culture);
                    string oldDoctor = objPatientResponsibilitie.DoctorKey;
                    objPatientResponsibilitie.ProjectCode = ProjectCode;
                    objPatientResponsibilitie.PatientCode = PatientCode;
                    // A fresh key comes from the 'RESPONSIBILITIEKEY' counter; the end date is
                    // read from parameter '11' and converted directly.
                    objPatientResponsibilitie.ResponsibilitieKey = BLL.CommunManager.CountersAllocNum("RESPONSIBILITIEKEY").ToString();
                    objPatientResponsibilitie.BeginDate = System.Convert.ToDateTime(TxtBeginDate.Text);
                    objPatientResponsibilitie.EndDate = System.Convert.ToDateTime(BLL.CommunManager.ParametersGet("Code", "11").Value);
                    objPatientResponsibilitie.ActivityFlagCode = "0";
                    objPatientResponsibilitie.DoctorKey = DrpDoctorName.SelectedValue;
                    objPatientResponsibilitie.StructCode = DrpWorkPlace.SelectedValue;
                    objPatientResponsibilitie.EducatorKey = DrpEducatorName.SelectedValue;
                    objPatientResponsibilitie.CoordinatorKey = DrpCoordinatorName.SelectedValue;
                    objPatientResponsibilitie.CreatedDate = System.DateTime.Now;
                    objPatientResponsibilitie.CreatedBy = this.Page.User.Identity.Name;
                    objPatientResponsibilitie.ModifiedDate = System.DateTime.Now;
                    objPatientResponsibilitie.ModifiedBy = this.Page.User.Identity.Name;
                    objPatientResponsibilitie.LastUpdate = System.DateTime.Now;
                    // If the latest follow-up lookup with status '00' returns a row whose
                    // FollowupDate is empty, the current care assignment is deleted through
                    // 'PatientPriseEnCharge' before the new one is written.
                    System.Data.DataTable FupStopped = BLL.ProjectManager.FollowUpGet("MaxFollowUpDate", ProjectCode, "", PatientCode, "00");
                    if (FupStopped.Rows.Count != 0)
                    {
                        if (string.IsNullOrEmpty(FupStopped.Rows[0]["FollowupDate"].ToString()))
                        {
                            BLL.ProjectManager.PatientResponsibilitieDelete("PatientPriseEnCharge", objPatientResponsibilitie);
                        }
                    }

                    // Order matters: follow-ups with status '00' are removed, the 'Actif' update
                    // runs with flag '0', and only then is the same object inserted with flag '1'
                    // under the new key as the active row.
                    BLL.ProjectManager.FollowUpDelete("AllActionForPatientCode", objPatientResponsibilitie.ProjectCode, "", objPatientResponsibilitie.PatientCode, "00");
                    BLL.ProjectManager.PatientResponsibilitieUpdate("Actif", objPatientResponsibilitie);
                    objPatientResponsibilitie.ActivityFlagCode = "1";
                    BLL.ProjectManager.PatientResponsibilitieInsert("Insert", objPatientResponsibilitie);
                    #endregion
                    #region update patient
                    // The patient is re-read and marked active, with its inscription date moved to
                    // now through 'UpdateInscription'.
                    Objects.Projects.Patient objPatient = BLL.ProjectManager.PatientGet("PatientCode",
                        ProjectCode, PatientCode, Profile.Culture);
                    objPatient.InscriptionDate = System.DateTime.Now;
                    objPatient.ActivityFlagCode = "1";
                    objPatient.ModifiedDate = System.DateTime.Now;
                    objPatient.ModifiedBy = this.Page.User.Identity.Name;
                    objPatient.LastUpdate = System.DateTime.Now;
                    BLL.ProjectManager.PatientUpdate("UpdateInscription", objPatient);
                    #endregion
                    PnlFooter.Visible = false;
                    // Hiding the footer closes this entry; the patient's follow-ups are then
                    // regenerated through 'AllActionForOnePatient'.
                    BLL.ProjectManager.FollowUpsManagment("AllActionForOnePatient", ProjectCode, "", PatientCode);

                    Objects.Projects.Project objProject = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
                    // Projects with proportioning type '3' or '1' use batch code '05', others
                    // '04'. When the doctor changed, the batch runs for the previous doctor if
                    // there was one and then for the new doctor; with the same doctor no batch
                    // runs.
                    if (objProject.ProportioningTypeCode == "3" || objProject.ProportioningTypeCode == "1")
                    {
                        if (oldDoctor != this.DrpDoctorName.SelectedValue)
                        {
                            if (!string.IsNullOrEmpty(oldDoctor))
                            {
                                BLL.ProjectManager.BatchTreatment("05", ProjectCode, "", "", DateTime.Now, oldDoctor, this.Page.User.Identity.Name);
                            }
                            BLL.ProjectManager.BatchTreatment("05", ProjectCode, "", "", DateTime.Now, this.DrpDoctorName.SelectedValue, this.Page.User.Identity.Name);

                        }
                    }
                    else if (oldDoctor != this.DrpDoctorName.SelectedValue)
                    {
                        if (!string.IsNullOrEmpty(oldDoctor))
                        {
                            BLL.ProjectManager.BatchTreatment("04", ProjectCode, "", "", DateTime.Now, oldDoctor, this.Page.User.Identity.Name);

                        }
                        BLL.ProjectManager.BatchTreatment("04", ProjectCode, "", "", DateTime.Now, this.DrpDoctorName.SelectedValue, this.Page.User.Identity.Name);
                    }


                    // Reloads the grid so the new row is shown and selected, then reloads the
                    // window that opened the pop-up.
                    FilterGridViewPatient();
                    Anthem.Manager.AddScriptForClientSideEval(String.Format("window.opener.location=window.opener.location;"));
                }

            }
            else
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.LblMustCreatePatient);
            }
        }
        /// <summary>
        /// Fills the footer's doctor list and, from the selected doctor, the work place list, then
        /// the educator and coordinator lists. The doctor list is cleared before the visibility
        /// check, so a hidden footer leaves it empty.
        /// </summary>
        private void FillFooter()
        {
            DrpDoctorName.Items.Clear();

            if (!PnlFooter.Visible)
            {
                return;
            }
            System.Collections.Generic.List<Objects.Projects.ProjectActor> lstProjectActorCollection = BLL.ProjectManager.ProjectActorList("DistinctProject",ProjectCode, "", "", Profile.Culture);

            foreach (Objects.Projects.ProjectActor objProjectActor in lstProjectActorCollection)
            {
                System.Web.UI.WebControls.ListItem lstItm = new System.Web.UI.WebControls.ListItem(objProjectActor.ActorName, objProjectActor.Actor);
                // Only actors with role '2' enter the doctor list; Contains compares item text and
                // value, so an actor returned twice is added once.
                if (objProjectActor.Role == "2" && !DrpDoctorName.Items.Contains(lstItm))
                {
                    DrpDoctorName.Items.Add(lstItm);
                }
            }

            Objects.Commun.Commun.SortDrp(DrpDoctorName, true);
            // An empty list gets a blank 'EMPTY' item, the value the save and change handlers test
            // for; otherwise the first doctor is selected, and that selection drives
            // FillDrpWorkPlace below.
            if (DrpDoctorName.Items.Count == 0)
            {
                DrpDoctorName.Items.Add(new ListItem("", "EMPTY"));
            }
            else
            {
                DrpDoctorName.SelectedValue = DrpDoctorName.Items[0].Value;
            }
            Objects.Commun.Commun.AddItemToDrp(DrpDoctorName, "M");
            FillDrpWorkPlace();
            // An empty sector code is passed at this point.
            FillDrpCoordinatorEducator("");
        }
        /// <summary>
        /// Rebuilds the educator (role '3') and coordinator (role '4') lists from the project's
        /// actors, sorted by name and deduplicated by text and value. Each list that ends up empty
        /// gets the 'EMPTY' placeholder before AddItemToDrp runs with 'M'.
        /// </summary>
        private void FillDrpCoordinatorEducator(string geographicalSectorCode)
        {
            DrpEducatorName.Items.Clear();
            DrpCoordinatorName.Items.Clear();

            System.Collections.Generic.List<Objects.Projects.ProjectActor> lstProjectActorCollection = BLL.ProjectManager.ProjectActorList("ProjectCode",ProjectCode, "", "", Profile.Culture);

            lstProjectActorCollection.Sort(new Objects.Projects.ProjectActorCollection(SortDirection.Descending.ToString(), "ActorName"));
            foreach (Objects.Projects.ProjectActor objProjectActor in lstProjectActorCollection)
            {
                System.Web.UI.WebControls.ListItem lstItm = new System.Web.UI.WebControls.ListItem(objProjectActor.ActorName, objProjectActor.Actor);

                if (objProjectActor.Role == "3" && !DrpEducatorName.Items.Contains(lstItm))
                {
                    DrpEducatorName.Items.Add(lstItm);
                }
                if (objProjectActor.Role == "4" && !DrpCoordinatorName.Items.Contains(lstItm))
                {
                    DrpCoordinatorName.Items.Add(lstItm);
                }
            }


            Objects.Commun.Commun.SortDrp(DrpEducatorName, true);
            Objects.Commun.Commun.SortDrp(DrpCoordinatorName, true);
            if (DrpEducatorName.Items.Count == 0)
            {
                DrpEducatorName.Items.Add(new ListItem("", "EMPTY"));
            }

            Objects.Commun.Commun.AddItemToDrp(DrpEducatorName, "M");
            if (DrpCoordinatorName.Items.Count == 0)
            {
                DrpCoordinatorName.Items.Add(new ListItem("", "EMPTY"));
            }

            Objects.Commun.Commun.AddItemToDrp(DrpCoordinatorName, "M");
        }
        /// <summary>
        /// Lists the work places of the selected doctor, one item per FieldCode, and shows the
        /// geographical sector of the selected one in the footer labels. The sector lookup runs
        /// after sorting and before the 'EMPTY' placeholder is added, so it uses whatever is
        /// selected at that point.
        /// </summary>
        private void FillDrpWorkPlace()
        {
            DrpWorkPlace.Items.Clear();
            if (!string.IsNullOrEmpty(DrpDoctorName.SelectedValue))
            {
                System.Collections.Generic.List<Objects.Projects.WorkPlace> lstWorkPlaceCollection = BLL.ProjectManager.WorkPlacesList("ChoicedSector", DrpDoctorName.SelectedValue, ProjectCode, "", "", "", Profile.Culture);

                foreach (Objects.Projects.WorkPlace objWorkPlace in lstWorkPlaceCollection)
                {
                    if (DrpWorkPlace.Items.FindByValue(objWorkPlace.FieldCode) == null)
                    {
                        DrpWorkPlace.Items.Add(new ListItem(objWorkPlace.CorporateName, objWorkPlace.FieldCode));
                    }
                }
            }
            Objects.Commun.Commun.SortDrp(DrpWorkPlace, true);
            Objects.Projects.WorkPlace objWorkPlaceDetail = BLL.ProjectManager.WorkPlacesGet("FieldCode"
                , DrpDoctorName.SelectedValue, "", DrpWorkPlace.SelectedValue, "", Profile.Culture);
            this.LblFooterSector.Text = objWorkPlaceDetail.GeographicalSectorLabel;
            this.LblFooterSectorCode.Text = objWorkPlaceDetail.GeographicalSectorCode;
            if (DrpWorkPlace.Items.Count == 0)
            {
                DrpWorkPlace.Items.Add(new ListItem("", "EMPTY"));
            }
            Objects.Commun.Commun.AddItemToDrp(DrpWorkPlace, "F");
            SetItemsColors();
        }
        /// <summary>
        /// Opens the footer for a new responsibility; it must become visible before FillFooter,
        /// which fills nothing while it is hidden, and the begin date is computed last.
        /// </summary>
        protected void ImgBtnNewResponsqbilitie_Click(object sender, ImageClickEventArgs e)
        {
            if (!string.IsNullOrEmpty(PatientCode))
            {
                PnlFooter.Visible = true;
                FillFooter();
                FillDrpFunction();
                SetItemsColors();
                FillBeginDate();
            }

            else
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.LblMustCreatePatient);
            }
        }
        /// <summary>
        /// Choosing 'NEW' opens the picker for a doctor: Role becomes '2', the function filter is
        /// fixed to '01' and disabled, and FillLstDoctor fills the list. Any other choice refills
        /// the work places for that doctor and returns to the responsibility panel.
        /// </summary>
        protected void DrpDoctorName_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch (DrpDoctorName.SelectedValue)
            {
                case "NEW":
                    Role = "2";
                    PnlFiterIntervenning.Visible = true;
                    this.DrpFunction.SelectedValue = "01";
                    this.DrpFunction.Enabled = false;
                    FillLstDoctor();
                    PnlResponsablityPatient.Visible = false;
                    PnlSelectIntervenning.Visible = true;
                    PnlFiterStructType.Visible = false;
                    ImgBtnSaveResponsqbilitie.Visible = false;
                    ImgBtnNewResponsqbilitie.Visible = false;
                    ImgBtnSaveIntervenning.Visible = true;
                    ImgBtnCancelIntervenning.Visible = true;
                    break;
                default:
                    FillDrpWorkPlace();
                    PnlResponsablityPatient.Visible = true;
                    PnlSelectIntervenning.Visible = false;
                    ImgBtnSaveResponsqbilitie.Visible = true;
                    ImgBtnNewResponsqbilitie.Visible = true;
                    ImgBtnSaveIntervenning.Visible = false;
                    ImgBtnCancelIntervenning.Visible = false;
                    break;
            }
            this.ImgBtnSaveNew.Visible = false;
            this.ImgBtnSaveAddress.Visible = false;
            ImgBtnSaveNew.UpdateAfterCallBack = true;
            ImgBtnSaveAddress.UpdateAfterCallBack = true;
            ImgBtnSaveResponsqbilitie.UpdateAfterCallBack = true;
            ImgBtnNewResponsqbilitie.UpdateAfterCallBack = true;
            ImgBtnCancelIntervenning.UpdateAfterCallBack = true;
            ImgBtnSaveIntervenning.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// Applies the theme colour helper to each of the four care-team lists that currently holds
        /// a 'NEW' item.
        /// </summary>
        private void SetItemsColors()
        {
            if (DrpCoordinatorName.Items.FindByValue("NEW") != null)
            {
                Objects.Commun.Commun.SetItemColor(DrpCoordinatorName, this.Profile.Theme);

            }
            if (DrpEducatorName.Items.FindByValue("NEW") != null)
            {
                Objects.Commun.Commun.SetItemColor(DrpEducatorName, this.Profile.Theme);

            }
            if (DrpDoctorName.Items.FindByValue("NEW") != null)
            {
                Objects.Commun.Commun.SetItemColor(DrpDoctorName, this.Profile.Theme);

            }
            if (DrpWorkPlace.Items.FindByValue("NEW") != null)
            {
                Objects.Commun.Commun.SetItemColor(DrpWorkPlace, this.Profile.Theme);

            }
        }
        /// <summary>
        /// Filter button: doctors are listed with FillLstDoctor while Role is '2', educators or
        /// coordinators with FillLstIntervenning otherwise.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            if (Role == "2")
            {
                this.FillLstDoctor();
            }
            else
            {
                FillLstIntervenning();

            }
        }
        /// <summary>
        /// Without a doctor ('EMPTY') the educator choice is forced back to 'EMPTY' and nothing
        /// else changes. 'NEW' opens the picker with Role '3' and an editable function filter set
        /// to 'ALL'; any other choice returns to the responsibility panel.
        /// </summary>
        protected void DrpEducatorName_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (DrpDoctorName.SelectedValue == "EMPTY")
            {
                DrpEducatorName.SelectedValue = "EMPTY";
                return;
            }
            switch (DrpEducatorName.SelectedValue)
            {
                case "NEW":
                    Role = "3";
                    PnlFiterIntervenning.Visible = true;
                    this.DrpFunction.SelectedValue = "ALL";
                    this.DrpFunction.Enabled = true;
                    FillLstIntervenning();
                    PnlResponsablityPatient.Visible = false;
                    PnlSelectIntervenning.Visible = true;
                    PnlFiterStructType.Visible = false;
                    ImgBtnSaveResponsqbilitie.Visible = false;
                    ImgBtnNewResponsqbilitie.Visible = false;
                    ImgBtnSaveIntervenning.Visible = true;
                    ImgBtnCancelIntervenning.Visible = true;
                    break;
                default:
                    PnlResponsablityPatient.Visible = true;
                    PnlSelectIntervenning.Visible = false;
                    ImgBtnSaveResponsqbilitie.Visible = true;
                    ImgBtnNewResponsqbilitie.Visible = true;
                    ImgBtnSaveIntervenning.Visible = false;
                    ImgBtnCancelIntervenning.Visible = false;
                    break;
            }
            this.ImgBtnSaveNew.Visible = false;
            this.ImgBtnSaveAddress.Visible = false;
            ImgBtnSaveAddress.UpdateAfterCallBack = true;
            ImgBtnSaveNew.UpdateAfterCallBack = true;
            ImgBtnSaveResponsqbilitie.UpdateAfterCallBack = true;
            ImgBtnNewResponsqbilitie.UpdateAfterCallBack = true;
            ImgBtnCancelIntervenning.UpdateAfterCallBack = true;
            ImgBtnSaveIntervenning.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// Same flow as the educator list with Role '4', but without the doctor check.
        /// </summary>
        protected void DrpCoordinatorName_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch (DrpCoordinatorName.SelectedValue)
            {
                case "NEW":
                    Role = "4";
                    PnlFiterIntervenning.Visible = true;
                    this.DrpFunction.SelectedValue = "ALL";
                    this.DrpFunction.Enabled = true;
                    FillLstIntervenning();
                    PnlResponsablityPatient.Visible = false;
                    PnlSelectIntervenning.Visible = true;
                    PnlFiterStructType.Visible = false;
                    ImgBtnSaveResponsqbilitie.Visible = false;
                    ImgBtnNewResponsqbilitie.Visible = false;
                    ImgBtnSaveIntervenning.Visible = true;
                    ImgBtnCancelIntervenning.Visible = true;
                    break;
                default:
                    PnlResponsablityPatient.Visible = true;
                    PnlSelectIntervenning.Visible = false;
                    ImgBtnSaveResponsqbilitie.Visible = true;
                    ImgBtnNewResponsqbilitie.Visible = true;
                    ImgBtnSaveIntervenning.Visible = false;
                    ImgBtnCancelIntervenning.Visible = false;
                    break;
            }
            this.ImgBtnSaveNew.Visible = false;
            ImgBtnSaveNew.UpdateAfterCallBack = true;
            this.ImgBtnSaveAddress.Visible = false;
            ImgBtnSaveAddress.UpdateAfterCallBack = true;
            ImgBtnSaveResponsqbilitie.UpdateAfterCallBack = true;
            ImgBtnNewResponsqbilitie.UpdateAfterCallBack = true;
            ImgBtnCancelIntervenning.UpdateAfterCallBack = true;
            ImgBtnSaveIntervenning.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// Leaves the picker: the drop-down of the open flow goes back to its first item and the
        /// responsibility panel returns. Role keeps its value until another 'NEW' choice sets it.
        /// </summary>
        protected void ImgBtnCancelIntervenning_Click(object sender, ImageClickEventArgs e)
        {
            switch (Role)
            {
                case "2":
                    this.DrpDoctorName.SelectedValue = DrpDoctorName.Items[0].Value;
                    break;
                case "3":
                    this.DrpEducatorName.SelectedValue = DrpEducatorName.Items[0].Value;
                    break;
                case "4":
                    this.DrpCoordinatorName.SelectedValue = DrpCoordinatorName.Items[0].Value;
                    break;
                case "6":
                    this.DrpWorkPlace.SelectedValue = DrpWorkPlace.Items[0].Value;
                    break;
            }
            ImgBtnSaveResponsqbilitie.Visible = true;
            ImgBtnNewResponsqbilitie.Visible = true;
            ImgBtnSaveIntervenning.Visible = false;
            ImgBtnCancelIntervenning.Visible = false;
            PnlResponsablityPatient.Visible = true;
            PnlSelectIntervenning.Visible = false;
            ImgBtnSaveResponsqbilitie.UpdateAfterCallBack = true;
            ImgBtnNewResponsqbilitie.UpdateAfterCallBack = true;
            ImgBtnSaveIntervenning.UpdateAfterCallBack = true;
            ImgBtnCancelIntervenning.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// Adds the actor or structure chosen in the picker to the project and selects it in the
        /// matching drop-down. With nothing chosen the handler returns and the picker stays open.
        /// </summary>
        protected void ImgBtnSaveIntervenning_Click(object sender, ImageClickEventArgs e)
        {
            if (string.IsNullOrEmpty(LstIntervenning.SelectedValue))
            {
                return;
            }
            Objects.Projects.ProjectActor objProjectActor = new Objects.Projects.ProjectActor();

            switch (Role)
            {
                case "2":
                    objProjectActor.ProjectCode = ProjectCode;
                    objProjectActor.Actor = LstIntervenning.SelectedValue;
                    objProjectActor.Role = Role;
                    objProjectActor.CreatedDate = System.DateTime.Now;
                    objProjectActor.CreatedBy = this.Page.User.Identity.Name;
                    objProjectActor.ModifiedDate = System.DateTime.Now;
                    objProjectActor.ModifiedBy = this.Page.User.Identity.Name;
                    objProjectActor.LastUpdate = System.DateTime.Now;
                    // The doctor actor is deleted through 'Doctor' and inserted again, then
                    // 'AllStructForDoctor' is inserted for it, before the doctor list is rebuilt
                    // with the new doctor selected and its work places loaded.
                    BLL.ProjectManager.ProjectActorDelete("Doctor", objProjectActor);
                    BLL.ProjectManager.ProjectActorInsert("Insert", objProjectActor);
                    BLL.ProjectManager.ProjectActorInsert("AllStructForDoctor", objProjectActor);
                    DrpDoctorName.Items.Clear();
                    System.Collections.Generic.List<Objects.Projects.ProjectActor> projectActorCollection = BLL.ProjectManager.ProjectActorList("DistinctProject",ProjectCode, "", "", Profile.Culture);

                    projectActorCollection.Sort(new Objects.Projects.ProjectActorCollection(SortDirection.Descending.ToString(), "ActorName"));
                    foreach (Objects.Projects.ProjectActor objProjectActorCol in projectActorCollection)
                    {

                        if (objProjectActorCol.Role == "2")
                        {
                            DrpDoctorName.Items.Add(new ListItem(objProjectActorCol.ActorName, objProjectActorCol.Actor));
                        }
                    }
                    Objects.Commun.Commun.SortDrp(DrpDoctorName, true);
                    if (DrpDoctorName.Items.Count == 0)
                    {
                        DrpDoctorName.Items.Add(new ListItem("", "EMPTY"));
                    }
                    Objects.Commun.Commun.AddItemToDrp(DrpDoctorName, "M");
                    DrpDoctorName.SelectedValue = LstIntervenning.SelectedValue;
                    FillDrpWorkPlace();
                    break;
                case "3":
                    objProjectActor.ProjectCode = ProjectCode;
                    objProjectActor.Actor = LstIntervenning.SelectedValue;
                    objProjectActor.Role = Role;
                    objProjectActor.CreatedDate = System.DateTime.Now;
                    objProjectActor.CreatedBy = this.Page.User.Identity.Name;
                    objProjectActor.ModifiedDate = System.DateTime.Now;
                    objProjectActor.ModifiedBy = this.Page.User.Identity.Name;
                    objProjectActor.LastUpdate = System.DateTime.Now;
                    BLL.ProjectManager.ProjectActorInsert("Insert", objProjectActor);
                    // The list is rebuilt from the project's actors, so the educator just inserted
                    // is present to be selected.
                    FillDrpCoordinatorEducator(this.LblFooterSectorCode.Text);
                    DrpEducatorName.SelectedValue = LstIntervenning.SelectedValue;
                    break;
                case "4":
                    objProjectActor.ProjectCode = ProjectCode;
                    objProjectActor.Actor = LstIntervenning.SelectedValue;
                    objProjectActor.Role = Role;
                    objProjectActor.CreatedDate = System.DateTime.Now;
                    objProjectActor.CreatedBy = this.Page.User.Identity.Name;
                    objProjectActor.ModifiedDate = System.DateTime.Now;
                    objProjectActor.ModifiedBy = this.Page.User.Identity.Name;
                    objProjectActor.LastUpdate = System.DateTime.Now;
                    BLL.ProjectManager.ProjectActorInsert("Insert", objProjectActor);
                    FillDrpCoordinatorEducator(this.LblFooterSectorCode.Text);
                    DrpCoordinatorName.SelectedValue = LstIntervenning.SelectedValue;
                    break;
                case "6":

                    // Struct type '00' looks the address up under 'INTERVENING', any other type
                    // under 'MEDICALSTRUCT'; the address's FieldCode then loads the medical
                    // structure.
                    string structTypeCode = "MEDICALSTRUCT";
                    if (DrpStructType.SelectedValue == "00")
                    {
                        structTypeCode = "INTERVENING";
                    }
                    Objects.Commun.Addresses objAdresses = BLL.CommunManager.AddressesGet("AdressComplete",
                        LstIntervenning.SelectedValue, structTypeCode, "", Profile.Culture);
                    Objects.Projects.MedicalStruct objMedicalStruct = BLL.ProjectManager.MedicalStructsGet("StructCode", objAdresses.FieldCode, Profile.Culture);

                    // The new work place links the selected doctor to the chosen structure,
                    // copying its type and phone and the address keys.
                    Objects.Projects.WorkPlace objWorkPlace = new Objects.Projects.WorkPlace();
                    objWorkPlace.InterveningKey = DrpDoctorName.SelectedValue;
                    objWorkPlace.StructTypeCode = objMedicalStruct.StructTypeCode;
                    objWorkPlace.Phone = objMedicalStruct.Phone;
                    objWorkPlace.FieldName = objAdresses.FieldName;
                    objWorkPlace.FieldCode = objAdresses.FieldCode;
                    objWorkPlace.AdrCode = objAdresses.AdrCode;
                    objWorkPlace.CreatedDate = System.DateTime.Now;
                    objWorkPlace.CreatedBy = this.Page.User.Identity.Name;
                    objWorkPlace.ModifiedDate = System.DateTime.Now;
                    objWorkPlace.ModifiedBy = this.Page.User.Identity.Name;
                    objWorkPlace.LastUpdate = System.DateTime.Now;

                    BLL.ProjectManager.WorkPlacesInsert("Insert", objWorkPlace);
                    // The doctor's actor row is registered again as role '2', as when a doctor is
                    // added; then the work place list is rebuilt and the new structure selected
                    // before the placeholder and the sector labels are set.
                    objProjectActor.ProjectCode = ProjectCode;
                    objProjectActor.Actor = DrpDoctorName.SelectedValue;
                    objProjectActor.Role = "2";
                    objProjectActor.CreatedDate = System.DateTime.Now;
                    objProjectActor.CreatedBy = this.Page.User.Identity.Name;
                    objProjectActor.ModifiedDate = System.DateTime.Now;
                    objProjectActor.ModifiedBy = this.Page.User.Identity.Name;
                    objProjectActor.LastUpdate = System.DateTime.Now;
                    BLL.ProjectManager.ProjectActorDelete("Doctor", objProjectActor);
                    BLL.ProjectManager.ProjectActorInsert("Insert", objProjectActor);
                    BLL.ProjectManager.ProjectActorInsert("AllStructForDoctor", objProjectActor);
                    DrpWorkPlace.Items.Clear();
                    if (!string.IsNullOrEmpty(DrpDoctorName.SelectedValue))
                    {
                        System.Collections.Generic.List<Objects.Projects.WorkPlace> lstWorkPlaceCollection = BLL.ProjectManager.WorkPlacesList("ChoicedSector", DrpDoctorName.SelectedValue, ProjectCode, "", "", "", Profile.Culture);
                        foreach (Objects.Projects.WorkPlace objWorkPlaceCol in lstWorkPlaceCollection)
                        {
                            DrpWorkPlace.Items.Add(new ListItem(objWorkPlaceCol.CorporateName, objWorkPlaceCol.FieldCode));
                        }
                        Objects.Commun.Commun.SortDrp(DrpWorkPlace, true);
                    }
                    DrpWorkPlace.SelectedValue = LstIntervenning.SelectedValue;
                    if (DrpWorkPlace.Items.Count == 0)
                    {
                        DrpWorkPlace.Items.Add(new ListItem("", "EMPTY"));
                    }
                    Objects.Commun.Commun.AddItemToDrp(DrpWorkPlace, "F");
                    GetGeogrphicalSectorLabel();
                    SetItemsColors();
                    break;

            }
            // Each branch ends by closing the picker and returning to the responsibility panel
            // with its save buttons.
            ImgBtnSaveResponsqbilitie.Visible = true;
            ImgBtnNewResponsqbilitie.Visible = true;
            ImgBtnSaveIntervenning.Visible = false;
            ImgBtnCancelIntervenning.Visible = false;
            PnlResponsablityPatient.Visible = true;
            PnlSelectIntervenning.Visible = false;
            ImgBtnSaveResponsqbilitie.UpdateAfterCallBack = true;
            ImgBtnNewResponsqbilitie.UpdateAfterCallBack = true;
            ImgBtnSaveIntervenning.UpdateAfterCallBack = true;
            ImgBtnCancelIntervenning.UpdateAfterCallBack = true;
            PnlResponsablityPatient.Visible = true;
            PnlSelectIntervenning.Visible = false;
            SetItemsColors();
        }
        /// <summary>
        /// Fills the picker with educators or coordinators from the full intervening list, filtered
        /// by function, name and first name with LIKE patterns. People already in the target
        /// drop-down are left out and items read 'first name name'; nothing is added unless Role is
        /// '3' or '4'.
        /// </summary>
        private void FillLstIntervenning()
        {
            this.LstIntervenning.Items.Clear();
            System.Data.DataSet objDataSet = BLL.CommunManager.InterveningList("All", "", "", "");
            if (objDataSet.Tables.Count == 0)
            {
                return;
            }
            System.Data.DataView dv = new DataView(objDataSet.Tables[0]);
            string functionCode = "%";
            // 'ALL' keeps the '%' pattern, so the function part matches any code.
            if (DrpFunction.SelectedValue != "ALL")
            {
                functionCode = DrpFunction.SelectedValue;
            }
            // Apostrophes in the typed names are doubled so the filter string stays well-formed
            // when a name contains one.
            dv.RowFilter = " FunctionCode LIKE '%" + functionCode + "%' and  Name LIKE '%" + this.TxtInterveninName.Text.Replace("'", "''") + "%' and  FirstName LIKE '%" + this.TxtInterveningFirstName.Text.Replace("'", "''") + "%'";
            System.Data.DataTable objDatatable = dv.ToTable();
            foreach (System.Data.DataRow objDataRow in objDatatable.Rows)
            {
                switch (Role)
                {
                    case "3":
                        if (DrpEducatorName.Items.FindByValue(objDataRow["InterveningKey"].ToString()) == null)
                        {
                            LstIntervenning.Items.Add(new ListItem(objDataRow["FirstName"].ToString() + " " + objDataRow["Name"].ToString(), objDataRow["InterveningKey"].ToString()));
                        }
                        break;
                    case "4":
                        if (DrpCoordinatorName.Items.FindByValue(objDataRow["InterveningKey"].ToString()) == null)
                        {
                            LstIntervenning.Items.Add(new ListItem(objDataRow["FirstName"].ToString() + " " + objDataRow["Name"].ToString(), objDataRow["InterveningKey"].ToString()));
                        }
                        break;
                }

            }
            Objects.Commun.Commun.SortLst(LstIntervenning, true);
        }
        /// <summary>
        /// Changing the function refreshes the picker with the filler for the open role.
        /// </summary>
        protected void DrpFunction_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (Role == "2")
            {
                FillLstDoctor();
            }
            else
            {
                FillLstIntervenning();
            }
        }
        /// <summary>
        /// Without a doctor the work place is forced back to 'EMPTY'. 'NEW' sets Role '6' and lists
        /// medical structures with the struct-type filter instead of the name filter; any other
        /// choice updates the sector labels.
        /// </summary>
        protected void DrpWorkPlace_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (DrpDoctorName.SelectedValue == "EMPTY")
            {
                DrpWorkPlace.SelectedValue = "EMPTY";
                return;
            }
            switch (DrpWorkPlace.SelectedValue)
            {
                case "NEW":
                    Role = "6";
                    PnlFiterIntervenning.Visible = false;
                    FillLstMedicalStruct();
                    PnlResponsablityPatient.Visible = false;
                    PnlSelectIntervenning.Visible = true;
                    PnlFiterStructType.Visible = true;
                    ImgBtnSaveResponsqbilitie.Visible = false;
                    ImgBtnNewResponsqbilitie.Visible = false;
                    ImgBtnSaveIntervenning.Visible = true;
                    ImgBtnCancelIntervenning.Visible = true;
                    break;
                default:
                    PnlResponsablityPatient.Visible = true;
                    PnlSelectIntervenning.Visible = false;
                    GetGeogrphicalSectorLabel();
                    break;
            }
            SetItemsColors();
        }

        /// <summary>
        /// Reads the selected work place for the selected doctor and copies its sector label and
        /// code into the footer.
        /// </summary>
        private void GetGeogrphicalSectorLabel()
        {
            Objects.Projects.WorkPlace objWorkPlaceDetail = BLL.ProjectManager.WorkPlacesGet("FieldCode"
               , DrpDoctorName.SelectedValue, "", DrpWorkPlace.SelectedValue, "", Profile.Culture);
            this.LblFooterSector.Text = objWorkPlaceDetail.GeographicalSectorLabel;
            this.LblFooterSectorCode.Text = objWorkPlaceDetail.GeographicalSectorCode;
        }
        /// <summary>
        /// Works like FillLstIntervenning but reads the 'DoctorHaveAdr' list, adds items only while
        /// Role is '2', skips doctors already in the doctor drop-down, and writes items as 'name
        /// first name'.
        /// </summary>
        private void FillLstDoctor()
        {
            this.LstIntervenning.Items.Clear();
            System.Data.DataSet objDataSet = BLL.CommunManager.InterveningList("DoctorHaveAdr", "", "", "");
            if (objDataSet.Tables.Count == 0)
            {
                return;
            }
            System.Data.DataView dv = new DataView(objDataSet.Tables[0]);
            string functionCode = "%";
            if (DrpFunction.SelectedValue != "ALL")
            {
                functionCode = DrpFunction.SelectedValue;
            }
            dv.RowFilter = " FunctionCode LIKE '%" + functionCode + "%' and  Name LIKE '%" + this.TxtInterveninName.Text.Replace("'", "''") + "%' and  FirstName LIKE '%" + this.TxtInterveningFirstName.Text.Replace("'", "''") + "%'";

            System.Data.DataTable objDatatable = dv.ToTable();
            foreach (System.Data.DataRow objDataRow in objDatatable.Rows)
            {
                switch (Role)
                {
                    case "2":
                        if (DrpDoctorName.Items.FindByValue(objDataRow["InterveningKey"].ToString()) == null)
                        {
                            LstIntervenning.Items.Add(new ListItem(objDataRow["Name"].ToString() + " " + objDataRow["FirstName"].ToString(), objDataRow["InterveningKey"].ToString()));
                        }

                        break;

                }

            }
            Objects.Commun.Commun.SortLst(LstIntervenning, true);
        }
        /// <summary>
        /// Lists structures of the selected struct type from the 'HaveGeographicalSectorCodeByType'
        /// query, leaving out those already offered as work places.
        /// </summary>
        private void FillLstMedicalStruct()
        {
            this.LstIntervenning.Items.Clear();
            System.Collections.Generic.List<Objects.Projects.MedicalStruct> lstObjectsMedicalStructCollection = BLL.ProjectManager.MedicalStructList("HaveGeographicalSectorCodeByType", DrpStructType.SelectedValue, Profile.Culture);

            foreach (Objects.Projects.MedicalStruct objMedicalStruct in lstObjectsMedicalStructCollection)
            {
                System.Web.UI.WebControls.ListItem lstItm = new System.Web.UI.WebControls.ListItem(objMedicalStruct.CorporateName, objMedicalStruct.StructCode);
                if (DrpWorkPlace.Items.FindByValue(objMedicalStruct.StructCode) == null)
                {
                    LstIntervenning.Items.Add(lstItm);
                }
            }

            Objects.Commun.Commun.SortLst(LstIntervenning, true);
        }
        #endregion
        #region Filter
        /// <summary>
        /// Changing the struct type refreshes the structure list in the picker.
        /// </summary>
        protected void DrpStructType_SelectedIndexChanged(object sender, EventArgs e)
        {
            FillLstMedicalStruct();
        }

        #endregion
    }
}
