/*
 * End-to-end checks of the call-centre pages, run against the running site through a Site object.
 * Each test seeds a fresh project straight into the BELVONIA tables with SQL, creates patients by
 * posting the patient wizard's forms, then asserts on rendered HTML and on rows read back with
 * Site.Scalar. The helpers run in a fixed order: SignIn, CreateProject, CreatePatient (which
 * starts with NewIdentity), then ChooseProject or OpenCall, then a post built by Click or Answers,
 * and Confirm when the page opens a confirmation pop-up. Value, Status and Patient read the stored
 * results back. Every post is a dictionary of form fields whose control names go through
 * site.Name.
 */
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using Xunit;

namespace CallCenter.Tests
{
    /// <summary>
    /// Call centre, part 1: patients and their care team, the work list of due calls and the visit
    /// form, through the running site. Each test designs its own project (two planned calls: today
    /// and in seven days, the educator - the admin's intervening party - calling the patient) the
    /// way the Projects screens store it.
    /// </summary>
    public class CallCenterTests
    {
        /// <summary>
        /// The project code is appended as is, so NewIdentity opens the wizard page of the project
        /// named in the query string.
        /// </summary>
        const string Wizard = "Modules/Projects/WebUI/PatientAdvancedParameter.aspx?ProjectCode=";
        /// <summary>
        /// Relative path of the work list that ChooseProject and OpenCall open.
        /// </summary>
        const string WorkList = "Modules/Projects/WebUI/CallCenter.aspx";

        /// <summary>
        /// ASP.NET counts an image button as clicked when its name.x and name.y fields are posted.
        /// The coordinate values only have to be present.
        /// </summary>
        internal static Dictionary<string, string> Click(Site site, string button)
        {
            // A new dictionary is returned on each call, so callers such as CreatePatient and
            // Answers can add their own fields to it.
            return new Dictionary<string, string> { { site.Name(button) + ".x", "5" }, { site.Name(button) + ".y", "5" } };
        }

        /// <summary>A project (given, unless another proportioning type is named) with actions A1
        /// (form 1, due at inscription, a sample given) and A2 (form 2, seven days later, the last
        /// visit), form 1 asking a number, a text, a required radio list, a check-box list and a
        /// date, each shown (visibility "0", the designer's default). A project already made
        /// (through ProjectsNew) gets only the rest.</summary>
        internal static string CreateProject(string proportioning = "2", string made = null)
        {
            // A new project code is "C" plus the first 8 hex digits of a new Guid, 9 characters in
            // all, so each test queries only its own rows. When made is given, that code is reused
            // and no project row is inserted.
            var p = made ?? "C" + Guid.NewGuid().ToString("N").Substring(0, 8);
            // Proportioning goes into ProportioningType; the Theory test runs "1" to "3".
            // OfferedQuantity 2 is the sample the validation test expects, and LaunchDate is set
            // one day back.
            if (made == null) Site.Scalar("insert into BELVONIA_Projects (ProjectCode, ProductCode, ProjectLabel, ProjectManagerCode, StatusCode, ProportioningType, GivenQuantity, OfferedQuantity, UnitCapacity, LaunchDate, ArchivedFlag, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, '', @p, '1', '1', @t, 0, 2, 1, now() - interval 1 day, 0, now(), 'admin', now(), 'admin', now())", ("@p", p), ("@t", proportioning));
            // A1 has deadline 0 and form 1; A2 has deadline 7 and form 2. That 7-day gap is what
            // the datediff check expects. RoleSourceCode '3' is the role given to actor '1' in
            // ProjectActors, so the calls come out with SourceKey '1'.
            Site.Scalar("insert into BELVONIA_Actions (ProjectCode, ActionCode, ActionLabel, SequenceAction, FormCode, TimingModeCode, TimingDeadLineCode, RoleSourceCode, RoleDestinationCode, GenerationTypeCode, TimingFrequencyCode, ActivityFlagCode, EchantillonFlagCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, 'A1', 'Appel J0', 1, '1', '1', 0, '3', '5', '1', '1', '1', '1', now(), 'admin', now(), 'admin', now()), (@p, 'A2', 'Appel J7', 2, '2', '1', 7, '3', '5', '1', '1', '1', '0', now(), 'admin', now(), 'admin', now())", ("@p", p));
            // Positional insert with no column list, so it depends on the table's column order;
            // form codes '1' and '2' match the actions' FormCode.
            Site.Scalar("insert into BELVONIA_FormHeaders values (@p, '1', 'Visite J0', 'V0', now(), 'admin', now(), 'admin', now()), (@p, '2', 'Visite J7', 'V7', now(), 'admin', now(), 'admin', now())", ("@p", p));
            // One area with sequence 1, which every FormDetails row below points to through
            // SequenceArea 1.
            Site.Scalar("insert into BELVONIA_FormAreas values (@p, '1', 1, 'Etat', '3', '1', 1, now(), 'admin', now(), 'admin', now())", ("@p", p));
            // Each tuple is (ResponseTypeCode, QuestionDispositionCode, RequiredResponseCode), in
            // the order Answers fills: number, text, radio list, check-box list, date. Only the
            // third, labelled "Question 2", is required; the alert test expects that label.
            var q = new[] { ("1", "1", "0"), ("2", "1", "0"), ("5", "2", "1"), ("5", "3", "0"), ("4", "1", "0") };
            // Index i gives the label "Question i", the control index Question_i used by Answers
            // and SequenceQuestion i+1 read by Value. Each code is 1000000000 plus a masked,
            // non-negative hash taken modulo 1000000000, so it lies between 1000000000 and
            // 1999999999 and fits an Int32.
            for (int i = 0; i < q.Length; i++)
            {
                // Question codes are numbers (the library sorts them as Int32): a unique one per question.
                var code = (1000000000 + (Guid.NewGuid().GetHashCode() & 0x3FFFFFFF) % 1000000000).ToString();
                // Disposition and required flag come from the tuple; the other codes are the same
                // for every question.
                Site.Scalar("insert into BELVONIA_Questions (ProjectCode, QuestionCode, QuestionLabel, QuestionRequest, ResponseTypeCode, QuestionNatureCode, SelectedCode, DefaultSelectedCode, QuestionDispositionCode, DisplayedResponseNumber, QuestionTypeCode, AssociatedTreatmentCode, RequiredResponseCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, @q, @l, '', @t, '1', '1', '1', @d, 2, '1', '00', @r, now(), 'admin', now(), 'admin', now())",
                    ("@p", p), ("@q", code), ("@l", "Question " + i), ("@t", q[i].Item1), ("@d", q[i].Item2), ("@r", q[i].Item3));
                // Type "5" questions get the choices Oui and Non; the others get one unlabelled
                // choice that holds the typed answer. ChoiceCode is the question code plus "C" and
                // the index, so Value's order by ChoiceCode follows the choice order.
                var choices = q[i].Item1 == "5" ? new[] { "Oui", "Non" } : new[] { "" };
                // SequenceChoice counts from 1: c=0 is stored as 1.
                for (int c = 0; c < choices.Length; c++)
                    Site.Scalar("insert into BELVONIA_QuestionChoices (QuestionCode, SequenceChoice, ChoiceCode, ChoiceLabel, PrecisionFlagCode, PrecisionLabel, DefaultValue, DefaultPrecisionValue, AnalysisLinksCode, UserAnalysisCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@q, @s, @c, @l, '0', '', '', '', '0', '0', now(), 'admin', now(), 'admin', now())",
                        ("@q", code), ("@s", c + 1), ("@c", code + "C" + c), ("@l", choices[c]));
                // Places the question on form 1 in area 1. QuestionVisibilityCode '0' keeps it
                // shown, as the summary says.
                Site.Scalar("insert into BELVONIA_FormDetails (ProjectCode, FormCode, SequenceArea, QuestionCode, SequenceQuestion, OrientationCode, VisibilityCode, QuestionVisibilityCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, '1', 1, @q, @s, '1', '1', '0', now(), 'admin', now(), 'admin', now())", ("@p", p), ("@q", code), ("@s", i + 1));
            }
            // The three actor keys, EDTD1, '1' and EDTC1, are the ones CreatePatient picks in the
            // doctor, educator and coordinator lists.
            Site.Scalar("insert into BELVONIA_ProjectActors (ProjectCode, Actor, Role, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, 'EDTD1', '2', now(), 'admin', now(), 'admin', now()), (@p, '1', '3', now(), 'admin', now(), 'admin', now()), (@p, 'EDTC1', '4', now(), 'admin', now(), 'admin', now())", ("@p", p));
            // The clinic row is shared by every project; insert ignore skips it without error once
            // it exists.
            Site.Scalar("insert ignore into BELVONIA_MedicalStructs (StructCode, CorporateName, StructTypeCode, Phone, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values ('CCTS', 'Clinique test', '1', '', now(), 'admin', now(), 'admin', now())");
            // Links doctor EDTD1 to structure CCTS, the work place CreatePatient chooses.
            Site.Scalar("insert ignore into BELVONIA_WorkPlaces (InterveningKey, StructTypeCode, Phone, FieldName, FieldCode, AdrCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values ('EDTD1', '1', '', 'STRUCT', 'CCTS', 'CCTA', now(), 'admin', now(), 'admin', now())");
            return p;
        }

        /// <summary>New patient through the wizard: identity, then the care team (doctor, educator
        /// = admin, coordinator, work place). Returns the patient's code.</summary>
        internal static string CreatePatient(Site site, string project, string name)
        {
            // The identity must be saved first; the next posts act on the wizard page that save
            // leaves.
            NewIdentity(site, project, name);
            // Raises the wizard menu's postback with argument "1", which moves to the care-team
            // step filled below.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", "PatientAdvancedParameter1$MnuPatientAdvancedParameter" }, { "__EVENTARGUMENT", "1" } });
            // Opens a new care-team entry before its lists are filled.
            site.Post(Click(site, "ImgBtnNewResponsqbilitie"));
            var team = new Dictionary<string, string> { { site.Name("DrpDoctorName"), "EDTD1" }, { site.Name("DrpEducatorName"), "1" }, { site.Name("DrpCoordinatorName"), "EDTC1" } };
            // Fires the doctor list's change postback with the team selected. Only after that does
            // the save post send the work place.
            site.Post(new Dictionary<string, string>(team) { { "__EVENTTARGET", site.Name("DrpDoctorName") } });
            var save = Click(site, "ImgBtnSaveResponsqbilitie");
            // The save post carries the whole team again, together with the work place and begin
            // date.
            foreach (var kv in team) save[kv.Key] = kv.Value;
            save[site.Name("DrpWorkPlace")] = "CCTS";
            // The begin date is today in the dd/MM/yyyy form the page parses.
            save[site.Name("TxtBeginDate")] = DateTime.Today.ToString("dd/MM/yyyy");
            site.Post(save);
            // Names embed the project code, so the name finds one patient in this project. The
            // code is read back from the table, not from the page.
            return (string)Site.Scalar("select PatientCode from BELVONIA_Patients where ProjectCode=@p and Name=@n", ("@p", project), ("@n", name));
        }

        /// <summary>The wizard's first step: the patient's identity, saved.</summary>
        static void NewIdentity(Site site, string project, string name)
        {
            // Opens the wizard for the given project; the identity fields below belong to that
            // page.
            site.Get(Wizard + project);
            var identity = Click(site, "ImgBtnSaveNew");
            identity[site.Name("TxtName")] = name;
            identity[site.Name("TxtFirstName")] = "Test";
            // Names passed to site.Name write \$ where the date picker's inner text box follows a
            // $ separator.
            identity[site.Name("DTPBirthDate\\$txtDate")] = "01/02/1960";
            identity[site.Name("DrpSexe")] = "F";
            // Inscription and treatment start are today, so A1 (deadline 0) is due today, and the
            // work list's default view shows it.
            identity[site.Name("DTPInscriptionDate\\$txtDate")] = DateTime.Today.ToString("dd/MM/yyyy");
            identity[site.Name("DTPBeginTreatementDate\\$txtDate")] = DateTime.Today.ToString("dd/MM/yyyy");
            // When the name already exists in another project, this post leads to
            // MessageConfirmation.aspx instead of a saved patient.
            site.Post(identity);
        }

        /// <summary>The work list's grid (the data-visibility panel beside it names the next and
        /// last visits too).</summary>
        internal static string Grid(string html)
        {
            // Locates the grid by its id, not by its table tag, so the result starts inside the
            // grid's opening tag.
            var start = html.IndexOf("GVFollowUpsManagment");
            // Returns "" when the grid is absent; otherwise the text up to the first closing table
            // tag after the id.
            return start < 0 ? "" : html.Substring(start, html.IndexOf("</table>", start) - start);
        }

        internal static void ChooseProject(Site site, string project)
        {
            // Loads the work list first, so the following post goes to its form.
            site.Get(WorkList);
            // Setting __EVENTTARGET to the project list fires its change event, which loads that
            // project's calls.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpProject") }, { site.Name("DrpProject"), project } });
        }

        /// <summary>
        /// Creating a patient with a full care team stores an active responsibility and plans one
        /// open call per action.
        /// </summary>
        [Fact]
        public void NewPatientWithCareTeamGetsItsPlannedCalls()
        {
            var project = CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CreatePatient(site, project, "Durand" + project);
                Assert.NotNull(patient);
                // Exactly one active responsibility naming doctor EDTD1 and educator '1'.
                Assert.Equal(1L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_PatientResponsibilities where ProjectCode=@p and PatientCode=@c and ActivityFlagCode='1' and DoctorKey='EDTD1' and EducatorKey='1'", ("@p", project), ("@c", patient))));
                // one open call per action, from the educator to the patient, J7 seven days after J0
                Assert.Equal(2L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_FollowUps where ProjectCode=@p and PatientCode=@c and FollowupStatusCode='00' and SourceKey='1' and DestinationKey=@c", ("@p", project), ("@c", patient))));
                // max minus min of the two call dates: A2's deadline 7 minus A1's 0 gives 7.
                Assert.Equal(7L, Convert.ToInt64(Site.Scalar("select datediff(max(FollowupDate), min(FollowupDate)) from BELVONIA_FollowUps where ProjectCode=@p and PatientCode=@c", ("@p", project), ("@c", patient))));

                // the same name in another project asks first
                var other = CreateProject();
                // The same name in a second project is entered without the care team; the page
                // asks for confirmation before saving.
                NewIdentity(site, other, "Durand" + project);
                Assert.Contains("MessageConfirmation.aspx", site.Html);
                // Nothing is stored until the confirmation is answered.
                Assert.Equal(0L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_Patients where ProjectCode=@p", ("@p", other))));
                Confirm(site);
                Assert.Equal(1L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_Patients where ProjectCode=@p and Name=@n", ("@p", other), ("@n", "Durand" + project))));
            }
        }

        /// <summary>
        /// The work list's default view shows only calls due by the chosen date; the all-open-calls
        /// option adds later ones.
        /// </summary>
        [Fact]
        public void WorkListShowsTheCallsDueByTheChosenDate()
        {
            var project = CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var first = CreatePatient(site, project, "Martin" + project);
                var second = CreatePatient(site, project, "Petit" + project);
                ChooseProject(site, project);
                var html = Grid(site.Html);
                Assert.Contains(first, html);
                Assert.Contains(second, html);
                // A1 is due today and shows; A2, due in seven days, does not.
                Assert.Contains("Appel J0", html);
                Assert.DoesNotContain("Appel J7", html);
                // all open calls: the later ones appear too
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("RbtFollowUps") + "$1" }, { site.Name("RbtFollowUps"), "OPENEDFUP" } });
                Assert.Contains("Appel J7", Grid(site.Html));
            }
        }

        /// <summary>
        /// Opening a due call from the work list gives its form, with answer controls, zone
        /// scrolling and the needed script.
        /// </summary>
        [Fact]
        public void ScheduledCallOpensItsFormWithAnswerControls()
        {
            var project = CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CreatePatient(site, project, "Moreau" + project);
                ChooseProject(site, project);
                // the header's menu sits in its own table, which the literal after the menu closes
                Assert.Matches("PnlCallCenterHeader\"[^>]*>\\s*<table>\\s*<tr>\\s*<td>", site.Html);
                // Takes the name of the first form button in the page; with one patient this is
                // the J0 call's row.
                var row = Regex.Match(site.Html, "name=\"([^\"]*ImgBtnFormRequest)\"").Groups[1].Value;
                site.Post(new Dictionary<string, string> { { row + ".x", "3" }, { row + ".y", "3" } });
                // The URL ends at a quote, apostrophe or backslash, since the page writes it
                // inside a script string.
                var url = Regex.Match(site.Html, "CallCenterView\\.aspx\\?[^\"'\\\\]*").Value;
                Assert.Contains("PatientCode=" + patient, url);
                var form = site.Get("Modules/Projects/WebUI/" + url);
                Assert.Contains("ExtendTextBox1$TxtResponse", form);
                Assert.Contains("ExtendRadioButtonList1", form);
                Assert.Contains("ExtendCheckBoxList1", form);
                Assert.Contains("ImgBtnValidate", form);
                Assert.Contains(patient, form);
                // a zone keeps its height and scrolls its questions, which lie under the next zone otherwise
                Assert.Matches("id=\"[^\"]*RadDockableObject1\"[^>]*overflow:auto", form);
                // the form loads the script its questions and zones call, and the site serves it
                Assert.Contains("src=\"../../../Scripts/FormatControl.js\"", form);
                // The script file must actually be served, not only referenced.
                Assert.Contains("function EnabledQuestion", site.Get("Scripts/FormatControl.js"));
            }
        }

        /// <summary>
        /// Name pattern of a question's controls inside area 1 of the dockable zone; the question
        /// index follows the underscore.
        /// </summary>
        const string Answer = "RadDockableObject1\\$Area1\\$Question_";

        /// <summary>Opens the patient's call of the given visit from the work list (all open calls
        /// when the visit is a later one).</summary>
        internal static void OpenCall(Site site, string project, string visit = "Appel J0")
        {
            // Always starts from the work list with the project chosen, so the grid is current.
            ChooseProject(site, project);
            // Later visits are not due yet, so the all-open-calls option is chosen first.
            if (visit != "Appel J0")
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("RbtFollowUps") + "$1" }, { site.Name("RbtFollowUps"), "OPENEDFUP" } });
            var grid = Grid(site.Html);
            // The grid is cut just before the first occurrence of the visit label. The
            // right-to-left match then takes the last form button before it, the button of that
            // label's row.
            var row = Regex.Match(grid.Substring(0, grid.IndexOf(visit)), "name=\"([^\"]*ImgBtnFormRequest)\"", RegexOptions.RightToLeft).Groups[1].Value;
            site.Post(new Dictionary<string, string> { { row + ".x", "3" }, { row + ".y", "3" } });
            // The URL comes from HTML, so &amp; is turned back into & before the request.
            site.Get("Modules/Projects/WebUI/" + Regex.Match(site.Html, "CallCenterView\\.aspx\\?[^\"'\\\\]*").Value.Replace("&amp;", "&"));
        }

        /// <summary>The answers to form 1 as a user gives them: each question kept (its box
        /// ticked), 72, a comment, "Oui" (unless left empty), "Non" and a date; then the button.</summary>
        internal static Dictionary<string, string> Answers(Site site, string button, bool radio = true)
        {
            // Starts from the clicked button (ImgBtnSave or ImgBtnValidate) and adds every answer
            // to the same post.
            var d = Click(site, button);
            for (int i = 0; i < 5; i++)
                d[site.Name(Answer + i + "\\$ChkSelected")] = "on";
            d[site.Name(Answer + "0\\$Choice_0\\$ExtendTextBox1\\$TxtResponse")] = "72";
            d[site.Name(Answer + "1\\$Choice_0\\$ExtendTextBox1\\$TxtResponse")] = "Rappel demain";
            if (radio)
                d[site.Name(Answer + "2\\$Choice_0\\$ExtendRadioButtonList1\\$RbtnExtend0")] = "RbtnExtend0";
            // ChkExtend1 ticks the second choice, Non.
            d[site.Name(Answer + "3\\$Choice_0\\$ExtendCheckBoxList1\\$ChkExtend1")] = "on";
            d[site.Name(Answer + "4\\$Choice_0\\$ExtendCalendar1\\$TxtResponse")] = "03/04/2026";
            // Visit type "01"; the exceptional-entry test reads it back as VisiteTypeCode.
            d[site.Name("DrpType")] = "01";
            return d;
        }

        /// <summary>Answers yes in the confirmation pop-up the page opened.</summary>
        internal static void Confirm(Site site)
        {
            // Loads the pop-up page the previous post pointed to, then clicks its validate button.
            site.Get("Modules/Messages/WebUI/MessageConfirmation.aspx");
            site.Post(Click(site, "ImgBtnValidate"));
        }

        /// <summary>The answer kept for the question at this place of form 1.</summary>
        static string Value(string project, string patient, int sequence)
        {
            // Joins FormDetails to turn the question's place (1 to 5) into its code and
            // concatenates its choice values in ChoiceCode order. With no stored rows the cast
            // through as gives null, which the exceptional-entry test expects for the other
            // patient.
            return Site.Scalar("select group_concat(c.ChoiceValue order by c.ChoiceCode) from BELVONIA_FormDataChoices c join BELVONIA_FormDetails d on d.ProjectCode=c.ProjectCode and d.FormCode=c.FormCode and d.QuestionCode=c.QuestionCode where c.ProjectCode=@p and c.PatientCode=@c and c.FormCode='1' and d.SequenceQuestion=@s",
                ("@p", project), ("@c", patient), ("@s", sequence)) as string;
        }

        internal static string Status(string project, string patient, string action)
        {
            // One follow-up per action and patient, so the first row read is that action's status.
            return (string)Site.Scalar("select FollowupStatusCode from BELVONIA_FollowUps where ProjectCode=@p and PatientCode=@c and ActionCode=@a", ("@p", project), ("@c", patient), ("@a", action));
        }

        internal static object Patient(string column, string project, string patient)
        {
            // The column name is put into the SQL text because a parameter cannot name a column;
            // callers pass fixed names.
            return Site.Scalar("select " + column + " from BELVONIA_Patients where ProjectCode=@p and PatientCode=@c", ("@p", project), ("@c", patient));
        }

        /// <summary>
        /// Saving stores every answer with header status "01" and leaves the A1 call at "00", and
        /// the answers come back on reopening.
        /// </summary>
        [Fact]
        public void SavingTheCallKeepsItsAnswersAndLeavesItOpen()
        {
            var project = CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CreatePatient(site, project, "Roux" + project);
                OpenCall(site, project);
                site.Post(Answers(site, "ImgBtnSave"));
                Assert.Equal("01", Site.Scalar("select StatusCode from BELVONIA_FormDataHeaders where ProjectCode=@p and PatientCode=@c and FormCode='1'", ("@p", project), ("@c", patient)));
                // One detail row per question: five.
                Assert.Equal(5L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_FormDataDetails where ProjectCode=@p and PatientCode=@c", ("@p", project), ("@c", patient))));
                Assert.Equal("72", Value(project, patient, 1));
                Assert.Equal("Rappel demain", Value(project, patient, 2));
                Assert.Equal("Oui", Value(project, patient, 3));
                Assert.Equal("Non", Value(project, patient, 4));
                Assert.Equal("03/04/2026", Value(project, patient, 5));
                // Saving alone does not change the follow-up's status.
                Assert.Equal("00", Status(project, patient, "A1"));
                // the saved answers come back in the form
                OpenCall(site, project);
                Assert.Contains("value=\"Rappel demain\"", site.Html);
                Assert.Contains("value=\"03/04/2026\"", site.Html);
            }
        }

        /// <summary>
        /// Validation is checked for each proportioning type, "1" to "3".
        /// </summary>
        [Theory]
        [InlineData("1")]
        [InlineData("2")]
        [InlineData("3")]
        public void ValidatingTheCallClosesItsFollowUpAndGivesTheSample(string proportioning)
        {
            var project = CreateProject(proportioning);
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CreatePatient(site, project, "Faure" + project);
                OpenCall(site, project);
                // Validate first leads to a confirmation pop-up; nothing is checked until Confirm.
                site.Post(Answers(site, "ImgBtnValidate"));
                Assert.Contains("MessageConfirmation.aspx", site.Html);
                Confirm(site);
                // After validation the header reads "00", where a plain save leaves "01".
                Assert.Equal("00", Site.Scalar("select StatusCode from BELVONIA_FormDataHeaders where ProjectCode=@p and PatientCode=@c and FormCode='1'", ("@p", project), ("@c", patient)));
                Assert.Equal("Oui", Value(project, patient, 3));
                // A1 turns to "01" while A2 stays "00".
                Assert.Equal("01", Status(project, patient, "A1"));
                Assert.Equal("00", Status(project, patient, "A2"));
                // the quota batch: the visit's sample (the project's offered quantity, 2) goes to the patient
                Assert.Equal(2.0, Convert.ToDouble(Site.Scalar("select sum(OfferedQuantity) from BELVONIA_QuotasPatients where ProjectCode=@p and PatientCode=@c and FormCode='1' and DoctorKey='EDTD1'", ("@p", project), ("@c", patient))));
                Assert.Equal(2.0, Convert.ToDouble(Patient("TotalOfferedQuantity", project, patient)));
                Assert.Equal("OPENED", Patient("StatusCode", project, patient));
                // the call's form is planned for the export, with its launch and type labels in the task list
                site.Get("Modules/Interfaces/WebUI/PlanificationTasks.aspx");
                site.Post(new Dictionary<string, string> { { site.Name("TxtFilterProjectCode"), project }, { site.Name("ImgBtnFilter2") + ".x", "5" }, { site.Name("ImgBtnFilter2") + ".y", "5" } });
                // The page is HTML-decoded first, so the accented label matches literally.
                Assert.Matches("Export des données</td><td[^>]*>Formulaire</td><td[^>]*>" + project + "<", System.Net.WebUtility.HtmlDecode(site.Html));
            }
        }

        /// <summary>
        /// An unanswered required question raises the alert after confirmation and stores nothing.
        /// </summary>
        [Fact]
        public void RequiredQuestionLeftEmptyRaisesTheAlertAndKeepsTheCallOpen()
        {
            var project = CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CreatePatient(site, project, "Blanc" + project);
                OpenCall(site, project);
                // radio false leaves "Question 2", the only required question, unanswered.
                site.Post(Answers(site, "ImgBtnValidate", radio: false));
                Confirm(site);
                Assert.Contains("MessageRequiredQuestionsAlert.aspx", site.Html);
                Assert.Contains("Question 2", site.Get("Modules/Messages/WebUI/MessageRequiredQuestionsAlert.aspx"));
                // No header row at all, so the save did not happen even in part.
                Assert.Equal(0L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_FormDataHeaders where ProjectCode=@p and PatientCode=@c", ("@p", project), ("@c", patient))));
                Assert.Equal("00", Status(project, patient, "A1"));
            }
        }

        /// <summary>
        /// Validating J0 keeps the patient open; validating J7, the last action, ends the
        /// programme.
        /// </summary>
        [Fact]
        public void ValidatingTheLastVisitEndsThePatientsProgramme()
        {
            var project = CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var patient = CreatePatient(site, project, "Garnier" + project);
                OpenCall(site, project);
                site.Post(Answers(site, "ImgBtnValidate"));
                Confirm(site);
                Assert.Equal("OPENED", Patient("StatusCode", project, patient));
                // J7 is not due yet, so OpenCall switches to all open calls.
                OpenCall(site, project, "Appel J7");
                // Form 2 has no questions, so the bare button is posted.
                site.Post(Click(site, "ImgBtnValidate"));
                Confirm(site);
                Assert.Equal("01", Status(project, patient, "A2"));
                Assert.Equal("ENDED", Patient("StatusCode", project, patient));
                Assert.Equal("1", Patient("EndOfProgrammFlagCode", project, patient));
                // Ending the programme makes the care-team row inactive.
                Assert.Equal("0", Site.Scalar("select ActivityFlagCode from BELVONIA_PatientResponsibilities where ProjectCode=@p and PatientCode=@c", ("@p", project), ("@c", patient)));
                // One event row whose DataLink joins project and patient with "|".
                Assert.Equal(1L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_Events where ProjectCode=@p and EventCode='13' and DataLink=@l", ("@p", project), ("@l", project + "|" + patient))));
            }
        }

        /// <summary>
        /// Exceptional entry lets a patient and form be chosen directly, and saves the visit for
        /// that patient only.
        /// </summary>
        [Fact]
        public void ExceptionalEntrySavesTheChosenPatientsVisit()
        {
            var project = CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                var other = CreatePatient(site, project, "Leroy" + project);
                var patient = CreatePatient(site, project, "Morel" + project);
                const string page = "Modules/Projects/WebUI/CallCenterExceptional.aspx";
                site.Get(page);
                // The project list's change postback fills the patient list; both patients should
                // be offered.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpProject") }, { site.Name("DrpProject"), project } });
                Assert.Contains(other, site.Html);
                // Choosing the patient lists its calls, J7 included, although J7 is not due.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpPatient") }, { site.Name("DrpPatient"), patient } });
                Assert.Contains("Appel J7", site.Html);
                var open = Click(site, "ImgBtnFormRequest");
                // The patient and form are posted again with the button click.
                open[site.Name("DrpPatient")] = patient;
                open[site.Name("DrpForm")] = "1";
                site.Post(open);
                var url = Regex.Match(site.Html, "CallCenterExceptionalView\\.aspx\\?[^\"'\\\\]*").Value;
                Assert.Contains("PatientCode=" + patient, url);
                // The URL comes from HTML, so &amp; is turned back into & before the request.
                site.Get("Modules/Projects/WebUI/" + url.Replace("&amp;", "&"));
                Assert.Contains(patient, site.Html);
                site.Post(Answers(site, "ImgBtnSave"));
                Assert.Equal("Rappel demain", Value(project, patient, 2));
                Assert.Equal("Oui", Value(project, patient, 3));
                Assert.Equal("03/04/2026", Value(project, patient, 5));
                // Visit type "01" comes from DrpType in Answers.
                Assert.Equal("01", Site.Scalar("select VisiteTypeCode from BELVONIA_FormDataHeaders where ProjectCode=@p and PatientCode=@c and FormCode='1'", ("@p", project), ("@c", patient)));
                // The first patient of the project gets no answers from this save.
                Assert.Null(Value(project, other, 2));
            }
        }
    }
}
