/*
 * Code-behind for the home page; it runs only on a first request, not on a postback. It looks up
 * the signed-in user and raises an alert if the account is already connected from another IP. It
 * then copies the user's theme, culture and key into the profile and marks the session. An
 * authenticated user not yet flagged as connected is either sent to login when inactive, or
 * recorded as connected and redirected to the last treatment page if authorized. Any exception
 * ends the handler silently.
 */
using System;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web;
using BLL;
using Objects;
using System.Web.Security;
using Resources;

public class _Default : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
{
    /// <summary>
    /// Typed view of the request's profile, which holds the culture, theme and keys read and
    /// written below.
    /// </summary>
    protected ProfileCommon Profile
    {
        get
        {
            return (ProfileCommon)this.Context.Profile;
        }
    }

    protected ASP.global_asax ApplicationInstance
    {
        get
        {
            return (ASP.global_asax)this.Context.ApplicationInstance;
        }
    }

    protected void Page_Load(object sender, EventArgs e)
    {
        if (!IsPostBack)
        {
            try
            {
                // Teste si l'utilisateur à ouvert une seconde session
                if (Session["CurrentUser"].ToString() == "")
                {
                    Objects.Users.User UConnected = new Objects.Users.User();
                    UConnected = BLL.UserManager.UsersGet("IsConnected", this.Page.User.Identity.Name, Profile.Culture);
                    string UserCBR = Request.ServerVariables["REMOTE_ADDR"];
                    // A non-empty UserName counts as already connected; a stored LastIP that
                    // differs from the request address adds that IP to the alert.
                    if (!string.IsNullOrEmpty(UConnected.UserName) && UserCBR != UConnected.LastIP)
                    {
                        string msg = Messages.LblLoginConected + "</BR></BR>IP:" + UConnected.LastIP;
                        BLL.MessageManager.AlertMsgPost(msg);
                    }
                }


                Objects.Users.User U = new Objects.Users.User();
                U = BLL.UserManager.UsersGet("UserName", this.Page.User.Identity.Name, Profile.Culture);
                // Storing the name here makes the duplicate-session check skip on later first
                // loads in this session.
                Session["CurrentUser"] = this.Page.User.Identity.Name.Trim();
                Profile.Theme = U.ThemeCode;
                Profile.Culture = U.LanguageCode;
                Profile.InterveningKey = U.InterveningKey;
                Profile.FollowUpFlagCode = "";

                string[] LoginName = U.InterveningName.Split(' ');
                // Only users not already flagged as connected go through the login or redirect
                // path.
                if (User.Identity.IsAuthenticated && !U.IsConnected)
                {
                    //Vérifier si l'utilisateur est actif
                    if (U.IsActif == "0")
                        Response.Redirect("/" + Session["SitePath"].ToString() + "/Modules/Users/WebUI/Login.aspx?Mode=" + 1);
                    else
                    {
                        //Redirection sur la page dernier traitement
                        U.LastLoginDate = DateTime.Now;
                        // These values are saved before redirecting, so a later session compares
                        // its address with this IP.
                        U.LastIP = Request.ServerVariables["REMOTE_ADDR"];
                        U.IsConnected = true;
                        BLL.UserManager.UsersConnectionUpdate(U);
                        // The first two characters of the code name the current module; a code
                        // shorter than two characters throws, and the catch ends the handler.
                        Session["CurrentModule"] = U.LastTreatmentCode.Substring(0, 2);
                        //Controle si le utilisateur à un autorisation pour le traitement.
                        if (BLL.UserManager.TreatmentAuthorizationsGet("UserTreat", Profile.ProfileCode, "", U.LastTreatmentCode, Profile.Culture).AuthorizationCode != "DESABLED")
                        {
                            string url = "/" + Session["SitePath"].ToString() + "/Modules/" + U.LastTreatmentURL;
                            if (!string.IsNullOrEmpty(url))
                            {
                                Response.Redirect(url);
                            }
                        }
                    }
                }




            }
            catch
            {
            }
        }
    }
}
