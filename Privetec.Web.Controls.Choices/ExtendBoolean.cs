/*
 * Renders a check box with an optional precision label and text box. These are built as Anthem
 * child controls from the ExtendListItem collection, which is kept in ViewState along with the
 * display settings. CreateChildControls gives the children index-based IDs such as ChkExtend0,
 * Lbl0 and TxtExtend0. Render, through CreateHtmlControls, finds them again by those IDs to set
 * their enabled and read-only state and write them out. GetExtendListItem copies the live check
 * state and text back into the stored item, and in Server mode the change handlers raise
 * ExtendBooleanCommand with that item as the argument.
 */
using System;
using System.ComponentModel;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Globalization;
using System.Resources;
using Anthem;

namespace Privetec.Web.Controls.Choices
{
    /// <summary>
    /// Controle permettant de cocher une case à cocher (checkBox) avec affichage conditionnel
    /// </summary>    
    [ToolboxData("<{0}:ExtendBoolean runat=server></{0}:ExtendBoolean>"),
        DefaultProperty("Text"),
        DefaultEvent("OnExtendBooleanCommand")]
    public class ExtendBoolean : WebControl, INamingContainer
    {
        #region Enumerations
        /// <summary>
        /// Chooses where changes are handled: Server wires the child change handlers with
        /// AutoCallBack so edits raise ExtendBooleanCommand, while Client, the default, leaves only
        /// the browser-side read-only toggle.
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
        /// Raised from the check box and text box change handlers, in Server mode only; CommandName
        /// is the handler's name and CommandArgument is the synced ExtendListItem, or an empty
        /// string when the sender carries no index.
        /// </summary>
        public event CommandEventHandler ExtendBooleanCommand;
        #endregion
       
        #region Properties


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
                // Created on first read and stored in ViewState, so the items, including values
                // copied back by GetExtendListItem, survive postbacks.
                if (ViewState["ExtendListItem"] == null)
                    ViewState["ExtendListItem"] = new ExtendListItemCollection();
                
                return (ExtendListItemCollection)ViewState["ExtendListItem"];
            }
        }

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
                    // The first read stores the Client default, so later reads and the saved view
                    // state see it explicitly.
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
                    // Defaults to false; the value is copied onto the children's
                    // AutoUpdateAfterCallBack when they are built, so a change takes effect only
                    // on the next CreateChildControls.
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
                    // Defaults to true and is applied at render time, not at creation: it sets
                    // Enabled on the check box and label and forces the text box read-only when
                    // false.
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
        public int ExtendPrecisionMaxLength
        {

            set
            {
                ViewState["ExtendPrecisionMaxLength"] = value;
            }
            get
            {
                if (ViewState["ExtendPrecisionMaxLength"] != null)
                {
                    return (int)ViewState["ExtendPrecisionMaxLength"];
                }
                else
                {
                    // Defaults to 0 and is passed to TextBox.MaxLength, where 0 means no length
                    // limit.
                    ViewState["ExtendPrecisionMaxLength"] = 0;
                    return (int)ViewState["ExtendPrecisionMaxLength"];
                }
            }
        }

        #endregion
        
        
        #region Methods

        /// <summary>
        /// Forwards to subscribers of ExtendBooleanCommand, skipping the call when nobody has
        /// subscribed; derived classes can override it to intercept the command.
        /// </summary>
        protected virtual void OnExtendBooleanCommand(object sender, CommandEventArgs e)
        {
            if (ExtendBooleanCommand != null)
                ExtendBooleanCommand(sender, e);
        }

        /// <summary>
        /// event de changement dans la zone text  du commentaire 
        /// </summary>
        protected void TxtPrecision_TextChanged(Object sender, EventArgs e)
        {
            // The sender is a text box created in CreateChildControls, whose CommandArgument holds
            // its item index as text.
            AnthemExtensions.TextBox txt2 = (AnthemExtensions.TextBox)sender;
            if (!string.IsNullOrEmpty(txt2.CommandArgument))
            {
                // The index is parsed back, and GetExtendListItem first copies the text box and
                // check box values into that item, so subscribers receive the edited values.
                // Example: sender TxtExtend0 with argument "0" yields ExtendListItem[0] with
                // PrecisionValue set to the typed text.
                CommandEventArgs er1 = new CommandEventArgs("TxtPrecision_TextChanged", this.GetExtendListItem(Convert.ToInt32(txt2.CommandArgument)));
                OnExtendBooleanCommand(sender, er1);
            }
            else
            {
                // Fallback for a sender without an index: the command still fires, but with an
                // empty string instead of an item.
                CommandEventArgs er = new CommandEventArgs("TxtPrecision_TextChanged", "");
                OnExtendBooleanCommand(sender, er);
            }
        }

        /// <summary>
        /// event de changement d'état checked de la case acoché
        /// </summary>
        protected void ChkExtend_CheckedChanged(Object sender, EventArgs e)
        {
            // Same pattern as the text handler: the check box's CommandArgument is its item index.
            AnthemExtensions.CheckBox chk2 = (AnthemExtensions.CheckBox)sender;

            if (!string.IsNullOrEmpty(chk2.CommandArgument))
            {
                // Passes ExtendListItem[index] with Checked refreshed from the check box before
                // the event is raised.
                CommandEventArgs er1 = new CommandEventArgs("ChkExtend_CheckedChanged", this.GetExtendListItem(Convert.ToInt32(chk2.CommandArgument)));
                OnExtendBooleanCommand(sender, er1);
            }
            else
            {
                CommandEventArgs er = new CommandEventArgs("ChkExtend_CheckedChanged", "");
                OnExtendBooleanCommand(sender, er);
            }

        }

        protected override void CreateChildControls()
        {
            // Clearing first lets this method run again from Render without adding children with
            // duplicate IDs.
            this.Controls.Clear();

            for (int i = 0; i < this.ExtendListItem.Count; i++)
            {
                AnthemExtensions.CheckBox chk = new AnthemExtensions.CheckBox();
                chk.AutoUpdateAfterCallBack = ExtendAutoUpdateAfterCallBack;
                // The ID suffix and CommandArgument both use the item index; GetControl,
                // GetExtendListItem and the event handlers rely on this naming to map controls
                // back to items.
                chk.ID = "ChkExtend" + i;
                chk.CommandArgument = i.ToString();
                chk.CssClass = this.ExtendListItem[i].CheckCssClass;
                chk.Text = this.ExtendListItem[i].CheckText;
                chk.Checked = this.ExtendListItem[i].Checked;

                // Only Server mode attaches the handler and turns on AutoCallBack, so a click
                // calls back to the server; in Client mode the checked state is only read later
                // through GetExtendListItem.
                if (ExtendRunat == EnumExtendRunat.Server)
                {
                    chk.CheckedChanged += new EventHandler(ChkExtend_CheckedChanged);
                    chk.AutoCallBack = true;
                }
                this.Controls.Add(chk);


                Anthem.Label lblPrecision = new Anthem.Label();
                lblPrecision.AutoUpdateAfterCallBack = ExtendAutoUpdateAfterCallBack;
                lblPrecision.ID = "Lbl" + i;
                lblPrecision.CssClass = this.ExtendListItem[i].PrecisionLabelCssClass;
                lblPrecision.Text = this.ExtendListItem[i].PrecisionLabel;
                this.Controls.Add(lblPrecision);

                AnthemExtensions.TextBox txt = new AnthemExtensions.TextBox();
                txt.MaxLength = ExtendPrecisionMaxLength;

                txt.AutoUpdateAfterCallBack = ExtendAutoUpdateAfterCallBack;
                // Same index suffix as the check box; the onclick script built in
                // CreateHtmlControls locates this box by swapping ChkExtend for TxtExtend in the
                // check box's client ID.
                txt.ID = "TxtExtend" + i;
                txt.CommandArgument = i.ToString();
                txt.CssClass = this.ExtendListItem[i].PrecisionValueCssClass;
                txt.Text = this.ExtendListItem[i].PrecisionValue;

                if (ExtendRunat == EnumExtendRunat.Server)
                {
                    txt.AutoCallBack = true;
                    txt.TextChanged += new EventHandler(TxtPrecision_TextChanged);
                }
                this.Controls.Add(txt);

                break;
            }

            base.CreateChildControls();
        }


        protected override void Render(HtmlTextWriter output)
        {
            // In the designer only the control name is written, as a placeholder.
            if (DesignMode == true)
                output.Write("ExtendBoolean");
            else
            {
                // The check looks for the last item's check box; with three items it looks for
                // ChkExtend2.
                if (ExtendListItem.Count > 0 && GetControl("ChkExtend" + (ExtendListItem.Count - 1).ToString()) == null)
                {
                    // Called only for its side effect: each existing child's current values are
                    // copied into its item, so they are not lost when CreateChildControls clears
                    // and recreates the children from the stored items.
                    for (int i = 0; i < ExtendListItem.Count; i++) GetExtendListItem(i);
                    CreateChildControls();
                }
                CreateHtmlControls(ExtendListItem.Count, output);
            }
        }

        private void CreateHtmlControls(int numLign, HtmlTextWriter output)
        {            
            // numLign is the item count, but the break ends the loop after item 0. With no items
            // nothing renders; Render rebuilds the children first when items were added after them.
            for (int i = 0; i < numLign; i++)
            {
                AnthemExtensions.CheckBox chk = (AnthemExtensions.CheckBox)GetControl("ChkExtend" + i.ToString(CultureInfo.InvariantCulture));
                // Enabled is applied on every render, so changing ExtendEnabled needs no rebuild.
                chk.Enabled = ExtendEnabled;

                // Client-side toggle: the text box ID is derived from the check box's client ID,
                // e.g. a check box rendered as ctl00_Choice_ChkExtend0 targets
                // ctl00_Choice_TxtExtend0, and that box becomes read-only whenever the check box
                // is unchecked.
                string jsFunctionChk = "var element = document.getElementById('" + chk.ClientID.Replace("ChkExtend", "TxtExtend") + "'); if(document.getElementById('" + chk.ClientID + "').checked==true){element.removeAttribute('readOnly');} else { element.setAttribute('readOnly','readOnly');}";

                // The script is attached only when the precision box is shown; the check box
                // itself is rendered regardless of PrecisionVisible.
                if (this.ExtendListItem[i].PrecisionVisible && jsFunctionChk != "")
                    chk.Attributes.Add("onclick", jsFunctionChk);

                chk.RenderControl(output);

                if (this.ExtendListItem[i].PrecisionVisible)
                {
                    Anthem.Label lbl = (Anthem.Label)GetControl("Lbl" + i.ToString(CultureInfo.InvariantCulture));
                    lbl.Enabled = ExtendEnabled;
                    lbl.RenderControl(output);
                }

                if (this.ExtendListItem[i].PrecisionVisible)
                {
                    AnthemExtensions.TextBox txt = (AnthemExtensions.TextBox)GetControl("TxtExtend" + i.ToString());

                    // Server-side counterpart of the onclick script: the initial read-only state
                    // follows the checked state, and a disabled control keeps the box read-only
                    // whatever the check box says.
                    if (ExtendEnabled)
                        txt.ReadOnly = !(chk.Checked);
                    else
                        txt.ReadOnly = true;

                    txt.RenderControl(output);
                }

                break;
            }
        }

        /// <summary>
        /// Get Current control
        /// </summary>
        [Browsable(false)]
        public Control GetControl(string id)
        {
            // FindControl searches this control's naming scope, so short IDs such as TxtExtend0
            // are enough; it returns null when the child does not exist.
            return this.FindControl(id);
        }

        /// <summary>
        /// Gets the specified ExtendListItem
        /// </summary>
        [Browsable(false)]
        public ExtendListItem GetExtendListItem(int numItem)
        {
            // Syncs the live child values into the stored item before returning it; when a child
            // is missing, for example before the children are built, the stored value is returned
            // unchanged.
            AnthemExtensions.CheckBox chk = (AnthemExtensions.CheckBox)GetControl("ChkExtend" + numItem.ToString());
            AnthemExtensions.TextBox label = (AnthemExtensions.TextBox)GetControl("TxtExtend" + numItem.ToString());

            if (chk != null)
            {
                this.ExtendListItem[numItem].Checked = chk.Checked;
            }
            if (label != null)
            {
                this.ExtendListItem[numItem].PrecisionValue = label.Text;
            }

            return this.ExtendListItem[numItem];
        }

       
        #endregion

    }
}
