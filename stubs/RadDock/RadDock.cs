// Stand-in for the classic RadDock docking controls (assembly RadDock.Net2, namespace
// Telerik.WebControls), with only the members the site uses. No dragging or docking happens:
// the manager lists the dockable objects of its naming container, a zone renders its children,
// and a dockable object renders its title and the controls of its content template.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Telerik.RadDockUtils
{
    /// <summary>Base of the controls that take a skin name.</summary>
    public class RadSkinnableControl : WebControl
    {
        public RadSkinnableControl() : base(HtmlTextWriterTag.Div)
        {
        }

        public string Skin
        {
            get { return (string)ViewState["Skin"] ?? ""; }
            set { ViewState["Skin"] = value; }
        }
    }
}

namespace Telerik.WebControls
{
    [Flags]
    public enum RadDockingZoneTypeFlags
    {
        Horizontal = 1,
        Regular = 4
    }

    [Flags]
    public enum RadDockingModeFlags
    {
        None = 0,
        Default = 1
    }

    /// <summary>
    /// Settings of the docking behaviour of the page part it sits in. It renders nothing; it
    /// gives access to the dockable objects of its naming container, in page order.
    /// </summary>
    public class RadDockingManager : Telerik.RadDockUtils.RadSkinnableControl
    {
        public bool ShowContentWhileDragging
        {
            get { object o = ViewState["ShowContentWhileDragging"]; return o == null || (bool)o; }
            set { ViewState["ShowContentWhileDragging"] = value; }
        }

        public bool EffectsEnabled
        {
            get { object o = ViewState["EffectsEnabled"]; return o == null || (bool)o; }
            set { ViewState["EffectsEnabled"] = value; }
        }

        public float EffectsDuration
        {
            get { object o = ViewState["EffectsDuration"]; return o == null ? 0F : (float)o; }
            set { ViewState["EffectsDuration"] = value; }
        }

        public int EffectsUpdateRate
        {
            get { object o = ViewState["EffectsUpdateRate"]; return o == null ? 0 : (int)o; }
            set { ViewState["EffectsUpdateRate"] = value; }
        }

        /// <summary>The dockable objects under this manager's naming container, in page order.</summary>
        public List<RadDockableObject> DockableObjects
        {
            get
            {
                List<RadDockableObject> found = new List<RadDockableObject>();
                Control root = NamingContainer ?? (Control)Page;
                if (root != null)
                {
                    Collect(root, found);
                }
                return found;
            }
        }

        private static void Collect(Control parent, List<RadDockableObject> found)
        {
            foreach (Control child in parent.Controls)
            {
                RadDockableObject dockable = child as RadDockableObject;
                if (dockable != null)
                {
                    found.Add(dockable);
                }
                Collect(child, found);
            }
        }

        protected override void Render(HtmlTextWriter writer)
        {
        }
    }

    /// <summary>An area that holds dockable objects: renders its children in a div.</summary>
    [ParseChildren(false)]
    [PersistChildren(true)]
    public class RadDockingZone : WebControl
    {
        public RadDockingZone() : base(HtmlTextWriterTag.Div)
        {
        }

        public RadDockingZoneTypeFlags Type
        {
            get { object o = ViewState["Type"]; return o == null ? RadDockingZoneTypeFlags.Regular : (RadDockingZoneTypeFlags)o; }
            set { ViewState["Type"] = value; }
        }
    }

    /// <summary>A title-bar command of a dockable object (e.g. Expand, Collapse).</summary>
    public class RadDockableObjectCommand
    {
        public RadDockableObjectCommand()
        {
            Name = "";
            ToolTip = "";
            Enabled = true;
        }

        public string Name { get; set; }
        public string ToolTip { get; set; }
        public bool Enabled { get; set; }
    }

    public class RadDockableObjectCommandList : List<RadDockableObjectCommand>
    {
    }

    /// <summary>
    /// A box with a title (Text) and content from its ContentTemplate, instantiated as soon as the
    /// template is given so that the content's controls take part in the whole page cycle. When
    /// not Expanded the content is hidden. The box keeps its height and scrolls what does not fit.
    /// Commands are kept but not shown: there is no dragging.
    /// </summary>
    [ParseChildren(true)]
    [PersistChildren(false)]
    public class RadDockableObject : WebControl, INamingContainer
    {
        private readonly ContentContainer container = new ContentContainer();
        private readonly RadDockableObjectCommandList commands = new RadDockableObjectCommandList();
        private ITemplate contentTemplate;

        public RadDockableObject() : base(HtmlTextWriterTag.Div)
        {
            Controls.Add(container);
        }

        [PersistenceMode(PersistenceMode.InnerProperty)]
        [TemplateContainer(typeof(RadDockableObject))]
        [Browsable(false)]
        public ITemplate ContentTemplate
        {
            get { return contentTemplate; }
            set
            {
                contentTemplate = value;
                container.Controls.Clear();
                if (value != null)
                {
                    value.InstantiateIn(container);
                }
            }
        }

        public Control ContentTemplateContainer
        {
            get { return container; }
        }

        [PersistenceMode(PersistenceMode.InnerProperty)]
        public RadDockableObjectCommandList Commands
        {
            get { return commands; }
        }

        public string Text
        {
            get { return (string)ViewState["Text"] ?? ""; }
            set { ViewState["Text"] = value; }
        }

        public bool Expanded
        {
            get { object o = ViewState["Expanded"]; return o == null || (bool)o; }
            set { ViewState["Expanded"] = value; }
        }

        public RadDockingModeFlags DockingMode
        {
            get { object o = ViewState["DockingMode"]; return o == null ? RadDockingModeFlags.Default : (RadDockingModeFlags)o; }
            set { ViewState["DockingMode"] = value; }
        }

        public RadDockingZoneTypeFlags AllowedDockingZoneTypes
        {
            get { object o = ViewState["AllowedDockingZoneTypes"]; return o == null ? RadDockingZoneTypeFlags.Regular : (RadDockingZoneTypeFlags)o; }
            set { ViewState["AllowedDockingZoneTypes"] = value; }
        }

        /// <summary>Client script run when a drag ends (no dragging here: kept only).</summary>
        public string OnClientDragEnd
        {
            get { return (string)ViewState["OnClientDragEnd"] ?? ""; }
            set { ViewState["OnClientDragEnd"] = value; }
        }

        /// <summary>Client script run on a drop (no dragging here: kept only).</summary>
        public string OnClientDrop
        {
            get { return (string)ViewState["OnClientDrop"] ?? ""; }
            set { ViewState["OnClientDrop"] = value; }
        }

        protected override void AddAttributesToRender(HtmlTextWriter writer)
        {
            base.AddAttributesToRender(writer);
            writer.AddStyleAttribute(HtmlTextWriterStyle.Overflow, "auto");
        }

        protected override void RenderContents(HtmlTextWriter writer)
        {
            if (Text.Length > 0)
            {
                writer.RenderBeginTag(HtmlTextWriterTag.Div);
                writer.Write(Text);
                writer.RenderEndTag();
            }
            writer.AddAttribute(HtmlTextWriterAttribute.Id, ClientID + "_Content");
            if (!Expanded)
            {
                writer.AddStyleAttribute(HtmlTextWriterStyle.Display, "none");
            }
            writer.RenderBeginTag(HtmlTextWriterTag.Div);
            container.RenderControl(writer);
            writer.RenderEndTag();
        }

        private sealed class ContentContainer : Control
        {
        }
    }
}
