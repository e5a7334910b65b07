/*
 * Drives the Editions report pages end to end through a signed-in Site session and checks both the
 * rendered HTML and the rows written to the database. Data seeds projects, patients and a
 * coordinator under one random prefix, Selection stores a report selection for them, and Run opens
 * a report page, picks that selection and posts a period. The popup helpers Click and Options post
 * image-button forms and cut a named select list out of the page, so tests can drive the selection
 * and events popups. Tests that export reuse the posted session, so each step needs the page state
 * left by the step before it.
 */
using System;
using System.Collections.Generic;
using System.Net;
using System.Text.RegularExpressions;
using Xunit;

namespace CallCenter.Tests
{
    /// <summary>Editions: report run from its page (selection + period), its counts, list export.</summary>
    public class EditionsTests
    {
        /// <summary>
        /// Relative path of the report pages, prefixed to every page name that Get receives.
        /// </summary>
        const string Pages = "Modules/Editions/WebUI/";

        /// <summary>Two projects with patients registered on the given dates, all followed by one
        /// coordinator; returns the unique prefix of the codes.</summary>
        static string Data(params (int project, string inscription)[] patients)
        {
            // The prefix is "E" plus eight lowercase hex characters, so every code built from it
            // is unique to one test run and cannot clash with other rows.
            var k = "E" + Guid.NewGuid().ToString("N").Substring(0, 8);
            // A single coordinator, keyed prefix + "C", is named in every patient's responsibility
            // row, so all seeded patients share one coordinator.
            Site.Scalar("insert into Privetec_Intervening (InterveningKey, Name, FirstName) values (@c, @c, 'Coord')", ("@c", k + "C"));
            // Both projects are always created, even when no patient uses project 2, so tests can
            // count on prefix + "P1" and "P2" existing.
            for (int p = 1; p <= 2; p++)
                Site.Scalar("insert into BELVONIA_Projects (ProjectCode, ProjectLabel) values (@p, @p)", ("@p", k + "P" + p));
            // Patient codes are numbered in argument order from 1, so Data((1, d1), (2, d2))
            // yields prefix + "A1" in P1 and prefix + "A2" in P2.
            int n = 0;
            foreach (var pa in patients)
            {
                n++;
                // The same date fills both the inscription date and the treatment start, and the
                // end of the programme is set far ahead, so each patient counts as active over any
                // test period.
                Site.Scalar("insert into BELVONIA_Patients (ProjectCode, PatientCode, Name, FirstName, InscriptionDate, BirthDate, BeginTreatementDate, DateEndOfProgramm) values (@p, @a, @a, 'Pat', @d, '1960-01-01', @d, '2040-01-01')",
                    ("@p", k + "P" + pa.project), ("@a", k + "A" + n), ("@d", pa.inscription));
                Site.Scalar("insert into BELVONIA_PatientResponsibilities (ProjectCode, PatientCode, ResponsibilitieKey, CoordinatorKey) values (@p, @a, '1', @c)",
                    ("@p", k + "P" + pa.project), ("@a", k + "A" + n), ("@c", k + "C"));
            }
            // Callers build project, patient and coordinator codes from this prefix and often
            // reuse it as the selection code too.
            return k;
        }

        /// <summary>A selection of the report holding the given projects, created by admin.</summary>
        static void Selection(string edition, string code, params string[] projects)
        {
            // The header is stored as created by admin, the user SignIn logs in with, so the
            // report's selection list offers it to that session.
            Site.Scalar("insert into BELVONIA_EditSelectionHeaders (EditionCode, SelectionCode, SelectionTypeCode, SelectionLabel, CreatedBy, CreatedDate) values (@e, @s, '01', @s, 'admin', now())",
                ("@e", edition), ("@s", code));
            // One detail row per project code; with no projects the selection is saved without
            // items.
            foreach (var p in projects)
                Site.Scalar("insert into BELVONIA_EditSelectionDetails (EditionCode, SelectionCode, SelectionListTypeCode, Code, Label, CreatedBy) values (@e, @s, '01', @p, @p, 'admin')",
                    ("@e", edition), ("@s", code), ("@p", p));
        }

        /// <summary>
        /// Returns an open session left on the report's result page; the caller owns it and must
        /// dispose it, as every caller here does through using.
        /// </summary>
        static Site Run(string page, string selection, string begin, string end)
        {
            // A new session has no cookies, so it signs in before opening the page.
            var site = new Site();
            site.SignIn();
            site.Get(Pages + page);
            // As a user: choosing the selection posts back (and shows its stored period), then the period is typed.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpSelection") }, { site.Name("DrpSelection"), selection } });
            // The second post repeats the selection value with the typed dates; BtnExecute is a
            // plain submit button, so posting its name with any value triggers it.
            site.Post(new Dictionary<string, string> {
                { site.Name("DrpSelection"), selection }, { site.Name("DTPBeginDate\\$txtDate"), begin },
                { site.Name("DTPEndDate\\$txtDate"), end }, { site.Name("BtnExecute"), "x" } });
            // The session is returned with Html holding the report output for the caller's
            // assertions.
            return site;
        }

        [Fact]
        public void EditionsHomeListsTheReports()
        {
            // The home page needs only a signed-in session and no seeded data.
            using (var site = new Site())
            {
                site.SignIn();
                var html = site.Get(Pages + "DefaultEditions.aspx");
                Assert.Contains("DetailNbreInclusions.aspx", html);
                Assert.Contains("NbInclusionPatient.aspx", html);
            }
        }

        [Fact]
        public void ReportShowsTheRowsOfItsSelectionAndPeriod()
        {
            // Seeds A1 in P1 on 10 March, A2 in P2 on 11 March and A3 in P2 on 1 June.
            var k = Data((1, "2025-03-10"), (2, "2025-03-11"), (2, "2025-06-01"));
            // The selection holds only P2, so of the three patients only A2 fits both the project
            // and the period from 1 January to 31 March.
            Selection("0511", k, k + "P2");
            using (var site = Run("DetailNbreInclusions.aspx", k, "01/01/2025", "31/03/2025"))
            {
                Assert.Contains(k + "A2", site.Html);
                Assert.DoesNotContain(k + "A1", site.Html);  // other project
                Assert.DoesNotContain(k + "A3", site.Html);  // after the period
                // Running the report writes the typed start date back onto the selection header,
                // in the same day/month/year text as entered.
                Assert.Equal("01/01/2025", Site.Scalar("select StartDate from BELVONIA_EditSelectionHeaders where EditionCode = '0511' and SelectionCode = @s", ("@s", k)));
            }
        }

        [Fact]
        public void ComputedSamplesShowWhatThePatientNeedsAtItsNextVisitOnceAVisitIsValidated()
        {
            // Declared outside the first session because the second session runs the report on the
            // same project.
            string project;
            using (var site = new Site())
            {
                site.SignIn();
                // offered (given 4, offered 3) through ProjectsNew, its visits as the call-centre tests design them
                project = CallCenterTests.CreateProject(made: ProjectsTests.NewProject(site));
                // Marks every action of the project as taking a sample, so the computed-samples
                // report has rows to show.
                Site.Scalar("update BELVONIA_Actions set EchantillonFlagCode = '1' where ProjectCode = @p", ("@p", project));
                Selection("0509", project, project);
                CallCenterTests.CreatePatient(site, project, "Simon" + project);
                CallCenterTests.OpenCall(site, project);
                site.Post(CallCenterTests.Answers(site, "ImgBtnValidate"));
                CallCenterTests.Confirm(site);
            }
            // The period runs from today to thirty days ahead, so it takes in the next visit
            // expected seven days after the validated one.
            using (var site = Run("EchantillonsCalculeByDoctor.aspx", project, DateTime.Today.ToString("dd/MM/yyyy"), DateTime.Today.AddDays(30).ToString("dd/MM/yyyy")))
            {
                // Keeps only the GVEdition table and turns each run of tags, non-breaking spaces
                // and whitespace into one space, so the cells read as one space-separated line.
                var grid = Regex.Replace(Regex.Match(site.Html, "<table[^>]*GVEdition.*?</table>", RegexOptions.Singleline).Value, "(<[^>]*>|&nbsp;|\\s)+", " ");
                // The expected line is patient name, visit label, the visit date today + 7 and the
                // quantity 3, in that column order.
                Assert.Contains("Simon" + project + " Test Appel J7 " + DateTime.Today.AddDays(7).ToString("dd/MM/yyyy") + " 3 ", grid);
            }
        }

        [Fact]
        public void InclusionCountTakesBothBoundDaysOfThePeriod()
        {
            // Four patients around May: 1 May 08:00 and 31 May 18:30 fall inside; 1 June 00:00 and
            // 30 April 23:59 fall outside.
            var k = Data((1, "2025-05-01 08:00"), (1, "2025-05-31 18:30"), (1, "2025-06-01 00:00"), (1, "2025-04-30 23:59"));
            Selection("0501", k, k + "P1");
            using (var site = Run("NbInclusionPatient.aspx", k, "01/05/2025", "31/05/2025"))
            {
                // Takes the table row from the project cell to the end of that row, so the count
                // is read from P1's row only.
                var row = Regex.Match(site.Html, k + "P1</td>.*?</tr>", RegexOptions.Singleline).Value;
                // The count must be 2; a count of 1 would mean the 31 May 18:30 patient was cut
                // off because the end date was read as midnight.
                Assert.Matches(">\\s*2\\s*</td>", row);
            }
        }

        [Fact]
        public void ListExportToExcelWritesTheHandedRows()
        {
            var k = Data((1, "2025-02-02"));
            Selection("0511", k, k + "P1");
            using (var site = Run("DetailNbreInclusions.aspx", k, "01/01/2025", "31/12/2025"))
            {
                // Image buttons post their click point as name.x and name.y, and the page reacts
                // only when these two fields are present.
                site.Post(new Dictionary<string, string> { { site.Name("ImgBtnExport") + ".x", "1" }, { site.Name("ImgBtnExport") + ".y", "1" } });
                Assert.Contains("ExportOption.aspx", site.Html);
                // ExportExcel returns the path of the written file, and an empty path means no
                // file was produced.
                var file = site.ExportExcel();
                Assert.NotEqual("", file);
                var sheet = site.GetFile(file);
                Assert.Contains(k + "A1", sheet);
                // The spreadsheet export is an HTML table, so the row and the table tag can be
                // found as text.
                Assert.Contains("<table", sheet);
            }
        }

        [Fact]
        public void VisitReportNamesTheCareTeamAndTheVisitType()
        {
            var k = Data((1, "2025-03-10"));
            // An educator, keyed prefix + "D", is added to the patient's responsibility alongside
            // the coordinator.
            Site.Scalar("insert into Privetec_Intervening (InterveningKey, Name, FirstName) values (@e, @e, 'Educ')", ("@e", k + "D"));
            Site.Scalar("update BELVONIA_PatientResponsibilities set EducatorKey = @e where ProjectCode = @p", ("@e", k + "D"), ("@p", k + "P1"));
            // A visit type coded with the prefix and labelled prefix + "T", which the report shows
            // in its visit type column.
            Site.Scalar("insert into Privetec_Referenciels (KeyWord, Code, Label) values ('VISITETYPE', @t, @l)", ("@t", k), ("@l", k + "T"));
            // Ties form F1 of patient A1 to that visit type, and the follow-up below refers to the
            // same form.
            Site.Scalar("insert into BELVONIA_FormDataHeaders (ProjectCode, PatientCode, FormCode, VisiteTypeCode) values (@p, @a, 'F1', @t)", ("@p", k + "P1"), ("@a", k + "A1"), ("@t", k));
            // done by the patient's call: its initial caller and destination are the patient
            Site.Scalar("insert into BELVONIA_FollowUps (ProjectCode, ActionCode, PatientCode, FormCode, FollowupLabel, FollowupStatusCode, FollowupDate, InitialSourceInformation, DestinationInformation) values (@p, 'A1', @a, 'F1', 'V1', '01', '2025-04-10', @a, @a)",
                ("@p", k + "P1"), ("@a", k + "A1"));
            // The follow-up date of 10 April falls inside the April period run below.
            Selection("0504", k, k + "P1");
            using (var site = Run("NbALLEffectedVisite.aspx", k, "01/04/2025", "30/04/2025"))
            {
                var row = Regex.Match(site.Html, k + "P1</td>.*?</tr>", RegexOptions.Singleline).Value;
                Assert.Contains(">" + k + "C Coord<", row);
                Assert.Contains(">" + k + "D Educ<", row);
                Assert.Contains(">" + k + "T<", row);
                // The row names the care team and the visit type but not the patient who made the
                // call.
                Assert.DoesNotContain(k + "A1", row);
                // its Excel export heads each column with its own heading, the report header above
                site.Post(new Dictionary<string, string> { { site.Name("ImgBtnExport") + ".x", "1" }, { site.Name("ImgBtnExport") + ".y", "1" } });
                var sheet = site.GetFile(site.ExportExcel());
                // Each cell is checked in order against its own heading; the fourth column may
                // hold any text, and the visit count must be 1.
                Assert.Matches("<tr><th>Projet</th><th>Coordinateur/ateur</th><th>Educateur/rice</th><th>[^<]*</th><th>Visite \\(V\\)</th><th>Type de visite</th><th>Nombre de visites</th></tr><tr><td>" + k + "P1</td><td>" + k + "C Coord</td><td>" + k + "D Educ</td><td>[^<]*</td><td>V1</td><td>" + k + "T</td><td>1</td></tr>", sheet);
            }
        }

        // ---------------------------------------------------------------- selection popup

        const string SelectionPage = Pages + "Selection.aspx?EditionNumTreat=";

        /// <summary>Clicks a button of the selection popup, its type list and title kept as shown.</summary>
        static void Click(Site site, string title, string button, params (string id, string value)[] values)
        {
            // Every post repeats the selection type and the title as shown, since the popup reads
            // both back on each postback.
            var form = new Dictionary<string, string> { { site.Name("DrpSelectionType"), "01" }, { site.Name("TxtTitle"), title } };
            // Extra fields are set after the defaults and can overwrite them, for example to
            // select an item in a list.
            foreach (var v in values) form[site.Name(v.id)] = v.value;
            // The button is posted as an image-button click, through its .x and .y fields.
            form[site.Name(button) + ".x"] = "1"; form[site.Name(button) + ".y"] = "1";
            site.Post(form);
        }

        /// <summary>
        /// Returns the whole select element whose posted name ends in a dollar sign and the list
        /// id, or an empty string if the page has no such list.
        /// </summary>
        static string Options(Site site, string list)
        {
            // The match is non-greedy up to the first closing select tag, so it never runs into
            // the next list.
            return Regex.Match(site.Html, "<select name=\"[^\"]*\\$" + list + "\".*?</select>", RegexOptions.Singleline).Value;
        }

        [Fact]
        public void SelectionPopupCreatesASelectionThatTheReportOffers()
        {
            // Two patients in P1 share the one coordinator, which shows whether the coordinator
            // list removes duplicates.
            var k = Data((1, "2025-03-10"), (1, "2025-03-11"));
            using (var site = new Site())
            {
                site.SignIn();
                // SelectionCode=0 opens the popup for a new selection of this report.
                site.Get(SelectionPage + "0511&SelectionCode=0");
                Assert.Contains(k + "P1", Options(site, "LstSelection"));
                Click(site, "", "ImgBtnSelectGauche", ("LstSelection", k + "P1"));
                Assert.Contains(k + "P1", Options(site, "LstProject"));
                // the project's coordinator follows, once for its two patients
                Assert.Single(Regex.Matches(Options(site, "LstCordinator"), "value=\"" + k + "C\""));
                // Saving with a title closes the popup, so the script that closes the window is
                // the sign of success.
                Click(site, "T" + k, "ImgBtnSave");
                Assert.Contains("window.close", site.Html);
                // The saved selection is found by its title and creator, since its code is chosen
                // by the page.
                var code = (string)Site.Scalar("select SelectionCode from BELVONIA_EditSelectionHeaders where EditionCode = '0511' and SelectionLabel = @t and CreatedBy = 'admin'", ("@t", "T" + k));
                // group_concat joins every project item, so a single "P1" proves that only the
                // chosen project was stored.
                Assert.Equal(k + "P1", Site.Scalar("select group_concat(Code) from BELVONIA_EditSelectionDetails where EditionCode = '0511' and SelectionCode = @s and SelectionListTypeCode = '01'", ("@s", code)));
                site.Get(Pages + "DetailNbreInclusions.aspx");
                // The report lists a selection as its title, a slash and its creator.
                Assert.Contains("value=\"" + code + "\">T" + k + " / admin<", site.Html);
            }
        }

        [Fact]
        public void SelectionPopupEditReplacesTheItemsOfTheSelection()
        {
            // A1 in P1 and A2 in P2; the stored selection starts with P1 only.
            var k = Data((1, "2025-03-10"), (2, "2025-03-11"));
            Selection("0511", k, k + "P1");
            using (var site = new Site())
            {
                site.SignIn();
                // from the report, as a user: choose the selection, then its button
                site.Get(Pages + "DetailNbreInclusions.aspx");
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpSelection") }, { site.Name("DrpSelection"), k } });
                // The selection button only hands back the popup URL, with this report and
                // selection, and the test then opens that URL itself.
                site.Post(new Dictionary<string, string> { { site.Name("ImgBtnSelection") + ".x", "1" }, { site.Name("ImgBtnSelection") + ".y", "1" } });
                Assert.Contains("Selection.aspx?EditionNumTreat=0511&SelectionCode=" + k, site.Html);
                site.Get(SelectionPage + "0511&SelectionCode=" + k);
                Assert.Contains("value=\"" + k + "\"", site.Html);   // its title, shown for editing
                Assert.Contains(k + "P1", Options(site, "LstProject"));
                // Moves P2 into the project list, and saving then replaces the stored items.
                Click(site, k, "ImgBtnSelectGauche", ("LstSelection", k + "P2"));
                Click(site, k, "ImgBtnSave");
                // Only P2 is left, so the old P1 item was removed rather than kept next to the new
                // one.
                Assert.Equal(k + "P2", Site.Scalar("select group_concat(Code) from BELVONIA_EditSelectionDetails where EditionCode = '0511' and SelectionCode = @s and SelectionListTypeCode = '01'", ("@s", k)));
                // Editing updates the one header and never adds a second one with the same code.
                Assert.Equal(1L, Site.Scalar("select count(*) from BELVONIA_EditSelectionHeaders where EditionCode = '0511' and SelectionCode = @s", ("@s", k)));
            }
        }

        [Fact]
        public void SelectionSharedWithAUserIsOfferedToHim()
        {
            var k = Data((1, "2025-03-10"));
            // The new user is linked to an intervening row below, which the users' panel relies on
            // to list them.
            var user = Site.CreateUser("Pw#1", ("05", "UPDATE"));
            Site.Scalar("insert into Privetec_Intervening (InterveningKey, Name, FirstName) values (@i, @i, 'Shared')", ("@i", k + "U"));
            Site.Scalar("update BELVONIA_Users set InterveningKey = @i where UserName = @u", ("@i", k + "U"), ("@u", user));
            using (var site = new Site())
            {
                site.SignIn();
                site.Get(SelectionPage + "0511&SelectionCode=0");
                Click(site, "", "ImgBtnSelectGauche", ("LstSelection", k + "P1"));
                // a title shows the users' panel
                site.Post(new Dictionary<string, string> { { site.Name("DrpSelectionType"), "01" }, { site.Name("TxtTitle"), "T" + k }, { "__EVENTTARGET", site.Name("TxtTitle") } });
                Assert.Contains("value=\"" + user + "\"", Options(site, "LstUsers"));
                // Moving the user into the authorized list shares the selection with them when it
                // is saved.
                Click(site, "T" + k, "ImgBtnUserSelectGauche", ("LstUsers", user));
                Assert.Contains("value=\"" + user + "\"", Options(site, "LstAuthorizedUser"));
                Click(site, "T" + k, "ImgBtnSave");
            }
            // A second, separate session checks what the shared user sees, after the first session
            // has saved.
            using (var other = new Site())
            {
                other.SignIn(user, "Pw#1");
                other.Get(Pages + "DetailNbreInclusions.aspx");
                // The shared user is offered the selection while admin stays its creator.
                Assert.Contains(">T" + k + " / admin<", other.Html);
            }
        }

        [Fact]
        public void SelectionTitleAlreadyUsedIsRefused()
        {
            // The prefix starts with uppercase "E" and its hex part is already lowercase, so
            // k.ToLower() differs from the stored title only in that first letter.
            var k = Data((1, "2025-03-10"));
            Selection("0511", k, k + "P1");
            using (var site = new Site())
            {
                site.SignIn();
                site.Get(SelectionPage + "0511&SelectionCode=0");
                Click(site, "", "ImgBtnSelectGauche", ("LstSelection", k + "P1"));
                // A title that differs only in case counts as already used, so the comparison
                // ignores case.
                Click(site, k.ToLower(), "ImgBtnSave");
                // The refusal shows a message page and keeps the popup open.
                Assert.Contains("MessageAlert.aspx", site.Html);
                Assert.DoesNotContain("window.close", site.Html);
                // Still one header with this title, so the refused save wrote nothing.
                Assert.Equal(1L, Site.Scalar("select count(*) from BELVONIA_EditSelectionHeaders where EditionCode = '0511' and SelectionLabel = @t", ("@t", k)));
            }
        }

        [Fact]
        public void SampleReportsSelectionLeavesOutProjectsWithoutSamples()
        {
            // Both projects get a patient, so the only difference between them is the
            // proportioning type set next.
            var k = Data((1, "2025-03-10"), (2, "2025-03-10"));
            // Project 2 gets proportioning type '3', and the test expects the sample report's
            // selection list to leave it out.
            Site.Scalar("update BELVONIA_Projects set ProportioningType = '3' where ProjectCode = @p", ("@p", k + "P2"));
            using (var site = new Site())
            {
                site.SignIn();
                site.Get(SelectionPage + "0507&SelectionCode=0");
                Assert.Contains(k + "P1", Options(site, "LstSelection"));
                Assert.DoesNotContain(k + "P2", Options(site, "LstSelection"));
            }
        }

        // ---------------------------------------------------------------- events popup

        [Fact]
        public void EventsLeftOutInThePopupAreNotCounted()
        {
            // Two event types, V1 and V2, are added to the references, and both are offered at
            // first.
            var k = Data((1, "2025-03-10"));
            Site.Scalar("insert into Privetec_References (KeyWord, Code, LabelFr, LabelEn) values ('EVENT', @a, @a, @a), ('EVENT', @b, @b, @b)", ("@a", k + "V1"), ("@b", k + "V2"));
            // The post-increment gives the three events the keys E0, E1 and E2, two of type V1 and
            // one of type V2.
            var n = 0;
            foreach (var e in new[] { "V1", "V1", "V2" })
                Site.Scalar("insert into BELVONIA_Events (EventKey, ProjectCode, EventCode, ConcerningKey, CallingKey, EventDate) values (@k, @p, @e, @a, @c, '2025-04-10')",
                    ("@k", k + "E" + n++), ("@p", k + "P1"), ("@e", k + e), ("@a", k + "A1"), ("@c", k + "C"));
            Selection("0502", k, k + "P1");
            using (var site = Run("StatistiqueByEventType.aspx", k, "01/04/2025", "30/04/2025"))
            {
                Assert.Contains(k + "V2", site.Html);
                // The events button sits in the EditionHeader1 control, so its posted name carries
                // that prefix.
                site.Post(new Dictionary<string, string> { { site.Name("DrpSelection"), k }, { site.Name("EditionHeader1\\$ImgBtnEvent") + ".x", "1" }, { site.Name("EditionHeader1\\$ImgBtnEvent") + ".y", "1" } });
                Assert.Contains("Events.aspx?EditionNumTreat=0502&SelectionCode=" + k, site.Html);
                site.Get(Pages + "Events.aspx?EditionNumTreat=0502&SelectionCode=" + k);
                // Moving V2 to the list of events not selected leaves it out of the count once
                // saved.
                site.Post(new Dictionary<string, string> { { site.Name("LstSelectedEvent"), k + "V2" }, { site.Name("ImgBtnSelectDroite") + ".x", "1" }, { site.Name("ImgBtnSelectDroite") + ".y", "1" } });
                Assert.Contains(k + "V2", Options(site, "LstNonSelectedEvent"));
                site.Post(new Dictionary<string, string> { { site.Name("ImgBtnSave") + ".x", "1" }, { site.Name("ImgBtnSave") + ".y", "1" } });
                // The report is reopened and rerun with the same selection and period after the
                // popup has saved.
                site.Get(Pages + "StatistiqueByEventType.aspx");
                site.Post(new Dictionary<string, string> { { site.Name("DrpSelection"), k }, { site.Name("DTPBeginDate\\$txtDate"), "01/04/2025" },
                    { site.Name("DTPEndDate\\$txtDate"), "30/04/2025" }, { site.Name("BtnExecute"), "x" } });
                // V1 still counts 2, and V2 no longer appears at all.
                Assert.Matches(k + "V1</td>\\s*<td[^>]*>\\s*2\\s*</td>", site.Html);
                Assert.DoesNotContain(k + "V2", site.Html);
            }
        }

        [Fact]
        public void EventsPopupOffersTheAutomaticEventTypesExceptTheReassignment()
        {
            using (var site = new Site())
            {
                site.SignIn();
                // An empty SelectionCode opens the popup with the default event list of report
                // 0502.
                site.Get(Pages + "Events.aspx?EditionNumTreat=0502&SelectionCode=");
                var offered = new List<string>();
                foreach (Match m in Regex.Matches(Options(site, "LstSelectedEvent"), "value=\"([^\"]*)\""))
                    offered.Add(m.Groups[1].Value);
                // The journal's automatic events (the code writes them with these codes) can be counted.
                foreach (var code in new[] { "0", "2", "3", "5", "11", "13" })
                    Assert.Contains(code, offered);
                // Code "10" is never offered, even though the other automatic codes are.
                Assert.DoesNotContain("10", offered);
            }
        }

        [Fact]
        public void ListOfAnotherModuleExportsToPdf()
        {
            // A project with an "L" prefix, so its code can be found again inside the exported
            // PDF.
            var k = "L" + Guid.NewGuid().ToString("N").Substring(0, 8);
            Site.Scalar("insert into BELVONIA_Projects (ProjectCode, ProjectLabel, StatusCode) values (@p, @p, '01')", ("@p", k));
            using (var site = new Site())
            {
                site.SignIn();
                // The list of the projects module sends its export to the same export option page
                // of the Editions module.
                site.Get("Modules/Projects/WebUI/Projects.aspx");
                site.Post(new Dictionary<string, string> { { site.Name("ImgBtnExport") + ".x", "1" }, { site.Name("ImgBtnExport") + ".y", "1" } });
                Assert.Contains("ExportOption.aspx", site.Html);
                site.Get(Pages + "ExportOption.aspx");
                site.Post(new Dictionary<string, string> {
                    { site.Name("RbtExportType"), "PDF" }, { site.Name("ImgBtnValidate") + ".x", "1" }, { site.Name("ImgBtnValidate") + ".y", "1" } });
                // Captures the temporary file path after the application root segment in the
                // window.open call; an empty capture means no PDF link was written.
                var file = Regex.Match(site.Html, "window.open \\(\"/[^/]+/(Upload/Temp/[^\"]*\\.pdf) \"").Groups[1].Value;
                Assert.NotEqual("", file);
                var pdf = site.GetFile(file);
                // "%PDF" is the header every PDF file starts with.
                Assert.StartsWith("%PDF", pdf);
                Assert.Contains(k, pdf);
            }
        }

        // ---------------------------------------------------------------- report viewer, mail

        /// <summary>Runs report 0511 on a one-patient selection and validates the export option popup with the given type.</summary>
        static Site Export(string k, string type, bool join)
        {
            // Creates selection 0511 with code k itself, so callers pass a fresh prefix from Data
            // and never store that selection first.
            Selection("0511", k, k + "P1");
            var site = Run("DetailNbreInclusions.aspx", k, "01/01/2025", "31/12/2025");
            site.Post(new Dictionary<string, string> { { site.Name("ImgBtnExport") + ".x", "1" }, { site.Name("ImgBtnExport") + ".y", "1" } });
            site.Get(Pages + "ExportOption.aspx");
            var form = new Dictionary<string, string> {
                { site.Name("RbtExportType"), type }, { site.Name("ImgBtnValidate") + ".x", "1" }, { site.Name("ImgBtnValidate") + ".y", "1" } };
            // The join box is posted only when asked, so an unchecked box is sent as no field at
            // all.
            if (join) form[site.Name("ChbJoin")] = "on";
            site.Post(form);
            // Returns an open session on the page posted by the export option popup; the caller
            // disposes it.
            return site;
        }

        [Fact]
        public void ReportViewerShowsTheHandedRowsAndFilters()
        {
            var k = Data((1, "2025-02-02"));
            // This export type opens the report viewer page instead of writing a file.
            using (var site = Export(k, "CRYSTALREPORT", false))
            {
                Assert.Contains("/Modules/Editions/WebUI/Export.aspx", site.Html);
                var html = site.Get(Pages + "Export.aspx");
                Assert.Contains(k + "A1", html);
                Assert.Contains(k + "P1", html);
                // The viewer shows the end date of the period among its filters.
                Assert.Contains("31/12/2025", html);   // the period filter
            }
        }

        [Fact]
        public void ExportJoinedToAMailWritesTheOutlookScript()
        {
            var k = Data((1, "2025-02-02"));
            using (var site = Export(k, "PDF", true))
            {
                // Takes the file name from the JoinMail link that the popup writes when joining is
                // asked for.
                var file = Regex.Match(site.Html, "JoinMail\\.aspx\\?FileName=([^\"]*)\"").Groups[1].Value;
                Assert.EndsWith(".pdf", file);
                // The name is escaped again when sent, just as the script later shows it.
                var html = site.Get(Pages + "JoinMail.aspx?FileName=" + Uri.EscapeDataString(file));
                Assert.Contains("new ActiveXObject('WScript.Shell')", html);
                // The script starts the mail client with the file's web address joined to the
                // message.
                Assert.Contains("Outlook /a http://", html);
                Assert.Contains("/Upload/Temp/" + Uri.EscapeDataString(file) + "'", html);
                // The page closes its own window before the rest of its content.
                Assert.StartsWith("<body><script>window.close();</script></body>", html);
            }
        }
    }
}
