// Stand-in for Anthem.NET's Manager, method attributes and callback delegate (assembly Anthem),
// written from the site's callers. Every Anthem control posts the whole page back, so the manager
// does the plain ASP.NET equivalent of each call. The one callback is to a registered page's
// [Anthem.Method] (the progress bar's UpdateCounter): Register answers it with the return value.
using System;
using System.Globalization;
using System.Reflection;
using System.Web;
using System.Web.UI;

namespace Anthem
{
    public class Manager
    {
        private const string CurrentKey = "Anthem.Manager";
        private const string ScriptCountKey = "Anthem.Manager.ScriptCount";

        private Manager()
        {
        }

        /// <summary>The manager of the current request.</summary>
        public static Manager Current
        {
            get
            {
                HttpContext context = HttpContext.Current;
                Manager manager = (Manager)context.Items[CurrentKey];
                if (manager == null)
                {
                    manager = new Manager();
                    context.Items[CurrentKey] = manager;
                }
                return manager;
            }
        }

        /// <summary>The page that handles the current request.</summary>
        public Page Page
        {
            get
            {
                HttpContext context = HttpContext.Current;
                return (context.CurrentHandler ?? context.Handler) as Page;
            }
        }

        /// <summary>A request is never a callback: controls post the page back.</summary>
        public static bool IsCallBack
        {
            get { return false; }
        }

        /// <summary>The argument of the current callback; there is none, as no request is one.</summary>
        public static string CallBackArgument
        {
            get { return null; }
        }

        /// <summary>Answers a callback to one of the control's [Anthem.Method] methods (form fields
        /// Anthem_CallBackMethod and Anthem_CallBackArgument0, 1, ...) with its return value as
        /// text. Otherwise nothing to register: pages and controls take part in postbacks as they are.</summary>
        public static void Register(Control control)
        {
            HttpContext context = HttpContext.Current;
            string name = context.Request.Form["Anthem_CallBackMethod"];
            MethodInfo method = name == null ? null : control.GetType().GetMethod(name);
            if (method == null || !method.IsDefined(typeof(MethodAttribute), true))
                return;
            ParameterInfo[] parameters = method.GetParameters();
            object[] args = new object[parameters.Length];
            for (int i = 0; i < args.Length; i++)
                args[i] = Convert.ChangeType(context.Request.Form["Anthem_CallBackArgument" + i], parameters[i].ParameterType, CultureInfo.InvariantCulture);
            object value = method.Invoke(control, args);
            context.Response.Clear();
            context.Response.ContentType = "text/plain";
            context.Response.Write(Convert.ToString(value, CultureInfo.InvariantCulture));
            context.Response.End();
        }

        /// <summary>The control posts the page back where Anthem calls back and the page stays: the
        /// submit clears the page's unload handler, which a callback would not run.</summary>
        internal static void PostAsCallBack(Control control)
        {
            if (control.Page != null)
                control.Page.ClientScript.RegisterOnSubmitStatement(typeof(Manager), "CallBack", "window.onunload = null;");
        }

        /// <summary>Runs the script in the browser when the page that answers this request loads.</summary>
        public static void AddScriptForClientSideEval(string script)
        {
            Page page = Current.Page;
            if (page == null || string.IsNullOrEmpty(script))
                return;
            HttpContext context = HttpContext.Current;
            int count = context.Items[ScriptCountKey] == null ? 0 : (int)context.Items[ScriptCountKey];
            context.Items[ScriptCountKey] = count + 1;
            // One key per call, so that every script runs, in the order of the calls; the page
            // writes them one after the other into a single script block.
            if (!script.TrimEnd().EndsWith(";"))
                script += ";";
            page.ClientScript.RegisterStartupScript(typeof(Manager), "AnthemEval" + count, script + "\n", true);
        }
    }

    /// <summary>Marks a page or control method that client script may call.</summary>
    [AttributeUsage(AttributeTargets.Method)]
    public sealed class MethodAttribute : Attribute
    {
    }

    /// <summary>Marks a page or control method that client script may call.</summary>
    [AttributeUsage(AttributeTargets.Method)]
    public sealed class AnthemMethodAttribute : Attribute
    {
    }

    public class AnthemEventArgs : EventArgs
    {
    }

    public delegate void AnthemEventHandler(object sender, EventArgs e);
}
