/*
 * Checks sign-in end to end through a Site client: an anonymous visitor is sent to the login page
 * and lands on the site root after signing in. The administrator sees all six module buttons
 * usable and is marked connected. Module buttons are enabled or disabled by the profile's
 * authorisation codes, and a wrong password keeps the visitor on the login page with the failure
 * text.
 */
using System.Collections.Generic;
using Xunit;

namespace CallCenter.Tests
{
    public class SignInTests
    {
        [Fact]
        public void AnonymousVisitorIsSentToSignInPage()
        {
            using (var site = new Site())
            {
                site.Get("");
                Assert.Contains("Login.aspx", site.Url.AbsolutePath);
                Assert.Contains("Login1", site.Html);
                Assert.Equal("utf-8", site.CharSet);
                // The login button's value is given here because Site.Post leaves submit buttons
                // out of the form, and the server needs that pair to see a click.
                site.Post(new Dictionary<string, string> {
                    { site.Name("UserName"), "admin" }, { site.Name("Password"), "Admin#2026" }, { site.Name("LoginButton"), "Log In" } });
                // The sign-in returns the browser to the address it first asked for, the site
                // root.
                Assert.EndsWith("/CallCenter/", site.Url.AbsolutePath);
                Assert.Contains("ImgBtnProjects", site.Html);
            }
        }

        [Fact]
        public void AdministratorSignsInAndSeesTheSixModules()
        {
            using (var site = new Site())
            {
                site.SignIn();
                Assert.EndsWith("/CallCenter/Default.aspx", site.Url.AbsolutePath);
                foreach (var button in new[] { "ImgBtnParameters", "ImgBtnAdministration", "ImgBtnProjects", "ImgBtnCallCenter", "ImgBtnEditions", "ImgBtnInterfaces" })
                    Assert.Matches("<input[^>]*name=\"[^\"]*" + button + "\"(?![^>]*(disabled|aspNetDisabled))", site.Html);
                Assert.Equal(true, System.Convert.ToBoolean(Site.Scalar("select IsConnected from BELVONIA_Users where UserName='admin'")));
            }
        }

        [Fact]
        public void ModulesFollowTheProfilesAuthorisations()
        {
            // UPDATE and VISU both leave a module usable, DESABLED does not, and modules with no
            // authorisation rows at all are covered by the Interfaces check.
            var user = Site.CreateUser("Pw#1", ("01", "UPDATE"), ("05", "VISU"), ("03", "DESABLED"));
            using (var site = new Site())
            {
                site.SignIn(user, "Pw#1");
                Assert.Matches("<input[^>]*name=\"[^\"]*ImgBtnParameters\"(?![^>]*(disabled|aspNetDisabled))", site.Html);
                Assert.Matches("<input[^>]*name=\"[^\"]*ImgBtnEditions\"(?![^>]*(disabled|aspNetDisabled))", site.Html);
                // A disabled module shows its greyed picture as well as the aspNetDisabled class.
                Assert.Matches("<input[^>]*name=\"[^\"]*ImgBtnProjects\"[^>]*aspNetDisabled[^>]*img_master_projects_deseabled", site.Html);
                Assert.Matches("<input[^>]*name=\"[^\"]*ImgBtnInterfaces\"[^>]*aspNetDisabled", site.Html);
            }
        }

        [Fact]
        public void WrongPasswordIsRefused()
        {
            using (var site = new Site())
            {
                site.SignIn("admin", "wrong");
                Assert.Contains("Login.aspx", site.Url.AbsolutePath);
                // The expected text comes from the site's own resources, so the check holds in
                // whatever wording the resource holds.
                Assert.Contains(Resources.Users.Login_FailureText, site.Html);
            }
        }
    }
}
