/*
 * Drives the interfaces module through a signed-in Site session and checks each outcome twice: in
 * the HTML returned and directly in the database through Site.Scalar. Most tests seed their own
 * rows under a fresh code from Unique, so no test sees another's tasks. The batch tests instead
 * share the one batch row with code '01' and set its flags first. The helpers build the posts a
 * browser would send: image-button clicks as name.x/name.y pairs, grid and menu events through
 * __EVENTTARGET/__EVENTARGUMENT, and the two-step confirmation pop-up. TaskList, Shown and Count
 * work as a chain: filter the list on a project, read the codes it renders, then count what is
 * left in the table.
 */
using System;
using System.Collections.Generic;
using System.Net;
using System.Text.RegularExpressions;
using Xunit;

namespace CallCenter.Tests
{
    /// <summary>Interfaces: planned tasks (plan, list, detail, delete), monitoring of the export
    /// batch, data errors, list exports.</summary>
    public class InterfacesTests
    {
        /// <summary>
        /// Relative path of the module's pages; every Get below joins it to a page name.
        /// </summary>
        const string Pages = "Modules/Interfaces/WebUI/";
        /// <summary>
        /// Name prefix of the planned-tasks control's fields. Posted field names must match the
        /// server control names exactly, or the page ignores them.
        /// </summary>
        const string Tasks = "ctl00$ContentPlaceHolder1$PlanificationTasks1$";
        /// <summary>
        /// Same prefix for the monitoring control's fields.
        /// </summary>
        const string Suivi = "ctl00$ContentPlaceHolder1$SuiviTasks1$";

        static string Unique()
        {
            // 'I' plus the first 8 hex digits of a new GUID (format N has no hyphens): a
            // 9-character code, different on each call, which keeps each test's projects and rows
            // apart from the others.
            return "I" + Guid.NewGuid().ToString("N").Substring(0, 8);
        }

        /// <summary>Planned form tasks of a project, one a day from 1 March 2026.</summary>
        static void PlannedTasks(string project, int count)
        {
            // Task i gets OtherCode project|Aii|F01, with i padded to two digits, and an
            // OriginalLastUpdate i days after the first day. For example, count 12 gives A00 to
            // A11 on twelve consecutive days. The padding is what lets Shown's \d\d pattern match
            // the codes, and it makes the codes sort in index order, so code order and date order
            // agree.
            for (int i = 0; i < count; i++)
                Site.Scalar("insert into BELVONIA_Tasks (LunchCode, LunchLabel, TaskCode, TaskLabel, ProjectCode, OtherCode, OriginalLastUpdate, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) " +
                    "values ('01', 'Export des données', '01', 'Formulaire', @p, @o, @d, now(), 'admin', now(), 'admin', now())",
                    ("@p", project), ("@o", project + "|A" + i.ToString("00") + "|F01"), ("@d", new DateTime(2026, 3, 1).AddDays(i)));
        }

        static long Count(string sql, string value)
        {
            // Binds the single value as @v and widens the scalar to long, so count(*) results and
            // stored counts compare with 1L-style expectations.
            return Convert.ToInt64(Site.Scalar(sql, ("@v", value)));
        }

        static void Click(Site site, string name)
        {
            // An image button posts its click point as name.x and name.y. The server treats the
            // button as clicked when these fields are present; the coordinates themselves play no
            // part.
            site.Post(new Dictionary<string, string> { { name + ".x", "5" }, { name + ".y", "5" } });
        }

        static void Event(Site site, string target, string argument)
        {
            // Raises a server-side control event the way a script post-back does. The target is
            // the control's unique name and the argument picks the command, for example 'Select$0'
            // for the first grid row or 'Sort$Column'.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", target }, { "__EVENTARGUMENT", argument } });
        }

        static void Confirm(Site site)
        {
            // The action only points the browser at the confirmation page. Nothing happens until
            // that page's validate button is posted, which is why the deletion tests count rows
            // before and after this step.
            Assert.Contains("MessageConfirmation.aspx", site.Html);
            site.Get("Modules/Messages/WebUI/MessageConfirmation.aspx");
            Click(site, site.Name("ImgBtnValidate"));
        }

        /// <summary>The planned tasks page, filtered on a project.</summary>
        static Site TaskList(string project)
        {
            var site = new Site();
            site.SignIn();
            site.Get(Pages + "PlanificationTasks.aspx");
            // The project text and the filter button go in one post, so the button's click runs
            // with the project code already in the box.
            site.Post(new Dictionary<string, string> { { Tasks + "TxtFilterProjectCode", project }, { Tasks + "ImgBtnFilter2.x", "5" }, { Tasks + "ImgBtnFilter2.y", "5" } });
            // The session stays open for the caller, which disposes it through using.
            return site;
        }

        static List<string> Shown(Site site, string project)
        {
            var codes = new List<string>();
            // Matches each OtherCode that is a whole element text (between > and <) and keeps page
            // order, which the paging and sort checks rely on. The project code goes into the
            // pattern as is.
            foreach (Match m in Regex.Matches(site.Html, ">(" + project + "\\|A\\d\\d\\|F01)<"))
                codes.Add(m.Groups[1].Value);
            return codes;
        }

        [Fact]
        public void InterfacesHomeOffersPlanningAndMonitoring()
        {
            // A user holding only the rights listed, so the checks show what such a user sees and
            // where it lands.
            var user = Site.CreateUser("Pw#1", ("06", "UPDATE"));
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                site.Get(Pages + "DefaultInterfaces.aspx");
                Assert.Contains("href=\"/CallCenter/Modules/Interfaces/WebUI/PlanificationTasks.aspx\"", site.Html);
                Assert.Contains("href=\"/CallCenter/Modules/Interfaces/WebUI/SuiviTasks.aspx\"", site.Html);
                // the module footer names the module, the screen, the user and the rights, and records the screen
                site.Get(Pages + "SuiviTasks.aspx");
                // Decoded first because accented labels can be written as character entities.
                Assert.Contains("Interfaces : Suivi des tâches", WebUtility.HtmlDecode(site.Html));
                Assert.Contains("Administrateur Admin : Mise à jour", WebUtility.HtmlDecode(site.Html));
                // Logging out through the header ends the first session, so the next sign-in
                // starts afresh and has to take up the screen recorded before.
                site.Post(new Dictionary<string, string> { { "ctl00$Header1$ImgBtnLogout.x", "5" }, { "ctl00$Header1$ImgBtnLogout.y", "5" } });
            }
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                // Compares the path only: the second session's sign-in must land on the monitoring
                // screen visited last.
                Assert.EndsWith("/Modules/Interfaces/WebUI/SuiviTasks.aspx", site.Url.AbsolutePath);
            }
        }

        [Fact]
        public void PlanningGeneratesTheTasksOfTheProjectWithinThePeriod()
        {
            var k = Unique();
            // Two projects: p1 checks the form-data tasks, p2 checks the event and follow-up
            // tasks, both planned over the same one-month period.
            string p1 = k + "1", p2 = k + "2";
            foreach (var p in new[] { p1, p2 })
                Site.Scalar("insert into BELVONIA_Projects (ProjectCode, ProjectLabel) values (@p, @p)", ("@p", p));
            // One form header inside the period and one at midnight of the day after it ends.
            // Exactly one form task is expected for p1, which shows the end date is not inclusive
            // of the next day.
            Site.Scalar("insert into BELVONIA_FormDataHeaders (ProjectCode, PatientCode, FormCode, LastUpdate) values (@p, 'IN', 'F01', '2026-03-10 10:00'), (@p, 'OUT', 'F01', '2026-04-01 00:00')", ("@p", p1));
            // Event E1, late on the last day, falls inside the period; E2, late on the day before
            // the first, falls outside. Only E1 may give a task.
            Site.Scalar("insert into BELVONIA_Events (EventKey, ProjectCode, EventCode, LastUpdate) values (@e, @p, '01', '2026-03-31 23:00'), (@f, @p, '01', '2026-02-28 23:00')", ("@p", p2), ("@e", k + "E1"), ("@f", k + "E2"));
            // One follow-up on the morning of the first day, expected back as a task with code 03.
            Site.Scalar("insert into BELVONIA_FollowUps (ProjectCode, ActionCode, PatientCode, FormCode, FollowupLabel, LastUpdate) values (@p, 'A1', 'PAT', 'F02', 'V1', '2026-03-01 08:00')", ("@p", p2));
            using (var site = new Site())
            {
                site.SignIn();
                foreach (var p in new[] { p1, p2 })
                {
                    // The planning pop-up is loaded again for each project, so each save posts
                    // that page's own fresh state.
                    site.Get(Pages + "PlanificationTasksNew.aspx");
                    site.Post(new Dictionary<string, string> {
                        { site.Name("DrpProject"), p }, { site.Name("DTPBeginDate\\$txtDate"), "01/03/2026" }, { site.Name("DTPEndDate\\$txtDate"), "31/03/2026" },
                        { site.Name("ImgBtnSave") + ".x", "5" }, { site.Name("ImgBtnSave") + ".y", "5" } });
                    // The saving pop-up answers with a script that reloads its opener; its
                    // presence is the sign that the save went through.
                    Assert.Contains("window.opener.location=window.opener.location", site.Html);
                }
            }
            // group_concat joins every matching OtherCode with commas, so an extra form task would
            // show up as a longer string, not just as a different first row.
            Assert.Equal(p1 + "|IN|F01", Site.Scalar("select group_concat(OtherCode) from BELVONIA_Tasks where ProjectCode=@p and TaskCode='01'", ("@p", p1)));
            Assert.Equal(1L, Count("select count(*) from BELVONIA_Tasks where ProjectCode=@v", p1));
            Assert.Equal(k + "E1", Site.Scalar("select OtherCode from BELVONIA_Tasks where ProjectCode=@p and TaskCode='02'", ("@p", p2)));
            Assert.Equal(p2 + "|PAT|F02", Site.Scalar("select OtherCode from BELVONIA_Tasks where ProjectCode=@p and TaskCode='03'", ("@p", p2)));
            // 2 = the E1 event task plus the follow-up task; E2 adds nothing.
            Assert.Equal(2L, Count("select count(*) from BELVONIA_Tasks where ProjectCode=@v", p2));
            // The task keeps the update time of its source header, not the time the planning ran.
            Assert.Equal(new DateTime(2026, 3, 10, 10, 0, 0), Site.Scalar("select OriginalLastUpdate from BELVONIA_Tasks where ProjectCode=@p", ("@p", p1)));
        }

        [Fact]
        public void PlannedTasksAreFilteredPagedSortedAndShownInDetail()
        {
            var p = Unique();
            // Twelve tasks: one full page of ten, plus two on a second page.
            PlannedTasks(p, 12);
            // The follow-up's PatientCode and FormCode (A00, F01) match the middle and last parts
            // of task 0's OtherCode, and that is the row whose detail is opened next.
            Site.Scalar("insert into BELVONIA_FollowUps (ProjectCode, ActionCode, PatientCode, FormCode, FollowupLabel, AssociateTreatmentCode, FollowupDate, InitialFollowupDate) " +
                "values (@p, 'A1', 'A00', 'F01', @l, '00', '2026-03-01', '2026-03-01')", ("@p", p), ("@l", "Visite " + p));
            using (var site = TaskList(p))
            {
                // Selecting grid row 0 fills the detail, which must show the follow-up reached
                // through the task's codes.
                Event(site, Tasks + "GVTask", "Select$0");
                Assert.Contains("Visite " + p, site.Html);

                // Ten rows a page: 12 tasks give 2 pages, showing A00 to A09 and then A10 and A11.
                Assert.Contains(" Page : 1 / 2", site.Html);
                Assert.Equal(10, Shown(site, p).Count);
                Click(site, Tasks + "ImgBtnNextPage");
                Assert.Contains(" Page : 2 / 2", site.Html);
                Assert.Equal(new List<string> { p + "|A10|F01", p + "|A11|F01" }, Shown(site, p));

                // Sorting the same column twice turns the order over. Only the relative order of
                // the first two codes is compared, so the check does not depend on which direction
                // comes first.
                Event(site, Tasks + "GVTask", "Sort$OriginalLastUpdate");
                var first = Shown(site, p);
                Event(site, Tasks + "GVTask", "Sort$OriginalLastUpdate");
                var second = Shown(site, p);
                Assert.True(first.Count > 1 && second.Count > 1);
                // The ordinal comparison of the first two codes must change sign between the two
                // sorts, which means the pair came back reversed. This works because dates rise
                // with the index, so codes and dates sort alike.
                Assert.NotEqual(Math.Sign(string.CompareOrdinal(first[0], first[1])), Math.Sign(string.CompareOrdinal(second[0], second[1])));
            }
        }

        [Fact]
        public void DeletingATaskAsksForConfirmationFirst()
        {
            var p = Unique();
            PlannedTasks(p, 2);
            using (var site = TaskList(p))
            {
                // ctl02 is the id of the grid's first data row (ctl01 is the header row), so this
                // finds the first row's delete button whatever the surrounding prefix.
                var delete = Regex.Match(site.Html, "name=\"([^\"]*GVTask\\$ctl02\\$ImgBtnDelete)\"").Groups[1].Value;
                Click(site, delete);
                // Still 2 after the click: the delete waits for the confirmation.
                Assert.Equal(2L, Count("select count(*) from BELVONIA_Tasks where ProjectCode=@v", p));
                Confirm(site);
            }
            // Checked after the session is disposed, once the confirmation has been validated.
            Assert.Equal(1L, Count("select count(*) from BELVONIA_Tasks where ProjectCode=@v", p));
        }

        [Fact]
        public void DeletingTheFilteredListKeepsTheOtherTasks()
        {
            var k = Unique();
            PlannedTasks(k + "A", 3);
            PlannedTasks(k + "B", 2);
            using (var site = TaskList(k + "A"))
            {
                Assert.Equal(3, Shown(site, k + "A").Count);
                // The menu item posted as 0:0 deletes the list as filtered: A's three tasks and
                // not B's two.
                Event(site, Tasks + "MnuTasks", "0:0");
                Confirm(site);
            }
            Assert.Equal(0L, Count("select count(*) from BELVONIA_Tasks where ProjectCode=@v", k + "A"));
            Assert.Equal(2L, Count("select count(*) from BELVONIA_Tasks where ProjectCode=@v", k + "B"));
        }

        [Fact]
        public void DeletingTheListFilteredOnADateKeepsTheTasksOfOtherDates()
        {
            var p = Unique();
            PlannedTasks(p, 3);
            using (var site = TaskList(p))
            {
                // Only the date and the button are posted. The single code expected next shows
                // that the project filter still applies alongside the date. The second day matches
                // task index 1 alone.
                site.Post(new Dictionary<string, string> { { Tasks + "TxtFilterOriginalLastUpdate", "02/03/2026" }, { Tasks + "ImgBtnFilter2.x", "5" }, { Tasks + "ImgBtnFilter2.y", "5" } });
                Assert.Equal(new List<string> { p + "|A01|F01" }, Shown(site, p));
                Event(site, Tasks + "MnuTasks", "0:0");
                Confirm(site);
            }
            // Ordering inside group_concat gives a fixed string: tasks 0 and 2 remain.
            Assert.Equal(p + "|A00|F01," + p + "|A02|F01", Site.Scalar("select group_concat(OtherCode order by OtherCode) from BELVONIA_Tasks where ProjectCode=@p", ("@p", p)));
        }

        [Fact]
        public void PlannedEventTaskShowsItsEventInTheDetail()
        {
            var p = Unique();
            Site.Scalar("insert into BELVONIA_Projects (ProjectCode, ProjectLabel) values (@p, @p)", ("@p", p));
            Site.Scalar("insert into BELVONIA_Patients (ProjectCode, PatientCode, Name, FirstName) values (@p, @c, 'Patient', 'Test')", ("@p", p), ("@c", p + "A"));
            // Reference entry giving the event code its label, which the detail must show.
            Site.Scalar("insert into Privetec_Referenciels (KeyWord, Code, Label) values ('EVENT', @e, @l)", ("@e", p + "V"), ("@l", "Rappel " + p));
            // The event's CallingKey is the patient code. The detail shows that code between
            // spaces, and its date and comment are checked below.
            Site.Scalar("insert into BELVONIA_Events (EventKey, KeyWord, ProjectCode, EventCode, EventModeCode, CallingRoleCode, CallingKey, ConcerningRoleCode, ConcerningKey, EventDate, CategoryCode, Comment, StatusCode, CreatedDate, CreatedBy, LastUpdate) " +
                "values (@k, 'PATIENT', @p, @e, 'MANUEL', '5', @c, '2', '1', '2026-03-05 10:00', '1', 'Demande de rappel', '00', '2026-03-05', 'admin', '2026-03-05 10:00')",
                ("@k", p + "E"), ("@p", p), ("@e", p + "V"), ("@c", p + "A"));
            using (var site = new Site())
            {
                site.SignIn();
                site.Get(Pages + "PlanificationTasksNew.aspx");
                site.Post(new Dictionary<string, string> {
                    { site.Name("DrpProject"), p }, { site.Name("DTPBeginDate\\$txtDate"), "01/03/2026" }, { site.Name("DTPEndDate\\$txtDate"), "31/03/2026" },
                    { site.Name("ImgBtnSave") + ".x", "5" }, { site.Name("ImgBtnSave") + ".y", "5" } });
            }
            // Planning turned the event into a task with code 02, whose OtherCode is the event
            // key.
            Assert.Equal(p + "E", Site.Scalar("select OtherCode from BELVONIA_Tasks where ProjectCode=@p and TaskCode='02'", ("@p", p)));
            using (var site = TaskList(p))
            {
                Event(site, Tasks + "GVTask", "Select$0");
                // Tags become spaces and whitespace runs collapse to one space, so the checks can
                // match text across cells. The padded ' pA ' then matches the patient code only as
                // a whole word.
                var detail = Regex.Replace(Regex.Replace(site.Html, "<[^>]+>", " "), "\\s+", " ");
                Assert.Contains("05/03/2026", detail);
                Assert.Contains("Rappel " + p, detail);
                Assert.Contains(" " + p + "A ", detail);
                Assert.Contains("Demande de rappel", detail);
                Assert.Contains("Appel entrant", detail);
            }
        }

        [Fact]
        public void MonitoringShowsTheBatchAndSwitchesItsActivity()
        {
            // Sets the shared batch row first, so the page starts with activity on whatever an
            // earlier test left.
            Site.Scalar("update BELVONIA_Batchs set ActivityFlagCode='1', ReturnCode='00' where LunchCode='01'");
            using (var site = new Site())
            {
                site.SignIn();
                site.Get(Pages + "SuiviTasks.aspx");
                Assert.Contains("Terminé sans erreur", WebUtility.HtmlDecode(site.Html));
                // The pattern stays inside one input tag, so 'checked' must belong to this
                // checkbox.
                Assert.Matches("<input[^>]*SuiviTasks1\\$ChkLunchActivity\"[^>]*checked", site.Html);
                // The box is its own event target, and its value is left null, which switches
                // activity off.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", Suivi + "ChkLunchActivity" }, { Suivi + "ChkLunchActivity", null } });
                Assert.Equal("0", Site.Scalar("select ActivityFlagCode from BELVONIA_Batchs where LunchCode='01'"));
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", Suivi + "ChkLunchActivity" }, { Suivi + "ChkLunchActivity", "on" } });
                // Posting the box ticked switches the flag back to 1.
                Assert.Equal("1", Site.Scalar("select ActivityFlagCode from BELVONIA_Batchs where LunchCode='01'"));
            }
        }

        [Fact]
        public void BatchActivityStaysWithoutUpdateRightOnActions()
        {
            // Update right on one area but read-only on another; with these rights the activity
            // box must render disabled.
            var user = Site.CreateUser("Pw#1", ("06", "UPDATE"), ("03", "READ"));
            Site.Scalar("update BELVONIA_Batchs set ActivityFlagCode='1' where LunchCode='01'");
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                site.Get(Pages + "SuiviTasks.aspx");
                Assert.Matches("<input[^>]*SuiviTasks1\\$ChkLunchActivity\"[^>]*disabled", site.Html);
                // The change event is posted anyway; the flag must stay 1, so the right is
                // enforced on the server and not only by the disabled input.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", Suivi + "ChkLunchActivity" } });
                Assert.Equal("1", Site.Scalar("select ActivityFlagCode from BELVONIA_Batchs where LunchCode='01'"));
            }
        }

        [Fact]
        public void DataErrorsAreCountedAndTheirRowsShown()
        {
            var p = Unique();
            PlannedTasks(p, 2);
            var label = "Erreur " + p;
            // An error entry whose stored query selects this project's two tasks; running the
            // checks should store that row count in ErrorCount.
            Site.Scalar("insert into BELVONIA_DataErrors (ErrorCode, ErrorLabel, Request, ErrorCount, ErrorFlag, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@c, @l, @r, 0, 1, now(), 'admin', now(), 'admin', now())",
                ("@c", p), ("@l", label), ("@r", "SELECT t.ProjectCode, t.OtherCode FROM BELVONIA_Tasks t WHERE t.ProjectCode = '" + p + "'"));
            // The entry is deleted even when an assertion fails, so no extra error entry is left
            // in the table.
            try
            {
                using (var site = new Site())
                {
                    site.SignIn();
                    site.Get(Pages + "SuiviTasks.aspx");
                    // The type radio is posted on its own first to show the error view; the run
                    // post repeats the type so the view stays on errors.
                    site.Post(new Dictionary<string, string> { { Suivi + "RbtType", "ERROR" } });
                    site.Post(new Dictionary<string, string> { { Suivi + "RbtType", "ERROR" }, { Suivi + "ImgBtnExec.x", "5" }, { Suivi + "ImgBtnExec.y", "5" } });
                    // 2 = the number of rows the stored query returns for the two tasks.
                    Assert.Equal(2L, Count("select ErrorCount from BELVONIA_DataErrors where ErrorCode=@v", p));
                    // The label holds the unique code, so after filtering, row 0 is this entry.
                    site.Post(new Dictionary<string, string> { { Suivi + "RbtType", "ERROR" }, { Suivi + "TxtFilterErrorLabel", label }, { Suivi + "ImgBtnFilter10.x", "5" }, { Suivi + "ImgBtnFilter10.y", "5" } });
                    Event(site, Suivi + "GVDataErrors", "Select$0");
                    // The selected error lists its query's rows: both task codes.
                    Assert.Contains(">" + p + "|A00|F01<", site.Html);
                    Assert.Contains(">" + p + "|A01|F01<", site.Html);
                }
            }
            finally
            {
                Site.Scalar("delete from BELVONIA_DataErrors where ErrorCode=@c", ("@c", p));
            }
        }

        [Fact]
        public void ListsAreHandedToTheExportOptions()
        {
            var p = Unique();
            PlannedTasks(p, 2);
            using (var site = TaskList(p))
            {
                Click(site, Tasks + "ImgBtnExport");
                Assert.Contains("/CallCenter/Modules/Editions/WebUI/ExportOption.aspx", site.Html);
                // The export goes through the options page; the file name starts with the user and
                // the screen.
                var file = site.ExportExcel();
                Assert.StartsWith("Upload/Temp/admin_Planification", file);
                var sheet = site.GetFile(file);
                Assert.Contains(p + "|A01|F01", sheet);

                // The monitoring error list goes to the same export options page.
                site.Get(Pages + "SuiviTasks.aspx");
                site.Post(new Dictionary<string, string> { { Suivi + "RbtType", "ERROR" } });
                site.Post(new Dictionary<string, string> { { Suivi + "RbtType", "ERROR" }, { Suivi + "ImgBtnExport.x", "5" }, { Suivi + "ImgBtnExport.y", "5" } });
                Assert.Contains("/CallCenter/Modules/Editions/WebUI/ExportOption.aspx", site.Html);
            }
        }

        [Fact]
        public void ExportOfAnEmptyListIsRefused()
        {
            // A fresh code that no task has, so the filtered list is empty.
            using (var site = TaskList(Unique()))
            {
                Click(site, Tasks + "ImgBtnExport");
                // An empty list gets an alert instead of the export options.
                Assert.DoesNotContain("ExportOption.aspx", site.Html);
                Assert.Contains("MessageAlert.aspx", site.Html);
            }
        }

        [Theory]
        [InlineData("PlanificationTasksEdit.aspx")]
        [InlineData("ExportData.aspx")]
        [InlineData("ExportDataError.aspx")]
        public void UnlinkedPagesOpen(string page)
        {
            using (var site = new Site())
            {
                site.SignIn();
                site.Get(Pages + page);
                // Ending on the page's own path shows there was no redirect; a form and no
                // exception text show that it rendered.
                Assert.EndsWith(page, site.Url.AbsolutePath);
                Assert.Contains("<form", site.Html);
                Assert.DoesNotContain("Exception", site.Html);
            }
        }
    }
}
