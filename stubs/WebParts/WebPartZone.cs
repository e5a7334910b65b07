// Stand-in for System.Web.UI.WebControls.WebParts.WebPartZone (ASP.NET Web Parts), absent
// from Mono's System.Web. The zone instantiates its ZoneTemplate into itself when it
// initializes, so the controls of the template take part in the page cycle (their fields are
// set, FindControl from the page finds them) and are found by WebPartManager's connections.
// It renders those controls plainly, without part chrome; the style properties only hold the
// values the themes give them.
using System;
using System.ComponentModel;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace System.Web.UI.WebControls.WebParts
{
    [ParseChildren(true)]
    [PersistChildren(false)]
    public class WebPartZone : WebControl
    {
        private ITemplate zoneTemplate;
        /// <summary>
        /// These style objects are not tracked in or saved to view state, unlike those of ASP.NET's
        /// zones, so a value set in code lasts only for that request.
        /// </summary>
        private Style partChromeStyle;
        private Style menuLabelHoverStyle;
        private Style emptyZoneTextStyle;
        private Style menuLabelStyle;
        private Style menuVerbHoverStyle;
        private TitleStyle headerStyle;
        private Style menuVerbStyle;
        private TableStyle partStyle;
        private Style titleBarVerbStyle;
        private WebPartMenuStyle menuPopupStyle;
        private TitleStyle partTitleStyle;

        [Browsable(false)]
        [DefaultValue(null)]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [TemplateInstance(TemplateInstance.Single)]
        public virtual ITemplate ZoneTemplate
        {
            get { return zoneTemplate; }
            set { zoneTemplate = value; }
        }

        [DefaultValue(Orientation.Vertical)]
        public virtual Orientation LayoutOrientation
        {
            get
            {
                object o = ViewState["LayoutOrientation"];
                return o == null ? Orientation.Vertical : (Orientation)o;
            }
            set { ViewState["LayoutOrientation"] = value; }
        }

        [DefaultValue(PartChromeType.Default)]
        public virtual PartChromeType PartChromeType
        {
            get
            {
                object o = ViewState["PartChromeType"];
                return o == null ? PartChromeType.Default : (PartChromeType)o;
            }
            set { ViewState["PartChromeType"] = value; }
        }

        [DefaultValue(0)]
        public virtual int Padding
        {
            get
            {
                object o = ViewState["Padding"];
                return o == null ? 0 : (int)o;
            }
            set { ViewState["Padding"] = value; }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [NotifyParentProperty(true)]
        public Style PartChromeStyle
        {
            get { return partChromeStyle ?? (partChromeStyle = new Style()); }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [NotifyParentProperty(true)]
        public Style MenuLabelHoverStyle
        {
            get { return menuLabelHoverStyle ?? (menuLabelHoverStyle = new Style()); }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [NotifyParentProperty(true)]
        public Style EmptyZoneTextStyle
        {
            get { return emptyZoneTextStyle ?? (emptyZoneTextStyle = new Style()); }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [NotifyParentProperty(true)]
        public Style MenuLabelStyle
        {
            get { return menuLabelStyle ?? (menuLabelStyle = new Style()); }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [NotifyParentProperty(true)]
        public Style MenuVerbHoverStyle
        {
            get { return menuVerbHoverStyle ?? (menuVerbHoverStyle = new Style()); }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [NotifyParentProperty(true)]
        public TitleStyle HeaderStyle
        {
            get { return headerStyle ?? (headerStyle = new TitleStyle()); }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [NotifyParentProperty(true)]
        public Style MenuVerbStyle
        {
            get { return menuVerbStyle ?? (menuVerbStyle = new Style()); }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [NotifyParentProperty(true)]
        public TableStyle PartStyle
        {
            get { return partStyle ?? (partStyle = new TableStyle()); }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [NotifyParentProperty(true)]
        public Style TitleBarVerbStyle
        {
            get { return titleBarVerbStyle ?? (titleBarVerbStyle = new Style()); }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [NotifyParentProperty(true)]
        public WebPartMenuStyle MenuPopupStyle
        {
            get { return menuPopupStyle ?? (menuPopupStyle = new WebPartMenuStyle()); }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [NotifyParentProperty(true)]
        public TitleStyle PartTitleStyle
        {
            get { return partTitleStyle ?? (partTitleStyle = new TitleStyle()); }
        }

        protected override void OnInit(EventArgs e)
        {
            base.OnInit(e);
            // The template's controls join the tree here, during Init, so they catch up on Init
            // and later load their view state and post data like the controls around them.
            EnsureChildControls();
        }

        protected override void CreateChildControls()
        {
            // The template's controls become children of the zone itself, with no GenericWebPart
            // wrapped around those that are not web parts, as ASP.NET's zone does.
            if (zoneTemplate != null)
                zoneTemplate.InstantiateIn(this);
        }

        /// <summary>
        /// ASP.NET's WebPartZone lays its parts out with title bars and verbs, following
        /// LayoutOrientation, Padding, PartChromeType and the styles. Here none of those values
        /// change the output.
        /// </summary>
        protected override void Render(HtmlTextWriter writer)
        {
            // No chrome: the parts are written as they are, one after the other.
            RenderChildren(writer);
        }
    }
}
