/*
 * Drives the call-centre pages over HTTP through the Site helper, then checks the database rows
 * the posts leave behind. CreateProject seeds a fresh project code, three planned calls and two
 * patients, and runs the plan procedure, which gives six follow-ups per project. Each test signs
 * in, chooses that project and posts the values a browser would send: image-button coordinates,
 * post-back targets, and form fields named by Site.Name or by the Content prefix. Popup pulls the
 * address a page opens with window.open, and Confirm clicks through a confirmation page. The Date
 * and Text helpers read the effects back with single-value queries.
 */
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using Xunit;

namespace CallCenter.Tests
{
    /// <summary>
    /// Call centre, part 2: follow-ups (list, shift, cancel, send and receive), the events journal
    /// and the event sheets, through the running site. Each test makes its own project: three
    /// planned calls (day 0, 7 and 14 after inscription, the educator - the admin's intervening
    /// party - calling the patient), a doctor, a coordinator and a helper of the admin, and two
    /// patients whose follow-ups the plan procedure writes, as the patient screens do.
    /// </summary>
    public class FollowUpTests
    {
        /// <summary>
        /// Relative path of the project pages; popup addresses from Popup are already relative to
        /// the site, so they are passed to Get as they are.
        /// </summary>
        const string Pages = "Modules/Projects/WebUI/";
        /// <summary>
        /// Prefix of the posted names of controls inside the master page's content placeholder,
        /// used when a name is built by hand rather than through Site.Name.
        /// </summary>
        const string Content = "ctl00$ContentPlaceHolder1$";

        /// <summary>
        /// Builds a project no other test shares, so tests can run side by side and count rows by
        /// project code without clearing data.
        /// </summary>
        static string CreateProject()
        {
            // "F" plus eight hex digits of a new Guid gives a short code unlikely to repeat; every
            // key below is derived from it by suffixing.
            var p = "F" + Guid.NewGuid().ToString("N").Substring(0, 8);
            // Three intervening parties keyed p+"D", p+"C" and p+"E"; only the "D" one has a phone
            // number.
            Site.Scalar("insert into Privetec_Intervening (InterveningKey, Name, FirstName, Phone, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (concat(@p, 'D'), 'Docteur', @p, '0100', now(), 'admin', now(), 'admin', now()), (concat(@p, 'C'), 'Coord', @p, '', now(), 'admin', now(), 'admin', now()), (concat(@p, 'E'), 'Aide', @p, '', now(), 'admin', now(), 'admin', now())", ("@p", p));
            Site.Scalar("insert into BELVONIA_Projects (ProjectCode, ProductCode, ProjectLabel, ProjectManagerCode, StatusCode, ProportioningType, GivenQuantity, OfferedQuantity, UnitCapacity, LaunchDate, ArchivedFlag, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, '', @p, '1', '1', '2', 0, 2, 1, now() - interval 1 day, 0, now(), 'admin', now(), 'admin', now())", ("@p", p));
            // A1, A2 and A3 have deadlines 0, 7 and 14, so the procedure dates each patient's
            // follow-ups at inscription + 0, 7 and 14 days, which the shift and Top tests rely on.
            Site.Scalar("insert into BELVONIA_Actions (ProjectCode, ActionCode, ActionLabel, SequenceAction, FormCode, TimingModeCode, TimingDeadLineCode, RoleSourceCode, RoleDestinationCode, GenerationTypeCode, TimingFrequencyCode, ActivityFlagCode, EchantillonFlagCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, 'A1', 'Appel J0', 1, 'F1', '1', 0, '3', '5', '1', '1', '1', '0', now(), 'admin', now(), 'admin', now()), (@p, 'A2', 'Appel J7', 2, 'F2', '1', 7, '3', '5', '1', '1', '1', '0', now(), 'admin', now(), 'admin', now()), (@p, 'A3', 'Appel J14', 3, 'F3', '1', 14, '3', '5', '1', '1', '1', '0', now(), 'admin', now(), 'admin', now())", ("@p", p));
            // Role rows for the project: p+"D" has role '2', the admin key '1' and p+"E" have '3',
            // and p+"C" has '4'. The event tests pick the calling role '2' with actor p+"D" to
            // match this.
            Site.Scalar("insert into BELVONIA_ProjectActors (ProjectCode, Actor, Role, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, concat(@p, 'D'), '2', now(), 'admin', now(), 'admin', now()), (@p, '1', '3', now(), 'admin', now(), 'admin', now()), (@p, concat(@p, 'E'), '3', now(), 'admin', now(), 'admin', now()), (@p, concat(@p, 'C'), '4', now(), 'admin', now(), 'admin', now())", ("@p", p));
            // Makes p+"E" a helper of intervening '1'; the send test picks it as the target, and
            // the work list offers "Receive from" because of it.
            Site.Scalar("insert into BELVONIA_ProjectHelpers (ProjectCode, InterveningKey, HelperKey, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, '1', concat(@p, 'E'), now(), 'admin', now(), 'admin', now())", ("@p", p));
            // Two patients, P1 and P2, both inscribed today, so their follow-up dates coincide;
            // the list and Top 50 checks depend on that.
            foreach (var n in new[] { "1", "2" })
            {
                var c = p + "P" + n;
                Site.Scalar("insert into BELVONIA_Patients (ProjectCode, PatientCode, Name, FirstName, BirthDate, SexCode, ActivityFlagCode, InscriptionDate, BeginTreatementDate, DateEndOfProgramm, StatusCode, EndOfProgrammFlagCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, @c, concat('Nom', @n), 'Test', '1960-02-01', 'F', '1', curdate(), curdate(), '2040-01-01', 'ACTIF', '0', now(), 'admin', now(), 'admin', now())", ("@p", p), ("@c", c), ("@n", n));
                // The responsibility row sets the doctor to p+"D", the educator to '1' and the
                // coordinator to p+"C". The effect sheet later reads its DoctorCode from here.
                Site.Scalar("insert into BELVONIA_PatientResponsibilities (ProjectCode, PatientCode, ResponsibilitieKey, ActivityFlagCode, DoctorKey, StructCode, EducatorKey, CoordinatorKey, BeginDate, EndDate, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, @c, concat(@c, 'R'), '1', concat(@p, 'D'), '', '1', concat(@p, 'C'), curdate(), null, now(), 'admin', now(), 'admin', now())", ("@p", p), ("@c", c));
                // Generates the follow-ups the same way the patient screens do, after the patient
                // and responsibility exist, so each patient gets one open follow-up per action.
                Site.Scalar("call BELVONIA_FollowUpsManagment('AllActionForOnePatient', '1', @p, '', @c)", ("@p", p), ("@c", c));
            }
            return p;
        }

        /// <summary>
        /// Builds the form post for an ImageButton click. ASP.NET detects the click from the
        /// "name.x" and "name.y" coordinates, so any value works.
        /// </summary>
        static Dictionary<string, string> Click(Site site, string button, Dictionary<string, string> values = null)
        {
            // Works on a copy, so a caller can reuse one values dictionary across several clicks
            // (as the sheet tests do) without gathering stale coordinates from other buttons.
            var v = values == null ? new Dictionary<string, string>() : new Dictionary<string, string>(values);
            v[site.Name(button) + ".x"] = "5";
            v[site.Name(button) + ".y"] = "5";
            return v;
        }

        /// <summary>
        /// Imitates __doPostBack: the target names the control raising the event, and the argument
        /// picks a menu item or grid command, such as "0:1" or "Select$1".
        /// </summary>
        static void Event(Site site, string target, string argument = "")
        {
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", target }, { "__EVENTARGUMENT", argument } });
        }

        /// <summary>
        /// Returns a signed-in Site on the page with the project dropdown already set; the caller
        /// owns the Site and disposes it with using.
        /// </summary>
        static Site SignedIn(string page, string project)
        {
            var site = new Site();
            site.SignIn();
            site.Get(Pages + page);
            var drp = site.Name("DrpProject");
            // Posting the dropdown as the event target fires its change post-back, which loads the
            // page for that project. A plain Get would still show the page's default project.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", drp }, { drp, project } });
            return site;
        }

        /// <summary>
        /// Requires that the last response points to the confirmation page, then opens that page
        /// and clicks its validate button. Where that response does not mention the page, the
        /// assertion fails.
        /// </summary>
        static void Confirm(Site site)
        {
            Assert.Contains("MessageConfirmation.aspx", site.Html);
            site.Get("Modules/Messages/WebUI/MessageConfirmation.aspx");
            site.Post(Click(site, "ImgBtnValidate"));
        }

        static string Popup(Site site)
        {
            // Captures the part after "/CallCenter/" up to the closing quote. For example,
            // window.open("/CallCenter/Modules/Projects/WebUI/FollowUpShift.aspx?…") yields a path
            // that starts with Pages, and that path can be passed back to Get.
            var m = Regex.Match(site.Html, "window.open\\(\"/CallCenter/([^\"]*)\"");
            Assert.True(m.Success, "no window opened");
            return m.Groups[1].Value;
        }

        /// <summary>
        /// Unboxing the scalar to DateTime throws if no follow-up row matches, so a missing
        /// follow-up fails the test here instead of comparing against a default date.
        /// </summary>
        static DateTime Date(string project, string patient, string action)
        {
            return (DateTime)Site.Scalar("select FollowupDate from BELVONIA_FollowUps where ProjectCode=@p and PatientCode=@c and ActionCode=@a", ("@p", project), ("@c", patient), ("@a", action));
        }

        /// <summary>
        /// Convert.ToString turns null and DBNull into "", so an absent row reads as an empty
        /// string; the stop test relies on this when it checks the report code.
        /// </summary>
        static string Text(string sql, params (string, object)[] args)
        {
            return Convert.ToString(Site.Scalar(sql, args));
        }

        // ------------------------------------------------------------------ follow-ups

        [Fact]
        public void FollowUpListShowsTheProjectsFollowUpsAndFiltersByPatient()
        {
            // With no filter the list shows all six follow-ups: two patients times three actions.
            var p = CreateProject();
            using (var site = SignedIn("FollowUp.aspx", p))
            {
                // Counts rows by each row's form-request button name, ctlNN being the grid row's
                // naming slot.
                Assert.Equal(6, Regex.Matches(site.Html, "GVFollowUpsManagment\\$ctl\\d\\d\\$ImgBtnFormRequest\"").Count);
                // The patient filter is applied by the first filter button; the code typed in the
                // filter box must be posted together with the click.
                site.Post(Click(site, "ImgBtnFilter1", new Dictionary<string, string> { { site.Name("TxtFilterPatienCode"), p + "P2" } }));
                Assert.Equal(3, Regex.Matches(site.Html, "GVFollowUpsManagment\\$ctl\\d\\d\\$ImgBtnFormRequest\"").Count);
                Assert.DoesNotContain(p + "P1", site.Html);
            }
        }

        [Fact]
        public void ShiftFromTheListMovesTheLaterFollowUpsOfThatPatientOnly()
        {
            // Uses P1 only, so P2's follow-ups show whether a shift spills over to another
            // patient.
            var p = CreateProject();
            using (var site = SignedIn("FollowUp.aspx", p))
            {
                site.Post(Click(site, "ImgBtnFilter1", new Dictionary<string, string> { { site.Name("TxtFilterPatienCode"), p + "P1" } }));
                // Menu item "0:0" acts on the selected row; after the P1 filter, the first row is
                // P1's A1, which the popup address checks.
                Event(site, Content + "FollowUpManagment1$MnuFollowUpsManagment", "0:0");
                var url = Popup(site);
                // %7c is the URL-encoded "|", so the follow-up code is action|patient|"00".
                Assert.Contains("FollowUpShift.aspx?FollowupCode=A1%7c" + p + "P1%7c00", url);
                // Reads A1's date before the shift, so each later date can be checked as an offset
                // from it.
                var a1 = Date(p, p + "P1", "A1");
                site.Get(url);
                // alone, A1 may not pass the patient's next visit (A2, a1 + 7); before it, it moves alone
                site.Post(Click(site, "ImgBtnSave", new Dictionary<string, string> {
                    { site.Name("DTPShiftingDate\\$txtDate"), a1.AddDays(8).ToString("dd/MM/yyyy") }, { site.Name("TxtComment"), "Patient absent" } }));
                // Moving A1 alone to a1+8 would pass A2 at a1+7, so the page alerts and leaves the
                // date unchanged.
                Assert.Contains("MessageAlert.aspx", site.Html);
                Assert.Equal(a1, Date(p, p + "P1", "A1"));
                // a1+1 stays before A2, so A1 moves alone and A2 keeps a1+7.
                site.Post(Click(site, "ImgBtnSave", new Dictionary<string, string> {
                    { site.Name("DTPShiftingDate\\$txtDate"), a1.AddDays(1).ToString("dd/MM/yyyy") }, { site.Name("TxtComment"), "Patient absent" } }));
                Assert.Equal(a1.AddDays(1), Date(p, p + "P1", "A1"));
                Assert.Equal(a1.AddDays(7), Date(p, p + "P1", "A2"));
                // With ChkChiftAll ticked, the later follow-ups move by the same gap as A1. A1
                // goes from a1+1 to a1+4, which is 3 days, so A2 goes from a1+7 to a1+10 and A3
                // from a1+14 to a1+17.
                site.Post(Click(site, "ImgBtnSave", new Dictionary<string, string> {
                    { site.Name("DTPShiftingDate\\$txtDate"), a1.AddDays(4).ToString("dd/MM/yyyy") },
                    { site.Name("TxtComment"), "Patient absent" }, { site.Name("ChkChiftAll"), "on" } }));
                Assert.Equal(a1.AddDays(4), Date(p, p + "P1", "A1"));
                Assert.Equal(a1.AddDays(10), Date(p, p + "P1", "A2"));
                Assert.Equal(a1.AddDays(17), Date(p, p + "P1", "A3"));
                // P2 was created with the same dates; its A2 staying at a1+7 shows that the shift
                // is limited to P1.
                Assert.Equal(a1.AddDays(7), Date(p, p + "P2", "A2"));
                // The shift leaves a journal event with code "0" concerning P1.
                Assert.Equal("0", Text("select EventCode from BELVONIA_Events where ProjectCode=@p and ConcerningKey=@c", ("@p", p), ("@c", p + "P1")));
            }
        }

        [Fact]
        public void ShiftFromTheCallRefusesAnEarlierDateThenMovesTheLaterFollowUps()
        {
            // P2's A1 date is read before any page is opened, since the page is reached straight
            // by address instead of through the list.
            var p = CreateProject();
            var a1 = Date(p, p + "P2", "A1");
            using (var site = new Site())
            {
                site.SignIn();
                // The call-centre variant takes the follow-up code and the project from the query
                // string. The "|" separators must be escaped, as the list's own popup address
                // shows.
                site.Get(Pages + "FollowUpShiftFromCallCenter.aspx?FollowupCode=" + Uri.EscapeDataString("A1|" + p + "P2|00") + "&ProjectCode=" + p);
                var page = site.Html;
                // A date before the follow-up's current date is refused with an alert, and the
                // date stays the same.
                site.Post(Click(site, "ImgBtnSave", new Dictionary<string, string> {
                    { site.Name("DTPShiftingDate\\$txtDate"), a1.AddDays(-2).ToString("dd/MM/yyyy") }, { site.Name("TxtComment"), "trop tot" } }));
                Assert.Contains("MessageAlert.aspx", site.Html);
                Assert.Equal(a1, Date(p, p + "P2", "A1"));
                // nor, alone, past the patient's next visit (A2, a1 + 7)
                site.Post(Click(site, "ImgBtnSave", new Dictionary<string, string> {
                    { site.Name("DTPShiftingDate\\$txtDate"), a1.AddDays(8).ToString("dd/MM/yyyy") }, { site.Name("TxtComment"), "plus tard" } }));
                Assert.Contains("MessageAlert.aspx", site.Html);
                Assert.Equal(a1, Date(p, p + "P2", "A1"));
                // With the all box ticked, a1+2 moves A1 by 2 and A2 to a1+9, while P1's A2 stays
                // at a1+7.
                site.Post(Click(site, "ImgBtnSave", new Dictionary<string, string> {
                    { site.Name("DTPShiftingDate\\$txtDate"), a1.AddDays(2).ToString("dd/MM/yyyy") },
                    { site.Name("TxtComment"), "rappeler" }, { site.Name("ChkChiftAll"), "on" } }));
                Assert.Equal(a1.AddDays(2), Date(p, p + "P2", "A1"));
                Assert.Equal(a1.AddDays(9), Date(p, p + "P2", "A2"));
                Assert.Equal(a1.AddDays(7), Date(p, p + "P1", "A2"));
            }
        }

        [Fact]
        public void CancelNeedsACommentThenCancelsTheFollowUp()
        {
            // The cancel flow is reached from the list, through grid selection and the menu.
            var p = CreateProject();
            using (var site = SignedIn("FollowUp.aspx", p))
            {
                // the second row (A1 of P2) after a post-back that does not reload the list
                Event(site, Content + "FollowUpManagment1$GVFollowUpsManagment", "Select$1");
                // Menu item "0:1" acts on the row selected by the previous post-back, which the
                // popup address confirms is P2's A1.
                Event(site, Content + "FollowUpManagment1$MnuFollowUpsManagment", "0:1");
                var url = Popup(site);
                Assert.Contains("FollowUpCancellaton.aspx?FollowupCode=A1%7c" + p + "P2%7c00", url);
                site.Get(url);
                // An empty comment is refused: the status stays "00".
                site.Post(Click(site, "ImgBtnSave", new Dictionary<string, string> { { site.Name("TxtComment"), "" } }));
                Assert.Equal("00", Text("select FollowupStatusCode from BELVONIA_FollowUps where ProjectCode=@p and PatientCode=@c and ActionCode='A1'", ("@p", p), ("@c", p + "P2")));
                // With a comment, A1 goes to "02", only that follow-up changes (A2 stays "00"),
                // and the comment is kept on a journal event with code '2'.
                site.Post(Click(site, "ImgBtnSave", new Dictionary<string, string> { { site.Name("TxtComment"), "Ne souhaite plus" } }));
                Assert.Equal("02", Text("select FollowupStatusCode from BELVONIA_FollowUps where ProjectCode=@p and PatientCode=@c and ActionCode='A1'", ("@p", p), ("@c", p + "P2")));
                Assert.Equal("00", Text("select FollowupStatusCode from BELVONIA_FollowUps where ProjectCode=@p and PatientCode=@c and ActionCode='A2'", ("@p", p), ("@c", p + "P2")));
                Assert.Equal("Ne souhaite plus", Text("select Comment from BELVONIA_Events where ProjectCode=@p and EventCode='2'", ("@p", p)));

                // opened only (the default) leaves the cancelled one out; Top 50 keeps the earliest half of the rest
                site.Get(Pages + "FollowUp.aspx");
                Assert.Equal(5, Regex.Matches(site.Html, "Select\\$").Count);
                // Top 50 keeps 3 of the 5 rows, ordered by date. The open rows are P1 at d0, P1
                // and P2 at d0+7, and P1 and P2 at d0+14, so the first three are P1 at d0, P1 at
                // d0+7 and P2 at d0+7.
                site.Post(Click(site, "ImgBtnFilterTop", new Dictionary<string, string> { { site.Name("TxtFilterTop"), "50" } }));
                Assert.Equal(3, Regex.Matches(site.Html, "Select\\$").Count);
                var kept = "";
                // Pairs each row's date cell with the patient cell that follows it. This builds
                // the string "date P1, date P1, date P2, " in page order, and the format below
                // checks that string.
                foreach (Match m in Regex.Matches(site.Html, ">(\\d\\d/\\d\\d/\\d{4})</td><td[^>]*>" + p + "(P\\d)<"))
                    kept += m.Groups[1].Value + " " + m.Groups[2].Value + ", ";
                var d0 = Date(p, p + "P1", "A1");
                Assert.Equal(string.Format("{0:dd/MM/yyyy} P1, {1:dd/MM/yyyy} P1, {1:dd/MM/yyyy} P2, ", d0, d0.AddDays(7)), kept);
            }
        }

        [Fact]
        public void SendReassignsTheTickedFollowUpToAHelperAndReceiveTakesItBack()
        {
            // Send moves a follow-up from intervening '1' to the helper; receive moves it back.
            var p = CreateProject();
            const string Send = "FollowUpSend1$";
            using (var site = new Site())
            {
                site.SignIn();
                // The send page is opened by address in SEND mode for intervening '1'; its
                // controls sit outside the content placeholder, hence the FollowUpSend1$ prefix.
                site.Get(Pages + "FollowUpSend.aspx?ProjectCode=" + p + "&Mode=SEND&InterveningKey=1");
                // ctl02 is the first data row of the grid, ctl01 being the header; this reads the
                // posted name of that row's tick box from the page.
                var first = Regex.Match(site.Html, "name=\"(" + Regex.Escape(Send) + "GVFollowUpsManagment\\$ctl02\\$ChkFlag)\"").Groups[1].Value;
                // "FUP" is the radio value posted to act on follow-ups; the actor dropdown names
                // the helper as the new holder.
                site.Post(Click(site, "ImgBtnSave", new Dictionary<string, string> { { Send + "RbtFollowUps", "FUP" }, { Send + "DrpActor", p + "E" }, { first, "on" } }));
                // Exactly one follow-up now has p+"E" as its source key and the other five keep
                // '1'. The send is also journaled as event '10' concerning the helper.
                Assert.Equal(1L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_FollowUps where ProjectCode=@p and SourceKey=@e", ("@p", p), ("@e", p + "E"))));
                Assert.Equal(5L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_FollowUps where ProjectCode=@p and SourceKey='1'", ("@p", p))));
                Assert.Equal(p + "E", Text("select ConcerningKey from BELVONIA_Events where ProjectCode=@p and EventCode='10'", ("@p", p)));

                // "Receive from" in the work list's header: the admin has a helper on this project
                site.Get(Pages + "CallCenter.aspx");
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpProject") }, { site.Name("DrpProject"), p } });
                // Item "0:0" of the work list header menu opens the receive popup for the
                // signed-in admin, key '1', in RECIVE mode.
                Event(site, Content + "CallCenterHeader1$MnuCallCenterHeader", "0:0");
                var receive = Popup(site);
                Assert.Equal(Pages + "FollowUpSend.aspx?ProjectCode=" + p + "&Mode=RECIVE&InterveningKey=1", receive);
                site.Get(receive);
                // In receive mode the grid lists only what the helper holds: the single follow-up
                // sent above.
                var rows = Regex.Matches(site.Html, "name=\"(" + Regex.Escape(Send) + "GVFollowUpsManagment\\$ctl\\d\\d\\$ChkFlag)\"");
                Assert.Single(rows);
                site.Post(Click(site, "ImgBtnSave", new Dictionary<string, string> { { Send + "RbtFollowUps", "FUP" }, { Send + "DrpActor", "1" }, { rows[0].Groups[1].Value, "on" } }));
                // Receiving it back to actor '1' restores all six follow-ups to source key '1'.
                Assert.Equal(6L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_FollowUps where ProjectCode=@p and SourceKey='1'", ("@p", p))));
            }
        }

        // ------------------------------------------------------------------ events journal

        static Dictionary<string, string> EventValues(string prefix, string project, string comment)
        {
            // Form values for one manual event, where p+"D" calls about P1, dated today. The
            // prefix lets the same values serve the new, edit and toolbox forms.
            return new Dictionary<string, string> {
                { prefix + "DrpEvent", "EV1" }, { prefix + "DrpCallingRole", "2" }, { prefix + "DrpCallingActor", project + "D" },
                { prefix + "DrpConcerningRole", "5" }, { prefix + "DrpConcerningActor", project + "P1" }, { prefix + "DrpCategory", "1" },
                { prefix + "DTPEventDate$txtDate", DateTime.Today.ToString("dd/MM/yyyy") }, { prefix + "TxtComment", comment } };
        }

        /// <summary>
        /// Posts the calling role and then the concerning role as their own post-backs before
        /// saving, so the pages fill each role's actor dropdown; the saved values then name actors
        /// the dropdowns contain.
        /// </summary>
        static void ChooseActors(Site site, string prefix)
        {
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", prefix + "DrpCallingRole" }, { prefix + "DrpCallingRole", "2" } });
            // The second post repeats the calling role, so the role chosen in the first post is
            // not lost.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", prefix + "DrpConcerningRole" }, { prefix + "DrpCallingRole", "2" }, { prefix + "DrpConcerningRole", "5" } });
        }

        [Fact]
        public void EventsJournalNewEditCloseAndDelete()
        {
            // The test goes through one event's life: it is created, edited, closed, mailed and
            // deleted, and each step is checked in the database.
            var p = CreateProject();
            const string List = Content + "EventList1$";
            using (var site = SignedIn("EventManagement.aspx", p))
            {
                // the menu's sub-items drop down over the page: served hidden, shown by their item's mouse-over
                Assert.True(Regex.IsMatch(site.Html, "<li onmouseover=\"this.lastChild.style.display=&#39;block&#39;\" onmouseout=\"this.lastChild.style.display=&#39;none&#39;\"[^>]*>(?:(?!<li).)*<ul style=\"[^\"]*display:none;position:absolute[^\"]*\">\\s*<li[^>]*><a [^>]*MEvents&#39;,&#39;0:0&#39;", RegexOptions.Singleline), "the menu's sub-list is not a drop-down");
                // Menu "0:0" opens the new-event popup, "0:1" the edit popup for the current
                // event, and "0:2" the delete that needs confirmation.
                Event(site, List + "MEvents", "0:0");
                site.Get(Popup(site));
                ChooseActors(site, "EventNew1$");
                site.Post(Click(site, "ImgBtnSave", EventValues("EventNew1$", p, "Premier appel")));
                // A hand-entered event is saved in mode MANUEL with status "00", and keeps the
                // chosen caller and concerning actor.
                Assert.Equal("MANUEL|00|" + p + "D|" + p + "P1", Text("select concat_ws('|', EventModeCode, StatusCode, CallingKey, ConcerningKey) from BELVONIA_Events where ProjectCode=@p and Comment='Premier appel'", ("@p", p)));

                site.Get(Pages + "EventManagement.aspx");
                Assert.Contains("Premier appel", site.Html);
                Event(site, List + "MEvents", "0:1");
                site.Get(Popup(site));
                var edit = EventValues("EventEdit1$", p, "Appel rectifie");
                // Only the concerning actor is changed, to P2, so the check shows the edit rewrote
                // that field.
                edit["EventEdit1$DrpConcerningActor"] = p + "P2";
                site.Post(Click(site, "ImgBtnSave", edit));
                Assert.Equal(p + "P2", Text("select ConcerningKey from BELVONIA_Events where ProjectCode=@p and Comment='Appel rectifie'", ("@p", p)));

                site.Get(Pages + "EventManagement.aspx");
                // Unticks the open-only box with a post-back, so the grid shows the event no
                // matter its status.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", List + "ChkStatus" }, { List + "ChkStatus", null } });
                // Clicks the close button of the first grid row (ctl02); the project's only event
                // then has status "01".
                site.Post(new Dictionary<string, string> { { List + "GVEvents$ctl02$ImgBtnClosed.x", "5" }, { List + "GVEvents$ctl02$ImgBtnClosed.y", "5" } });
                Assert.Equal("01", Text("select StatusCode from BELVONIA_Events where ProjectCode=@p", ("@p", p)));
                site.Post(new Dictionary<string, string> { { List + "GVEvents$ctl02$ImgBtnMailing.x", "5" }, { List + "GVEvents$ctl02$ImgBtnMailing.y", "5" } });
                Assert.Contains("mailto:", site.Html);

                Event(site, List + "MEvents", "0:2");
                // Delete goes through the confirmation page; afterwards no event is left for the
                // project.
                Confirm(site);
                Assert.Equal(0L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_Events where ProjectCode=@p", ("@p", p))));
            }
        }

        [Fact]
        public void TheEventsJournalKeepsItsChosenEventTypeAfterTheOpenOnlyBoxIsUnticked()
        {
            var p = CreateProject();
            const string List = Content + "EventList1$";
            using (var site = SignedIn("EventManagement.aspx", p))
            {
                // Matches the event-type radio that the page renders as checked; it is used both
                // to read the starting choice and to check the final one.
                var checkedType = "name=\"" + Regex.Escape(List + "RbtEventType") + "\" value=\"([^\"]*)\" checked";
                // Picks whichever type is not checked at the start, so the check fails if the page
                // simply falls back to its default.
                var type = Regex.Match(site.Html, checkedType).Groups[1].Value == "AUTO" ? "MANUEL" : "AUTO";
                // The radio list's item index goes in the event target: "$2" for AUTO and "$1" for
                // MANUEL.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", List + "RbtEventType$" + (type == "AUTO" ? "2" : "1") }, { List + "RbtEventType", type } });
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", List + "ChkStatus" }, { List + "ChkStatus", null } });
                // Reloading after the open-only post-back has to keep the chosen type.
                site.Get(Pages + "EventManagement.aspx");
                Assert.Equal(type, Regex.Match(site.Html, checkedType).Groups[1].Value);
            }
        }

        [Fact]
        public void ToolboxQuickEntryAsksBeforeSavingTheSameEventTwice()
        {
            // The quick entry page chooses its own project instead of taking the list's, so the
            // list page is opened without choosing one.
            var p = CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                site.Get(Pages + "EventManagement.aspx");
                // The toolbox button answers with a page pointing to ToolBoxEventManagement.aspx,
                // which is then opened directly.
                site.Post(Click(site, "ImgBtnEvent"));
                Assert.Contains("ToolBoxEventManagement.aspx", site.Html);
                site.Get(Pages + "ToolBoxEventManagement.aspx");
                const string T = "ToolBoxEventManagement1$";
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", T + "DrpProject" }, { T + "DrpProject", p } });
                ChooseActors(site, T);
                var values = EventValues(T, p, "Saisie rapide");
                // The quick entry form also posts the project dropdown, so the project must be in
                // the saved values.
                values[T + "DrpProject"] = p;
                site.Post(Click(site, "ImgBtnSave", values));
                Assert.Equal(1L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_Events where ProjectCode=@p", ("@p", p))));
                // Saving identical values a second time inserts nothing until the confirmation
                // page is validated; after that, both copies exist.
                site.Post(Click(site, "ImgBtnSave", values));
                Assert.Equal(1L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_Events where ProjectCode=@p", ("@p", p))));
                Confirm(site);
                Assert.Equal(2L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_Events where ProjectCode=@p and Comment='Saisie rapide'", ("@p", p))));

                // the list keeps its rows over the role post-backs; mail on the second row
                site.Get(Pages + "ToolBoxEventManagement.aspx");
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", T + "DrpProject" }, { T + "DrpProject", p } });
                ChooseActors(site, T);
                // ctl03 is the second data row; mailing from it only works if the rows were kept
                // across the project and role post-backs.
                site.Post(new Dictionary<string, string> { { T + "GVEvents$ctl03$ImgBtnMailing.x", "5" }, { T + "GVEvents$ctl03$ImgBtnMailing.y", "5" } });
                Assert.Contains("mailto:", site.Html);
            }
        }

        // ------------------------------------------------------------------ event sheets

        const string Sheet = "EventSheetManagement1$";

        /// <summary>
        /// Form values for an event sheet. The event started two days ago, the call and product
        /// dates are today, and the end date comes from the caller, so a test can leave it empty
        /// and validate it later.
        /// </summary>
        static Dictionary<string, string> SheetValues(string type, string patient, string eventLabel, string end)
        {
            var today = DateTime.Today.ToString("dd/MM/yyyy");
            return new Dictionary<string, string> {
                { Sheet + "DrpFicheType", type }, { Sheet + "DrpPatient", patient }, { Sheet + "DrpEvent", eventLabel },
                { Sheet + "TxtComment", "Description " + eventLabel }, { Sheet + "DTPCallDate$txtDate", today },
                { Sheet + "DTPBeginEventDate$txtDate", DateTime.Today.AddDays(-2).ToString("dd/MM/yyyy") }, { Sheet + "DTPEndEventDate$txtDate", end },
                { Sheet + "DTPProductBeginEventDate$txtDate", today }, { Sheet + "DTPProductEndEventDate$txtDate", today },
                { Sheet + "ChkEvolution$1", "EO1" }, { Sheet + "RbtEffect", "24" } };
        }

        [Fact]
        public void EffectSheetNewEditValidateAndExport()
        {
            // The test goes through an effect sheet's life: it is created, edited, validated, then
            // shown and exported.
            var p = CreateProject();
            const string List = Content + "EventSheetList1$";
            const string Detail = Content + "EventSheetDetail1$";
            using (var site = SignedIn("EventFiches.aspx", p))
            {
                // Menu "0:0" of the sheet list opens the new-sheet popup.
                Event(site, List + "MEventReport", "0:0");
                site.Get(Popup(site));
                var values = SheetValues("EFFECT", p + "P1", "Nausées", "");
                // The type dropdown's post-back comes first, so the page shows the fields for an
                // EFFECT sheet before they are saved.
                site.Post(new Dictionary<string, string>(values) { { "__EVENTTARGET", Sheet + "DrpFicheType" } });
                site.Post(Click(site, "ImgBtnSave", values));
                // The sheet saves with status "00", and its doctor is taken from the patient's
                // responsibility, p+"D".
                Assert.Equal("EFFECT|Nausées|00|" + p + "D", Text("select concat_ws('|', FicheTypeCode, EventCode, StatusCode, DoctorCode) from BELVONIA_EventReports where ProjectCode=@p", ("@p", p)));
                // The ticked evolution box is stored as a detail row under keyword EVOLUTION.
                Assert.Equal("EO1", Text("select FieldCode from BELVONIA_EventReportsDetails where ProjectCode=@p and keyWord='EVOLUTION'", ("@p", p)));

                site.Get(Pages + "EventFiches.aspx");
                Assert.Contains(p + "P1", site.Html);
                site.Post(new Dictionary<string, string> { { List + "GVEventReport$ctl02$ImgBtnEdit.x", "5" }, { List + "GVEventReport$ctl02$ImgBtnEdit.y", "5" } });
                var edit = Popup(site);
                // Editing the first row opens the popup in Mode=Edit01; the same address is opened
                // again for validation.
                Assert.Contains("Mode=Edit01", edit);
                site.Get(edit);
                values[Sheet + "TxtComment"] = "Nausees persistantes";
                site.Post(Click(site, "ImgBtnSave", values));
                Assert.Equal("Nausees persistantes", Text("select Description from BELVONIA_EventReports where ProjectCode=@p", ("@p", p)));

                site.Get(edit);
                // Validating with an empty end date is refused with an alert, and the status stays
                // "00".
                site.Post(Click(site, "ImgBtnValidate", values));
                Assert.Contains("MessageAlert.aspx", site.Html);
                Assert.Equal("00", Text("select StatusCode from BELVONIA_EventReports where ProjectCode=@p", ("@p", p)));
                values[Sheet + "DTPEndEventDate$txtDate"] = DateTime.Today.ToString("dd/MM/yyyy");
                // With an end date, validation asks for confirmation. It then sets the status to
                // "01" and writes an AUTO journal event with code '3'.
                site.Post(Click(site, "ImgBtnValidate", values));
                Confirm(site);
                Assert.Equal("01", Text("select StatusCode from BELVONIA_EventReports where ProjectCode=@p", ("@p", p)));
                Assert.Equal("3", Text("select EventCode from BELVONIA_Events where ProjectCode=@p and EventModeCode='AUTO'", ("@p", p)));

                site.Get(Pages + "EventFiches.aspx");
                // Detail menu "0:1" shows the sheet's description. The export button leads to the
                // options page, where CRYSTALREPORT is chosen before ExportSheet.aspx is read.
                Event(site, Detail + "MnuDetail", "0:1");
                Assert.Contains("Nausees persistantes", site.Html);
                site.Post(new Dictionary<string, string> { { Detail + "ImgBtnExport.x", "5" }, { Detail + "ImgBtnExport.y", "5" } });
                Assert.Contains("ExportEventSheetOption.aspx", site.Html);
                site.Get(Pages + "ExportEventSheetOption.aspx");
                site.Post(Click(site, "ImgBtnValidate", new Dictionary<string, string> { { "ExportEventSheetOption1$RbtExportType", "CRYSTALREPORT" } }));
                site.Get(Pages + "ExportSheet.aspx");
                Assert.Contains("Nausees persistantes", site.Html);
            }
        }

        /// <summary>The sheet lists the patient's diseases (answers of a request question over the
        /// MALADIE referenciel) and associated treatments (products retained by a multicriteria
        /// search question), not his other answers.</summary>
        [Fact]
        public void SheetListsThePatientsDiseasesAndAssociatedTreatments()
        {
            var p = CreateProject();
            var patient = p + "P1";
            // One MALADIE entry and two products carry p in their codes and labels, so the checks
            // match only this test's rows.
            Site.Scalar("insert into Privetec_Referenciels (KeyWord, Code, Label) values ('MALADIE', concat(@p, 'M'), concat('Diabete ', @p))", ("@p", p));
            Site.Scalar("insert into BELVONIA_Products (ProductCode, ProductLabel) values (concat(@p, 'T1'), concat('Metformine ', @p)), (concat(@p, 'T2'), concat('Insuline ', @p))", ("@p", p));
            // Question codes are numbers (the library sorts them as such).
            var q = new Random().Next(1000000000, 2000000000);
            // Question q reads its choices from the MALADIE request and q+1 has response type '8'.
            // Question q+2 has no request, and it is the one whose answers must stay off the
            // sheet.
            Site.Scalar("insert into BELVONIA_Questions (ProjectCode, QuestionCode, QuestionLabel, QuestionRequest, ResponseTypeCode, QuestionNatureCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values " +
                "(@p, @m, 'Maladies', 'select Code, Label from Privetec_Referenciels where KeyWord = ''MALADIE''', '5', '2', now(), 'admin', now(), 'admin', now()), " +
                "(@p, @t, 'Traitements', '', '8', '1', now(), 'admin', now(), 'admin', now()), (@p, @x, 'Autre', '', '5', '1', now(), 'admin', now(), 'admin', now())",
                ("@p", p), ("@m", q.ToString()), ("@t", (q + 1).ToString()), ("@x", (q + 2).ToString()));
            // Two forms, F1 and F2, both with status "01", hold P1's answers.
            Site.Scalar("insert into BELVONIA_FormDataHeaders (ProjectCode, PatientCode, FormCode, FormDate, StatusCode) values (@p, @c, 'F1', '2026-01-05', '01'), (@p, @c, 'F2', '2026-02-10', '01')", ("@p", p), ("@c", patient));
            // The disease is answered in both forms, with T1 in F1 and T2 in F2. Question q+2 also
            // answers with the disease's code, but its value 'Autre reponse' must not appear.
            Site.Scalar("insert into BELVONIA_FormDataChoices (ProjectCode, PatientCode, FormCode, SequenceArea, QuestionCode, ChoiceCode, ChoiceValue) values " +
                "(@p, @c, 'F1', 1, @m, concat(@p, 'M'), concat('Diabete ', @p)), (@p, @c, 'F2', 1, @m, concat(@p, 'M'), concat('Diabete ', @p)), " +
                "(@p, @c, 'F1', 1, @t, concat(@p, 'T1'), concat('Metformine ', @p)), (@p, @c, 'F2', 1, @t, concat(@p, 'T2'), concat('Insuline ', @p)), " +
                "(@p, @c, 'F1', 1, @x, concat(@p, 'M'), 'Autre reponse')", ("@p", p), ("@c", patient), ("@m", q.ToString()), ("@t", (q + 1).ToString()), ("@x", (q + 2).ToString()));
            const string List = Content + "EventSheetList1$";
            const string Detail = Content + "EventSheetDetail1$";
            using (var site = SignedIn("EventFiches.aspx", p))
            {
                Event(site, List + "MEventReport", "0:0");
                site.Get(Popup(site));
                var values = SheetValues("EFFECT", patient, "Nausées", "");
                site.Post(new Dictionary<string, string>(values) { { "__EVENTTARGET", Sheet + "DrpFicheType" } });
                // The patient dropdown's post-back loads that patient's disease list and treatment
                // grid.
                site.Post(new Dictionary<string, string>(values) { { "__EVENTTARGET", Sheet + "DrpPatient" } });
                var diseases = Regex.Match(site.Html, "<select[^>]*LstMaladie\"[^>]*>(.*?)</select>", RegexOptions.Singleline).Groups[1].Value;
                // The disease answered in F1 and F2 shows once: a single option with the code
                // p+"M".
                Assert.Equal(1, Regex.Matches(diseases, "<option").Count);
                Assert.Contains("value=\"" + p + "M\"", diseases);
                // Treatments from both forms appear in the treatment grid.
                var treatments = Regex.Match(site.Html, "<table[^>]*GVTreatment.*?</table>", RegexOptions.Singleline).Value;
                Assert.Contains("Insuline " + p, treatments);
                Assert.Contains("Metformine " + p, treatments);
                Assert.DoesNotContain("Autre reponse", site.Html);
                site.Post(Click(site, "ImgBtnSave", values));

                site.Get(Pages + "EventFiches.aspx");
                // Detail menu "0:2" shows the saved treatments and "0:3" the saved diseases.
                Event(site, Detail + "MnuDetail", "0:2");
                Assert.Contains("Metformine " + p, site.Html);
                Event(site, Detail + "MnuDetail", "0:3");
                Assert.Contains("Diabete " + p, site.Html);
            }
        }

        [Fact]
        public void ValidatedStopSheetStopsThePatientAndDropsItsOpenFollowUps()
        {
            // A validated STOP sheet must stop P2 and remove its follow-ups, while P1 keeps its
            // own.
            var p = CreateProject();
            using (var site = SignedIn("EventFiches.aspx", p))
            {
                // a new sheet from the list's menu: the stop type offers the stop reasons
                Event(site, Content + "EventSheetList1$MEventReport", "0:0");
                site.Get(Popup(site));
                // Stop sheets are saved with an end date of today.
                var values = SheetValues("STOP", p + "P2", "Arrêt du traitement", DateTime.Today.ToString("dd/MM/yyyy"));
                site.Post(new Dictionary<string, string>(values) { { "__EVENTTARGET", Sheet + "DrpFicheType" } });
                site.Post(Click(site, "ImgBtnSave", values));
                // Text returns "" if no STOP row exists, so NotEqual fails when the save did not
                // write a sheet.
                var report = Text("select ReportCode from BELVONIA_EventReports where ProjectCode=@p and FicheTypeCode='STOP'", ("@p", p));
                Assert.NotEqual("", report);
                // The edit page is opened by address with the saved report code, the event label
                // escaped, the sheet type, and Mode=Edit01.
                site.Get(Pages + "EventSheetManagement.aspx?Nature=MANUEL&EventCode=" + Uri.EscapeDataString("Arrêt du traitement") + "&FEITYPE=STOP&ProjectCode=" + p + "&PatientCode=" + p + "P2&ReportCode=" + report + "&Mode=Edit01");
                site.Post(Click(site, "ImgBtnValidate", values));
                Confirm(site);
                Assert.Equal("01", Text("select StatusCode from BELVONIA_EventReports where ProjectCode=@p", ("@p", p)));
                // After validation P2's StopFlagCode is '1' and its ActivityFlagCode is '0'.
                Assert.Equal("1|0", Text("select concat_ws('|', StopFlagCode, ActivityFlagCode) from BELVONIA_Patients where ProjectCode=@p and PatientCode=@c", ("@p", p), ("@c", p + "P2")));
                // All three of P2's follow-ups are deleted, while P1 keeps its three.
                Assert.Equal(0L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_FollowUps where ProjectCode=@p and PatientCode=@c", ("@p", p), ("@c", p + "P2"))));
                Assert.Equal(3L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_FollowUps where ProjectCode=@p and PatientCode=@c", ("@p", p), ("@c", p + "P1"))));
            }
        }
    }
}
