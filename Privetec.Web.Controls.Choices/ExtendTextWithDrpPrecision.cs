/*
 * Renders a text box next to a drop-down list in a one-row table, building both as Anthem children
 * whose settings and item collections are stored in ViewState. The text box takes its text from
 * Text or the first ExtendListItem entry. The drop-down's options come from
 * ExtendPrecisionListItem, and its preselection comes from the first entry's PrecisionValue. In
 * Server mode both children call back on change and raise ExtendTextWithDrpPrecisionCommand.
 * GetSelectedExtendListItem and GetExtendListItem copy the live text and selected value back into
 * the stored items for the caller.
 */
using System;
using System.ComponentModel;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Resources;
using AnthemExtensions;

namespace Privetec.Web.Controls.Choices
{
    [ToolboxData("<{0}:ExtendTextWithDrpPrecision runat=server></{0}:ExtendTextWithDrpPrecision>"),
        DefaultProperty("Text")]
    public class ExtendTextWithDrpPrecision : WebControl, INamingContainer
    {
        #region Enumerations
        /// <summary>
        /// Server attaches change handlers and AutoCallBack to both children; Client, the default,
        /// adds no server events.
        /// </summary>
        public enum EnumExtendRunat
        {
            Client = 0,
            Server = 1
        }
        #endregion

        #region Variables

        #endregion

        #region Events
        /// <summary>
        /// Raised by the drop-down and text box handlers in Server mode; CommandName is the handler
        /// name, and the argument is the selected ListItem for the drop-down or an empty string for
        /// the text box.
        /// </summary>
        public event CommandEventHandler ExtendTextWithDrpPrecisionCommand;
        #endregion


        #region Properties

        [
        Category("ExtendEvent"),
        Description(""),
        DefaultValue(""), NotifyParentProperty(true)
        ]
        public EnumExtendRunat ExtendRunat
        {
            get
            {
                if (ViewState["ExtendRunat"] != null)
                {
                    return (EnumExtendRunat)ViewState["ExtendRunat"];
                }
                else
                {
                    // The first read stores the Client default in ViewState.
                    ViewState["ExtendRunat"] = EnumExtendRunat.Client;
                    return (EnumExtendRunat)ViewState["ExtendRunat"];
                }
            }
            set
            {
                ViewState["ExtendRunat"] = value;
            }
        }

        [
        Category("ExtendEvent"),
        Description(""),
        DefaultValue(""), NotifyParentProperty(true)
        ]
        public bool ExtendAutoUpdateAfterCallBack
        {
            get
            {
                if (ViewState["ExtendAutoUpdateAfterCallBack"] != null)
                {
                    return (bool)ViewState["ExtendAutoUpdateAfterCallBack"];
                }
                else
                {
                    // Copied onto both children when they are built, so a later change applies
                    // only after CreateChildControls runs again.
                    ViewState["ExtendAutoUpdateAfterCallBack"] = false;
                    return (bool)ViewState["ExtendAutoUpdateAfterCallBack"];
                }
            }
            set
            {
                ViewState["ExtendAutoUpdateAfterCallBack"] = value;
            }
        }

        [
        Category("ExtendDesign"),
        Description(""),
        DefaultValue(""), NotifyParentProperty(true)
        ]
        public bool ExtendEnabled
        {
            set
            {
                ViewState["ExtendEnabled"] = value;
            }
            get
            {
                if (ViewState["ExtendEnabled"] != null)
                {
                    return (bool)ViewState["ExtendEnabled"];
                }
                else
                {
                    // Defaults to true and is applied at render time, making the text box
                    // read-only and the drop-down disabled when false.
                    ViewState["ExtendEnabled"] = true;
                    return (bool)ViewState["ExtendEnabled"];
                }
            }
        }

      

        [
        Category("ExtendDesign"),
        Description(""),
        DefaultValue(""), NotifyParentProperty(true)
        ]
        public string DrpCssClass
        {
            set
            {
                ViewState["DrpCssClass"] = value;
            }
            get
            {
                if (ViewState["DrpCssClass"] != null)
                {
                    return (string)ViewState["DrpCssClass"];
                }
                else
                {
                    // Defaults to an empty string and is assigned as the drop-down's CssClass when
                    // the children are built.
                    ViewState["DrpCssClass"] = "";
                    return (string)ViewState["DrpCssClass"];
                }

            }
        }

        /// <summary>
        /// Gets the collection of the  items
        /// </summary>
        [
            DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
            Category("ExtendData"),
            Description("Gets the collection of the  items"),
            PersistenceMode(PersistenceMode.InnerProperty),
            DefaultValue(""), NotifyParentProperty(true)
        ]
        public ExtendListItemCollection ExtendListItem
        {
            get
            {
                // Kept under the view-state key ListItem; only entry 0 is read when the children
                // are built, while GetExtendListItem accepts any index.
                if (ViewState["ListItem"] == null)
                    ViewState["ListItem"] = new ExtendListItemCollection();

                return (ExtendListItemCollection)ViewState["ListItem"];
            }
        }


        [
        Category("ExtendDesign"),
        Description(""),
        DefaultValue(""), NotifyParentProperty(true)
        ]
        public string TxtCssClass
        {
            set
            {
                ViewState["TxtCssClass"] = value;
            }
            get
            {
                if (ViewState["TxtCssClass"] != null)
                {
                    return (string)ViewState["TxtCssClass"];
                }
                else
                {
                    ViewState["TxtCssClass"] = "";
                    return (string)ViewState["TxtCssClass"];
                }
            }
        }


        [
        Category("ExtendDesign"),
        Description(""),
        DefaultValue(""), NotifyParentProperty(true)
        ]
        public string Text
        {
            set
            {
                ViewState["Text"] = value;
            }
            get
            {
                if (ViewState["Text"] != null)
                {
                    return (string)ViewState["Text"];
                }
                else
                {
                    // Read when the children are built; typed text is later read back from the
                    // text box child, not from this property.
                    ViewState["Text"] = "";
                    return (string)ViewState["Text"];
                }
            }
        }

        [
            Category("ExtendData"),
            Description("Gets the collection of the  items"),
            DefaultValue(""), NotifyParentProperty(true)
        ]
        public ExtendListItemCollection ExtendPrecisionListItem
        {
            get
            {
                // Supplies the drop-down options: CheckText becomes each option's text and
                // CheckValue its value. Its entries also receive the selected value in
                // GetSelectedExtendListItem and GetExtendListItem.
                if (ViewState["PrecisionListItem"] == null)
                    ViewState["PrecisionListItem"] = new ExtendListItemCollection();
                return (ExtendListItemCollection)ViewState["PrecisionListItem"];
            }
        }


        #endregion


        #region Methods

        protected virtual void OnExtendTextWithDrpPrecisionCommand(object sender, CommandEventArgs e)
        {
            // Invokes subscribers, skipping the call when there are none; derived classes can
            // override it.
            if (ExtendTextWithDrpPrecisionCommand != null)
                ExtendTextWithDrpPrecisionCommand(sender, e);
        }

        protected void DrpPrecision_SelectedIndexChanged(Object sender, EventArgs e)
        {
            AnthemExtensions.DropDownList selectOption = (AnthemExtensions.DropDownList)sender;

            // SelectedItem is the chosen ListItem, passed whole so subscribers get both its text
            // and its value.
            CommandEventArgs er1 = new CommandEventArgs("DrpPrecision_SelectedIndexChanged", selectOption.SelectedItem);
            OnExtendTextWithDrpPrecisionCommand(sender, er1);
        }

        protected void TxtResponse_TextChanged(Object sender, EventArgs e)
        {
            // No data travels with this command; the typed text can be read through
            // GetSelectedExtendListItem or GetExtendListItem.
            CommandEventArgs er1 = new CommandEventArgs("TxtResponse_TextChanged", "");
            OnExtendTextWithDrpPrecisionCommand(sender, er1);
        }

        protected override void CreateChildControls()
        {
            // Clearing first keeps repeated calls from adding a second TxtResponse or
            // DrpPrecision.
            this.Controls.Clear();

            AnthemExtensions.TextBox txt1 = new AnthemExtensions.TextBox();
            txt1.AutoUpdateAfterCallBack = ExtendAutoUpdateAfterCallBack;
            // The fixed IDs TxtResponse and DrpPrecision are what the GetControl lookups in
            // rendering and in the item getters depend on.
            txt1.ID = "TxtResponse";
            txt1.CommandArgument = "0";

            // Text, when set, feeds the text box; otherwise only item 0 of ExtendListItem does, and
            // any later items are ignored here.
            if (ExtendListItem.Count != 0)
                txt1.CssClass = ExtendListItem[0].TxtCssClass;

            if (Text != "")
                txt1.Text = Text;
            else if (ExtendListItem.Count != 0)
                txt1.Text = ExtendListItem[0].Text;

            // Keystroke filter: any key code outside the listed values makes the handler return
            // false, which cancels the keypress in the browser. It only filters typing; the posted
            // value itself is not checked here.
            txt1.Attributes.Add("onkeypress", "if(window.event.keyCode != 44 && window.event.keyCode != 46  &&window.event.keyCode != 48 && window.event.keyCode != 49  && window.event.keyCode != 50 && window.event.keyCode != 51 && window.event.keyCode != 52 && window.event.keyCode != 53 && window.event.keyCode != 54 && window.event.keyCode != 55 && window.event.keyCode != 56 && window.event.keyCode != 57) {return false;}");

            // In Server mode a text change calls back and raises the command through
            // TxtResponse_TextChanged.
            if (ExtendRunat == EnumExtendRunat.Server)
            {
                txt1.AutoCallBack = true;
                txt1.TextChanged += new EventHandler(TxtResponse_TextChanged);
            }

            this.Controls.Add(txt1);


            AnthemExtensions.DropDownList drp = new AnthemExtensions.DropDownList();
            drp.ID = "DrpPrecision";
            drp.AutoUpdateAfterCallBack = ExtendAutoUpdateAfterCallBack;
            drp.CommandArgument = "0";
            drp.CssClass = DrpCssClass;

            if (ExtendRunat == EnumExtendRunat.Server)
            {
                drp.SelectedIndexChanged += new EventHandler(DrpPrecision_SelectedIndexChanged);
                drp.AutoCallBack = true;
            }


            string valueSelected = "";
            // valueSelected is taken from ExtendListItem[0].PrecisionValue on the first pass where
            // it is non-empty, and stays empty when there are no options or no first item.
            // Example: options with values A and B and a PrecisionValue of B select B.
            for (int i = 0; i < ExtendPrecisionListItem.Count; i++)
            {
                if (ExtendListItem.Count != 0 && valueSelected == "" && ExtendListItem[0].PrecisionValue != "")
                    valueSelected = ExtendListItem[0].PrecisionValue;


                drp.Items.Add(new ListItem(ExtendPrecisionListItem[i].CheckText, ExtendPrecisionListItem[i].CheckValue));
            }

            // FindByValue guards against a stored value that no option carries, since assigning
            // such a value to SelectedValue throws; in that case the list keeps its default
            // selection.
            if (drp.Items.FindByValue(valueSelected) != null)
                drp.SelectedValue = valueSelected;


            this.Controls.Add(drp);
           

            base.CreateChildControls();
        }


        protected override void Render(HtmlTextWriter output)
        {
            // Only a placeholder name is written at design time.
            if (DesignMode == true)
                output.Write("ExtendTextWithDrpPrecision");
            else
                CreateHtmlControls(ExtendListItem.Count, output);
        }

        private void CreateHtmlControls(int numLign, HtmlTextWriter output)
        {            

            AnthemExtensions.TextBox txt2 = (AnthemExtensions.TextBox)GetControl("TxtResponse");
            AnthemExtensions.DropDownList drp = (AnthemExtensions.DropDownList)GetControl("DrpPrecision");

            // Nothing is written when either child is missing, for example when the children have
            // not been created.
            if (txt2 != null && drp != null)
            {
                // The text box is made read-only rather than disabled, so its content stays
                // visible and is still submitted with the form; the drop-down is disabled
                // outright.
                txt2.ReadOnly = !(ExtendEnabled);
                drp.Enabled = ExtendEnabled;
                    
                // Fixed layout: a text box cell, a 10px spacer cell, then the drop-down cell.
                output.Write("<table border='0' cellpadding='0' cellspacing='0'>");
                output.Write("<tr>");

                output.Write("<td>");
                txt2.RenderControl(output);
                output.Write("</td>");

                output.Write("<td style='width:10px'>");
                output.Write("</td>");

                output.Write("<td>");
                drp.RenderControl(output);
                output.Write("</td>");

                output.Write("</tr>");
                output.Write("</table>");
            }
        }


        /// <summary>
        /// Get Current control
        /// </summary>
        [Browsable(false)]
        public Control GetControl(string id)
        {
            // Finds children by their short IDs within this naming container and returns null when
            // one is absent.
            return this.FindControl(id);
        }

        /// <summary>
        /// Get first ExtendListItem
        /// </summary>
        [Browsable(false)]
        public ExtendListItem GetSelectedExtendListItem()
        {
            AnthemExtensions.TextBox txt = (AnthemExtensions.TextBox)GetControl("TxtResponse");
            AnthemExtensions.DropDownList drp = (AnthemExtensions.DropDownList)GetControl("DrpPrecision");

            // Returns null unless there is a first item, both children exist and the drop-down has
            // a selection; otherwise the live text and selected value are written into
            // ExtendListItem[0] before it is returned.
            if (ExtendListItem.Count != 0 && txt != null && drp != null && drp.SelectedItem != null)
            {
                this.ExtendListItem[0].Text = txt.Text;
                this.ExtendListItem[0].PrecisionValue = drp.SelectedValue;

                // The selected value is mirrored onto the first precision option entry as well.
                ExtendPrecisionListItem[0].PrecisionValue = drp.SelectedValue;

                return this.ExtendListItem[0];
            }
            else
                return null;
        }

        /// <summary>
        /// Gets the specified ExtendListItem
        /// </summary>
        public ExtendListItem GetExtendListItem(int numItem)
        {
            AnthemExtensions.TextBox txt = (AnthemExtensions.TextBox)GetControl("TxtResponse");
            AnthemExtensions.DropDownList drp = (AnthemExtensions.DropDownList)GetControl("DrpPrecision");

            if (txt != null)
            {
                // Any index receives the text of the single TxtResponse box; a missing child
                // leaves the matching stored field unchanged.
                this.ExtendListItem[numItem].Text = txt.Text;
            }
            if (drp != null)
            {
                this.ExtendListItem[numItem].PrecisionValue = drp.SelectedValue;

                // The precision entry at the same index also receives the selected value.
                ExtendPrecisionListItem[numItem].PrecisionValue = drp.SelectedValue;
            }

            return this.ExtendListItem[numItem];
        }

        #endregion
    }
}
