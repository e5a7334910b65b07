/*
 * Drives the patient screens of the call centre through a signed-in Site session and checks the
 * results in the database. Each test builds its own project and patients with the CallCenterTests
 * helpers, then reaches a screen the way a user does. PatientMenu selects the project in the
 * patients list, posts a menu item and returns the pop-up URL it writes; the test fetches that URL
 * and posts its form. TickAndSave covers the forms where a checkbox shows extra fields through an
 * automatic post-back before the save. OpenFollowUps, CareTeamActive, Events and Count read back
 * follow-ups, care-team activity and events by project and patient. Export checks the file that an
 * export produces.
 */
using System;
using System.Collections.Generic;
using System.Net;
using System.Text.RegularExpressions;
using Xunit;

namespace CallCenter.Tests
{
    /// <summary>
    /// Call centre, part 1 (continued): the patient's file from the patients list and from inside
    /// the call (edit, break and return, stop, delete, address), the care team over time, the
    /// quotas outside a visit and from the call, the product search of a search-type answer, the
    /// work places the care team offers, and the lists' exports. Each test designs its own project
    /// and patients (CallCenterTests.CreateProject / CreatePatient).
    /// </summary>
    public class PatientsTests
    {
        const string Patients = "Modules/Projects/WebUI/PatientManagement.aspx";
        /// <summary>
        /// Unique name of the patients list menu; PatientMenu posts it as the event target.
        /// </summary>
        const string Menu = "ctl00$ContentPlaceHolder1$Patient1$MnuPatient";

        /// <summary>
        /// Evaluated on each read, in the day/month/year form the date fields take.
        /// </summary>
        static string Today { get { return DateTime.Today.ToString("dd/MM/yyyy"); } }

        static Dictionary<string, string> Click(Site site, string button)
        {
            // Returns the click's field dictionary without posting it, so callers can add values
            // with With first.
            return CallCenterTests.Click(site, button);
        }

        static Dictionary<string, string> With(Dictionary<string, string> values, params (string id, string value)[] more)
        {
            // Overwrites any field already present, so the last value given wins. It changes and
            // returns the same dictionary.
            foreach (var m in more) values[m.id] = m.value;
            return values;
        }

        static long Count(string sql, params (string, object)[] args)
        {
            // The tuples go straight to Scalar as parameters, and the scalar is widened to long
            // for the count and sum checks.
            return Convert.ToInt64(Site.Scalar(sql, args));
        }

        /// <summary>The project's patients list, then the item of its menu (the first patient is
        /// the one selected); returns the pop-up the item opens, if any.</summary>
        static string PatientMenu(Site site, string project, string item)
        {
            site.Get(Patients);
            // Choosing the project is its own post-back, with the drop-down as target, so the list
            // is loaded before the menu acts on it.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpProject") }, { site.Name("DrpProject"), project } });
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", Menu }, { "__EVENTARGUMENT", item } });
            // Takes the URL of the first window.open call, in single or double quotes, and drops
            // the leading /root/ segment. For example,
            // '/CallCenter/Modules/Projects/WebUI/PatientEdit.aspx?…' gives
            // 'Modules/Projects/WebUI/PatientEdit.aspx?…'. HtmlDecode turns &amp; back into &.
            // When the item opens no pop-up, the result is an empty string.
            return WebUtility.HtmlDecode(Regex.Match(site.Html, "window\\.open\\([\"']/[^/]+/([^\"']*)[\"']").Groups[1].Value);
        }

        /// <summary>Ticks the box (its automatic post-back), then saves with the given values.</summary>
        static void TickAndSave(Site site, string box, bool on, params (string id, string value)[] values)
        {
            var name = site.Name(box);
            // Unticked is sent as a null value. The box is the event target, so the server shows
            // or hides the fields that go with it.
            var tick = new Dictionary<string, string> { { "__EVENTTARGET", name }, { name, on ? "on" : null } };
            site.Post(tick);
            var save = Click(site, "ImgBtnSave");
            // The save post repeats the box's state, so the save sees the box as just ticked and
            // not as it was when the page first loaded.
            save[name] = on ? "on" : null;
            // Field ids go through site.Name, so they are written with the $ escaped, as in
            // DTPBreakDate\$txtDate.
            foreach (var v in values) save[site.Name(v.id)] = v.value;
            site.Post(save);
        }

        static string OpenFollowUps(string project, string patient)
        {
            // Over no rows group_concat is NULL, which 'as string' turns into null. Assert.Null
            // therefore means no open follow-up; otherwise the result is the open action codes in
            // order, such as 'A2'.
            return Site.Scalar("select group_concat(ActionCode order by ActionCode) from BELVONIA_FollowUps where ProjectCode=@p and PatientCode=@c and FollowupStatusCode='00'", ("@p", project), ("@c", patient)) as string;
        }

        static string CareTeamActive(string project, string patient)
        {
            // One flag per care-team row, joined by commas, so a single team gives just '0' or
            // '1'.
            return Site.Scalar("select group_concat(ActivityFlagCode) from BELVONIA_PatientResponsibilities where ProjectCode=@p and PatientCode=@c", ("@p", project), ("@c", patient)) as string;
        }

        static long Events(string project, string patient, string code)
        {
            // DataLink must start with project|patient. The prefix is built by concat in SQL, and
            // the % lets any suffix follow it.
            return Count("select count(*) from BELVONIA_Events where ProjectCode=@p and EventCode=@e and DataLink like concat(@p, '|', @c, '%')", ("@p", project), ("@e", code), ("@c", patient));
        }

        [Fact]
        public void EditingThePatientKeepsItsIdentityAndBreakThenReturnSuspendsAndReplansItsCalls()
        {
            var project = CallCenterTests.CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Bernard" + project);
                // Menu item 0:1 opens the edit pop-up of the first patient, the only one in this
                // new project.
                var edit = PatientMenu(site, project, "0:1");
                Assert.StartsWith("Modules/Projects/WebUI/PatientEdit.aspx?ProjectCode=" + project + "&PatientCode=" + patient, edit);
                site.Get(edit);
                // Ticks the break box with today as the break date and a label. The confidential
                // note is saved in the same post.
                TickAndSave(site, "chkBrakFlag", true, ("DTPBreakDate\\$txtDate", Today), ("TxtBreakLabel", "Vacances"), ("TxtConfidentInfo", "Appeler le soir"));
                Assert.Equal("Appeler le soir", CallCenterTests.Patient("ConfidentialData", project, patient));
                Assert.Equal("SUSPENDED", CallCenterTests.Patient("StatusCode", project, patient));
                Assert.Equal("Vacances", CallCenterTests.Patient("BreakSubject", project, patient));
                // The break closes every open follow-up, sets the care team inactive and records
                // one event with code 4.
                Assert.Null(OpenFollowUps(project, patient));
                Assert.Equal("0", CareTeamActive(project, patient));
                Assert.Equal(1L, Events(project, patient, "4"));

                site.Get(PatientMenu(site, project, "0:1"));
                // Unticks the break with tomorrow as the return date; the patient is opened again
                // and the care team turns active again.
                TickAndSave(site, "chkBrakFlag", false, ("DTPReturnDate\\$txtDate", DateTime.Today.AddDays(1).ToString("dd/MM/yyyy")));
                Assert.Equal("OPENED", CallCenterTests.Patient("StatusCode", project, patient));
                Assert.Equal("0", CallCenterTests.Patient("BreakFlagCode", project, patient));
                Assert.Equal("1", CareTeamActive(project, patient));
                // the calls are planned again; the one due before the return is marked missed
                Assert.Equal("A2", OpenFollowUps(project, patient));
                Assert.Equal("02", CallCenterTests.Status(project, patient, "A1"));
                // One event with code 6 records the return.
                Assert.Equal(1L, Events(project, patient, "6"));
                // the note, posted back as shown, is kept as it was
                Assert.Equal("Appeler le soir", CallCenterTests.Patient("ConfidentialData", project, patient));
            }
        }

        [Fact]
        public void ABreakSavedWithAStopRefusedStillPutsThePatientOnBreak()
        {
            var project = CallCenterTests.CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Blanc" + project);
                // a care team without a doctor: the stop is refused
                Site.Scalar("update BELVONIA_PatientResponsibilities set DoctorKey=null where ProjectCode=@p and PatientCode=@c", ("@p", project), ("@c", patient));
                site.Get(PatientMenu(site, project, "0:1"));
                // Both boxes are ticked through their own post-backs first, so the stop fields,
                // the reason list among them, are on the page.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("chkBrakFlag") }, { site.Name("chkBrakFlag"), "on" } });
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("chkStopFlag") }, { site.Name("chkStopFlag"), "on" } });
                // Takes the value of the first option just after the reason list's select tag,
                // whatever that reason is.
                var reason = Regex.Match(site.Html, "name=\"[^\"]*DrpStopLabel\"[^>]*>\\s*<option[^>]*value=\"([^\"]*)\"").Groups[1].Value;
                // One save carries both the stop, with its date and reason, and the break fields.
                TickAndSave(site, "chkStopFlag", true, ("DTPStopDate\\$txtDate", Today), ("DrpStopLabel", reason), ("chkBrakFlag", "on"), ("DTPBreakDate\\$txtDate", Today), ("TxtBreakLabel", "Voyage"));
                // The break event (code 4) is recorded; the stop event (code 5) is not.
                Assert.Equal(1L, Events(project, patient, "4"));
                Assert.Equal(0L, Events(project, patient, "5"));
                // the break recorded is the patient's too
                Assert.Equal("SUSPENDED", CallCenterTests.Patient("StatusCode", project, patient));
                Assert.Equal("Voyage", CallCenterTests.Patient("BreakSubject", project, patient));
                // The stop flag stays 0, while the status and break label are the break's.
                Assert.Equal("0", CallCenterTests.Patient("StopFlagCode", project, patient));
            }
        }

        [Fact]
        public void StoppingThePatientEndsItsCareTeamAndItsCalls()
        {
            var project = CallCenterTests.CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Lambert" + project);
                site.Get(PatientMenu(site, project, "0:1"));
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("chkStopFlag") }, { site.Name("chkStopFlag"), "on" } });
                var reason = Regex.Match(site.Html, "name=\"[^\"]*DrpStopLabel\"[^>]*>\\s*<option[^>]*value=\"([^\"]*)\"").Groups[1].Value;
                // Saves the stop with today's date and the first reason offered.
                TickAndSave(site, "chkStopFlag", true, ("DTPStopDate\\$txtDate", Today), ("DrpStopLabel", reason));
                // the stop reason opens its stop sheet
                Assert.Contains("EventSheetManagement.aspx?ProjectCode=" + project + "&PatientCode=" + patient + "&EventCode=", site.Html);
                // Stopped status and flag, no open follow-up left, the care team inactive and one
                // event with code 5.
                Assert.Equal("STOPED", CallCenterTests.Patient("StatusCode", project, patient));
                Assert.Equal("1", CallCenterTests.Patient("StopFlagCode", project, patient));
                Assert.Null(OpenFollowUps(project, patient));
                Assert.Equal("0", CareTeamActive(project, patient));
                Assert.Equal(1L, Events(project, patient, "5"));
            }
        }

        [Fact]
        public void EditingThePatientFromTheCallPutsItOnBreak()
        {
            var project = CallCenterTests.CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Girard" + project);
                CallCenterTests.OpenCall(site, project);
                // The call's edit button answers with a script holding the pop-up URL; it does not
                // open a page itself.
                site.Post(Click(site, "ImgBtnEdit"));
                // The match stops at a quote or a backslash, so the escaped quotes of a script
                // string end it as well.
                var url = Regex.Match(site.Html, "EditPatientFromCallCenter\\.aspx\\?[^\"'\\\\]*").Value;
                Assert.Contains("PatientCode=" + patient, url);
                // The URL is relative to the projects folder, so that folder is put in front.
                site.Get("Modules/Projects/WebUI/" + url);
                // The pop-up shows the patient's name as its input value, proving it loaded the
                // right patient.
                Assert.Contains("value=\"Girard" + project + "\"", site.Html);
                // Breaking from the call's pop-up has the same effects as from the patients list.
                TickAndSave(site, "chkBrakFlag", true, ("DTPBreakDate\\$txtDate", Today), ("TxtBreakLabel", "Hospitalise"));
                Assert.Equal("SUSPENDED", CallCenterTests.Patient("StatusCode", project, patient));
                Assert.Equal("Hospitalise", CallCenterTests.Patient("BreakSubject", project, patient));
                Assert.Null(OpenFollowUps(project, patient));
            }
        }

        [Fact]
        public void ABreakSavedWithAStopRefusedFromTheCallStillPutsThePatientOnBreak()
        {
            var project = CallCenterTests.CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Roux" + project);
                // a care team without a doctor: the stop is refused
                Site.Scalar("update BELVONIA_PatientResponsibilities set DoctorKey=null where ProjectCode=@p and PatientCode=@c", ("@p", project), ("@c", patient));
                CallCenterTests.OpenCall(site, project);
                site.Post(Click(site, "ImgBtnEdit"));
                // Same pop-up as in the test above, reached from the call; the steps that follow
                // mirror the list version.
                site.Get("Modules/Projects/WebUI/" + Regex.Match(site.Html, "EditPatientFromCallCenter\\.aspx\\?[^\"'\\\\]*").Value);
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("chkBrakFlag") }, { site.Name("chkBrakFlag"), "on" } });
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("chkStopFlag") }, { site.Name("chkStopFlag"), "on" } });
                var reason = Regex.Match(site.Html, "name=\"[^\"]*DrpStopLabel\"[^>]*>\\s*<option[^>]*value=\"([^\"]*)\"").Groups[1].Value;
                TickAndSave(site, "chkStopFlag", true, ("DTPStopDate\\$txtDate", Today), ("DrpStopLabel", reason), ("chkBrakFlag", "on"), ("DTPBreakDate\\$txtDate", Today), ("TxtBreakLabel", "Voyage"));
                Assert.Equal(1L, Events(project, patient, "4"));
                Assert.Equal(0L, Events(project, patient, "5"));
                // the break recorded is the patient's too
                Assert.Equal("SUSPENDED", CallCenterTests.Patient("StatusCode", project, patient));
                Assert.Equal("Voyage", CallCenterTests.Patient("BreakSubject", project, patient));
                Assert.Equal("0", CallCenterTests.Patient("StopFlagCode", project, patient));
            }
        }

        [Fact]
        public void SavingTheFirstOfTwoEditPopupsSavesItsOwnPatient()
        {
            var project = CallCenterTests.CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var first = CallCenterTests.CreatePatient(site, project, "Blanc" + project);
                var second = CallCenterTests.CreatePatient(site, project, "Noir" + project);
                // Edit pop-up address for one patient; the patient code is added after the = sign.
                var popup = "Modules/Projects/WebUI/EditPatientFromCallCenter.aspx?ProjectCode=" + project + "&PatientCode=";
                site.Get(popup + first);
                // the second patient's pop-up, opened in the same session before the first is saved
                site.GetBytes(popup + second);
                // The save carries only the sign box. The first patient must get the flag and the
                // second patient's name must stay as created, showing that the save used the first
                // pop-up's patient and not the one loaded last.
                site.Post(With(Click(site, "ImgBtnSave"), (site.Name("ChkSign"), "on")));
                Assert.Equal("1", CallCenterTests.Patient("SignFlagCode", project, first));
                Assert.Equal("Noir" + project, CallCenterTests.Patient("Name", project, second));
            }
        }

        [Fact]
        public void DeletingAPatientWithoutAnswersAsksTheGenericConfirmation()
        {
            var project = CallCenterTests.CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Dupont" + project);
                // Without answers, item 0:2 opens the generic confirmation page.
                Assert.Equal("Modules/Messages/WebUI/MessageConfirmation.aspx", PatientMenu(site, project, "0:2"));
                CallCenterTests.Confirm(site);
                // After confirming, both the patient and its follow-ups are gone.
                Assert.Equal(0L, Count("select count(*) from BELVONIA_Patients where ProjectCode=@p and PatientCode=@c", ("@p", project), ("@c", patient)));
                Assert.Equal(0L, Count("select count(*) from BELVONIA_FollowUps where ProjectCode=@p and PatientCode=@c", ("@p", project), ("@c", patient)));
            }
        }

        [Fact]
        public void DeletingAPatientWithAnswersNeedsThePasswordAndRefusesAWrongOne()
        {
            var project = CallCenterTests.CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Mercier" + project);
                CallCenterTests.OpenCall(site, project);
                // Saving the call's answers gives the patient form data, and with it the delete
                // asks for a password.
                site.Post(CallCenterTests.Answers(site, "ImgBtnSave"));
                var confirm = PatientMenu(site, project, "0:2");
                // PatientLabel carries the patient code.
                Assert.Equal("Modules/Projects/WebUI/ConfirmDeletePatient.aspx?PatientLabel=" + patient, confirm);
                site.Get(confirm);
                site.Post(With(Click(site, "ImgBtnValidate"), (site.Name("TxtPwd"), "not-the-password")));
                // A wrong password leaves the pop-up open (no window.close script) and the patient
                // in place.
                Assert.DoesNotContain("window.close", site.Html);
                Assert.Equal(1L, Count("select count(*) from BELVONIA_Patients where ProjectCode=@p and PatientCode=@c", ("@p", project), ("@c", patient)));
                // The expected password is the parameter row with code '09'.
                var password = (string)Site.Scalar("select Value from Privetec_Parameters where Code='09'");
                site.Post(With(Click(site, "ImgBtnValidate"), (site.Name("TxtPwd"), password)));
                Assert.Contains("window.close", site.Html);
                Assert.Equal(0L, Count("select count(*) from BELVONIA_Patients where ProjectCode=@p and PatientCode=@c", ("@p", project), ("@c", patient)));
                // The patient's form headers are deleted with it.
                Assert.Equal(0L, Count("select count(*) from BELVONIA_FormDataHeaders where ProjectCode=@p and PatientCode=@c", ("@p", project), ("@c", patient)));
            }
        }

        [Fact]
        public void ThePatientsAddressIsKeptThroughTheCommonAddressEditor()
        {
            var project = CallCenterTests.CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Fontaine" + project);
                // Item 0:4 opens the common address editor, keyed by FieldName PATIENT and the
                // patient code.
                var address = PatientMenu(site, project, "0:4");
                Assert.StartsWith("Modules/Commun/WebUI/AddressEdit.aspx?FieldName=PATIENT&FieldCode=" + patient, address);
                site.Get(address);
                site.Post(With(Click(site, "ImgBtnSave"), (site.Name("TxtAdress"), "12 rue des Lilas"), (site.Name("TxtCity"), "Lyon " + project), (site.Name("TxtPostalCode"), "69003")));
                // The city holds the project code, so the query finds this test's row only.
                Assert.Equal("12 rue des Lilas", Site.Scalar("select Address from Privetec_Addresses where FieldName='PATIENT' and FieldCode=@c and City=@t", ("@c", patient), ("@t", "Lyon " + project)));
            }
        }

        [Fact]
        public void ANewCareTeamStartsTheDayAfterTheLastCallDone()
        {
            var project = CallCenterTests.CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Rousseau" + project);
                CallCenterTests.OpenCall(site, project);
                // Validating and confirming the call makes today the day of the last call done.
                site.Post(CallCenterTests.Answers(site, "ImgBtnValidate"));
                CallCenterTests.Confirm(site);
                var team = PatientMenu(site, project, "0:3");
                Assert.Equal("Modules/Projects/WebUI/PatientResponsibilitie.aspx?ProjectCode=" + project + "&PatientCode=" + patient, team);
                site.Get(team);
                site.Post(Click(site, "ImgBtnNew"));
                // The new team's proposed start date is tomorrow, the day after today's call.
                Assert.Contains(DateTime.Today.AddDays(1).ToString("dd/MM/yyyy"), site.Html);
                site.Post(With(Click(site, "ImgBtnSave"), (site.Name("DrpDoctorName"), "EDTD1"), (site.Name("DrpEducatorName"), "1"), (site.Name("DrpCoordinatorName"), "EDTC1"), (site.Name("DrpWorkPlace"), "CCTS")));
                // the former team keeps the period of the call it made; the new one is the active one
                Assert.Equal(2L, Count("select count(*) from BELVONIA_PatientResponsibilities where ProjectCode=@p and PatientCode=@c", ("@p", project), ("@c", patient)));
                Assert.Equal(DateTime.Today.AddDays(1), Convert.ToDateTime(Site.Scalar("select BeginDate from BELVONIA_PatientResponsibilities where ProjectCode=@p and PatientCode=@c and ActivityFlagCode='1'", ("@p", project), ("@c", patient))));
                // Follow-up A2 stays open and A1 keeps status 01: the change of team does not
                // replan the calls.
                Assert.Equal("A2", OpenFollowUps(project, patient));
                Assert.Equal("01", CallCenterTests.Status(project, patient, "A1"));
            }
        }

        /// <summary>Opens the out-of-visit quotas of the project's patient from the patients list.</summary>
        static void OpenQuotas(Site site, string project, string patient)
        {
            // Item 0:5 opens the quotas pop-up in Patient mode for the selected patient.
            var quotas = PatientMenu(site, project, "0:5");
            Assert.Equal("Modules/Projects/WebUI/PatientRectifQuotas.aspx?Mode=Patient&ProjectCode=" + project + "&PatientCode=" + patient, quotas);
            site.Get(quotas);
        }

        [Fact]
        public void AQuotaOutsideAVisitGoesToThePatientsSamples()
        {
            var project = CallCenterTests.CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Chevalier" + project);
                OpenQuotas(site, project, patient);
                // DrpQcm '00' chooses no visit, so the quota is stored out of visit with an empty
                // FormCode.
                TickAndSave(site, "chkFlag", true, ("DrpQcm", "00"), ("TxtOfferedQuantityOutOfVisite", "3"), ("TxtComment", "Boite oubliee"));
                // The sum is limited to out-of-visit rows with doctor EDTD1, so it counts only the
                // quantity of 3 just saved.
                Assert.Equal(3L, Count("select sum(OfferedQuantity) from BELVONIA_QuotasPatients where ProjectCode=@p and PatientCode=@c and IsOutVisiteFlagCode='1' and FormCode='' and DoctorKey='EDTD1'", ("@p", project), ("@c", patient)));
                // the quota batch gives the patient its total
                Assert.Equal(3.0, Convert.ToDouble(CallCenterTests.Patient("TotalOfferedQuantity", project, patient)));
                // The event's DataLink is patient|quantity, here the patient code followed by |3.
                Assert.Equal(1L, Count("select count(*) from BELVONIA_Events where ProjectCode=@p and EventCode='7' and DataLink=@l", ("@p", project), ("@l", patient + "|3")));
            }
        }

        [Fact]
        public void ASecondQuotaOutsideAVisitTheSameDayIsRefused()
        {
            var project = CallCenterTests.CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Perrin" + project);
                OpenQuotas(site, project, patient);
                TickAndSave(site, "chkFlag", true, ("DrpQcm", "00"), ("TxtOfferedQuantityOutOfVisite", "3"));
                OpenQuotas(site, project, patient);
                // A second out-of-visit save the same day, with 4, must raise the alert.
                TickAndSave(site, "chkFlag", true, ("DrpQcm", "00"), ("TxtOfferedQuantityOutOfVisite", "4"));
                Assert.Contains("MessageAlert.aspx", site.Html);
                // Only the first row remains and the total stays at 3.
                Assert.Equal(1L, Count("select count(*) from BELVONIA_QuotasPatients where ProjectCode=@p and PatientCode=@c", ("@p", project), ("@c", patient)));
                Assert.Equal(3.0, Convert.ToDouble(CallCenterTests.Patient("TotalOfferedQuantity", project, patient)));
            }
        }

        [Fact]
        public void AQuotaFromTheCallGoesToItsVisit()
        {
            var project = CallCenterTests.CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Boyer" + project);
                CallCenterTests.OpenCall(site, project);
                // The call's quotas button writes the pop-up URL in a script; the &amp; in it is
                // turned back into & by hand.
                site.Post(Click(site, "ImgBtnQuotasPatient"));
                var url = Regex.Match(site.Html, "PatientRectifQuotas\\.aspx\\?[^\"'\\\\]*").Value.Replace("&amp;", "&");
                Assert.Contains("Mode=FollowUp", url);
                site.Get("Modules/Projects/WebUI/" + url);
                // In FollowUp mode the visit list comes with form 1, the call's visit, already
                // selected.
                Assert.Matches("<option selected=\"selected\" value=\"1\">", site.Html);
                TickAndSave(site, "chkFlag", true, ("DrpQcm", "1"), ("TxtOfferedQuantityOutOfVisite", "2"));
                // The quota is stored against form 1 and not as out of visit; event 12 carries
                // patient|2.
                Assert.Equal(2L, Count("select sum(OfferedQuantity) from BELVONIA_QuotasPatients where ProjectCode=@p and PatientCode=@c and FormCode='1' and IsOutVisiteFlagCode='0'", ("@p", project), ("@c", patient)));
                Assert.Equal(1L, Count("select count(*) from BELVONIA_Events where ProjectCode=@p and EventCode='12' and DataLink=@l", ("@p", project), ("@l", patient + "|2")));
            }
        }

        [Fact]
        public void CorrectingAQuotaChangesThePatientsSamples()
        {
            var project = CallCenterTests.CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Robin" + project);
                OpenQuotas(site, project, patient);
                TickAndSave(site, "chkFlag", true, ("DrpQcm", "00"), ("TxtOfferedQuantityOutOfVisite", "3"));
                var cancel = PatientMenu(site, project, "0:6");
                Assert.Equal("Modules/Projects/WebUI/PatientCancelQuotas.aspx?Mode=Patient&ProjectCode=" + project + "&PatientCode=" + patient, cancel);
                site.Get(cancel);
                // Captures the first data row's prefix (ctl02) with its trailing $, so that row's
                // buttons and text box are named by appending.
                var row = Regex.Match(site.Html, "name=\"([^\"]*GVQuotasPatients\\$ctl02\\$)ImgBtnEdit\"").Groups[1].Value;
                // Edit puts the row into edit mode; the save post then sends quantity 1, replacing
                // the 3.
                site.Post(new Dictionary<string, string> { { row + "ImgBtnEdit.x", "3" }, { row + "ImgBtnEdit.y", "3" } });
                site.Post(new Dictionary<string, string> { { row + "ImgBtnSave.x", "3" }, { row + "ImgBtnSave.y", "3" }, { row + "TxtOfferedQuantity", "1" } });
                Assert.Equal(1L, Count("select sum(OfferedQuantity) from BELVONIA_QuotasPatients where ProjectCode=@p and PatientCode=@c", ("@p", project), ("@c", patient)));
                // The patient's total follows the correction: 1.
                Assert.Equal(1.0, Convert.ToDouble(CallCenterTests.Patient("TotalOfferedQuantity", project, patient)));
            }
        }

        [Fact]
        public void ThePatientsQuotasSortDownByDoctorAndByVisit()
        {
            var project = CallCenterTests.CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Lemoine" + project);
                // Listed by date: Q1 (no doctor's name, visit "Appel J0"), then Q2 (the administrator, out of visit).
                Site.Scalar("insert into BELVONIA_QuotasPatients values (@p, @c, 'EDTD1', '1', 1, now() - interval 2 day, 'Q1', '0', now(), 'admin', now(), 'admin', now()), (@p, @c, '1', '', 1, now() - interval 1 day, 'Q2', '1', now(), 'admin', now(), 'admin', now())", ("@p", project), ("@c", patient));
                site.Get("Modules/Projects/WebUI/PatientCancelQuotas.aspx?Mode=Patient&ProjectCode=" + project + "&PatientCode=" + patient);
                // The grid's unique name, taken from a field name in its first row.
                var grid = Regex.Match(site.Html, "name=\"([^\"]*GVQuotasPatients)\\$ctl02\\$").Groups[1].Value;
                // Each click turns the order over; the first one sorts down.
                foreach (var (column, first, second) in new[] { ("DoctorName", "Q2", "Q1"), ("FormLabel", "Q1", "Q2"), ("FormLabel", "Q2", "Q1") })
                {
                    site.Post(new Dictionary<string, string> { { "__EVENTTARGET", grid }, { "__EVENTARGUMENT", "Sort$" + column } });
                    // InRange(index of first, 0, index of second) passes only if first is found
                    // and comes no later than second. For example, the first sort by doctor name,
                    // downwards, must put Q2 before Q1.
                    Assert.InRange(site.Html.IndexOf(">" + first + "<"), 0, site.Html.IndexOf(">" + second + "<"));
                }
            }
        }

        [Fact]
        public void CancellingTheProductSearchSavesNoProduct()
        {
            var project = CallCenterTests.CreateProject();
            var product = "P" + project;
            Site.Scalar("insert into BELVONIA_Products (ProductCode, ProductLabel, LaboratoryCode, CompetitorFlagCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@c, @l, '', '0', now(), 'admin', now(), 'admin', now())", ("@c", product), ("@l", "Sirop " + project));
            // A ten-digit question code. Masking the hash to 30 bits makes it non-negative, the
            // remainder by 10^9 lies in 0..999999999, and adding 10^9 gives
            // 1000000000..1999999999.
            var question = (1000000000 + (Guid.NewGuid().GetHashCode() & 0x3FFFFFFF) % 1000000000).ToString();
            Site.Scalar("insert into BELVONIA_Questions (ProjectCode, QuestionCode, QuestionLabel, QuestionRequest, ResponseTypeCode, QuestionNatureCode, SelectedCode, DefaultSelectedCode, QuestionDispositionCode, DisplayedResponseNumber, QuestionTypeCode, AssociatedTreatmentCode, RequiredResponseCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, @q, 'Traitement en cours', '', '8', '1', '1', '1', '1', 2, '1', '00', '0', now(), 'admin', now(), 'admin', now())", ("@p", project), ("@q", question));
            // The question is placed in form 1 at sequence 5, so the call shows it with its search
            // link.
            Site.Scalar("insert into BELVONIA_FormDetails (ProjectCode, FormCode, SequenceArea, QuestionCode, SequenceQuestion, OrientationCode, VisibilityCode, QuestionVisibilityCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, '1', 1, @q, 5, '1', '1', '0', now(), 'admin', now(), 'admin', now())", ("@p", project), ("@q", question));
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Gauthier" + project);
                CallCenterTests.OpenCall(site, project);
                // Decoded first so that &amp; in the link neither stops the match nor stays in the
                // URL.
                var search = Regex.Match(WebUtility.HtmlDecode(site.Html), "MulticriteriaSearch\\.aspx\\?[^\"'\\\\]*").Value;
                site.Get("Modules/Projects/WebUI/" + search);
                // Internal products whose label contains the project code: the one product
                // inserted above.
                site.Post(With(Click(site, "BtnSearch"), (site.Name("TxtProductLabel"), project), (site.Name("ChkInternalProduct"), "on")));
                // Moves the found product into the selection list.
                site.Post(With(Click(site, "ImgBtnSelectDroite"), (site.Name("LstSearchResult"), product)));
                site.Post(Click(site, "ImgBtnCancel"));
                // Cancelling after the selection leaves no search result saved for the question.
                Assert.Equal(0L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_MulticriteriaSearchResults where ProjectCode=@p and PatientCode=@c and QuestionCode=@q", ("@p", project), ("@c", patient), ("@q", question))));
            }
        }

        [Fact]
        public void AProductTakenOffTheSearchIsNoLongerSaved()
        {
            var project = CallCenterTests.CreateProject();
            var product = "P" + project;
            Site.Scalar("insert into BELVONIA_Products (ProductCode, ProductLabel, LaboratoryCode, CompetitorFlagCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@c, @l, '', '0', now(), 'admin', now(), 'admin', now())", ("@c", product), ("@l", "Sirop " + project));
            var question = (1000000000 + (Guid.NewGuid().GetHashCode() & 0x3FFFFFFF) % 1000000000).ToString();
            Site.Scalar("insert into BELVONIA_Questions (ProjectCode, QuestionCode, QuestionLabel, QuestionRequest, ResponseTypeCode, QuestionNatureCode, SelectedCode, DefaultSelectedCode, QuestionDispositionCode, DisplayedResponseNumber, QuestionTypeCode, AssociatedTreatmentCode, RequiredResponseCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, @q, 'Traitement en cours', '', '8', '1', '1', '1', '1', 2, '1', '00', '0', now(), 'admin', now(), 'admin', now())", ("@p", project), ("@q", question));
            Site.Scalar("insert into BELVONIA_FormDetails (ProjectCode, FormCode, SequenceArea, QuestionCode, SequenceQuestion, OrientationCode, VisibilityCode, QuestionVisibilityCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, '1', 1, @q, 5, '1', '1', '0', now(), 'admin', now(), 'admin', now())", ("@p", project), ("@q", question));
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Gauthier" + project);
                CallCenterTests.OpenCall(site, project);
                var search = Regex.Match(WebUtility.HtmlDecode(site.Html), "MulticriteriaSearch\\.aspx\\?[^\"'\\\\]*").Value;
                site.Get("Modules/Projects/WebUI/" + search);
                site.Post(With(Click(site, "BtnSearch"), (site.Name("TxtProductLabel"), project), (site.Name("ChkInternalProduct"), "on")));
                site.Post(With(Click(site, "ImgBtnSelectDroite"), (site.Name("LstSearchResult"), product)));
                site.Post(Click(site, "ImgBtnSave"));
                // The save stores the selected product as the question's result.
                Assert.Equal(product, Site.Scalar("select group_concat(ResultCode) from BELVONIA_MulticriteriaSearchResults where ProjectCode=@p and PatientCode=@c and QuestionCode=@q", ("@p", project), ("@c", patient), ("@q", question)));
                // the search again: the saved product is taken off the selection, then saved
                site.Get("Modules/Projects/WebUI/" + search);
                // Posting the product in the selection list with the move-left button takes it
                // back off the selection.
                site.Post(With(Click(site, "ImgBtnSelectGauche"), (site.Name("LstSelectedResult"), product)));
                site.Post(Click(site, "ImgBtnSave"));
                // Saving the emptied selection deletes the stored result.
                Assert.Equal(0L, Count("select count(*) from BELVONIA_MulticriteriaSearchResults where ProjectCode=@p and PatientCode=@c and QuestionCode=@q", ("@p", project), ("@c", patient), ("@q", question)));
                site.Get("Modules/Projects/WebUI/" + search);
                // The reopened search no longer lists the product.
                Assert.DoesNotContain("value=\"" + product + "\"", site.Html);
            }
        }

        [Fact]
        public void TheProductSearchGivesTheAnswerItsProduct()
        {
            var project = CallCenterTests.CreateProject();
            var product = "P" + project;
            Site.Scalar("insert into BELVONIA_Products (ProductCode, ProductLabel, LaboratoryCode, CompetitorFlagCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@c, @l, '', '0', now(), 'admin', now(), 'admin', now())", ("@c", product), ("@l", "Sirop " + project));
            // a competitor's product, found by its therapeutic class 2 or its molecule (named, as typed)
            Site.Scalar("insert into Privetec_Referenciels (KeyWord, Code, Label) values ('THERAPEUTICCLASS2', @c, @t), ('MOLECULE', @c, @m)", ("@c", "C" + project), ("@t", "Classe " + project), ("@m", "Mol " + project));
            // The competitor product uses the same code for its class and its molecule, so both
            // searches below can reach it.
            Site.Scalar("insert into BELVONIA_Products (ProductCode, ProductLabel, TherapeuticClass2Code, ChimicalCode, CompetitorFlagCode) values (@c, @l, @k, @k, '1')", ("@c", "C" + product), ("@l", "Gel " + project), ("@k", "C" + project));
            // a fifth question of form 1, answered by a product search (response type 8)
            var question = (1000000000 + (Guid.NewGuid().GetHashCode() & 0x3FFFFFFF) % 1000000000).ToString();
            Site.Scalar("insert into BELVONIA_Questions (ProjectCode, QuestionCode, QuestionLabel, QuestionRequest, ResponseTypeCode, QuestionNatureCode, SelectedCode, DefaultSelectedCode, QuestionDispositionCode, DisplayedResponseNumber, QuestionTypeCode, AssociatedTreatmentCode, RequiredResponseCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, @q, 'Traitement en cours', '', '8', '1', '1', '1', '1', 2, '1', '00', '0', now(), 'admin', now(), 'admin', now())", ("@p", project), ("@q", question));
            Site.Scalar("insert into BELVONIA_FormDetails (ProjectCode, FormCode, SequenceArea, QuestionCode, SequenceQuestion, OrientationCode, VisibilityCode, QuestionVisibilityCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, '1', 1, @q, 5, '1', '1', '0', now(), 'admin', now(), 'admin', now())", ("@p", project), ("@q", question));
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Gauthier" + project);
                CallCenterTests.OpenCall(site, project);
                // Keeps the call's path from Modules/ onward, so the call can be reopened after
                // the search.
                var call = site.Url.PathAndQuery.Substring(site.Url.PathAndQuery.IndexOf("Modules/"));
                var search = Regex.Match(WebUtility.HtmlDecode(site.Html), "MulticriteriaSearch\\.aspx\\?[^\"'\\\\]*").Value;
                Assert.Contains("QuestionCode=" + question, search);
                site.Get("Modules/Projects/WebUI/" + search);
                // Searching by therapeutic class alone finds the competitor product and not the
                // internal one.
                site.Post(With(Click(site, "BtnSearch"), (site.Name("TxtProductLabel"), ""), (site.Name("TxtTherapeuticClass"), "Classe " + project)));
                Assert.Contains("value=\"C" + product + "\"", site.Html);
                Assert.DoesNotContain("value=\"" + product + "\"", site.Html);
                // The molecule's label typed into the product-label box also finds the competitor
                // product.
                site.Post(With(Click(site, "BtnSearch"), (site.Name("TxtProductLabel"), "Mol " + project), (site.Name("TxtTherapeuticClass"), "")));
                Assert.Contains("value=\"C" + product + "\"", site.Html);
                // With the internal box ticked, only the internal product is listed.
                site.Post(With(Click(site, "BtnSearch"), (site.Name("TxtProductLabel"), project), (site.Name("ChkInternalProduct"), "on")));
                Assert.Contains("value=\"" + product + "\"", site.Html);
                Assert.DoesNotContain("value=\"C" + product + "\"", site.Html);
                site.Post(With(Click(site, "ImgBtnSelectDroite"), (site.Name("LstSearchResult"), product)));
                site.Post(Click(site, "ImgBtnSave"));
                Assert.Equal(product, Site.Scalar("select group_concat(ResultCode) from BELVONIA_MulticriteriaSearchResults where ProjectCode=@p and PatientCode=@c and QuestionCode=@q", ("@p", project), ("@c", patient), ("@q", question)));
                // the search reloads the call, whose answer now offers the product (ticked); saving keeps it
                site.Get(call);
                Assert.Contains("Sirop " + project, site.Html);
                var save = CallCenterTests.Answers(site, "ImgBtnSave");
                // Question_4 is the fifth question (counting from 0), the one added at sequence 5;
                // its selected box is posted as on.
                save[site.Name("RadDockableObject1\\$Area1\\$Question_4\\$ChkSelected")] = "on";
                // Every checkbox of its first choice that renders checked is posted as on, so the
                // offered product stays ticked.
                foreach (Match box in Regex.Matches(site.Html, "<input[^>]*type=\"checkbox\"[^>]*name=\"([^\"]*Question_4\\$Choice_0[^\"]*)\"[^>]*checked"))
                    save[box.Groups[1].Value] = "on";
                site.Post(save);
                // The saved answer's choice is the product code.
                Assert.Equal(product, Site.Scalar("select group_concat(ChoiceCode) from BELVONIA_FormDataChoices where ProjectCode=@p and PatientCode=@c and QuestionCode=@q", ("@p", project), ("@c", patient), ("@q", question)));
            }
        }

        [Fact]
        public void AWorkPlaceAddedToTheDoctorIsOfferedToTheCareTeam()
        {
            var project = CallCenterTests.CreateProject();
            var doctor = "I" + project;
            Site.Scalar("insert into Privetec_Intervening (InterveningKey, Name, FirstName, FunctionCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@k, @k, 'Dr', '01', now(), 'admin', now(), 'admin', now())", ("@k", doctor));
            Site.Scalar("insert into BELVONIA_ProjectActors (ProjectCode, Actor, Role, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, @k, '2', now(), 'admin', now(), 'admin', now())", ("@p", project), ("@k", doctor));
            var sector = "G" + project;
            Site.Scalar("insert into BELVONIA_GeographicalSectors (SectorCode, Label, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@c, @c, now(), 'admin', now(), 'admin', now())", ("@c", sector));
            var structure = "S" + project;
            Site.Scalar("insert into BELVONIA_MedicalStructs (StructCode, CorporateName, StructTypeCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@c, @n, 'ST01', now(), 'admin', now(), 'admin', now())", ("@c", structure), ("@n", "Cabinet " + project));
            // The structure's address carries the new sector, so the work place can be stored with
            // one.
            Site.Scalar("insert into Privetec_Addresses (FieldName, FieldCode, AdrCode, CorporateName, Address, City, GeographicalSectorCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values ('MEDICALSTRUCT', @c, @c, @c, '3 place Ronde', 'Lyon', @s, now(), 'admin', now(), 'admin', now())", ("@c", structure), ("@s", sector));
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Henry" + project);
                site.Get("Modules/Projects/WebUI/WorkPlaceManagement.aspx?InterveningKey=" + doctor);
                var type = site.Name("DrpStructType");
                // Choosing the structure type posts back to fill the structure list.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", type }, { type, "ST01" } });
                // The save repeats the type along with the structure chosen.
                site.Post(With(Click(site, "ImgBtnSave"), (type, "ST01"), (site.Name("DrpStruct"), structure)));
                Assert.Equal(1L, Count("select count(*) from BELVONIA_WorkPlaces where InterveningKey=@k and FieldCode=@s", ("@k", doctor), ("@s", structure)));
                site.Get("Modules/Projects/WebUI/PatientResponsibilitie.aspx?ProjectCode=" + project + "&PatientCode=" + patient);
                site.Post(Click(site, "ImgBtnNew"));
                var drp = site.Name("DrpDoctorName");
                // Choosing the doctor posts back, and the work-place list must then offer the
                // structure just added.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", drp }, { drp, doctor } });
                Assert.Contains("value=\"" + structure + "\"", site.Html);
            }
        }

        [Fact]
        public void HelpPatientShowsTheCallCentreFrameWithoutAScreenOfItsOwn()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var html = site.Get("Modules/Projects/WebUI/HelpPatient.aspx");
                Assert.EndsWith("Modules/Projects/WebUI/HelpPatient.aspx", site.Url.AbsolutePath);
                Assert.Contains("Header1$ImgBtnHome", html);
                // the header opens its own table in the frame's first cell, so its </table> leaves the frame open
                Assert.Matches("<td style=\"height:110px;\">\\s*<table[^>]*>\\s*<tr>", html);
                // No content placeholder field renders, since the page has no screen of its own.
                Assert.DoesNotContain("ContentPlaceHolder1$", html);
            }
        }

        /// <summary>Exports the list shown (Excel) through the export options; returns the file,
        /// named after the screen (the call-centre masters title the page "... : screen").</summary>
        static string Export(Site site, string screen, string button = "ImgBtnExport")
        {
            site.Post(Click(site, button));
            Assert.Contains("Modules/Editions/WebUI/ExportOption.aspx", site.Html);
            var file = site.ExportExcel();
            // The name is exact: the user, then the screen, then .xls. For example, 'Patients'
            // gives Upload/Temp/admin_Patients.xls.
            Assert.Equal("Upload/Temp/admin_" + screen + ".xls", file);
            return site.GetFile(file);
        }

        [Fact]
        public void ThePatientsListAndTheWorkListHandTheirRowsToTheExportOptions()
        {
            var project = CallCenterTests.CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CallCenterTests.CreatePatient(site, project, "Lefevre" + project);
                site.Get(Patients);
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpProject") }, { site.Name("DrpProject"), project } });
                // The patient code must fill a whole cell of the patients sheet.
                Assert.Contains("<td>" + patient + "</td>", Export(site, "Patients"));
                // ChooseProject opens the call-centre work list of the project, exported under its
                // own screen name.
                CallCenterTests.ChooseProject(site, project);
                var sheet = Export(site, "Centre d'appels");
                Assert.Contains(patient, sheet);
                Assert.Contains("Appel J0", sheet);
                // each heading stands over its own data: the follow-ups (opened only, then all, filtered by patient code) and the patient's quotas
                site.Get("Modules/Projects/WebUI/FollowUp.aspx");
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpProject") }, { site.Name("DrpProject"), project } });
                sheet = Export(site, "Suivis");
                // The headings appear in this exact order, so each column's data stays under its
                // own heading.
                Assert.Contains("<tr><th>Followup date</th><th>Patient code</th><th>Followup label</th><th>Status</th><th>Role destination label</th><th>Will be executed by</th><th>User initial</th><th>Source role</th></tr>", sheet);
                Assert.Contains("<td>" + patient + "</td><td>Appel J0</td><td>Ouvert</td><td>Lefevre" + project + " Test</td><td>Administrateur Admin</td><td>Administrateur Admin</td><td>Educateur</td></tr>", sheet);
                site.Get("Modules/Projects/WebUI/FollowUp.aspx");
                // Posting the status box unticked shows every follow-up and not only the open
                // ones; the patient-code filter then narrows the list.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("ChkStatus") }, { site.Name("ChkStatus"), null } });
                site.Post(With(Click(site, "ImgBtnFilter1"), (site.Name("TxtFilterPatienCode"), patient)));
                sheet = Export(site, "Suivis");
                // The all-status view adds the Executed at and Execution columns, empty for calls
                // not made.
                Assert.Contains("<th>Status</th><th>Role destination label</th><th>Executed at</th><th>Execution</th><th>User initial</th><th>Source role</th></tr><tr><td></td><td>" + patient + "</td><td></td>", sheet);
                Assert.Contains("<td>Appel J7</td><td>Ouvert</td><td>Lefevre" + project + " Test</td><td></td><td>Administrateur Admin</td><td>Administrateur Admin</td><td>Educateur</td></tr>", sheet);
                OpenQuotas(site, project, patient);
                TickAndSave(site, "chkFlag", true, ("DrpQcm", "00"), ("TxtOfferedQuantityOutOfVisite", "3"), ("TxtComment", "Boite oubliee"));
                site.Get(Patients);
                // The visibility menu's name comes from the project drop-down's by swapping the
                // last part, so both keep the page's prefix. Item 0:8 switches the list to the
                // quotas view.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpProject").Replace("ProjectHeader1$DrpProject", "DataVisibility1$MnuVisibility") }, { "__EVENTARGUMENT", "0:8" } });
                // That view has its own export button, inside the visibility control.
                sheet = Export(site, "Patients", "DataVisibility1\\$ImgBtnExport");
                // The quota row shows the out-of-visit label and today's date as its delivered
                // date.
                Assert.Matches("<th>Echantillon</th><th>Livred date</th></tr><tr><td>[^<]*</td><td>Out of visite</td><td>[^<]*</td><td>" + Today + "</td></tr>", sheet);
            }
        }
    }
}
