/*
 * Exercises the Users module through the Administration screens. It covers the user list, new-user
 * and edit pages, profile and project authorisations, the connected-users list, a user's own
 * theme, language and password, and the export buttons. Helpers build profiles, users and
 * intervening parties directly in the database with unique names, so tests do not see one
 * another's rows. Click and Event build the posted values, which Site.Post lays over the fields
 * read from the current page. Most tests act as the administrator, then check the database or sign
 * in again as the user to see the effect on menus.
 */
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using Xunit;

namespace CallCenter.Tests
{
    /// <summary>Users module (Administration menu): users, profile and project authorisations,
    /// connected users, own theme, language and password, list exports.</summary>
    public class UsersTests
    {
        /// <summary>
        /// These prefixes are the posted names of the user controls on each screen, with the master
        /// page's content areas in front.
        /// </summary>
        const string List = "ctl00$Cph2$UserList1$";
        const string Auth = "ctl00$Cph2$AuthorizationList1$";
        const string Profiles = "ctl00$Cph1$ProfileList1$";
        const string Connected = "ctl00$Cph1$ConnectionManagement1$";
        /// <summary>
        /// The password change control is posted without a master-page prefix.
        /// </summary>
        const string Password = "UserChangePassword1$ChangePassword$ChangePasswordContainerID$";

        /// <summary>
        /// Builds an image-button click (.x and .y) plus extra control values. A later value for
        /// the same name replaces an earlier one, including the click pair.
        /// </summary>
        static Dictionary<string, string> Click(string button, params (string, string)[] values)
        {
            var form = new Dictionary<string, string> { { button + ".x", "3" }, { button + ".y", "3" } };
            foreach (var v in values) form[v.Item1] = v.Item2;
            return form;
        }

        /// <summary>
        /// Builds the pair that an ASP.NET postback script sends: the control that raised the event
        /// and its argument, such as "Sort$UserName" or "Select$0" for a grid.
        /// </summary>
        static Dictionary<string, string> Event(string target, string argument = "", params (string, string)[] values)
        {
            var form = new Dictionary<string, string> { { "__EVENTTARGET", target }, { "__EVENTARGUMENT", argument } };
            foreach (var v in values) form[v.Item1] = v.Item2;
            return form;
        }

        /// <summary>
        /// Gives the prefix plus 8 hex digits of a new GUID, such as p3fa91c0e.
        /// </summary>
        static string Unique(string prefix) { return prefix + Guid.NewGuid().ToString("N").Substring(0, 8); }

        /// <summary>A profile (PROFILE referenciel) whose rows give the given authorisation on the
        /// given treatments and DESABLED on every other one.</summary>
        static string CreateProfile(params (string treatment, string authorization)[] rights)
        {
            // The profile must exist as a PROFILE code so the screens can list and choose it.
            var profile = Unique("p");
            Site.Scalar("insert into Privetec_Referenciels (KeyWord, Code, Label) values ('PROFILE', @c, @c)", ("@c", profile));
            // Every treatment starts as DESABLED. Distinct gives one row per module and treatment
            // pair, so the updates below touch a single row per treatment.
            Site.Scalar("insert into BELVONIA_TreatmentAuthorizations (ProfileCode, ModuleCode, TreatmentCode, AuthorizationCode) select distinct @p, ModuleCode, TreatmentCode, 'DESABLED' from Privetec_Treatments", ("@p", profile));
            foreach (var r in rights)
                Site.Scalar("update BELVONIA_TreatmentAuthorizations set AuthorizationCode = @a where ProfileCode = @p and TreatmentCode = @t", ("@p", profile), ("@t", r.treatment), ("@a", r.authorization));
            return profile;
        }

        /// <summary>A user of the given profile, known by the given intervening party.</summary>
        static string CreateUserOf(string profile, string password, string interveningKey = "1")
        {
            // With no rights given, CreateUser writes no authorisation rows, and the user is then
            // moved onto the profile built by the caller.
            var user = Site.CreateUser(password);
            Site.Scalar("update BELVONIA_Users set ProfileCode = @p, InterveningKey = @k where UserName = @u", ("@p", profile), ("@k", interveningKey), ("@u", user));
            return user;
        }

        /// <summary>An intervening party with a numeric key, as the counters give them (the find
        /// screen's query leaves out keys equal to 0, which a key of letters is for MariaDB).</summary>
        static string CreateIntervening(string name)
        {
            // Builds a numeric key: "9" followed by the GUID's first 8 bytes modulo 10^14. For
            // example, a remainder of 123 gives "9123". The leading 9 keeps it from being 0 or
            // starting with a zero, and it has at most 15 digits.
            var key = "9" + BitConverter.ToUInt64(Guid.NewGuid().ToByteArray(), 0) % 100000000000000UL;
            Site.Scalar("insert into Privetec_Intervening (InterveningKey, Name, FirstName, FunctionCode) values (@k, @n, 'Test', '1')", ("@k", key), ("@n", name));
            return key;
        }

        static void SelectUserInList(Site site, string user)
        {
            site.Get("Modules/Users/WebUI/User.aspx");
            // Filtering on the user's name puts that user in the first row, which Select$0 then
            // selects.
            site.Post(Click(List + "ImgBtnFilter1", (List + "TxtFilterUserName", user)));
            site.Post(Event(List + "GVUsers", "Select$0"));
        }

        static List<string> Options(string html, string selectName)
        {
            var result = new List<string>();
            // The select is found by its exact posted name. When it is missing, the list comes
            // back empty rather than throwing.
            var select = Regex.Match(html, "<select[^>]*name=\"" + Regex.Escape(selectName) + "\"[^>]*>(.*?)</select>", RegexOptions.Singleline);
            foreach (Match m in Regex.Matches(select.Groups[1].Value, "value=\"([^\"]*)\""))
                result.Add(m.Groups[1].Value);
            return result;
        }

        // ---------------------------------------------------------------- job 1: users

        [Fact]
        public void UserListFiltersSortsAndShowsTheSelectedUsersDetail()
        {
            // A profile with every treatment DESABLED, used only so that filtering on it lists
            // exactly these two users.
            var profile = CreateProfile();
            var a = CreateUserOf(profile, "Pw#1");
            var b = CreateUserOf(profile, "Pw#1");
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Users/WebUI/User.aspx");
                site.Post(Click(List + "ImgBtnFilter1", (List + "TxtFilterProfile", profile)));
                Assert.Contains(">" + a + "<", site.Html);
                Assert.Contains(">" + b + "<", site.Html);
                // The administrator has another profile, so the filter leaves it out.
                Assert.DoesNotContain(">admin<", site.Html);
                // Each click on the header turns the order over.
                site.Post(Event(List + "GVUsers", "Sort$UserName"));
                // The grid is found by its rendered id, which uses underscores where the posted
                // name has dollars, and only text after it is searched.
                var grid = site.Html.Substring(site.Html.IndexOf(List.Replace("$", "_") + "GVUsers"));
                // Whichever user comes later after the first sort must come first after the second
                // sort.
                var second = grid.IndexOf(">" + a + "<") < grid.IndexOf(">" + b + "<") ? b : a;
                site.Post(Event(List + "GVUsers", "Sort$UserName"));
                grid = site.Html.Substring(site.Html.IndexOf(List.Replace("$", "_") + "GVUsers"));
                // The second sort on the same column reversed the order.
                Assert.True(grid.IndexOf(">" + second + "<") < grid.IndexOf(">" + (second == a ? b : a) + "<"));
                // Row index 1 is now the other user, whose name the detail panel must then show.
                site.Post(Event(List + "GVUsers", "Select$1"));
                Assert.Matches("LblDataUserName[^\"]*\"[^>]*>" + (second == a ? b : a) + "<", site.Html);
            }
        }

        [Fact]
        public void NewUserPicksItsInterveningPartyAndSignsInWithItsProfilesMenus()
        {
            var name = Unique("Dupont");
            var key = CreateIntervening(name);
            // The profile gets VISU on 0204 only, which is used later to check the new user's
            // menu.
            var profile = CreateProfile(("0204", "VISU"));
            var user = Unique("u");
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Users/WebUI/UserNew.aspx");
                // The find button leaves the new-user page for the intervening search page.
                site.Post(Click("UserNew1$ImgBtnFind"));
                Assert.Contains("InterveningFind.aspx", site.Url.AbsolutePath);
                site.Post(Click("InterveningFind1$ImgBtnSearch", ("InterveningFind1$TxtFindName", name)));
                // The first result's select box is used; the unique name makes it the only result.
                var check = Regex.Match(site.Html, "name=\"(InterveningFind1\\$GVResults[^\"]*chkSelect)\"").Groups[1].Value;
                // Accepting carries the chosen party back to the new-user page, which must then
                // show its name.
                site.Post(Click("InterveningFind1$ImgBtnAccepted", (check, "on")));
                Assert.Contains("UserNew.aspx", site.Url.AbsolutePath);
                Assert.Contains(name, site.Html);
                site.Post(Click("UserNew1$ImgBtnSave", ("UserNew1$TxtUsername", user), ("UserNew1$TxtPassword", "New#2026"),
                    ("UserNew1$TxtConfirmPassword", "New#2026"), ("UserNew1$DrpProfile", profile), ("UserNew1$TxtComment", "typed")));
            }
            Assert.Equal(key, Site.Scalar("select InterveningKey from BELVONIA_Users where UserName = @u", ("@u", user)));
            Assert.Equal(profile, Site.Scalar("select ProfileCode from BELVONIA_Users where UserName = @u", ("@u", user)));
            // Saving also gives the new party an access row that points to itself.
            Assert.Equal(1L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_HeritageAcces where InterveningKey = @k and AccesKey = @k", ("@k", key))));
            using (var site = new Site())
            {
                site.SignIn(user, "New#2026");
                Assert.EndsWith("/Default.aspx", site.Url.AbsolutePath);
                site.Get("Modules/Users/WebUI/User.aspx");
                Assert.Contains("Modules/Users/WebUI/User.aspx", site.Html);
                // With only that treatment granted, the menu links the user list but not the
                // authorisation screen.
                Assert.DoesNotContain("Modules/Users/WebUI/Authorization.aspx", site.Html);
            }
        }

        /// <summary>
        /// Two sessions search at the same time, and the party picked in one must not be replaced
        /// by the other's search.
        /// </summary>
        [Fact]
        public void PickedInterveningPartyStaysWhileAnotherUserSearches()
        {
            var mine = Unique("Martin");
            var theirs = Unique("Bernard");
            CreateIntervening(mine);
            CreateIntervening(theirs);
            using (var site = new Site())
            using (var other = new Site())
            {
                site.SignIn();
                other.SignIn();
                site.Get("Modules/Users/WebUI/UserNew.aspx");
                site.Post(Click("UserNew1$ImgBtnFind"));
                site.Post(Click("InterveningFind1$ImgBtnSearch", ("InterveningFind1$TxtFindName", mine)));
                var check = Regex.Match(site.Html, "name=\"(InterveningFind1\\$GVResults[^\"]*chkSelect)\"").Groups[1].Value;
                site.Post(Click("InterveningFind1$ImgBtnAccepted", (check, "on")));
                Assert.Contains(mine, site.Html);
                other.Get("Modules/Users/WebUI/UserNew.aspx");
                other.Post(Click("UserNew1$ImgBtnFind"));
                other.Post(Click("InterveningFind1$ImgBtnSearch", ("InterveningFind1$TxtFindName", theirs)));
                // Reopening the new-user page in the first session still shows its own pick and
                // not the other session's.
                site.Get("Modules/Users/WebUI/UserNew.aspx");
                Assert.Contains(mine, site.Html);
                Assert.DoesNotContain(theirs, site.Html);
            }
        }

        [Fact]
        public void NewUserWithATakenNameIsRefused()
        {
            var taken = CreateUserOf(CreateProfile(), "Pw#1");
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Users/WebUI/UserNew.aspx");
                site.Post(Click("UserNew1$ImgBtnFind"));
                // Any existing party will do here; the save must fail on the name, not on the
                // party.
                site.Post(Click("InterveningFind1$ImgBtnSearch", ("InterveningFind1$TxtFindName", "Administrateur")));
                var check = Regex.Match(site.Html, "name=\"(InterveningFind1\\$GVResults[^\"]*chkSelect)\"").Groups[1].Value;
                site.Post(Click("InterveningFind1$ImgBtnAccepted", (check, "on")));
                site.Post(Click("UserNew1$ImgBtnSave", ("UserNew1$TxtUsername", taken), ("UserNew1$TxtPassword", "Other#1"),
                    ("UserNew1$TxtConfirmPassword", "Other#1"), ("UserNew1$DrpProfile", "ADMIN")));
                // The refusal is shown on the page under the taken name.
                Assert.Contains(taken + " existe", site.Html);
            }
            // The existing row keeps the intervening key it was created with, so the refused save
            // changed nothing.
            Assert.Equal("1", Site.Scalar("select InterveningKey from BELVONIA_Users where UserName = @u", ("@u", taken)));
            using (var site = new Site())
            {
                // The taken user's old password still signs in, so the account was not overwritten
                // either.
                site.SignIn(taken, "Pw#1");
                Assert.EndsWith("/Default.aspx", site.Url.AbsolutePath);
            }
        }

        [Fact]
        public void EditSavesTheSelectedUser()
        {
            var user = CreateUserOf(CreateProfile(), "Pw#1");
            using (var site = new Site())
            {
                site.SignIn();
                SelectUserInList(site, user);
                // This menu postback with argument "0:1" asks to edit the selected user. The page
                // answers with a script that opens the edit page for that user name.
                site.Post(Event(List + "MUsers", "0:1"));
                Assert.Contains("UserEdit.aspx?UserName=" + user, site.Html);
                site.Get("Modules/Users/WebUI/UserEdit.aspx?UserName=" + user);
                Assert.Contains("value=\"" + user + "\"", site.Html);
                // The edit saves the comment and theme, as the database checks below show.
                site.Post(Click("UserEdit1$ImgBtnSave", ("UserEdit1$TxtComment", "edited comment"), ("UserEdit1$DrpTheme", "CREME"), ("UserEdit1$TxtIP", "10.1.2.3")));
            }
            Assert.Equal("edited comment", Site.Scalar("select Comment from BELVONIA_Users where UserName = @u", ("@u", user)));
            Assert.Equal("CREME", Site.Scalar("select ThemeCode from BELVONIA_Users where UserName = @u", ("@u", user)));
        }

        [Fact]
        public void ConfirmedDeleteRemovesTheUserAndItsAccount()
        {
            var user = CreateUserOf(CreateProfile(), "Pw#1");
            using (var site = new Site())
            {
                site.SignIn();
                SelectUserInList(site, user);
                // Argument "0:2" asks to delete. The page only opens a confirmation, and the
                // delete runs when that popup is validated.
                site.Post(Event(List + "MUsers", "0:2"));
                Assert.Contains("MessageConfirmation.aspx", site.Html);
                site.Get("Modules/Messages/WebUI/MessageConfirmation.aspx");
                site.Post(Click("MessageConfirmation1$ImgBtnValidate"));
            }
            Assert.Equal(0L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_Users where UserName = @u", ("@u", user))));
            // Both the user's row and its membership account are gone.
            Assert.Equal(0L, Convert.ToInt64(Site.Scalar("select count(*) from Membership_Users where UserName = @u", ("@u", user))));
        }

        [Fact]
        public void DeleteIsRefusedForTheAdministrator()
        {
            // A user with UPDATE on 0204 may delete users, so the refusals below come from the
            // target user and not from missing rights.
            var manager = CreateUserOf(CreateProfile(("0204", "UPDATE")), "Pw#1");
            using (var site = new Site())
            {
                site.SignIn(manager, "Pw#1");
                SelectUserInList(site, "admin");
                site.Post(Event(List + "MUsers", "0:2"));
                // Deleting the administrator opens an alert instead of the confirmation.
                Assert.Contains("MessageAlert.aspx", site.Html);
                Assert.DoesNotContain("MessageConfirmation.aspx", site.Html);
                site.Get("Modules/Messages/WebUI/MessageAlert.aspx");
                Assert.Contains(Resources.Messages.MsgDeniedDeleteAdmin, site.Html);
            }
            Assert.Equal(1L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_Users where UserName = 'admin'")));
        }

        [Fact]
        public void DeleteIsRefusedForOneself()
        {
            var manager = CreateUserOf(CreateProfile(("0204", "UPDATE")), "Pw#1");
            using (var site = new Site())
            {
                site.SignIn(manager, "Pw#1");
                SelectUserInList(site, manager);
                // Deleting one's own account is refused the same way, with its own message.
                site.Post(Event(List + "MUsers", "0:2"));
                Assert.DoesNotContain("MessageConfirmation.aspx", site.Html);
                site.Get("Modules/Messages/WebUI/MessageAlert.aspx");
                Assert.Contains(Resources.Messages.LblDeniedDeleteCurrentUser, site.Html);
            }
            Assert.Equal(1L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_Users where UserName = @u", ("@u", manager))));
        }

        [Fact]
        public void ResetPasswordReplacesTheUsersPassword()
        {
            var user = CreateUserOf(CreateProfile(), "Pw#1");
            string password;
            using (var site = new Site())
            {
                site.SignIn();
                SelectUserInList(site, user);
                // Argument "0:3" asks to reset the password, again through a confirmation that
                // names the user.
                site.Post(Event(List + "MUsers", "0:3"));
                site.Get("Modules/Messages/WebUI/MessageConfirmation.aspx");
                Assert.Contains(user, site.Html);
                site.Post(Click("MessageConfirmation1$ImgBtnValidate"));
                site.Get("Modules/Messages/WebUI/MessageAlert.aspx");
                // The new password is taken from the alert's text after the last ": " before the
                // label closes, and decoded from HTML.
                password = System.Net.WebUtility.HtmlDecode(Regex.Match(site.Html, "LblMessage\"[^>]*>[^<]*: ([^<]*)<").Groups[1].Value);
            }
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                // The old password no longer works, so the reset replaced it.
                Assert.Contains("Login.aspx", site.Url.AbsolutePath);
                site.SignIn(user, password);
                Assert.EndsWith("/Default.aspx", site.Url.AbsolutePath);
            }
        }

        // ---------------------------------------------------------------- job 2: profile authorisations

        [Fact]
        public void AuthorisationMovesFollowTheListsAndTheUsersMenus()
        {
            // The profile starts with VISU on 0206 and DESABLED on every other treatment.
            var profile = CreateProfile(("0206", "VISU"));
            var user = CreateUserOf(profile, "Pw#1");
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Users/WebUI/Authorization.aspx");
                // Changing the module posts its change event. The profile is sent along so the
                // three treatment lists load for that profile and module.
                site.Post(Event(Auth + "DrpModule", "", (Auth + "DrpModule", "02"), (Profiles + "LstProfileCode", profile)));
                Assert.Contains("0204", Options(site.Html, Auth + "LstDesabledTreatment"));
                // Each move sends the module and profile again, so they stay chosen whatever the
                // last page rendered as selected.
                site.Post(Click(Auth + "ImgBtnUpdated", (Auth + "LstDesabledTreatment", "0204"), (Auth + "DrpModule", "02"), (Profiles + "LstProfileCode", profile)));
                Assert.Contains("0204", Options(site.Html, Auth + "LstUpdatedTreatment"));
                // This moves 0206 from the VISU list to the DESABLED list.
                site.Post(Click(Auth + "ImgBtnDesabled", (Auth + "LstVisuTreatment", "0206"), (Auth + "DrpModule", "02"), (Profiles + "LstProfileCode", profile)));
                Assert.Contains("0206", Options(site.Html, Auth + "LstDesabledTreatment"));
            }
            // Each move is saved to the database at once, not only shown in the lists.
            Assert.Equal("UPDATE", Site.Scalar("select AuthorizationCode from BELVONIA_TreatmentAuthorizations where ProfileCode = @p and TreatmentCode = '0204'", ("@p", profile)));
            Assert.Equal("DESABLED", Site.Scalar("select AuthorizationCode from BELVONIA_TreatmentAuthorizations where ProfileCode = @p and TreatmentCode = '0206'", ("@p", profile)));
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                site.Get("Modules/Users/WebUI/User.aspx");
                Assert.Contains("Modules/Users/WebUI/User.aspx", site.Html);
                Assert.DoesNotContain("Modules/Users/WebUI/ConnectionManagement.aspx", site.Html);
                // With UPDATE on 0204 the user's list shows an edit button on its first row, while
                // the connected-users screen stays out of the menu.
                Assert.Contains(List + "GVUsers$ctl02$ImgBtnEdit", site.Html);
            }
        }

        [Fact]
        public void MovingToVisuKeepsTheTreatmentVisibleButReadOnly()
        {
            var profile = CreateProfile(("0204", "UPDATE"));
            var user = CreateUserOf(profile, "Pw#1");
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Users/WebUI/Authorization.aspx");
                site.Post(Event(Auth + "DrpModule", "", (Auth + "DrpModule", "02"), (Profiles + "LstProfileCode", profile)));
                // This moves 0204 from the UPDATE list to the VISU list.
                site.Post(Click(Auth + "ImgBtnVisu", (Auth + "LstUpdatedTreatment", "0204"), (Auth + "DrpModule", "02"), (Profiles + "LstProfileCode", profile)));
                Assert.Contains("0204", Options(site.Html, Auth + "LstVisuTreatment"));
            }
            // The move changes the existing row and does not add a second one.
            Assert.Equal(1L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_TreatmentAuthorizations where ProfileCode = @p and TreatmentCode = '0204'", ("@p", profile))));
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                site.Get("Modules/Users/WebUI/User.aspx");
                Assert.Contains("Modules/Users/WebUI/User.aspx", site.Html);
                // With VISU the screen is still reachable but has no edit buttons.
                Assert.DoesNotContain("$ImgBtnEdit", site.Html);
            }
        }

        // ---------------------------------------------------------------- job 3: project authorisations

        [Fact]
        public void ProjectAuthorisationsMoveProjectsOfTheChosenUser()
        {
            // The user is tied to this party's key, and the project screen's user list is keyed by
            // it.
            var key = CreateIntervening(Unique("Proj"));
            var user = CreateUserOf(CreateProfile(), "Pw#1", key);
            var project = Unique("P");
            // A project row with only the columns the screen needs filled in.
            Site.Scalar("insert into BELVONIA_Projects (ProjectCode, ProductCode, ProjectLabel, ProjectManagerCode, StatusCode, GivenQuantity, OfferedQuantity, UnitCapacity) values (@p, '', @p, '1', '1', 0, 0, 0)", ("@p", project));
            // The projects offered are those the signed-in manager is authorised on.
            Site.Scalar("insert into BELVONIA_ProjectAuthorizations (UserName, ProjectCode, AuthorizationCode) values ('admin', @p, 'VISU')", ("@p", project));
            const string Codes = "ctl00$Cph1$ProjectCodeList1$", Projects = "ctl00$Cph2$ProjectAuthorisedList1$";
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Users/WebUI/ProjectAuthorizations.aspx");
                // Choosing the user posts the list's change event, which fills the projects still
                // available to that user.
                site.Post(Event(Codes + "LstUser", "", (Codes + "LstUser", key)));
                Assert.Contains(project, Options(site.Html, Projects + "LstAvailableProject"));
                // Each move sends the user again so it stays chosen. A move to VISU writes a VISU
                // row for that user and project at once.
                site.Post(Click(Projects + "ImgBtnVisu", (Projects + "LstAvailableProject", project), (Codes + "LstUser", key)));
                Assert.Contains(project, Options(site.Html, Projects + "LstVisu"));
                Assert.Equal("VISU", Site.Scalar("select AuthorizationCode from BELVONIA_ProjectAuthorizations where UserName = @u and ProjectCode = @p", ("@u", user), ("@p", project)));
                // This moves the project from the VISU list to the DESABLED list, which updates
                // the same row.
                site.Post(Click(Projects + "ImgBtnDesabled", (Projects + "LstVisu", project), (Codes + "LstUser", key)));
                Assert.Contains(project, Options(site.Html, Projects + "LstDesabled"));
            }
            Assert.Equal("DESABLED", Site.Scalar("select AuthorizationCode from BELVONIA_ProjectAuthorizations where UserName = @u and ProjectCode = @p", ("@u", user), ("@p", project)));
        }

        // ---------------------------------------------------------------- job 4: connected users

        [Fact]
        public void ConnectedUsersListRefreshesAndMailsThem()
        {
            var key = CreateIntervening(Unique("Mail"));
            var mail = Unique("m") + "@example.org";
            // This gives the user's intervening party an e-mail address for the mail button to
            // use.
            Site.Scalar("insert into Privetec_Addresses (FieldName, FieldCode, AdrCode, Email) values ('INTERVENING', @k, @k, @m)", ("@k", key), ("@m", mail));
            var user = CreateUserOf(CreateProfile(), "Pw#1", key);
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Users/WebUI/ConnectionManagement.aspx");
                // The user is not connected yet, so the list must not show it.
                Assert.DoesNotContain(">" + user + "<", site.Html);
                // The second session signs in and is disposed without logging out, so the user
                // stays marked as connected.
                using (var other = new Site()) other.SignIn(user, "Pw#1");
                // The list only changes when its timer's postback is sent, which refreshes it.
                site.Post(Event(Connected + "TimerConnectedUser"));
                Assert.Contains(">" + user + "<", site.Html);
                site.Post(Click(Connected + "ImgbtnSendMail"));
                // The mail button's response contains the connected user's address.
                Assert.Contains(mail, site.Html);
            }
        }

        // ---------------------------------------------------------------- jobs 5, 6: own theme and language

        [Fact]
        public void ChosenThemeAppliesAtOnceAndIsKeptForTheNextSignIn()
        {
            var user = CreateUserOf(CreateProfile(("0204", "VISU")), "Pw#1");
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                site.Get("Modules/Users/WebUI/UserTheme.aspx");
                // Choosing a theme posts the list's change event, and that same response is
                // already styled with GREEN_FR, the new theme with the user's FR language.
                site.Post(Event("UserTheme1$LstTheme", "", ("UserTheme1$LstTheme", "GREEN")));
                Assert.Contains("App_Themes/GREEN_FR", site.Html);
            }
            Assert.Equal("GREEN", Site.Scalar("select ThemeCode from BELVONIA_Users where UserName = @u", ("@u", user)));
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                site.Get("Modules/Users/WebUI/User.aspx");
                Assert.Contains("App_Themes/GREEN_FR", site.Html);
                // A new sign-in reads the saved theme, so no BLUE_ paths remain.
                Assert.DoesNotContain("App_Themes/BLUE_", site.Html);
            }
        }

        [Fact]
        public void ChosenLanguageAppliesAtOnceAndIsKept()
        {
            var user = CreateUserOf(CreateProfile(("0204", "VISU")), "Pw#1");
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                site.Get("Modules/Users/WebUI/UserLanlguage.aspx");
                // Choosing EN posts the list's change event, and the response already shows the
                // language name in English.
                site.Post(Event("UserLanlguage1$LstLangue", "", ("UserLanlguage1$LstLangue", "EN")));
                Assert.Contains(">English<", site.Html);
                site.Get("Modules/Users/WebUI/User.aspx");
                // The theme stays BLUE, and the next page uses the BLUE_EN folder.
                Assert.Contains("App_Themes/BLUE_EN", site.Html);
            }
            Assert.Equal("EN", Site.Scalar("select LanguageCode from BELVONIA_Users where UserName = @u", ("@u", user)));
        }

        // ---------------------------------------------------------------- job 7: own password

        [Fact]
        public void PasswordChangeChecksTheOldOneAndTheNewOneSignsIn()
        {
            var user = CreateUserOf(CreateProfile(), "Old#1");
            using (var site = new Site())
            {
                site.SignIn(user, "Old#1");
                site.Get("Modules/Users/WebUI/UserChangePassword.aspx");
                // A wrong current password must be refused.
                site.Post(new Dictionary<string, string> { { Password + "CurrentPassword", "Wrong#1" }, { Password + "NewPassword", "New#1" },
                    { Password + "ConfirmNewPassword", "New#1" }, { Password + "ChangePasswordPushButton", "x" } });
                // Underscores replace dollars on both sides, so the form is found whether it is
                // rendered by id or by name. The form still being there means the change did not
                // go through.
                Assert.Contains(Password.Replace("$", "_") + "NewPassword", site.Html.Replace("$", "_"));
                // With the right current password the change is made.
                site.Post(new Dictionary<string, string> { { Password + "CurrentPassword", "Old#1" }, { Password + "NewPassword", "New#1" },
                    { Password + "ConfirmNewPassword", "New#1" }, { Password + "ChangePasswordPushButton", "x" } });
            }
            using (var site = new Site())
            {
                site.SignIn(user, "Old#1");
                // Only the new password signs in afterwards.
                Assert.Contains("Login.aspx", site.Url.AbsolutePath);
                site.SignIn(user, "New#1");
                Assert.EndsWith("/Default.aspx", site.Url.AbsolutePath);
            }
        }

        // ---------------------------------------------------------------- job 8: exports

        [Fact]
        public void ListExportsHandOverToTheExportOptions()
        {
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Users/WebUI/User.aspx");
                site.Post(Click(List + "ImgBtnExport"));
                // Each export button answers with a link to the export options page rather than a
                // file; this one is on the user list.
                Assert.Contains("Modules/Editions/WebUI/ExportOption.aspx", site.Html);
                site.Get("Modules/Users/WebUI/Authorization.aspx");
                site.Post(Click(Auth + "ImgBtnExport"));
                // The authorisation screen's export button must lead to the same export options
                // page.
                Assert.Contains("Modules/Editions/WebUI/ExportOption.aspx", site.Html);
                site.Get("Modules/Users/WebUI/ConnectionManagement.aspx");
                site.Post(Click(Connected + "ImgBtnExport"));
                // The connected-users screen's export button must lead there as well.
                Assert.Contains("Modules/Editions/WebUI/ExportOption.aspx", site.Html);
            }
        }
    }
}
