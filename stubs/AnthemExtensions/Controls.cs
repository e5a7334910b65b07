// Stand-in for the AnthemExtensions controls (assembly AnthemExtensions), written from the site's
// callers: its pages, their compiled classes, markup and theme skins. Each control is the
// matching Anthem control (see stubs/Anthem) and posts the page back where the original would
// call back. Callback settings are kept and have no further effect, but for the ProgressBar,
// which calls its page's UpdateCounter back (see Anthem.Manager.Register).
using System.Globalization;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace AnthemExtensions
{
    public class Calendar : System.Web.UI.WebControls.Calendar
    {
        public bool AutoUpdateAfterCallBack { get; set; }
        public bool EnabledDuringCallBack { get; set; }
    }

    public class CheckBox : Anthem.CheckBox
    {
        /// <summary>A value the handlers of the control's events read back from it.</summary>
        public string CommandArgument
        {
            get { return (string)ViewState["CommandArgument"] ?? string.Empty; }
            set { ViewState["CommandArgument"] = value; }
        }
    }

    public class DropDownList : Anthem.DropDownList
    {
        /// <summary>A value the handlers of the control's events read back from it.</summary>
        public string CommandArgument
        {
            get { return (string)ViewState["CommandArgument"] ?? string.Empty; }
            set { ViewState["CommandArgument"] = value; }
        }
    }

    public class RadioButton : Anthem.RadioButton
    {
        /// <summary>A value the handlers of the control's events read back from it.</summary>
        public string CommandArgument
        {
            get { return (string)ViewState["CommandArgument"] ?? string.Empty; }
            set { ViewState["CommandArgument"] = value; }
        }
    }

    public class TextBox : Anthem.TextBox
    {
        /// <summary>A value the handlers of the control's events read back from it.</summary>
        public string CommandArgument
        {
            get { return (string)ViewState["CommandArgument"] ?? string.Empty; }
            set { ViewState["CommandArgument"] = value; }
        }
    }

    /// <summary>
    /// The text box of a list's filter row. The theme gives it a style for when it has the focus
    /// and one for when it loses it; the browser applies them on focus and blur.
    /// </summary>
    public class FilterTextBox : Anthem.TextBox
    {
        private Style focusStyle;
        private Style blurStyle;

        public Style FocusStyle
        {
            get { return focusStyle ?? (focusStyle = new Style()); }
        }

        public Style BlurStyle
        {
            get { return blurStyle ?? (blurStyle = new Style()); }
        }

        /// <summary>Whether the box takes part in filtering.</summary>
        public bool FilterActive
        {
            get { object o = ViewState["FilterActive"]; return o != null && (bool)o; }
            set { ViewState["FilterActive"] = value; }
        }

        /// <summary>The column the box filters on.</summary>
        public string FilterColumnName
        {
            get { return (string)ViewState["FilterColumnName"] ?? string.Empty; }
            set { ViewState["FilterColumnName"] = value; }
        }

        protected override void AddAttributesToRender(HtmlTextWriter writer)
        {
            base.AddAttributesToRender(writer);
            AddStyleScript(writer, "onfocus", focusStyle);
            AddStyleScript(writer, "onblur", blurStyle);
        }

        private void AddStyleScript(HtmlTextWriter writer, string clientEvent, Style style)
        {
            if (style == null || style.IsEmpty)
                return;
            string css = style.GetStyleAttributes(this).Value;
            if (!string.IsNullOrEmpty(css))
                writer.AddAttribute(clientEvent, "this.style.cssText+=';" + css.Replace("\\", "\\\\").Replace("'", "\\'") + "';");
        }
    }

    /// <summary>A bar BarWidth pixels wide, filled in BackGroundColor: every CallBackInterval
    /// milliseconds it calls the page's UpdateCounter back with its counter and draws the answer,
    /// times Multiplier, until the bar is full.</summary>
    public class ProgressBar : WebControl
    {
        public ProgressBar()
            : base(HtmlTextWriterTag.Div)
        {
        }

        public string BackGroundColor { get; set; }
        public int BarWidth { get; set; }
        public int CallBackInterval { get; set; }
        public int Multiplier { get; set; }
        public bool AutoUpdateAfterCallBack { get; set; }

        protected override void RenderContents(HtmlTextWriter writer)
        {
            writer.Write(string.Format(CultureInfo.InvariantCulture,
                "<div style=\"width:{1}px;height:12px;border:1px solid #808080\"><div id=\"{0}_Bar\" style=\"width:0px;height:100%;background-color:{2}\"></div></div>"
                + "<script type=\"text/javascript\">(function(){{var counter=0;function step(){{var r=new XMLHttpRequest();r.open('POST',location.href,true);"
                + "r.setRequestHeader('Content-Type','application/x-www-form-urlencoded');r.onload=function(){{counter=parseInt(r.responseText,10);"
                + "var width=Math.min(counter*{3},{1});document.getElementById('{0}_Bar').style.width=width+'px';if(width<{1})setTimeout(step,{4});}};"
                + "r.send('Anthem_CallBackMethod=UpdateCounter&Anthem_CallBackArgument0='+counter);}}setTimeout(step,{4});}})();</script>",
                ClientID, BarWidth, BackGroundColor, Multiplier, CallBackInterval));
        }
    }

    /// <summary>Registration of a page or control for the extensions' client script.</summary>
    public static class Init
    {
        /// <summary>Nothing to register: controls take part in postbacks as they are.</summary>
        public static void Register(Control control)
        {
        }
    }
}
