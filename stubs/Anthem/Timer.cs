// Stand-in for Anthem.NET's Timer control (assembly Anthem), written from its one caller. Where
// Anthem would call back every Interval milliseconds, this control posts the page back once
// Interval milliseconds after the page has loaded and raises Tick.
using System;
using System.Globalization;
using System.Web.UI;

namespace Anthem
{
    public class Timer : Control, IPostBackEventHandler
    {
        public event EventHandler Tick;

        /// <summary>Whether the timer runs.</summary>
        public bool Enabled
        {
            get { object o = ViewState["Enabled"]; return o == null || (bool)o; }
            set { ViewState["Enabled"] = value; }
        }

        /// <summary>Milliseconds between the page load and the postback.</summary>
        public int Interval
        {
            get { object o = ViewState["Interval"]; return o == null ? 0 : (int)o; }
            set { ViewState["Interval"] = value; }
        }

        protected override void OnPreRender(EventArgs e)
        {
            base.OnPreRender(e);
            if (Enabled && Page != null)
                Page.ClientScript.GetPostBackEventReference(this, string.Empty);
        }

        protected override void Render(HtmlTextWriter writer)
        {
            if (!Enabled || Page == null)
                return;
            string postBack = Page.ClientScript.GetPostBackEventReference(this, string.Empty, true);
            writer.Write("<script type=\"text/javascript\">setTimeout(function(){" + postBack + ";}, "
                + Interval.ToString(CultureInfo.InvariantCulture) + ");</script>");
        }

        void IPostBackEventHandler.RaisePostBackEvent(string eventArgument)
        {
            OnTick(EventArgs.Empty);
        }

        protected virtual void OnTick(EventArgs e)
        {
            if (Tick != null)
                Tick(this, e);
        }
    }
}
