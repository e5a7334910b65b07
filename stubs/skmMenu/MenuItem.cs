// Stand-in for skmMenu (assembly skmMenu): the menu item, its collection, the click event
// arguments and delegate, and the layout enumeration, with only the members the site uses.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Web.UI.WebControls;

namespace skmMenu
{
    /// <summary>Direction in which a menu lays out its top-level items.</summary>
    public enum MenuLayout
    {
        Horizontal,
        Vertical
    }

    /// <summary>Handler of <see cref="Menu.MenuItemClick"/>.</summary>
    public delegate void MenuItemClickedEventHandler(object sender, MenuItemClickEventArgs e);

    /// <summary>Data of a click on an item that carries a command name.</summary>
    public class MenuItemClickEventArgs : EventArgs
    {
        private readonly string commandName;

        internal MenuItemClickEventArgs(string commandName)
        {
            this.commandName = commandName;
        }

        /// <summary>CommandName of the clicked item.</summary>
        public string CommandName
        {
            get { return commandName; }
        }
    }

    /// <summary>
    /// One menu entry. Text is HTML and is written as is (it may hold an img tag). An item with a
    /// CommandName posts back and raises MenuItemClick; otherwise an item with a Url is a link to
    /// it; otherwise it is shown as text. SubItems render as a nested list under the item.
    /// </summary>
    public class MenuItem
    {
        private readonly MenuItemCollection subItems = new MenuItemCollection();

        public MenuItem()
        {
            Text = "";
            Url = "";
            CommandName = "";
            ToolTip = "";
            CssClass = "";
            Enabled = true;
            Visible = true;
        }

        public string Text { get; set; }
        public string Url { get; set; }
        public string CommandName { get; set; }
        public string ToolTip { get; set; }
        public string CssClass { get; set; }
        public Unit Width { get; set; }

        /// <summary>A disabled item, and every item under it, is shown but cannot be clicked.</summary>
        public bool Enabled { get; set; }

        /// <summary>An item that is not visible is neither rendered nor clickable.</summary>
        public bool Visible { get; set; }

        public MenuItemCollection SubItems
        {
            get { return subItems; }
        }

        // View state form: { Text, Url, CommandName, ToolTip, CssClass, Width, Enabled, Visible, SubItems }.
        internal object SaveState()
        {
            return new object[] {
                Text, Url, CommandName, ToolTip, CssClass,
                Width.IsEmpty ? "" : Width.ToString(CultureInfo.InvariantCulture),
                Enabled, Visible, subItems.SaveState()
            };
        }

        internal static MenuItem FromState(object state)
        {
            object[] s = (object[])state;
            MenuItem item = new MenuItem();
            item.Text = (string)s[0];
            item.Url = (string)s[1];
            item.CommandName = (string)s[2];
            item.ToolTip = (string)s[3];
            item.CssClass = (string)s[4];
            string width = (string)s[5];
            if (width.Length > 0)
            {
                item.Width = Unit.Parse(width, CultureInfo.InvariantCulture);
            }
            item.Enabled = (bool)s[6];
            item.Visible = (bool)s[7];
            item.subItems.LoadState(s[8]);
            return item;
        }
    }

    /// <summary>Ordered list of menu items.</summary>
    public class MenuItemCollection : IEnumerable<MenuItem>
    {
        private readonly List<MenuItem> items = new List<MenuItem>();

        public int Count
        {
            get { return items.Count; }
        }

        public MenuItem this[int index]
        {
            get { return items[index]; }
        }

        public void Add(MenuItem item)
        {
            if (item == null)
            {
                throw new ArgumentNullException("item");
            }
            items.Add(item);
        }

        public void Clear()
        {
            items.Clear();
        }

        public IEnumerator<MenuItem> GetEnumerator()
        {
            return items.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return items.GetEnumerator();
        }

        internal object SaveState()
        {
            object[] state = new object[items.Count];
            for (int i = 0; i < items.Count; i++)
            {
                state[i] = items[i].SaveState();
            }
            return state;
        }

        internal void LoadState(object state)
        {
            items.Clear();
            foreach (object s in (object[])state)
            {
                items.Add(MenuItem.FromState(s));
            }
        }
    }
}
