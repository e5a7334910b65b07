/*
 * Drives the project pages of the running site through a signed-in Site session, posting form
 * fields, postback targets and image-button coordinates the way a browser does, then checks the
 * outcome in the database through Site.Scalar or a direct MySqlConnector read. Helpers seed rows
 * straight into tables (products, interveners, doctors with their structures, patients,
 * responsibilities, action plans) and build each posted control name from Site.Name, often by
 * swapping one control id for another that shares the same naming prefix. Most tests run in the
 * same order: sign in, create a project with NewProject, load a page, post back to choose or
 * filter, click an image button, and compare counts or strings. Codes come from Unique, so each
 * run works on rows with fresh codes.
 */
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using Xunit;

namespace CallCenter.Tests
{
    /// <summary>
    /// Projects: new project, close and reopen, filing (archive, restore, purge) and the
    /// data-visibility panel, through the running site.
    /// </summary>
    public class ProjectsTests
    {
        /// <summary>
        /// Page paths relative to the site, passed to site.Get; the filing page is the one whose
        /// lists archive, restore and purge projects.
        /// </summary>
        const string Projects = "Modules/Projects/WebUI/Projects.aspx";
        const string New = "Modules/Projects/WebUI/ProjectsNew.aspx";
        const string Filing = "Modules/Projects/WebUI/FilingOfProjects.aspx";

        /// <summary>
        /// Builds the fields an image button posts when clicked: its posted name with ".x" and ".y"
        /// coordinates. For "ImgBtnSave" this gives two entries, name + ".x" = "5" and name + ".y"
        /// = "5". Callers add their own fields to the returned dictionary before posting it.
        /// </summary>
        static Dictionary<string, string> Click(Site site, string button)
        {
            return new Dictionary<string, string> { { site.Name(button) + ".x", "5" }, { site.Name(button) + ".y", "5" } };
        }

        /// <summary>
        /// Appends the first 8 hex digits of a new GUID, in upper case, to the prefix. For example
        /// "PR" becomes something like "PR3F2A9C01". Seeded rows therefore get codes that don't
        /// clash with rows from earlier runs.
        /// </summary>
        static string Unique(string prefix) { return prefix + Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper(); }

        static long Count(string sql, string code) { return Convert.ToInt64(Site.Scalar(sql, ("@c", code))); }

        /// <summary>An internal product and an intervener to manage the project, made for the test.</summary>
        static (string product, string manager) ProductAndManager()
        {
            var product = Unique("PR");
            var manager = Unique("MG");
            // The product is inserted with CompetitorFlagCode '0', the code the comment above
            // calls internal. Its code is also its label.
            Site.Scalar("insert into BELVONIA_Products (ProductCode, ProductLabel, CompetitorFlagCode, CreatedDate, CreatedBy) values (@p, @p, '0', now(), 'admin')", ("@p", product));
            // The manager is a bare intervener row whose key is also its name. CreateProject later
            // posts this key as the DrpManager value.
            Site.Scalar("insert into Privetec_Intervening (InterveningKey, Name, FirstName, CreatedDate, CreatedBy) values (@m, @m, 'Chef', now(), 'admin')", ("@m", manager));
            return (product, manager);
        }

        /// <summary>Fills and saves the ProjectsNew popup as a user does.</summary>
        static void CreateProject(Site site, string code, string product, string manager, byte[] logo = null)
        {
            // Loads the creation page first, so each later post carries that page's state.
            site.Get(New);
            // Choosing the product posts back and fills code and label from it; they are typed after.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpProductCode") }, { site.Name("DrpProductCode"), product } });
            // An offered project: choosing the type posts back and shows its quantities.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpProportioningType") }, { site.Name("DrpProportioningType"), "1" } });
            // Every field of the form goes into one post together with the save click. This must
            // come after the two postbacks above, because the quantity boxes only exist once the
            // type has been chosen.
            var values = Click(site, "ImgBtnSave");
            values[site.Name("TxtProjectCode")] = code;
            values[site.Name("TxtProjectLabel")] = "Projet " + code;
            values[site.Name("DrpManager")] = manager;
            values[site.Name("DrpTimingFrequency")] = "1";
            // The launch date box lives inside a date control under the same prefix as
            // TxtProjectCode. Its posted name is therefore made by replacing that id with
            // "DTPLaunchDate$txtDate". The date is typed as dd/MM/yyyy.
            values[site.Name("TxtProjectCode").Replace("TxtProjectCode", "DTPLaunchDate$txtDate")] = DateTime.Today.ToString("dd/MM/yyyy");
            values[site.Name("TxtUnitCapacity")] = "10";
            // "EMPTY" is the value posted for these two lists, so neither a proportioning unit nor
            // a format is chosen here.
            values[site.Name("DrpProprtioningUnit")] = "EMPTY";
            values[site.Name("DrpFormatProduct")] = "EMPTY";
            values[site.Name("TxtAPHMailDeputy")] = "chef@example.org";
            // Given 4 and offered 3, together with type 1 and capacity 10, are the values
            // Quantities later reads back as "1 4 3 10".
            values[site.Name("TxtGivenQuantity")] = "4";
            values[site.Name("TxtOfferedQuantity")] = "3";
            // With no logo, the save goes out without a file. Otherwise the bytes are attached
            // under the Upload control's name as "logo.png".
            if (logo == null) site.Post(values);
            else site.Post(values, (site.Name("Upload"), "logo.png", logo));
        }

        /// <summary>
        /// Creates a project with a fresh product, manager and code, and checks that exactly one
        /// row was stored. It returns the code, which most tests use as their starting point.
        /// </summary>
        internal static string NewProject(Site site)
        {
            var (product, manager) = ProductAndManager();
            var code = Unique("P");
            CreateProject(site, code, product, manager);
            Assert.Equal(1L, Count("select count(*) from BELVONIA_Projects where ProjectCode=@c", code));
            return code;
        }

        /// <summary>Filters the project list on the code, selects the row and clicks menu entry 0:2 (close / reopen).</summary>
        static void CloseOrReopen(Site site, string code)
        {
            // The filter posts the code into TxtFilterProjectCode, so the grid should hold this
            // project's row.
            site.Get(Projects);
            var filter = Click(site, "ImgBtnFilter0");
            filter[site.Name("TxtFilterProjectCode")] = code;
            site.Post(filter);
            // Removing the control id from the filter box's full name leaves the naming prefix the
            // page puts before every control. Appending "GVProjects" or "MProjects" to it gives
            // the grid's and menu's postback targets.
            var list = site.Name("TxtFilterProjectCode").Replace("TxtFilterProjectCode", "");
            // Takes the first "Select$n" argument found in the filtered page. The assertion fails
            // the test if no row was listed.
            var row = Regex.Match(site.Html, "Select\\$(\\d+)");
            Assert.True(row.Success, "row of " + code);
            // Selecting the row and then clicking the menu are two separate postbacks. Each
            // repeats the filter code, so the page keeps the filtered list.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", list + "GVProjects" }, { "__EVENTARGUMENT", "Select$" + row.Groups[1].Value }, { site.Name("TxtFilterProjectCode"), code } });
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", list + "MProjects" }, { "__EVENTARGUMENT", "0:2" }, { site.Name("TxtFilterProjectCode"), code } });
            // When the action needs confirming, the response refers to the confirmation page. That
            // page is loaded and validated in the same session; without this step a close would
            // stay pending.
            if (site.Html.Contains("MessageConfirmation.aspx"))
            {
                site.Get("Modules/Messages/WebUI/MessageConfirmation.aspx");
                site.Post(Click(site, "ImgBtnValidate"));
            }
        }

        /// <summary>Clicks (or double-clicks, as the grid asks) data row n of the grid as a browser
        /// does (the row's postback); returns the row's text.</summary>
        internal static string ClickRow(Site site, string grid, int n)
        {
            // Finds table rows whose onclick or ondblclick attribute calls __doPostBack with the
            // grid's target and a "Select$n" argument. The quotes inside the handler appear
            // HTML-encoded as &#39;. Group 1 is the target, group 2 the argument, group 3 the
            // row's inner HTML. Indexing with n takes the nth such row, so n = 1 is the second
            // clickable data row.
            var row = Regex.Matches(site.Html, "<tr[^>]*on(?:dbl)?click=\"[^\"]*__doPostBack\\(&#39;([^&]*\\$" + grid + ")&#39;,&#39;(Select\\$\\d+)&#39;\\)[^\"]*\"[^>]*>(.*?)</tr>", RegexOptions.Singleline)[n];
            // Posts exactly what the browser's handler would post: the row's own target and
            // argument.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", row.Groups[1].Value }, { "__EVENTARGUMENT", row.Groups[2].Value } });
            // Replaces every tag with a space, so the text of each cell can be searched with
            // Contains.
            return Regex.Replace(row.Groups[3].Value, "<[^>]*>", " ");
        }

        /// <summary>
        /// concat_ws joins the four columns with single spaces. A project saved by CreateProject
        /// reads back as "1 4 3 10".
        /// </summary>
        static string Quantities(string code) { return (string)Site.Scalar("select concat_ws(' ', ProportioningType, GivenQuantity, OfferedQuantity, UnitCapacity) from BELVONIA_Projects where ProjectCode=@c", ("@c", code)); }
        /// <summary>
        /// StatusCode '1' is an open project and '0' a closed one, as the close and reopen test
        /// asserts.
        /// </summary>
        static string Status(string code) { return (string)Site.Scalar("select StatusCode from BELVONIA_Projects where ProjectCode=@c", ("@c", code)); }
        /// <summary>
        /// Reads ArchivedFlag through Count: 1 once archived, 0 once restored.
        /// </summary>
        static long Archived(string code) { return Count("select ArchivedFlag from BELVONIA_Projects where ProjectCode=@c", code); }

        [Fact]
        public void NewProjectMakesItsManagerAnActorAndGivesEveryUserTheAuthorisation()
        {
            // Two users sharing one intervening key (as the test users of other areas do) both get the row.
            var u1 = Site.CreateUser("Pw#12345");
            // Both users get the same password. The loop below checks each of them against every
            // new project.
            var u2 = Site.CreateUser("Pw#12345");
            using (var site = new Site())
            {
                // Signs in with the default credentials, which the other tests call admin.
                site.SignIn();
                // Without a picture (the browser's empty file part) and with one.
                foreach (var logo in new[] { null, new byte[] { 137, 80, 78, 71 } })
                {
                    var (product, manager) = ProductAndManager();
                    var code = Unique("P");
                    CreateProject(site, code, product, manager, logo);
                    // The manager code is read only from a row with StatusCode '1', so a project
                    // that wasn't created open would fail here.
                    Assert.Equal(manager, (string)Site.Scalar("select ProjectManagerCode from BELVONIA_Projects where ProjectCode=@c and StatusCode='1'", ("@c", code)));
                    // The logo's length is 0 when no file was sent and 4 when the four bytes were.
                    Assert.Equal(logo == null ? 0L : 4L, Count("select length(Logo) from BELVONIA_Projects where ProjectCode=@c", code));
                    Assert.Equal("1 4 3 10", Quantities(code));
                    Assert.Equal(1L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_ProjectActors where ProjectCode=@c and Actor=@m and Role='1'", ("@c", code), ("@m", manager))));
                    // The count of 'DESABLED' authorization rows must equal the count of users
                    // whose intervening key differs from the new manager. Every other user gets
                    // the row, and the manager does not.
                    Assert.Equal(Count("select count(*) from BELVONIA_Users where InterveningKey<>@c", manager),
                        Count("select count(*) from BELVONIA_ProjectAuthorizations where ProjectCode=@c and AuthorizationCode='DESABLED'", code));
                    // Each of the two users made above has exactly one authorization row for the
                    // project.
                    foreach (var u in new[] { u1, u2 })
                        Assert.Equal(1L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_ProjectAuthorizations where ProjectCode=@c and UserName=@u", ("@c", code), ("@u", u))));
                }
            }
        }

        [Fact]
        public void ACodeInUseOrArchivedIsRefused()
        {
            using (var site = new Site())
            {
                site.SignIn();
                // NewProject already asserts one row for this code, so the attempt below is a
                // duplicate.
                var code = NewProject(site);
                var (product, manager) = ProductAndManager();
                // Same code with a new product and manager: the save must bring up the alert page
                // and leave one row.
                CreateProject(site, code, product, manager);
                Assert.Contains("MessageAlert.aspx", site.Html);
                Assert.Equal(1L, Count("select count(*) from BELVONIA_Projects where ProjectCode=@c", code));

                // Marks the project closed and archived straight in the table, to check that an
                // archived code is refused too.
                Site.Scalar("update BELVONIA_Projects set StatusCode='0', ArchivedFlag=1 where ProjectCode=@c", ("@c", code));
                CreateProject(site, code, product, manager);
                Assert.Contains("MessageAlert.aspx", site.Html);
                Assert.Equal(1L, Count("select count(*) from BELVONIA_Projects where ProjectCode=@c", code));
            }
        }

        [Fact]
        public void AProjectIsClosedThenReopenedFromTheList()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = NewProject(site);
                // Run as the signed-in default user, which is allowed to close the project.
                CloseOrReopen(site, code);
                Assert.Equal("0", Status(code));
                // admin is disabled on the project (not its manager): reopening is refused.
                CloseOrReopen(site, code);
                Assert.Contains("MessageAlert.aspx", site.Html);
                Assert.Equal("0", Status(code));
                // The second user's password and its ("03", "UPDATE") pair are passed to
                // Site.CreateUser as they stand.
                var manager = Site.CreateUser("Pw#1", ("03", "UPDATE"));
                // Sets the new user's intervening key to the project's manager code, so that user
                // is the project's manager for the reopen below.
                Site.Scalar("update BELVONIA_Users set InterveningKey=(select ProjectManagerCode from BELVONIA_Projects where ProjectCode=@c) where UserName=@u", ("@c", code), ("@u", manager));
                using (var own = new Site())
                {
                    own.SignIn(manager, "Pw#1");
                    // The reopen runs in a second, separate session signed in as the manager.
                    // Status '1' confirms the project is open again.
                    CloseOrReopen(own, code);
                    Assert.Equal("1", Status(code));
                    // The row's close button closes (after confirming) and reopens.
                    foreach (var status in new[] { "0", "1" })
                    {
                        own.Get(Projects);
                        var filter = Click(own, "ImgBtnFilter0");
                        filter[own.Name("TxtFilterProjectCode")] = code;
                        own.Post(filter);
                        // Takes the posted name of the first ImgBtnClosed button on the filtered
                        // page, which should be this project's row. Its coordinates are posted by
                        // hand, along with the filter code.
                        var button = Regex.Match(own.Html, "name=\"([^\"]*ImgBtnClosed)\"").Groups[1].Value;
                        own.Post(new Dictionary<string, string> { { button + ".x", "5" }, { button + ".y", "5" }, { own.Name("TxtFilterProjectCode"), code } });
                        if (own.Html.Contains("MessageConfirmation.aspx"))
                        {
                            own.Get("Modules/Messages/WebUI/MessageConfirmation.aspx");
                            own.Post(Click(own, "ImgBtnValidate"));
                        }
                        // The first pass expects "0" (closed after confirming) and the second "1"
                        // (reopened).
                        Assert.Equal(status, Status(code));
                    }
                }
            }
        }

        [Fact]
        public void AClosedProjectIsArchivedAndRestored()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = NewProject(site);
                CloseOrReopen(site, code);
                site.Get(Filing);
                Assert.Contains(">Projet " + code + "<", site.Html);
                // Archiving posts the project's code as the chosen item of the closed-projects
                // list, together with the right-arrow button.
                var archive = Click(site, "ImgBtnSelectDroite");
                archive[site.Name("LstEnClosedProjecte")] = code;
                site.Post(archive);
                // The flag is read from the table right after the post, so it shows what the
                // server saved.
                Assert.Equal(1L, Archived(code));
                // Restoring posts the same code from the archived list with the left-arrow button.
                // The flag goes back to 0.
                var restore = Click(site, "ImgBtnSelectGauche");
                restore[site.Name("LstArchivedProject")] = code;
                site.Post(restore);
                Assert.Equal(0L, Archived(code));
            }
        }

        [Fact]
        public void AnArchivedProjectIsPurgedOnlyWithThePassword()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = NewProject(site);
                // Closes and archives the project directly, so it appears in the archived list
                // without going through the screens.
                Site.Scalar("update BELVONIA_Projects set StatusCode='0', ArchivedFlag=1 where ProjectCode=@c", ("@c", code));
                // The expected password is read from parameter '08', the value the server compares
                // against.
                var password = (string)Site.Scalar("select Value from Privetec_Parameters where Code='08'");
                // The first pass types the password with an extra "x" and the second the exact
                // value. After the wrong one the row must remain (count 1); after the right one it
                // is gone (count 0).
                foreach (var typed in new[] { password + "x", password })
                {
                    site.Get(Filing);
                    var list = site.Name("LstArchivedProject");
                    // Choosing the project in the archived list is a postback of its own. The menu
                    // click that follows repeats the choice.
                    site.Post(new Dictionary<string, string> { { "__EVENTTARGET", list }, { list, code } });
                    // The menu's name comes from the list's by swapping the control id. Entry
                    // "0:0" should lead to the delete confirmation page.
                    site.Post(new Dictionary<string, string> { { "__EVENTTARGET", list.Replace("LstArchivedProject", "MnuProject") }, { "__EVENTARGUMENT", "0:0" }, { list, code } });
                    Assert.Contains("ConfirmDeleteProject.aspx", site.Html);
                    // The confirmation page is loaded directly with the code as its ProjectLabel
                    // query value, the way the browser would open it.
                    site.Get("Modules/Projects/WebUI/ConfirmDeleteProject.aspx?ProjectLabel=" + code);
                    var validate = Click(site, "ImgBtnValidate");
                    validate[site.Name("TxtPwd")] = typed;
                    site.Post(validate);
                    Assert.Equal(typed == password ? 0L : 1L, Count("select count(*) from BELVONIA_Projects where ProjectCode=@c", code));
                }
            }
        }

        [Fact]
        public void TheDataVisibilityPanelShowsEachTabOfTheInterveningPage()
        {
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Projects/WebUI/ProjectInterveningList.aspx");
                // The panel's menu must be on the page before its tabs are tried.
                Assert.Contains("DataVisibility1_MnuVisibility", site.Html);
                // Builds the menu's posted name from a filter box known to sit in the same
                // container, by replacing that box's id.
                var menu = site.Name("TxtMedicalStructFilterCorporateName").Replace("TxtMedicalStructFilterCorporateName", "MnuVisibility");
                // Maps each menu argument to the panel id that must appear after the postback.
                // Arguments 0:6 to 0:9 aren't tried here.
                var tabs = new Dictionary<string, string> { { "0:3", "PnlVisibilityWorkPlaces" }, { "0:4", "PnlVisibilitySectors" },
                    { "0:5", "PnlVisibilityPatients" }, { "0:10", "PnlVisibilityFollowUps" }, { "0:11", "PnlVisibilityEvents" }, { "0:12", "PnlDep" } };
                foreach (var tab in tabs)
                {
                    site.Post(new Dictionary<string, string> { { "__EVENTTARGET", menu }, { "__EVENTARGUMENT", tab.Key } });
                    // The closing quote after the id stops a longer id that merely starts with the
                    // expected one from counting as a match.
                    Assert.Contains("DataVisibility1_" + tab.Value + "\"", site.Html);
                }
            }
        }
        // ---------------------------------------------------------------- project people

        static Dictionary<string, string> Pick(Site site, string button, string list, string value)
        {
            var values = Click(site, button);
            values[site.Name(list)] = value;
            return values;
        }

        static string Actors(string project)
        {
            var rows = new List<string>();
            // Reads all rows through its own connection to Site.Db, because Site.Scalar returns
            // just one value.
            using (var c = new MySqlConnector.MySqlConnection(Site.Db))
            {
                c.Open();
                // Each row becomes "Actor:Role", sorted by actor and then role. Tests can
                // therefore search for pairs such as doctor + ":2", or for adjacent pairs in a
                // fixed order.
                var cmd = new MySqlConnector.MySqlCommand("select concat(Actor, ':', Role) from BELVONIA_ProjectActors where ProjectCode=@c order by Actor, Role", c);
                cmd.Parameters.AddWithValue("@c", project);
                using (var r = cmd.ExecuteReader()) while (r.Read()) rows.Add(r.GetString(0));
            }
            // Joins the rows with commas, for example "D...:2,S...:6". A project with no actors
            // gives the empty string.
            return string.Join(",", rows);
        }

        /// <summary>A doctor working in a medical structure (both with their address), as the
        /// Intervening, MedicalStruct and WorkPlaces screens leave them.</summary>
        static (string doctor, string structure) DoctorInStructure()
        {
            var doctor = Unique("D");
            var structure = Unique("S");
            // One address code is shared by the doctor's address, the structure's address and the
            // workplace row that links them.
            var adr = Unique("A");
            Site.Scalar("insert into Privetec_Intervening (InterveningKey, Name, FirstName, CreatedDate, CreatedBy) values (@d, concat('Doc', @d), 'Jean', now(), 'admin')", ("@d", doctor));
            // Both addresses are in Tunis. The export and filter tests later match "*Tunis"
            // against the address column.
            Site.Scalar("insert into Privetec_Addresses (FieldName, FieldCode, AdrCode, City, CreatedDate) values ('INTERVENING', @d, @a, 'Tunis', now())", ("@d", doctor), ("@a", adr));
            Site.Scalar("insert into BELVONIA_MedicalStructs (StructCode, CorporateName, CreatedDate) values (@s, concat('Clinique ', @s), now())", ("@s", structure));
            Site.Scalar("insert into Privetec_Addresses (FieldName, FieldCode, AdrCode, CorporateName, City, CreatedDate) values ('MEDICALSTRUCT', @s, @a, concat('Clinique ', @s), 'Tunis', now())", ("@s", structure), ("@a", adr));
            // The workplace links the doctor to the structure through FieldName 'MEDICALSTRUCT'
            // and the shared address code.
            Site.Scalar("insert into BELVONIA_WorkPlaces (InterveningKey, FieldName, FieldCode, AdrCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@d, 'MEDICALSTRUCT', @s, @a, now(), 'admin', now(), 'admin', now())", ("@d", doctor), ("@s", structure), ("@a", adr));
            return (doctor, structure);
        }

        /// <summary>A patient of the project, as the patient screens leave it.</summary>
        static string Patient(string project)
        {
            var patient = Unique("PT");
            // The patient's name is "Pat" plus its code, with ActivityFlagCode '1'. Tests look for
            // that name in the pages.
            Site.Scalar("insert into BELVONIA_Patients (ProjectCode, PatientCode, Name, FirstName, BirthDate, InscriptionDate, BeginTreatementDate, DateEndOfProgramm, ActivityFlagCode, CreatedDate, ModifiedDate, LastUpdate) values (@c, @p, concat('Pat', @p), 'X', now(), now(), now(), now(), '1', now(), now(), now())", ("@c", project), ("@p", patient));
            return patient;
        }

        /// <summary>
        /// Records that an actor takes care of a patient, by putting its key into the given column:
        /// DoctorKey, StructCode or EducatorKey. The column is joined into the SQL text because a
        /// column name can't be a parameter; each call here passes a fixed name.
        /// </summary>
        static void TakesCareOf(string project, string patient, string column, string actor)
        {
            // Each call gets a fresh responsibility key, so one patient can have several rows.
            Site.Scalar("insert into BELVONIA_PatientResponsibilities (ProjectCode, PatientCode, ResponsibilitieKey, " + column + ", BeginDate, CreatedDate, ModifiedDate, LastUpdate) values (@c, @p, @k, @a, now(), now(), now(), now())",
                ("@c", project), ("@p", patient), ("@k", Unique("R")), ("@a", actor));
        }

        [Fact]
        public void ProjectActorsMoveDoctorsAndTheirStructuresInAndOut()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = NewProject(site);
                var (doctor, structure) = DoctorInStructure();
                site.Get("Modules/Projects/WebUI/ProjectActors.aspx?ProjectCode=" + code);
                // The doctor must be offered on the actors page before being picked.
                Assert.Contains("Doc" + doctor, site.Html);
                // Adding the doctor also adds the structure it works in: the doctor with role 2
                // and the structure with role 6.
                site.Post(Pick(site, "ImgBtnInterveningSelectGauche", "LstIntrevening", doctor));
                Assert.Contains(doctor + ":2", Actors(code));
                Assert.Contains(structure + ":6", Actors(code));
                // The structure alone is removed from the selected units, while the doctor stays.
                site.Post(Pick(site, "ImgBtnSelectDroite", "LstSelectedUnit", structure));
                Assert.DoesNotContain(structure, Actors(code));
                // The structure is picked back from the unit list and returns with role 6.
                site.Post(Pick(site, "ImgBtnSelectGauche", "LstUnit", structure));
                Assert.Contains(structure + ":6", Actors(code));
                // Removing the doctor leaves no row for that doctor's key at all.
                site.Post(Pick(site, "ImgBtnInterveningSelectDroite", "LstDoctor", doctor));
                Assert.DoesNotContain(doctor, Actors(code));
            }
        }

        [Fact]
        public void AnActorWhoTakesCareOfPatientsCannotBeRemoved()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = NewProject(site);
                var (doctor, structure) = DoctorInStructure();
                site.Get("Modules/Projects/WebUI/ProjectActors.aspx?ProjectCode=" + code);
                site.Post(Pick(site, "ImgBtnInterveningSelectGauche", "LstIntrevening", doctor));
                var patient = Patient(code);
                // Responsibilities for both the doctor and the structure are recorded after they
                // joined. Each removal below is then expected to be refused.
                TakesCareOf(code, patient, "DoctorKey", doctor);
                TakesCareOf(code, patient, "StructCode", structure);
                site.Post(Pick(site, "ImgBtnInterveningSelectDroite", "LstDoctor", doctor));
                // The alert page after each removal attempt, and both rows still present below,
                // show that nothing was removed.
                Assert.Contains("MessageAlert.aspx", site.Html);
                site.Post(Pick(site, "ImgBtnSelectDroite", "LstSelectedUnit", structure));
                Assert.Contains("MessageAlert.aspx", site.Html);
                Assert.Contains(doctor + ":2", Actors(code));
                Assert.Contains(structure + ":6", Actors(code));
            }
        }

        [Fact]
        public void EducatorsAndCoordinatorsJoinAndLeaveTheProject()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = NewProject(site);
                var educator = Unique("E");
                // The educator is a bare intervener row. The same key is offered in both the
                // educator and the coordinator roles.
                Site.Scalar("insert into Privetec_Intervening (InterveningKey, Name, FirstName) values (@e, concat('Edu', @e), 'Paul')", ("@e", educator));
                site.Get("Modules/Projects/WebUI/EducatorCordinatorBySectors.aspx?ProjectCode=" + code);
                site.Post(Pick(site, "ImgBtnEducatorSelectGauche", "lstIntervening", educator));
                site.Post(Pick(site, "ImgBtnCordinatoorSelectGauche", "lstIntervening", educator));
                // Because Actors sorts by actor and then role, the two roles appear next to each
                // other as ":3" then ":4".
                Assert.Contains(educator + ":3," + educator + ":4", Actors(code));
                // Removing the coordinator role takes away only the ":4" row.
                site.Post(Pick(site, "ImgBtnCordinatoorSelectDroite", "LstCoordinator", educator));
                Assert.DoesNotContain(educator + ":4", Actors(code));
                // An educator who follows a patient stays.
                TakesCareOf(code, Patient(code), "EducatorKey", educator);
                // The educator role is now tied to a patient, so its removal must show the alert
                // and keep ":3".
                site.Post(Pick(site, "ImgBtnEducatorSelectDroite", "LstEducator", educator));
                Assert.Contains("MessageAlert.aspx", site.Html);
                Assert.Contains(educator + ":3", Actors(code));
            }
        }

        [Fact]
        public void ProjectHelpersOfAnIntervenerAreAddedAndRemoved()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = NewProject(site);
                var (doctor, _) = DoctorInStructure();
                var helper = Unique("H");
                Site.Scalar("insert into Privetec_Intervening (InterveningKey, Name, FirstName) values (@h, concat('Aide', @h), 'Marie')", ("@h", helper));
                // The helper also gets a user row, whose user name is its key in lower case.
                Site.Scalar("insert into BELVONIA_Users (UserName, InterveningKey, LanguageCode, ThemeCode, ProfileCode, LastTreatmentCode, IsConnected, IsActif, AccesCode) values (lower(@h), @h, 'FR', 'BLUE', 'ADMIN', '', 0, '1', '1')", ("@h", helper));
                // Re-runs the count every time it is called, so it can be checked after each post.
                Func<long> helpers = () => Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_ProjectHelpers where ProjectCode=@c and InterveningKey=@d and HelperKey=@h", ("@c", code), ("@d", doctor), ("@h", helper)));
                // The helper page is opened for one project and one intervener, both given in the
                // query string.
                site.Get("Modules/Projects/WebUI/ProjectHelperManagement.aspx?ProjectCode=" + code + "&InterveningKey=" + doctor);
                site.Post(Pick(site, "ImgBtnInterveningSelectGauche", "LstIntrevening", helper));
                Assert.Equal(1L, helpers());
                // After the add, the helper list must show the helper as an option whose label is
                // "Aide" + key.
                Assert.Matches("LstHelper[^>]*>\\s*<option value=\"" + helper + "\">Aide" + helper, site.Html);
                // Removing the helper from LstHelper deletes the row, and the count drops to 0.
                site.Post(Pick(site, "ImgBtnInterveningSelectDroite", "LstHelper", helper));
                Assert.Equal(0L, helpers());
            }
        }

        [Fact]
        public void AUserReplacementIsCreatedOnceAndShownInTheList()
        {
            var (a, b, c) = (Unique("I"), Unique("I"), Unique("I"));
            foreach (var key in new[] { a, b, c })
            {
                // Each key gets an intervener named "N" + key and a user row. These names are the
                // text the list and detail later show.
                Site.Scalar("insert into Privetec_Intervening (InterveningKey, Name, FirstName) values (@k, concat('N', @k), 'F')", ("@k", key));
                Site.Scalar("insert into BELVONIA_Users (UserName, InterveningKey, LanguageCode, ThemeCode, ProfileCode, LastTreatmentCode, IsConnected, IsActif, AccesCode) values (lower(@k), @k, 'FR', 'BLUE', 'ADMIN', '', 0, '1', '1')", ("@k", key));
            }
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Projects/WebUI/UserReplacementsNew.aspx");
                var who = site.Name("DrpInterveningName");
                // Choosing the replaced user is a postback before the save.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", who }, { who, a } });
                // The same pair (a replaced by b) is saved twice. The second save must report
                // "Exist data" and leave one row.
                for (var i = 0; i < 2; i++)
                {
                    var save = Click(site, "ImgBtnSave");
                    save[who] = a;
                    save[site.Name("DrpAccesName")] = b;
                    site.Post(save);
                }
                Assert.Contains("Exist data", site.Html);
                Assert.Equal(1L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_HeritageAcces where InterveningKey=@a and AccesKey=@b", ("@a", a), ("@b", b))));
                // A second replacement of the same user, for a second row.
                var second = Click(site, "ImgBtnSave");
                second[who] = a;
                second[site.Name("DrpAccesName")] = c;
                site.Post(second);

                site.Get("Modules/Projects/WebUI/UserReplacements.aspx");
                // The list is filtered on a's name, so only a's replacements are shown.
                var filter = Click(site, "ImgBtnFilter1");
                filter[site.Name("TxtFilterInterveningName")] = "N" + a;
                site.Post(filter);
                Assert.Contains("N" + b + " F", site.Html);
                // Each row must carry an edit image button with the title "Modifier".
                Assert.Matches("<input[^>]*\\$ImgBtnEdit\"[^>]*title=\"Modifier", site.Html);
                // A click on either row shows it in the detail.
                foreach (var n in new[] { 1, 0 })
                {
                    // Which replacement a row holds is read from its text, not assumed from its
                    // position. The detail must then show that replacement's name.
                    var replacing = ClickRow(site, "GVUsers", n).Contains("N" + b + " F") ? b : c;
                    Assert.Matches("UserReplacementDetail1_lstData_ctl00_LblDataAccesName_0\"[^>]*>N" + replacing + " F<", site.Html);
                }
            }
        }

        // ---------------------------------------------------------------- current project header

        /// <summary>A project with a two-step action plan (days 7 and 14) and three patients.</summary>
        static string ProjectWithPlan(Site site)
        {
            var code = NewProject(site);
            // Two actions, with sequence and code 1 and 2. TimingDeadLineCode is i * 7, which
            // gives 7 and 14.
            for (var i = 1; i <= 2; i++)
                Site.Scalar("insert into BELVONIA_Actions (ProjectCode, ActionCode, ActionLabel, SequenceAction, TimingModeCode, TimingDeadLineCode, RoleSourceCode, RoleDestinationCode, TimingFrequencyCode, ActivityFlagCode, CreatedDate, ModifiedDate, LastUpdate) values (@c, @i, concat('Action ', @i), @i, '1', @i * 7, '2', '5', '1', '1', now(), now(), now())", ("@c", code), ("@i", i));
            // Three patients, each with ActivityFlagCode '1'.
            for (var i = 0; i < 3; i++) Patient(code);
            return code;
        }

        /// <summary>Opens the action plan, chooses the project in its header and clicks an entry of
        /// the header's menu (0:0 forms, 0:1 follow-ups).</summary>
        static void HeaderMenu(Site site, string code, string entry)
        {
            site.Get("Modules/Projects/WebUI/Actions.aspx");
            var project = site.Name("DrpProject");
            // Choosing the project is a postback before the menu click. The menu's name comes from
            // the project list's by swapping the id.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", project }, { project, code } });
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", project.Replace("DrpProject", "MnuActionPlans") }, { "__EVENTARGUMENT", entry }, { project, code } });
        }

        [Fact]
        public void TheHeaderGeneratesAFollowUpForEveryPatientAndAction()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = ProjectWithPlan(site);
                HeaderMenu(site, code, "0:1");
                // One follow-up per patient and action: 3 patients × 2 actions = 6.
                Assert.Equal(6L, Count("select count(*) from BELVONIA_FollowUps where ProjectCode=@c", code));
                // All three follow-ups of action 2 fall 14 days after today, matching its deadline
                // code.
                Assert.Equal(3L, Count("select count(*) from BELVONIA_FollowUps where ProjectCode=@c and ActionCode='2' and date(FollowupDate) = curdate() + interval 14 day", code));
                // Generating a second time must leave the count at 6, with no duplicates.
                HeaderMenu(site, code, "0:1");
                Assert.Equal(6L, Count("select count(*) from BELVONIA_FollowUps where ProjectCode=@c", code));
            }
        }

        [Fact]
        public void TheHeaderGeneratesAFormHeaderForEveryAction()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = ProjectWithPlan(site);
                HeaderMenu(site, code, "0:0");
                // The short label of each form starts with parameter '04'. The form for action 2
                // is expected as that prefix + " 2".
                var prefix = (string)Site.Scalar("select Value from Privetec_Parameters where Code='04'");
                Assert.Equal("Action 2", (string)Site.Scalar("select FormLabel from BELVONIA_FormHeaders where ProjectCode=@c and FormCode='2' and ReducedLabel=@r", ("@c", code), ("@r", prefix + " 2")));
                // Both actions must come out with FormCode equal to SequenceAction, so each action
                // is tied to its own form.
                Assert.Equal(2L, Count("select count(*) from BELVONIA_Actions where ProjectCode=@c and FormCode=SequenceAction", code));
            }
        }

        [Fact]
        public void GenerationAsksFirstOverDesignedFormsAndIsRefusedOnceFormsAreFilled()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = ProjectWithPlan(site);
                // A designed form detail for form 1 makes follow-up generation ask for
                // confirmation first. Nothing is confirmed here, so no follow-ups exist.
                Site.Scalar("insert into BELVONIA_FormDetails (ProjectCode, FormCode, SequenceArea, QuestionCode) values (@c, '1', 1, 'Q1')", ("@c", code));
                HeaderMenu(site, code, "0:1");
                Assert.Contains("MessageConfirmation.aspx", site.Html);
                Assert.Equal(0L, Count("select count(*) from BELVONIA_FollowUps where ProjectCode=@c", code));

                // Filled form data for form 1 makes form generation refused outright: the alert
                // shows and no form headers are written.
                Site.Scalar("insert into BELVONIA_FormDataHeaders (ProjectCode, PatientCode, FormCode) values (@c, 'X', '1')", ("@c", code));
                HeaderMenu(site, code, "0:0");
                Assert.Contains("MessageAlert.aspx", site.Html);
                Assert.Equal(0L, Count("select count(*) from BELVONIA_FormHeaders where ProjectCode=@c", code));
            }
        }

        // ---------------------------------------------------------------- edit, visibility, exports

        static bool Locked(Site site, string list)
        {
            // Matches a select whose name ends with the list id and whose disabled attribute comes
            // after the name. If the page wrote the attributes in another order, this would read
            // as unlocked.
            return Regex.IsMatch(site.Html, "<select[^>]*name=\"[^\"]*" + list + "\"[^>]*disabled=\"disabled\"");
        }

        static void Edit(Site site, string code)
        {
            site.Get(Projects);
            var filter = Click(site, "ImgBtnFilter0");
            filter[site.Name("TxtFilterProjectCode")] = code;
            site.Post(filter);
            var list = site.Name("TxtFilterProjectCode").Replace("TxtFilterProjectCode", "");
            // Selects the first grid row ("Select$0"), which is this project's row once the list
            // is filtered. The edit page, loaded next in the same session, opens on it.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", list + "GVProjects" }, { "__EVENTARGUMENT", "Select$0" }, { site.Name("TxtFilterProjectCode"), code } });
            site.Get("Modules/Projects/WebUI/ProjectsEdit.aspx");
            // The edit page must hold the code as a field value before the test goes on.
            Assert.Contains("value=\"" + code + "\"", site.Html);
        }

        [Fact]
        public void EditLocksTheTimingOnceActionsExistAndTheProportioningOnceFollowUpsExist()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = NewProject(site);
                // Saved without a picture (the browser's empty file part), then with one.
                foreach (var logo in new[] { null, new byte[] { 137, 80, 78, 71 } })
                {
                    Edit(site, code);
                    var save = Click(site, "ImgBtnSave");
                    // logo?.Length is null on the first pass, so the label becomes "Renamed "; on
                    // the second pass it becomes "Renamed 4".
                    save[site.Name("TxtProjectLabel")] = "Renamed " + logo?.Length;
                    if (logo == null) site.Post(save);
                    else site.Post(save, (site.Name("Upload"), "logo.png", logo));
                    Assert.Equal("Renamed " + logo?.Length, (string)Site.Scalar("select ProjectLabel from BELVONIA_Projects where ProjectCode=@c", ("@c", code)));
                    Assert.Equal(logo == null ? 0L : 4L, Count("select length(Logo) from BELVONIA_Projects where ProjectCode=@c", code));
                    Assert.Equal("1 4 3 10", Quantities(code));  // the offered project keeps its quantities
                }
                Edit(site, code);
                // With no actions and no follow-ups, neither list is locked.
                Assert.False(Locked(site, "DrpTimingFrequency"));
                Assert.False(Locked(site, "DrpProportioningType"));
                // One action locks the timing frequency but not the proportioning type.
                Site.Scalar("insert into BELVONIA_Actions (ProjectCode, ActionCode, ActionLabel, SequenceAction, TimingModeCode, ActivityFlagCode, CreatedDate, ModifiedDate, LastUpdate) values (@c, '1', 'Action 1', 1, '1', '1', now(), now(), now())", ("@c", code));
                Edit(site, code);
                Assert.True(Locked(site, "DrpTimingFrequency"));
                Assert.False(Locked(site, "DrpProportioningType"));
                // A follow-up also locks the proportioning type.
                Site.Scalar("insert into BELVONIA_FollowUps (ProjectCode, ActionCode, PatientCode) values (@c, '1', 'X')", ("@c", code));
                Edit(site, code);
                Assert.True(Locked(site, "DrpProportioningType"));
            }
        }

        [Fact]
        public void SavingAnEditedProjectTracesTheOldLabelAgainstTheNew()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = NewProject(site);
                Edit(site, code);
                var save = Click(site, "ImgBtnSave");
                save[site.Name("TxtProjectLabel")] = "Renamed";
                site.Post(save);
                // The trace of type '2' must contain the old label, "-->", and the new label, for
                // example "Projet P1A2B3C4D-->Renamed".
                Assert.Contains("Projet " + code + "-->Renamed", (string)Site.Scalar("select TraceValue from Privetec_Traces where ProjectCode=@c and TraceTypeCode='2'", ("@c", code)));
            }
        }

        [Fact]
        public void AUnitAddedFromTheEditKeepsTheProjectsOtherChoices()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = NewProject(site);
                // Snapshot of the other choices, re-read after the save to show they didn't
                // change.
                Func<string> choices = () => (string)Site.Scalar("select concat_ws(' ', ProductCode, ProjectManagerCode, ProportioningType, TimingFrequencyCode, FormatProduct) from BELVONIA_Projects where ProjectCode=@c", ("@c", code));
                var before = choices();
                Edit(site, code);
                // "New" in the unit list opens the small referential panel; the unit is added there.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpProprtioningUnit") }, { site.Name("DrpProprtioningUnit"), "NEW" } });
                var unit = Unique("Unit ");
                // The new unit's label is typed in the small panel and saved with its own button,
                // before the project itself is saved.
                var add = Click(site, "ImgBtnReferencielSave");
                add[site.Name("TxtLabel")] = unit;
                site.Post(add);
                // The code given to the new unit is looked up by its unique label. The project
                // must then carry that code as its unit.
                var added = (string)Site.Scalar("select Code from Privetec_Referenciels where KeyWord='PROPORTIONINGUNIT' and Label=@l", ("@l", unit));
                site.Post(Click(site, "ImgBtnSave"));
                Assert.Equal(added, (string)Site.Scalar("select ProportioningUnit from BELVONIA_Projects where ProjectCode=@c", ("@c", code)));
                Assert.Equal(before, choices());
            }
        }

        [Fact]
        public void CancellingANewUnitKeepsTheProjectsFormat()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = NewProject(site);
                // the project's format comes after another one in the list
                var format = Unique("Zz Format ");
                // Two formats are seeded, one starting "Aa" and one "Zz". The project gets the
                // "Zz" one, so it is not the first in the list.
                foreach (var f in new[] { Unique("Aa Format "), format })
                    Site.Scalar("insert into Privetec_Referenciels (KeyWord, Code, Label, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values ('FORMATPRODUCT', @f, @f, now(), 'admin', now(), 'admin', now())", ("@f", f));
                Site.Scalar("update BELVONIA_Projects set FormatProduct=@f where ProjectCode=@c", ("@f", format), ("@c", code));
                Edit(site, code);
                // Opening the unit's new-item panel and cancelling it posts back twice before the
                // save. The format chosen must survive both.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpProprtioningUnit") }, { site.Name("DrpProprtioningUnit"), "NEW" } });
                site.Post(Click(site, "ImgBtnReferencielCancel"));
                site.Post(Click(site, "ImgBtnSave"));
                Assert.Equal(format, (string)Site.Scalar("select FormatProduct from BELVONIA_Projects where ProjectCode=@c", ("@c", code)));
            }
        }

        [Fact]
        public void TheVisibilityPanelShowsTheChosenProjectsDataOfTheSelectedIntervener()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = NewProject(site);
                var (doctor, structure) = DoctorInStructure();
                // The doctor is made an actor with role 2 directly, without using the actors page.
                Site.Scalar("insert into BELVONIA_ProjectActors (ProjectCode, Actor, Role, CreatedDate, ModifiedDate, LastUpdate) values (@c, @d, '2', now(), now(), now())", ("@c", code), ("@d", doctor));
                var patient = Patient(code);
                TakesCareOf(code, patient, "DoctorKey", doctor);
                site.Get("Modules/Projects/WebUI/ProjectInterveningList.aspx");
                var project = site.Name("DrpProject");
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", project }, { project, code } });
                Assert.Contains("Doc" + doctor, site.Html);
                // The intervener grid's name comes from the header list's by swapping
                // "ProjectHeader1$DrpProject". Its first row is selected.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", project.Replace("ProjectHeader1$DrpProject", "ProjectInterveningList1$GVProjectIntervening") }, { "__EVENTARGUMENT", "Select$0" } });
                var menu = project.Replace("ProjectHeader1$DrpProject", "DataVisibility1$MnuVisibility");
                // Tab 0:3 must show the doctor's structure and tab 0:5 the patient that doctor
                // takes care of.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", menu }, { "__EVENTARGUMENT", "0:3" } });
                Assert.Contains("Clinique " + structure, site.Html);
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", menu }, { "__EVENTARGUMENT", "0:5" } });
                Assert.Contains("Pat" + patient, site.Html);
                // exported with the sector and address filters typed, each filter under its own heading
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", menu }, { "__EVENTARGUMENT", "0:3" } });
                var filter = Click(site, "ImgBtnMedicalStructFilter1");
                // The sector box gets "*" and the address box "*Tunis". The export is expected to
                // repeat these values in its filter row.
                filter[site.Name("TxtMedicalStructFilterSector")] = "*";
                filter[site.Name("TxtMedicalStructFilterAddressComplete")] = "*Tunis";
                site.Post(filter);
                // The backslash in the name passed to Click is kept as written.
                site.Post(Click(site, "DataVisibility1\\$ImgBtnExport"));
                var sheet = site.GetFile(site.ExportExcel());
                // The sheet must list the headings ending in "Adr". Next comes a row in which only
                // the fourth and fifth cells carry the typed filters.
                Assert.Contains("<th>Adr</th></tr><tr><td></td><td></td><td></td><td>*</td><td>*Tunis</td></tr>", sheet);
                // The data row has five cells: the structure's name first and an address ending in
                // Tunis last.
                Assert.Matches("<tr><td>Clinique " + structure + "</td><td>[^<]*</td><td>[^<]*</td><td>[^<]*</td><td>[^<]*Tunis</td></tr>", sheet);
            }
        }

        [Fact]
        public void TheWorkPlacesFilterBoxOverTheAddressColumnFiltersOnTheAddress()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = NewProject(site);
                var (doctor, structure) = DoctorInStructure();
                Site.Scalar("insert into BELVONIA_ProjectActors (ProjectCode, Actor, Role, CreatedDate, ModifiedDate, LastUpdate) values (@c, @d, '2', now(), now(), now())", ("@c", code), ("@d", doctor));
                site.Get("Modules/Projects/WebUI/ProjectInterveningList.aspx");
                var project = site.Name("DrpProject");
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", project }, { project, code } });
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", project.Replace("ProjectHeader1$DrpProject", "ProjectInterveningList1$GVProjectIntervening") }, { "__EVENTARGUMENT", "Select$0" } });
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", project.Replace("ProjectHeader1$DrpProject", "DataVisibility1$MnuVisibility") }, { "__EVENTARGUMENT", "0:3" } });
                // the boxes stand in the grid's column order: the fifth is over "Adr", the address
                var panel = site.Html.Substring(site.Html.IndexOf("PnlFilterMedicalStruct"));
                var boxes = Regex.Matches(panel.Substring(0, panel.IndexOf("GVMedicalStruct")), "<input type=\"text\"[^>]*name=\"([^\"]*)\"");
                // Checks that "Adr" is the grid's last heading. By the order above, box index 4
                // (the fifth) stands over it.
                Assert.Matches(">Adr</a></th>\\s*</tr>", site.Html);
                var filter = Click(site, "ImgBtnMedicalStructFilter1");
                // The address filter is posted under the fifth box's own name, not one built from
                // an assumed id.
                filter[boxes[4].Groups[1].Value] = "*Tunis";
                site.Post(filter);
                Assert.Contains("Clinique " + structure, site.Html);
            }
        }

        [Fact]
        public void TheInterveningListShowsTheDoctorsOfTheChosenSector()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = NewProject(site);
                var doctors = new List<(string doctor, string sector)>();
                for (int i = 0; i < 2; i++)
                {
                    var (doctor, structure) = DoctorInStructure();
                    var sector = Unique("G");
                    // Each doctor gets its own sector, set on its structure's address.
                    Site.Scalar("insert into BELVONIA_GeographicalSectors (SectorCode, Label) values (@g, concat('Secteur ', @g))", ("@g", sector));
                    Site.Scalar("update Privetec_Addresses set GeographicalSectorCode=@g where FieldCode=@s", ("@g", sector), ("@s", structure));
                    Site.Scalar("insert into BELVONIA_ProjectActors (ProjectCode, Actor, Role, CreatedDate, ModifiedDate, LastUpdate) values (@c, @d, '2', now(), now(), now())", ("@c", code), ("@d", doctor));
                    var patient = Patient(code);
                    // Here the responsibility key is the patient code, and the row names both the
                    // doctor and the structure.
                    Site.Scalar("insert into BELVONIA_PatientResponsibilities (ProjectCode, PatientCode, ResponsibilitieKey, DoctorKey, StructCode, BeginDate, CreatedDate, ModifiedDate, LastUpdate) values (@c, @p, @p, @d, @s, now(), now(), now(), now())",
                        ("@c", code), ("@p", patient), ("@d", doctor), ("@s", structure));
                    doctors.Add((doctor, sector));
                }
                site.Get("Modules/Projects/WebUI/ProjectInterveningList.aspx");
                var project = site.Name("DrpProject");
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", project }, { project, code } });
                foreach (var (doctor, sector) in doctors)
                {
                    var drp = site.Name("DrpGeographicalSector");
                    // Each sector must be offered in the list, labelled "Secteur " + code.
                    Assert.Contains("<option value=\"" + sector + "\">Secteur " + sector + "<", site.Html);
                    site.Post(new Dictionary<string, string> { { "__EVENTTARGET", drp }, { drp, sector } });
                    foreach (var other in doctors)
                        Assert.Equal(other.doctor == doctor, site.Html.Contains("Doc" + other.doctor));
                }
            }
        }

        [Fact]
        public void TheWorkPlaceDetailFollowsTheWorkPlaceChosen()
        {
            var (doctor, first) = DoctorInStructure();
            var (other, second) = DoctorInStructure();
            // Moves the second doctor's workplace to the first doctor. The first doctor then works
            // in two structures.
            Site.Scalar("update BELVONIA_WorkPlaces set InterveningKey=@d where InterveningKey=@o", ("@d", doctor), ("@o", other));
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Projects/WebUI/WorkPlaces.aspx");
                var filter = Click(site, "ImgBtnFilter1");
                filter[site.Name("TxtFilterInterveningName")] = "Doc" + doctor;
                site.Post(filter);
                foreach (var n in new[] { 1, 0 })
                {
                    // The row's text decides which structure it holds, so the test doesn't depend
                    // on the grid's order.
                    var structure = ClickRow(site, "GVWorkPlaces", n).Contains("Clinique " + first) ? first : second;
                    // Looks only at the page from the detail control on, so the grid's own rows
                    // don't count.
                    var detail = site.Html.Substring(site.Html.IndexOf("WorkPlaceDetail1"));
                    Assert.Contains("Clinique " + structure, detail);
                    Assert.DoesNotContain("Clinique " + (structure == first ? second : first), detail);
                }
            }
        }

        [Fact]
        public void TheKeyWordSearchOfANewQuestionListsTheReferencesAndAClickedRowTakesItsBoxState()
        {
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Projects/WebUI/QuestionLibraryNew.aspx");
                // Response type "5" is chosen by a postback before the key-word search is run.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpResponseType") }, { site.Name("DrpResponseType"), "5" } });
                site.Post(Click(site, "ImgBtnKeyWordSearch"));
                // Every box ticked, then a click on the second row, whose box the page shows unticked.
                var all = Regex.Match(site.Html, "name=\"([^\"]*GVResults\\$ctl01\\$chkSelectAll)\"").Groups[1].Value;
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", all }, { all, "on" } });
                // Reads the text of the cell after the first data row's box (ctl02), which stays
                // ticked.
                var first = Regex.Match(site.Html, "GVResults_ctl02_chkSelect_0\"[^>]*/></td><td[^>]*>([^<]*)<").Groups[1].Value;
                // ClickRow returns the clicked row's text. Trimming it gives the value to look for
                // among the options.
                var second = ClickRow(site, "GVResults", 1).Trim();
                site.Post(Click(site, "ImgBtnSaveSerachKeyWord"));
                // The saved choices must include the first reference and leave out the clicked
                // one.
                var choices = Regex.Match(site.Html, "lstChoice\"[^>]*>(.*?)</select>", RegexOptions.Singleline).Groups[1].Value;
                Assert.Contains(">" + first + "</option>", choices);
                Assert.DoesNotContain(">" + second + "</option>", choices);
            }
        }

        [Theory]
        [InlineData("Projects.aspx")]
        [InlineData("UserReplacements.aspx")]
        [InlineData("ProjectInterveningList.aspx")]
        public void ListExportsHandOverToTheExportOptions(string page)
        {
            using (var site = new Site())
            {
                site.SignIn();
                // Only the intervener list needs a project, so one is created for that page alone.
                var code = page == "ProjectInterveningList.aspx" ? NewProject(site) : null;
                site.Get("Modules/Projects/WebUI/" + page);
                if (code != null)
                {
                    // The interveners of a project chosen in the header (its manager at least).
                    var project = site.Name("DrpProject");
                    site.Post(new Dictionary<string, string> { { "__EVENTTARGET", project }, { project, code } });
                }
                site.Post(Click(site, "ImgBtnExport"));
                // The export hands over to the export options page. Site.ExportExcel must then
                // return a non-empty result.
                Assert.Contains("Modules/Editions/WebUI/ExportOption.aspx", site.Html);
                Assert.NotEqual("", site.ExportExcel());
            }
        }
    }
}
