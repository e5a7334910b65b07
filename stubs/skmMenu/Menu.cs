// Stand-in for skmMenu.Menu (assembly skmMenu), with only the members the site uses. The menu
// renders its items as links in nested lists, a sub-list shown over the page while the mouse is on
// its item: an item with a CommandName posts back to the menu and raises MenuItemClick with that
// CommandName, an item with a Url links to it. The items are kept in view state, so a menu built on
// the first request is there again on postbacks.
using System;
using System.Globalization;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace skmMenu
{
    [ParseChildren(true)]
    [PersistChildren(false)]
    public class Menu : WebControl, IPostBackEventHandler
    {
        private readonly MenuItemCollection items = new MenuItemCollection();

        private static readonly object EventMenuItemClick = new object();

        public Menu() : base(HtmlTextWriterTag.Div)
        {
        }

        public MenuItemCollection Items
        {
            get { return items; }
        }

        public MenuLayout Layout
        {
            get { object o = ViewState["Layout"]; return o == null ? MenuLayout.Horizontal : (MenuLayout)o; }
            set { ViewState["Layout"] = value; }
        }

        /// <summary>Class given to an item's link while the mouse is over it.</summary>
        public string DefaultMouseOverCssClass
        {
            get { return (string)ViewState["DefaultMouseOverCssClass"] ?? ""; }
            set { ViewState["DefaultMouseOverCssClass"] = value; }
        }

        /// <summary>Class of an item's link when the mouse is not over it.</summary>
        public string DefaultMouseUpCssClass
        {
            get { return (string)ViewState["DefaultMouseUpCssClass"] ?? ""; }
            set { ViewState["DefaultMouseUpCssClass"] = value; }
        }

        /// <summary>Whether the mouse-over classes apply to the top-level items too (sub-items always).</summary>
        public bool HighlightTopMenu
        {
            get { object o = ViewState["HighlightTopMenu"]; return o != null && (bool)o; }
            set { ViewState["HighlightTopMenu"] = value; }
        }

        /// <summary>Opacity of the sub-item lists, in percent ("100" = opaque).</summary>
        public string Opacity
        {
            get { return (string)ViewState["Opacity"] ?? ""; }
            set { ViewState["Opacity"] = value; }
        }

        /// <summary>Stacking order (z-index) of the sub-item lists.</summary>
        public int zIndex
        {
            get { object o = ViewState["zIndex"]; return o == null ? 0 : (int)o; }
            set { ViewState["zIndex"] = value; }
        }

        public event MenuItemClickedEventHandler MenuItemClick
        {
            add { Events.AddHandler(EventMenuItemClick, value); }
            remove { Events.RemoveHandler(EventMenuItemClick, value); }
        }

        /// <summary>
        /// Folds the sub-menus of the named menu back after a click. Here a sub-list closes as soon
        /// as the mouse leaves its item, so there is nothing to fold.
        /// </summary>
        public void ExpandCollapseMenu(string menuId)
        {
        }

        protected virtual void OnMenuItemClick(MenuItemClickEventArgs e)
        {
            MenuItemClickedEventHandler handler = (MenuItemClickedEventHandler)Events[EventMenuItemClick];
            if (handler != null)
            {
                handler(this, e);
            }
        }

        // The postback argument is the item's index path, e.g. "0:2" = third sub-item of the first item.
        void IPostBackEventHandler.RaisePostBackEvent(string eventArgument)
        {
            if (Page != null)
            {
                Page.ClientScript.ValidateEvent(UniqueID, eventArgument);
            }
            if (!IsEnabled || string.IsNullOrEmpty(eventArgument))
            {
                return;
            }
            MenuItemCollection level = items;
            MenuItem item = null;
            foreach (string part in eventArgument.Split(':'))
            {
                int index;
                if (level == null || !int.TryParse(part, NumberStyles.None, CultureInfo.InvariantCulture, out index) || index >= level.Count)
                {
                    return;
                }
                item = level[index];
                if (!item.Visible || !item.Enabled)
                {
                    return;
                }
                level = item.SubItems;
            }
            if (item != null && !string.IsNullOrEmpty(item.CommandName))
            {
                OnMenuItemClick(new MenuItemClickEventArgs(item.CommandName));
            }
        }

        protected override object SaveViewState()
        {
            return new object[] { base.SaveViewState(), items.SaveState() };
        }

        protected override void LoadViewState(object savedState)
        {
            if (savedState == null)
            {
                return;
            }
            object[] state = (object[])savedState;
            base.LoadViewState(state[0]);
            if (state[1] != null)
            {
                items.LoadState(state[1]);
            }
        }

        protected override void RenderContents(HtmlTextWriter writer)
        {
            RenderList(writer, items, "", 0, IsEnabled);
        }

        private void RenderList(HtmlTextWriter writer, MenuItemCollection list, string path, int depth, bool enabled)
        {
            if (!AnyVisible(list))
            {
                return;
            }
            string style = "list-style:none;margin:0;padding:0";
            if (depth > 0)
            {
                // hidden until its item's mouse-over; below a top item of a horizontal menu, else beside its item
                style += ";display:none;position:absolute;white-space:nowrap;" + (depth == 1 && Layout == MenuLayout.Horizontal ? "top:100%;left:0" : "top:0;left:100%");
                if (zIndex != 0)
                {
                    style += ";z-index:" + zIndex.ToString(CultureInfo.InvariantCulture);
                }
                double opacity;
                if (Opacity.Length > 0 && double.TryParse(Opacity, NumberStyles.Float, CultureInfo.InvariantCulture, out opacity))
                {
                    style += ";opacity:" + (opacity / 100).ToString(CultureInfo.InvariantCulture);
                }
            }
            writer.AddAttribute(HtmlTextWriterAttribute.Style, style);
            writer.RenderBeginTag(HtmlTextWriterTag.Ul);
            for (int i = 0; i < list.Count; i++)
            {
                MenuItem item = list[i];
                if (!item.Visible)
                {
                    continue;
                }
                string itemPath = path.Length == 0 ? i.ToString(CultureInfo.InvariantCulture) : path + ":" + i.ToString(CultureInfo.InvariantCulture);
                bool itemEnabled = enabled && item.Enabled;
                RenderItem(writer, item, itemPath, depth, itemEnabled);
            }
            writer.RenderEndTag();
        }

        private void RenderItem(HtmlTextWriter writer, MenuItem item, string path, int depth, bool enabled)
        {
            if (!string.IsNullOrEmpty(item.CssClass))
            {
                writer.AddAttribute(HtmlTextWriterAttribute.Class, item.CssClass);
            }
            string style = depth == 0 && Layout == MenuLayout.Horizontal ? "display:inline-block;vertical-align:top" : "display:block";
            if (!item.Width.IsEmpty)
            {
                style += ";width:" + item.Width.ToString(CultureInfo.InvariantCulture);
            }
            if (AnyVisible(item.SubItems))
            {
                // the sub-list is the item's last child (see RenderList), placed against the item
                style += ";position:relative";
                writer.AddAttribute("onmouseover", "this.lastChild.style.display='block'");
                writer.AddAttribute("onmouseout", "this.lastChild.style.display='none'");
            }
            writer.AddAttribute(HtmlTextWriterAttribute.Style, style);
            writer.RenderBeginTag(HtmlTextWriterTag.Li);

            if (!string.IsNullOrEmpty(item.ToolTip))
            {
                writer.AddAttribute(HtmlTextWriterAttribute.Title, item.ToolTip);
            }
            if (DefaultMouseUpCssClass.Length > 0 || DefaultMouseOverCssClass.Length > 0)
            {
                if (depth > 0 || HighlightTopMenu)
                {
                    if (DefaultMouseUpCssClass.Length > 0)
                    {
                        writer.AddAttribute(HtmlTextWriterAttribute.Class, DefaultMouseUpCssClass);
                    }
                    writer.AddAttribute("onmouseover", "this.className='" + DefaultMouseOverCssClass + "'");
                    writer.AddAttribute("onmouseout", "this.className='" + DefaultMouseUpCssClass + "'");
                }
            }
            if (enabled && !string.IsNullOrEmpty(item.CommandName))
            {
                string href = Page != null
                    ? Page.ClientScript.GetPostBackClientHyperlink(this, path, true)
                    : "javascript:__doPostBack('" + UniqueID + "','" + path + "')";
                writer.AddAttribute(HtmlTextWriterAttribute.Href, href);
                writer.RenderBeginTag(HtmlTextWriterTag.A);
            }
            else if (enabled && !string.IsNullOrEmpty(item.Url))
            {
                writer.AddAttribute(HtmlTextWriterAttribute.Href, ResolveClientUrl(item.Url));
                writer.RenderBeginTag(HtmlTextWriterTag.A);
            }
            else
            {
                if (!enabled)
                {
                    writer.AddAttribute(HtmlTextWriterAttribute.Disabled, "disabled");
                }
                writer.RenderBeginTag(HtmlTextWriterTag.Span);
            }
            writer.Write(item.Text);
            writer.RenderEndTag();

            RenderList(writer, item.SubItems, path, depth + 1, enabled);
            writer.RenderEndTag();
        }

        private static bool AnyVisible(MenuItemCollection list)
        {
            foreach (MenuItem item in list)
            {
                if (item.Visible)
                {
                    return true;
                }
            }
            return false;
        }
    }
}
