/*
 * Drives the running site through a Site client to check the shell around the modules. It covers
 * module buttons that open their home pages and menus, a menu and sign-in landing that follow the
 * stored authorisations and last screen, and both log-out buttons ending the session. It also
 * checks that themes follow the user's row, that a thrown error lands on the error page under the
 * next error-counter code, and that message popups run or close. Most tests make a fresh user with
 * Site.CreateUser or sign in as the administrator, then set up or check rows directly through
 * Site.Scalar.
 */
using System.Collections.Generic;
using System.Net;
using System.Text.RegularExpressions;
using Xunit;

namespace CallCenter.Tests
{
    /// <summary>The site shell: module chooser, module masters and their menus, toolbox, log out,
    /// themes, error page, message popups.</summary>
    public class ShellTests
    {
        /// <summary>
        /// Posts an image-button click the way a browser does: the server recognises the click from
        /// the name.x and name.y pair, not from a plain value. Site.Name turns the short id into
        /// the full posted name found in the current page, or leaves it as given when no such name
        /// is there.
        /// </summary>
        static void Click(Site site, string button)
        {
            var name = site.Name(button);
            site.Post(new Dictionary<string, string> { { name + ".x", "5" }, { name + ".y", "5" } });
        }

        static string ErrorText(Site site)
        {
            // Returns the decoded text of the first textarea on the page, where the error page
            // shows the exception. It returns an empty string when the page has no textarea, so
            // the Contains checks then fail rather than throw.
            return WebUtility.HtmlDecode(Regex.Match(site.Html, "<textarea[^>]*>(.*?)</textarea>", RegexOptions.Singleline).Groups[1].Value);
        }

        [Theory]
        [InlineData("ImgBtnParameters", "/Modules/Commun/WebUI/DefaultParameter.aspx", "Modules/Commun/WebUI/Referenciel.aspx")]
        [InlineData("ImgBtnAdministration", "/Modules/Commun/WebUI/DefaultAdmin.aspx", "Modules/Users/WebUI/User.aspx")]
        [InlineData("ImgBtnProjects", "/Modules/Projects/WebUI/DefaultProjects.aspx", "Modules/Projects/WebUI/Actions.aspx")]
        [InlineData("ImgBtnCallCenter", "/Modules/Projects/WebUI/DefaultCallCenter.aspx", "Modules/Projects/WebUI/PatientManagement.aspx")]
        [InlineData("ImgBtnEditions", "/Modules/Editions/WebUI/DefaultEditions.aspx", "Modules/Editions/WebUI/NbInclusionPatient.aspx")]
        [InlineData("ImgBtnInterfaces", "/Modules/Interfaces/WebUI/DefaultInterfaces.aspx", "Modules/Interfaces/WebUI/PlanificationTasks.aspx")]
        public void ModuleButtonOpensItsHomePageWithItsMenu(string button, string home, string screen)
        {
            // A fresh user with UPDATE on every treatment of modules 01 to 06, so any module
            // button in the data rows is usable. The random name also keeps the mail-error count
            // below limited to this test's own requests.
            var user = Site.CreateUser("Pw#1", ("01", "UPDATE"), ("02", "UPDATE"), ("03", "UPDATE"), ("04", "UPDATE"), ("05", "UPDATE"), ("06", "UPDATE"));
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                Click(site, button);
                Assert.EndsWith(home, site.Url.AbsolutePath);
                // The module's home page must carry its menu, checked through one known entry that
                // is linked by its absolute path under /CallCenter/.
                Assert.Contains("href=\"/CallCenter/" + screen + "\"", site.Html);
                site.Get(screen);
                Assert.EndsWith(screen, site.Url.AbsolutePath);
                // a browser then asks for the page's pictures (and their hover pictures): a missing
                // one answers with the error page, which logs a mail error
                foreach (Match m in Regex.Matches(WebUtility.HtmlDecode(site.Html), "(?:src=|url\\()\\\\?['\"]?([^'\"\\s>)\\\\]+\\.(?:gif|bmp))", RegexOptions.IgnoreCase))
                {
                    // Relative picture paths are resolved against the page that used them. For
                    // example, Images/a.gif on /CallCenter/Modules/X/Page.aspx becomes
                    // /CallCenter/Modules/X/Images/a.gif.
                    var picture = new System.Uri(site.Url, m.Groups[1].Value).AbsoluteUri;
                    // Only pictures under the site root are fetched, so references to other hosts
                    // or applications are not requested.
                    if (picture.StartsWith(Site.Root)) site.GetBytes(picture);
                }
                // Any missing picture would have produced an error page that logged a mail error
                // naming this user, so the count must stay at zero.
                Assert.Equal(0L, System.Convert.ToInt64(Site.Scalar("select count(*) from Privetec_MailErrors where Description like @u", ("@u", "%User : " + user + "%"))));
            }
        }

        [Fact]
        public void MenuKeepsOnlyTheAuthorisedTreatments()
        {
            var user = Site.CreateUser("Pw#1", ("01", "UPDATE"));
            // CreateUser names the profile after the user, so this turns one treatment of that
            // profile to DESABLED while the rest of module 01 stays UPDATE.
            Site.Scalar("update BELVONIA_TreatmentAuthorizations set AuthorizationCode='DESABLED' where ProfileCode=@u and TreatmentCode='0102'", ("@u", user));
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                site.Get("Modules/Commun/WebUI/DefaultParameter.aspx");
                Assert.Contains("href=\"/CallCenter/Modules/Commun/WebUI/Referenciel.aspx\"", site.Html);
                Assert.DoesNotContain("Modules/Commun/WebUI/Intervening.aspx", site.Html);
                // The module home menu keeps the authorised Referenciel link and drops both of
                // these.
                Assert.DoesNotContain("Modules/Commun/WebUI/Parameter.aspx", site.Html);
            }
        }

        [Fact]
        public void SignInResumesTheLastScreen()
        {
            var user = Site.CreateUser("Pw#1", ("03", "UPDATE"));
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                // Logging out ends the first session, so the next sign-in starts fresh and reads
                // the last screen from the user's row.
                Click(site, "ImgBtnHomeDeconnexion");
            }
            // The last screen is set directly in the database, which is what the sign-in must
            // follow.
            Site.Scalar("update BELVONIA_Users set LastTreatmentCode='0302' where UserName=@u", ("@u", user));
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                Assert.EndsWith("/Modules/Projects/WebUI/Actions.aspx", site.Url.AbsolutePath);
            }
        }

        [Fact]
        public void LastScreenNoLongerAuthorisedLandsOnTheModuleChooser()
        {
            var user = Site.CreateUser("Pw#1", ("03", "UPDATE"));
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                Click(site, "ImgBtnHomeDeconnexion");
            }
            // The stored last screen now points at a treatment this profile was not given, since
            // only module 03 rights were inserted.
            Site.Scalar("update BELVONIA_Users set LastTreatmentCode='0201' where UserName=@u", ("@u", user));
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                // With the last screen refused, sign-in falls back to the module chooser,
                // recognised by its module buttons.
                Assert.EndsWith("/CallCenter/Default.aspx", site.Url.AbsolutePath);
                Assert.Contains("ImgBtnProjects", site.Html);
            }
        }

        [Fact]
        public void HomeMasterLogOutRecordsTheLogout()
        {
            var user = Site.CreateUser("Pw#1", ("01", "UPDATE"));
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                // Sign-in must mark the user as connected before the log-out is tested.
                Assert.Equal(true, System.Convert.ToBoolean(Site.Scalar("select IsConnected from BELVONIA_Users where UserName=@u", ("@u", user))));
                Click(site, "ImgBtnHomeDeconnexion");
                Assert.EndsWith("/Modules/Users/WebUI/Login.aspx", site.Url.AbsolutePath);
                Assert.Equal(false, System.Convert.ToBoolean(Site.Scalar("select IsConnected from BELVONIA_Users where UserName=@u", ("@u", user))));
                // The log-out time must be recorded within the last minute.
                Assert.Equal(1L, System.Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_Users where UserName=@u and LastLogoutDate > now() - interval 1 minute", ("@u", user))));
                // After log-out the session no longer passes the authentication check, so the home
                // page sends the browser back to the sign-in page.
                site.Get("Default.aspx");
                Assert.EndsWith("/Modules/Users/WebUI/Login.aspx", site.Url.AbsolutePath);
            }
        }

        [Fact]
        public void HeaderLogOutSignsOut()
        {
            var user = Site.CreateUser("Pw#1", ("02", "UPDATE"));
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                site.Get("Modules/Commun/WebUI/DefaultAdmin.aspx");
                // This is the header's log-out button on a module page, as opposed to the home
                // master's button in the previous test.
                Click(site, "ImgBtnLogout");
                Assert.EndsWith("/Modules/Users/WebUI/Login.aspx", site.Url.AbsolutePath);
                Assert.Equal(false, System.Convert.ToBoolean(Site.Scalar("select IsConnected from BELVONIA_Users where UserName=@u", ("@u", user))));
                site.Get("Default.aspx");
                Assert.EndsWith("/Modules/Users/WebUI/Login.aspx", site.Url.AbsolutePath);
            }
        }

        [Fact]
        public void HeaderToolboxHomeAndTheme()
        {
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Projects/WebUI/DefaultProjects.aspx");
                Click(site, "ImgBtnHome");
                Assert.EndsWith("/CallCenter/Default.aspx", site.Url.AbsolutePath);
                site.Get("Modules/Interfaces/WebUI/DefaultInterfaces.aspx");
                // The theme button stays on the same page and only emits a script that opens the
                // theme chooser in a small popup window.
                Click(site, "ImgBtnTheme");
                Assert.EndsWith("/Modules/Interfaces/WebUI/DefaultInterfaces.aspx", site.Url.AbsolutePath);
                Assert.Contains("window.open('/CallCenter/Modules/Users/WebUI/UserTheme.aspx','Option','left=300,top=250,width=347,height=176", site.Html);
            }
        }

        [Fact]
        public void ProfileThemeStylesThePages()
        {
            var user = Site.CreateUser("Pw#1", ("01", "UPDATE"));
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                // CreateUser stores theme BLUE and language FR, and the theme folder joins the two
                // as BLUE_FR.
                Assert.Contains("App_Themes/BLUE_FR/", site.Html);
                // The theme and language are changed in the database behind the running session,
                // without going through the theme page.
                Site.Scalar("update BELVONIA_Users set ThemeCode='GREEN', LanguageCode='EN' where UserName=@u", ("@u", user));
                site.Get("Modules/Commun/WebUI/DefaultParameter.aspx");
                site.Get("Modules/Commun/WebUI/DefaultParameter.aspx");
                // The stylesheet and image folders now come from GREEN_EN, built from the new
                // theme and language codes.
                Assert.Contains("App_Themes/GREEN_EN/green.css", site.Html);
                Assert.Contains("/App_Themes/GREEN_EN/Images/ImgTreatment/", site.Html);
            }
        }

        [Fact]
        public void PageThatThrowsLandsOnTheErrorPageWithALoggedCode()
        {
            using (var site = new Site())
            {
                site.SignIn();
                // The error counter is read first: the error provoked next is logged under this
                // value plus one. For example, 41 here means code 42. This only holds while no
                // other request logs an error in between.
                var last = System.Convert.ToInt64(Site.Scalar("select Value from Privetec_Counters where KeyWord='ERRORCODE'"));
                // A non-numeric Width makes the popup's size parsing throw FormatException.
                site.Get("Modules/Messages/WebUI/MessageRequiredQuestionsAlert.aspx?Width=wide&Height=10");
                Assert.Contains("System.FormatException", ErrorText(site));
                var code = (last + 1).ToString();
                Assert.Contains("FormatException", (string)Site.Scalar("select Description from Privetec_MailErrors where ErrorCode=@c", ("@c", code)));
                // Opening the error page by code alone must show the same logged error text again.
                site.Get("Error/MedicallError.aspx?ErrorCode=" + code);
                Assert.Contains("System.FormatException", ErrorText(site));
            }
        }

        [Fact]
        public void ErrorPageMailLinkPointsToTheLoggedError()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var last = System.Convert.ToInt64(Site.Scalar("select Value from Privetec_Counters where KeyWord='ERRORCODE'"));
                site.Get("Modules/Messages/WebUI/MessageRequiredQuestionsAlert.aspx?Width=wide&Height=10");
                Click(site, "ImgBtnMail");
                // Parameter 01 holds the server name that the mail link is built with.
                var server = (string)Site.Scalar("select Value from Privetec_Parameters where Code='01'");
                // The mail body carries a link to the error page with the logged code. An empty
                // group here would fail the next assertion.
                var code = Regex.Match(site.Html, "Body=http://" + Regex.Escape(server) + "/CallCenter/Error/MedicallError.aspx\\?ErrorCode=(\\d+)").Groups[1].Value;
                Assert.Equal((last + 1).ToString(), code);
                // Exactly one logged error has that code.
                Assert.Equal(1L, System.Convert.ToInt64(Site.Scalar("select count(*) from Privetec_MailErrors where ErrorCode=@c", ("@c", code))));
                site.Get("Error/MedicallError.aspx?ErrorCode=" + code);
                Assert.Contains("System.FormatException", ErrorText(site));
            }
        }

        [Fact]
        public void DefaultAdminProgressBarAdvancesThroughUpdateCounter()
        {
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Commun/WebUI/DefaultAdmin.aspx");
                // The progress bar starts empty: the inner bar is 0px wide inside a 150px frame.
                Assert.Contains("<div style=\"width:150px;height:12px;border:1px solid #808080\"><div id=\"ctl00_Cph1_ProgressBar1_Bar\" style=\"width:0px;height:100%;background-color:yellow\">", site.Html);
                // The script widens the bar by 3px per counter step and caps it at 150, so at
                // counter 5 it is 15px wide and it is full from counter 50 on.
                Assert.Contains("Math.min(counter*3,150)", site.Html);
                Assert.Contains("setTimeout(step,200)", site.Html);
                // An Anthem callback calls the page's UpdateCounter method with argument 4. The
                // whole response body is the returned value, 5, one step further.
                site.Post(new Dictionary<string, string> { { "Anthem_CallBackMethod", "UpdateCounter" }, { "Anthem_CallBackArgument0", "4" } });
                Assert.Equal("5", site.Html);
            }
        }

        [Fact]
        public void ConfirmationPopupRunsTheDeferredDeleteAndReloadsTheOpener()
        {
            // A real caller: deleting a user replacement from its list asks for confirmation first.
            var (a, b) = ("I" + System.Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper(), "I" + System.Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper());
            foreach (var key in new[] { a, b })
                Site.Scalar("insert into Privetec_Intervening (InterveningKey, Name, FirstName) values (@k, concat('N', @k), 'F')", ("@k", key));
            // This access row from a to b is the row the user-replacement list will offer to
            // delete.
            Site.Scalar("insert into BELVONIA_HeritageAcces (InterveningKey, AccesKey, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@a, @b, now(), 'admin', now(), 'admin', now())", ("@a", a), ("@b", b));
            System.Func<long> rows = () => System.Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_HeritageAcces where InterveningKey=@a", ("@a", a)));
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Projects/WebUI/UserReplacements.aspx");
                var filter = site.Name("TxtFilterInterveningName");
                // Filtering on "N" plus a leaves only this test's row in the grid, so ctl02 is its
                // first data row, since ctl01 is a GridView's header row.
                site.Post(new Dictionary<string, string> { { site.Name("ImgBtnFilter1") + ".x", "5" }, { site.Name("ImgBtnFilter1") + ".y", "5" }, { filter, "N" + a } });
                var delete = Regex.Match(site.Html, "name=\"([^\"]*GVUsers\\$ctl02\\$ImgBtnDelete)\"").Groups[1].Value;
                // The filter is sent again so the postback works on the same filtered list while
                // clicking that row's delete button.
                site.Post(new Dictionary<string, string> { { delete + ".x", "5" }, { delete + ".y", "5" }, { filter, "N" + a } });
                Assert.Contains("Modules/Messages/WebUI/MessageConfirmation.aspx", site.Html);
                // The delete only asks for confirmation at this point, so the row must still be
                // there.
                Assert.Equal(1L, rows());
                site.Get("Modules/Messages/WebUI/MessageConfirmation.aspx");
                // Validating the confirmation runs the delete that was held back and reloads the
                // window that opened the popup.
                Click(site, "ImgBtnValidate");
                Assert.Contains("window.opener.location=window.opener.location;", site.Html);
                Assert.Equal(0L, rows());
            }
        }

        [Fact]
        public void MessagePopupsShowTheSessionMessageAndClose()
        {
            using (var site = new Site())
            {
                site.SignIn();
                // The alert popup shows the message kept in the session in LblMessage, and its
                // validate button only closes the window.
                site.Get("Modules/Messages/WebUI/MessageAlert.aspx");
                Assert.Contains("LblMessage", site.Html);
                Click(site, "ImgBtnValidate");
                Assert.Contains("window.close();", site.Html);
                site.Get("Modules/Messages/WebUI/MessageConfirmation.aspx");
                Click(site, "ImgBtnValidate");
                Assert.Contains("window.opener.location=window.opener.location;", site.Html);
                site.Get("Modules/Messages/WebUI/MessageRequiredQuestionsAlert.aspx?Width=420&Height=230");
                // The popup's panel takes its size from the Width and Height query values: 420 and
                // 230 give width:420px and height:230px.
                Assert.Matches("PnlConfirmation\" style=\"[^\"]*height:230px;width:420px", site.Html);
            }
        }
    }
}
