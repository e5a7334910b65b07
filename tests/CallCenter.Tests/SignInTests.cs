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
                    Assert.Matches("<input[^>]*name=\"[^\"]*" + button + "\"(?![^>]*disabled)", site.Html);
                Assert.Equal(true, System.Convert.ToBoolean(Site.Scalar("select IsConnected from BELVONIA_Users where UserName='admin'")));
            }
        }

        [Fact]
        public void WrongPasswordIsRefused()
        {
            using (var site = new Site())
            {
                site.SignIn("admin", "wrong");
                Assert.Contains("Login.aspx", site.Url.AbsolutePath);
                Assert.Contains(Resources.Users.Login_FailureText, site.Html);
            }
        }
    }
}
