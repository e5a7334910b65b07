/*
 * Runs before each page handler executes and sets the request's thread culture and the page's
 * style sheet theme from the user's profile. Init subscribes the handler to
 * PreRequestHandlerExecute, where the handler is known and the profile can be read. For signed-in
 * users it also refreshes profile fields from the user record. Requests whose handler is not a
 * Page are left untouched.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Globalization;
using System.Threading;

namespace Objects.Commun
{
    /// <summary>
    /// Summary description for CurrentProfile
    /// </summary>
    public class CurrentProfile : IHttpModule
    {
        #region IHttpModule Members

        public void Dispose()
        {
            //nothing to dispose
        }

        public void Init(HttpApplication context)
        {
            context.PreRequestHandlerExecute += new EventHandler(AppPreRequestHandlerExecute);
        }

        #endregion

        private void AppPreRequestHandlerExecute(object sender, EventArgs e)
        {
            Page page = HttpContext.Current.Handler as Page;
            string culture = "";
            string theme = "";

            if (page != null)
            {
                ProfileCommon Profile = ((ProfileCommon)HttpContext.Current.Profile);
                
                // Only the exact value "FR" selects French; any other value, including empty or
                // null, falls back to US English.
                if (Profile.Culture == "FR")
                    culture = "fr-Fr";
                else
                    culture = "en-us";
                CultureInfo ci = new CultureInfo(culture);
                Thread.CurrentThread.CurrentUICulture = ci;
                Thread.CurrentThread.CurrentCulture = ci;
                // The theme is captured before the refresh below, so the style sheet name joins
                // the stored theme with the refreshed culture.
                theme = Profile.Theme;

                page.EnableTheming = false;
                // For a signed-in user whose profile has a culture, the user record is reloaded on
                // each page request. The culture above came from the stored profile, so a changed
                // language takes effect on the next request.
                if (page.User.Identity.IsAuthenticated && !string.IsNullOrEmpty(Profile.Culture))
                {
                    Objects.Users.User oUser = new Objects.Users.User();
                    oUser = BLL.UserManager.UsersGet("UserName", page.User.Identity.Name, Profile.Culture);
                    Profile.ProfileCode = oUser.ProfileCode;
                    Profile.InterveningKey = oUser.InterveningKey;
                    Profile.Theme = oUser.ThemeCode;
                    Profile.Culture = oUser.LanguageCode;
                }

                // Example: a stored theme "GREEN" and culture "FR" give "GREEN_FR". When both are
                // empty, the defaults BLUE and FR are written back to the profile, so later
                // requests take the first branch.
                if (!string.IsNullOrEmpty(Profile.Theme) || !string.IsNullOrEmpty(Profile.Culture))
                    page.StyleSheetTheme = theme + "_" + Profile.Culture;
                else
                {
                    page.StyleSheetTheme = "BLUE_FR";
                    Profile.Theme = "BLUE";
                    Profile.Culture = "FR";
                }

            }

        }
    }
}
