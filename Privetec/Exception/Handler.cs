using System;
using System.Text;
using System.Web;

namespace Privetec.Exception
{
    /// <summary>
    /// What the error page (~/Error/error.aspx) shows: the text of the last server error and the
    /// address of the page where it happened. The error is read from Server.GetLastError(), which
    /// the error page still sees when customErrors runs it in place of the failing page
    /// (redirectMode="ResponseRewrite"). When it was reached by a redirect instead, only the
    /// failing path (aspxerrorpath) is known.
    /// Inside this namespace "Exception" names the namespace, so the type is written in full.
    /// </summary>
    public class Handler
    {
        private const string ErrorPagePath = "/Error/error.aspx";

        /// <summary>
        /// Date, user and page of the error, then each exception of the chain (type and message),
        /// outermost first, and the innermost stack trace there is.
        /// </summary>
        public static string GetExceptionForUser()
        {
            HttpContext context = HttpContext.Current;
            System.Exception error = context.Server.GetLastError();
            StringBuilder text = new StringBuilder();

            text.AppendLine("Date : " + DateTime.Now.ToString());
            text.AppendLine("User : " + (context.User != null ? context.User.Identity.Name : ""));
            text.AppendLine("Page : " + GetCurrentUrl());

            if (error == null)
                return text.ToString();

            // The wrapper the runtime adds around an unhandled page error says nothing itself.
            if (error is HttpUnhandledException && error.InnerException != null)
                error = error.InnerException;

            string stackTrace = "";
            while (error != null)
            {
                text.AppendLine();
                text.AppendLine(error.GetType().FullName + " : " + error.Message);
                if (!string.IsNullOrEmpty(error.StackTrace)) stackTrace = error.StackTrace;
                error = error.InnerException;
            }
            text.AppendLine();
            text.AppendLine(stackTrace);
            return text.ToString();
        }

        /// <summary>
        /// The page where the error happened: the current request while the error page runs in its
        /// place, else the aspxerrorpath of the redirect (on this request or, after a postback of
        /// the error page, on its referrer), else the referrer, else the start page.
        /// </summary>
        public static string GetCurrentUrl()
        {
            HttpRequest request = HttpContext.Current.Request;
            if (HttpContext.Current.Server.GetLastError() != null)
                return request.RawUrl;

            string url = request.QueryString["aspxerrorpath"];
            if (string.IsNullOrEmpty(url) && request.UrlReferrer != null)
            {
                url = HttpUtility.ParseQueryString(request.UrlReferrer.Query)["aspxerrorpath"];
                if (string.IsNullOrEmpty(url) && !request.UrlReferrer.AbsolutePath.EndsWith(ErrorPagePath, StringComparison.OrdinalIgnoreCase))
                    url = request.UrlReferrer.PathAndQuery;
            }
            if (string.IsNullOrEmpty(url))
                url = VirtualPathUtility.ToAbsolute("~/Default.aspx");
            return url;
        }
    }
}
