// Stand-in for the Anthem.NET controls (assembly Anthem), written from the site's callers: its
// pages, their compiled classes, markup and theme skins. Each control is the matching ASP.NET
// control. Where Anthem would call back, the control posts the page back: AutoCallBack is
// AutoPostBack. The other callback settings (UpdateAfterCallBack, AutoUpdateAfterCallBack,
// EnabledDuringCallBack, ImageUrlDuringCallBack, PreCallBackFunction, EnableCallBack) are kept
// and have no further effect: after a postback the whole page is drawn again anyway. As a callback
// leaves the page in place, a control's post does not run the page's unload handler.
namespace Anthem
{
    public class Button : System.Web.UI.WebControls.Button
    {
        protected override void OnPreRender(System.EventArgs e) { base.OnPreRender(e); Manager.PostAsCallBack(this); }
        public bool EnabledDuringCallBack { get; set; }
    }

    public class CheckBox : System.Web.UI.WebControls.CheckBox
    {
        protected override void OnPreRender(System.EventArgs e) { base.OnPreRender(e); if (AutoPostBack) Manager.PostAsCallBack(this); }
        public bool AutoCallBack { get { return AutoPostBack; } set { AutoPostBack = value; } }
        public bool UpdateAfterCallBack { get; set; }
        public bool AutoUpdateAfterCallBack { get; set; }
        public bool EnabledDuringCallBack { get; set; }
    }

    public class CheckBoxList : System.Web.UI.WebControls.CheckBoxList
    {
        public bool AutoUpdateAfterCallBack { get; set; }
        public bool EnabledDuringCallBack { get; set; }
    }

    public class DataList : System.Web.UI.WebControls.DataList
    {
        public bool UpdateAfterCallBack { get; set; }
        public bool AutoUpdateAfterCallBack { get; set; }
    }

    public class DetailsView : System.Web.UI.WebControls.DetailsView
    {
    }

    public class DropDownList : System.Web.UI.WebControls.DropDownList
    {
        protected override void OnPreRender(System.EventArgs e) { base.OnPreRender(e); if (AutoPostBack) Manager.PostAsCallBack(this); }
        public bool AutoCallBack { get { return AutoPostBack; } set { AutoPostBack = value; } }
        public bool UpdateAfterCallBack { get; set; }
        public bool AutoUpdateAfterCallBack { get; set; }
        public bool EnabledDuringCallBack { get; set; }

        // Mono draws a disabled list with the aspNetDisabled class only; the browser must get the
        // disabled attribute, as ASP.NET draws it, so that a locked list cannot be changed.
        protected override void AddAttributesToRender(System.Web.UI.HtmlTextWriter writer)
        {
            base.AddAttributesToRender(writer);
            if (!IsEnabled)
                writer.AddAttribute(System.Web.UI.HtmlTextWriterAttribute.Disabled, "disabled");
        }
    }

    public class FileUpload : System.Web.UI.WebControls.FileUpload
    {
    }

    public class GridView : System.Web.UI.WebControls.GridView
    {
        protected override void OnPreRender(System.EventArgs e) { base.OnPreRender(e); Manager.PostAsCallBack(this); }
        public bool UpdateAfterCallBack { get; set; }
        public bool AutoUpdateAfterCallBack { get; set; }
        public bool EnabledDuringCallBack { get; set; }
    }

    public class Image : System.Web.UI.WebControls.Image
    {
        public bool UpdateAfterCallBack { get; set; }
        public bool AutoUpdateAfterCallBack { get; set; }
    }

    public class ImageButton : System.Web.UI.WebControls.ImageButton
    {
        protected override void OnPreRender(System.EventArgs e) { base.OnPreRender(e); Manager.PostAsCallBack(this); }
        public bool UpdateAfterCallBack { get; set; }
        public bool AutoUpdateAfterCallBack { get; set; }
        public bool EnabledDuringCallBack { get; set; }
        public string ImageUrlDuringCallBack { get; set; }
        public string PreCallBackFunction { get; set; }

        /// <summary>Appends a statement to the script run when the button is clicked.</summary>
        public void AddToOnClientClick(string script)
        {
            string current = OnClientClick;
            if (!string.IsNullOrEmpty(current) && !current.TrimEnd().EndsWith(";"))
                current += ";";
            OnClientClick = current + script;
        }
    }

    public class Label : System.Web.UI.WebControls.Label
    {
        public bool UpdateAfterCallBack { get; set; }
        public bool AutoUpdateAfterCallBack { get; set; }
    }

    public class ListBox : System.Web.UI.WebControls.ListBox
    {
        protected override void OnPreRender(System.EventArgs e) { base.OnPreRender(e); if (AutoPostBack) Manager.PostAsCallBack(this); }
        public bool AutoCallBack { get { return AutoPostBack; } set { AutoPostBack = value; } }
        public bool UpdateAfterCallBack { get; set; }
        public bool AutoUpdateAfterCallBack { get; set; }
        public bool EnabledDuringCallBack { get; set; }
    }

    public class Panel : System.Web.UI.WebControls.Panel
    {
        public bool UpdateAfterCallBack { get; set; }
        public bool AutoUpdateAfterCallBack { get; set; }
    }

    public class PlaceHolder : System.Web.UI.WebControls.PlaceHolder
    {
        public bool UpdateAfterCallBack { get; set; }
        public bool AutoUpdateAfterCallBack { get; set; }
        public bool EnableCallBack { get; set; }
    }

    public class RadioButton : System.Web.UI.WebControls.RadioButton
    {
        protected override void OnPreRender(System.EventArgs e) { base.OnPreRender(e); if (AutoPostBack) Manager.PostAsCallBack(this); }
        public bool AutoCallBack { get { return AutoPostBack; } set { AutoPostBack = value; } }
        public bool AutoUpdateAfterCallBack { get; set; }
        public bool EnabledDuringCallBack { get; set; }
    }

    public class RadioButtonList : System.Web.UI.WebControls.RadioButtonList
    {
        protected override void OnPreRender(System.EventArgs e) { base.OnPreRender(e); if (AutoPostBack) Manager.PostAsCallBack(this); }
        public bool AutoCallBack { get { return AutoPostBack; } set { AutoPostBack = value; } }
        public bool UpdateAfterCallBack { get; set; }
        public bool AutoUpdateAfterCallBack { get; set; }
        public bool EnabledDuringCallBack { get; set; }
    }

    public class RequiredFieldValidator : System.Web.UI.WebControls.RequiredFieldValidator
    {
    }

    public class TextBox : System.Web.UI.WebControls.TextBox
    {
        protected override void OnPreRender(System.EventArgs e) { base.OnPreRender(e); if (AutoPostBack) Manager.PostAsCallBack(this); }
        public bool AutoCallBack { get { return AutoPostBack; } set { AutoPostBack = value; } }
        public bool UpdateAfterCallBack { get; set; }
        public bool AutoUpdateAfterCallBack { get; set; }
        public bool EnabledDuringCallBack { get; set; }
    }
}
