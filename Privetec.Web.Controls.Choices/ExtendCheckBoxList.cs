/*
 * Renders a list of checkbox rows, each with an optional label and text box, from an item
 * collection kept in view state. CreateChildControls builds one checkbox, label and text box per
 * item, with the item index both in their IDs and in their CommandArgument. Render rebuilds those
 * children if items were added, then CreateHtmlControls writes a hand-built table around them and
 * adds client onclick script. When ExtendRunat is Server, checkbox and text box changes reach the
 * two handlers, which copy the control state back into the item through GetExtendListItem and
 * raise ExtendCheckBoxListCommand with that item. In Simple mode only the first checked box
 * survives rendering, and the client script unchecks the others.
 */
using System;
using System.Linq;
using System.Text;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.ComponentModel;
using Anthem;
using AnthemExtensions;
namespace Privetec.Web.Controls.Choices
{
    /// <summary>
    /// INamingContainer prefixes each child's ClientID with this control's ID, so the onclick
    /// script builds sibling IDs from a ClientID by swapping suffixes instead of hard-coding them.
    /// </summary>
    [DefaultProperty("Text")]
    [DefaultEvent("OnExtendCheckBoxListCommand")]
    [ToolboxData("<{0}:ExtendCheckBoxList runat=server></{0}:ExtendCheckBoxList>")]
    public class ExtendCheckBoxList : WebControl, INamingContainer
    {
        #region Enums

        /// <summary>
        /// Server attaches the change handlers in CreateChildControls; Client leaves them off, so
        /// the child controls never raise ExtendCheckBoxListCommand.
        /// </summary>
        public enum EnumExtendRunat
        {
            Client = 0,
            Server = 1,
        }

        /// <summary>
        /// None shares Simple's value and ShowChecked shares Multiple's, so comparisons treat each
        /// pair as the same mode.
        /// </summary>
        public enum EnumExtendCheckType
        {
            Simple = 0,
            Multiple = 1,
            None = Simple,
            ShowChecked = Multiple,
        }

        /// <summary>
        /// Vertical wraps each item in its own table row; Horizontal writes no row tags, so every
        /// item's cells sit side by side.
        /// </summary>
        public enum EnumExtendRepeatDirection
        {
            Horizontal = 0,
            Vertical = 1,
        }

        #endregion

        #region Events

        /// <summary>
        /// CommandName is the name of the handler that fired it, and CommandArgument is either the
        /// synced ExtendListItem or an empty string when the sender carried no index.
        /// </summary>
        public event System.Web.UI.WebControls.CommandEventHandler ExtendCheckBoxListCommand;
        #endregion

        #region Properties

        [Category("ExtendData")]
        [Description("Gets the collection of the  items")]
        [NotifyParentProperty(true)]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [DefaultValue("")]
        public ExtendListItemCollection ExtendListItem
        {
            get
            {
                // The collection is created on first read and stored in view state, so items added
                // on one request are still there on the callback that follows.
                if (ViewState["ExtendListItem"] == null) ViewState["ExtendListItem"] = new ExtendListItemCollection();
                return (ExtendListItemCollection)ViewState["ExtendListItem"];
            }
        }

        [Category("ExtendDesign")]
        [Themeable(false)]
        [DefaultValue("")]
        public EnumExtendRepeatDirection ExtendRepeatDirection
        {
            get
            {
                if (ViewState["ExtendRepeatDirection"] == null)
                {
                    // The default is written back into view state on first read, so the getter
                    // stores a value even when nothing was set.
                    ViewState["ExtendRepeatDirection"] = EnumExtendRepeatDirection.Vertical;
                    return (EnumExtendRepeatDirection)(ViewState["ExtendRepeatDirection"]);
                }
                else return (EnumExtendRepeatDirection)(ViewState["ExtendRepeatDirection"]);
            }
            set
            {
                ViewState["ExtendRepeatDirection"] = value;
            }
        }

        [Category("ExtendDesign")]
        [Description("")]
        [NotifyParentProperty(true)]
        [DefaultValue("")]
        public EnumExtendCheckType ExtendCheckType
        {
            // Defaults to Multiple, so without a setting any number of boxes may stay checked.
            get { if (ViewState["ExtendCheckType"] != null) return (EnumExtendCheckType)ViewState["ExtendCheckType"]; else { ViewState["ExtendCheckType"] = EnumExtendCheckType.Multiple; return (EnumExtendCheckType)ViewState["ExtendCheckType"]; } }
            set { ViewState["ExtendCheckType"] = value; }
        }

        [Category("ExtendEvent")]
        [Description("")]
        [NotifyParentProperty(true)]
        [DefaultValue("")]
        public EnumExtendRunat ExtendRunat
        {
            // Defaults to Server, so children get change handlers unless a page sets Client.
            get { if (ViewState["ExtendRunat"] != null) return (EnumExtendRunat)ViewState["ExtendRunat"]; else { ViewState["ExtendRunat"] = EnumExtendRunat.Server; return (EnumExtendRunat)ViewState["ExtendRunat"]; } }
            set { ViewState["ExtendRunat"] = value; }
        }

        [Category("ExtendEvent")]
        [Description("")]
        [NotifyParentProperty(true)]
        [DefaultValue("")]
        public bool ExtendAutoUpdateAfterCallBack
        {
            // Copied to every child checkbox, label and text box when they are created.
            get { if (ViewState["ExtendAutoUpdateAfterCallBack"] != null) return (bool)ViewState["ExtendAutoUpdateAfterCallBack"]; else { ViewState["ExtendAutoUpdateAfterCallBack"] = false; return (bool)ViewState["ExtendAutoUpdateAfterCallBack"]; } }
            set { ViewState["ExtendAutoUpdateAfterCallBack"] = value; }
        }

        [Category("ExtendDesign")]
        [Description("")]
        [NotifyParentProperty(true)]
        [DefaultValue("")]
        public bool ExtendEnabled
        {
            // When false, rendering disables the checkboxes and labels and forces every text box
            // read-only.
            get { if (ViewState["ExtendEnabled"] != null) return (bool)ViewState["ExtendEnabled"]; else { ViewState["ExtendEnabled"] = true; return (bool)ViewState["ExtendEnabled"]; } }
            set { ViewState["ExtendEnabled"] = value; }
        }

        [Category("ExtendDesign")]
        [Description("")]
        [NotifyParentProperty(true)]
        [DefaultValue("")]
        public int ExtendDisplayedChoiceNumber
        {
            // Number of rows shown before scrolling. At 0 the height is 0, so no scrolling div is
            // written, yet any non-empty list still gets the 20 pixel scroll-bar offset.
            get { if (ViewState["ExtendDisplayedChoiceNumber"] != null) return (int)ViewState["ExtendDisplayedChoiceNumber"]; else { ViewState["ExtendDisplayedChoiceNumber"] = 0; return (int)ViewState["ExtendDisplayedChoiceNumber"]; } }
            set { ViewState["ExtendDisplayedChoiceNumber"] = value; }
        }

        [Category("ExtendDesign")]
        [Description("")]
        [NotifyParentProperty(true)]
        [DefaultValue("")]
        public int ExtendHeighItem
        {
            // Row height in pixels; multiplied by ExtendDisplayedChoiceNumber to size the
            // scrolling div.
            get { if (ViewState["ExtendHeighItem"] != null) return (int)ViewState["ExtendHeighItem"]; else { ViewState["ExtendHeighItem"] = 0; return (int)ViewState["ExtendHeighItem"]; } }
            set { ViewState["ExtendHeighItem"] = value; }
        }

        [Category("ExtendDesign")]
        [Description("")]
        [NotifyParentProperty(true)]
        [DefaultValue("")]
        public bool BorderExtendCheckBoxList
        {
            // Chooses the solid border style over the borderless style for the scrolling div.
            get { if (ViewState["BorderExtendCheckBoxList"] != null) return (bool)ViewState["BorderExtendCheckBoxList"]; else { ViewState["BorderExtendCheckBoxList"] = false; return (bool)ViewState["BorderExtendCheckBoxList"]; } }
            set { ViewState["BorderExtendCheckBoxList"] = value; }
        }

        [Category("ExtendDesign")]
        [Description("")]
        [NotifyParentProperty(true)]
        [DefaultValue("")]
        public int ExtendWidthPrecisionValue
        {
            // Pixel width of the text box column, default 200; it enters every width computed in
            // CreateHtmlControls.
            get { if (ViewState["ExtendWidthPrecisionValue"] != null) return (int)ViewState["ExtendWidthPrecisionValue"]; else { ViewState["ExtendWidthPrecisionValue"] = 200; return (int)ViewState["ExtendWidthPrecisionValue"]; } }
            set { ViewState["ExtendWidthPrecisionValue"] = value; }
        }

        [Category("ExtendDesign")]
        [Description("")]
        [NotifyParentProperty(true)]
        [DefaultValue("")]
        public int ExtendPrecisionMaxLength
        {
            // Applied as each text box's MaxLength; the default of 0 sets no limit on an ASP.NET
            // TextBox.
            get { if (ViewState["ExtendPrecisionMaxLength"] != null) return (int)ViewState["ExtendPrecisionMaxLength"]; else { ViewState["ExtendPrecisionMaxLength"] = 0; return (int)ViewState["ExtendPrecisionMaxLength"]; } }
            set { ViewState["ExtendPrecisionMaxLength"] = value; }
        }
        #endregion

        #region events

        /// <summary>
        /// Raises the event only when a handler is attached; otherwise the change is dropped
        /// silently.
        /// </summary>
        protected virtual void OnExtendCheckBoxListCommand(object sender, CommandEventArgs e)
        {
            if (this.ExtendCheckBoxListCommand != null)
                this.ExtendCheckBoxListCommand(sender, e);
        }

        #endregion events

        #region controls events

        /// <summary>
        /// CommandArgument holds the item index set in CreateChildControls. GetExtendListItem
        /// copies the current text and checked state into that item before handlers see it.
        /// </summary>
        protected void TxtPrecision_TextChanged(object sender, EventArgs e)
        {
            AnthemExtensions.TextBox txt = (AnthemExtensions.TextBox)sender;
            if (!string.IsNullOrEmpty(txt.CommandArgument))
            {
                // For example, text typed into TxtExtend3 syncs item 3 and passes it as the
                // command argument.
                CommandEventArgs newE = new CommandEventArgs("TxtPrecision_TextChanged", GetExtendListItem(Convert.ToInt32(txt.CommandArgument)));
                OnExtendCheckBoxListCommand(sender, newE);
            }
            else
            {
                CommandEventArgs newE = new CommandEventArgs("TxtPrecision_TextChanged", "");
                OnExtendCheckBoxListCommand(sender, newE);
            }
        }

        /// <summary>
        /// Same pattern as the text box handler, plus a popup when a checked item carries a URL.
        /// </summary>
        [Anthem.Method]
        protected void ChkExtend_CheckedChanged(object sender, EventArgs e)
        {
            AnthemExtensions.CheckBox chk = (AnthemExtensions.CheckBox)sender;
            if (!string.IsNullOrEmpty(chk.CommandArgument))
            {
                #region Affiche un popup
                //Si un url est renseign et que la case a ete coche on affiche le popup
                if (chk.Checked && ExtendListItem[Convert.ToInt32(chk.CommandArgument)].HaveUrl)
                {
                    // The script is queued for the browser to run after the callback returns. It
                    // opens the item's Url in a fixed-size window and focuses it.
                    Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWinExtend=window.open('" + ExtendListItem[Convert.ToInt32(chk.CommandArgument)].Url + "','Page','left=100,top=70,width=710,height=600,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');gobjWinExtend.focus();"));
                }
                #endregion
                // The item is synced after the popup check; the popup condition only needs
                // chk.Checked, which is already current.
                CommandEventArgs newE = new CommandEventArgs("ChkExtend_CheckedChanged", GetExtendListItem(Convert.ToInt32(chk.CommandArgument)));
                OnExtendCheckBoxListCommand(sender, newE);
            }
            else
            {
                CommandEventArgs newE = new CommandEventArgs("ChkExtend_CheckedChanged", "");
                OnExtendCheckBoxListCommand(sender, newE);
            }
        }

        #endregion controls events

        #region Methods


        /// <summary>
        /// Controls.Clear lets this method run again from Render without duplicating children.
        /// Render, GetExtendListItem and the client script find children by the IDs ChkExtend{i},
        /// Lbl{i} and TxtExtend{i}, so renaming them breaks all three.
        /// </summary>
        protected override void CreateChildControls()
        {
            Controls.Clear();
            for (int i = 0; i < ExtendListItem.Count; i++)
            {
                //Affectation du checkbox
                AnthemExtensions.CheckBox AnthemCheckBox1 = new AnthemExtensions.CheckBox();
                AnthemCheckBox1.AutoUpdateAfterCallBack = this.ExtendAutoUpdateAfterCallBack;
                AnthemCheckBox1.ID = "ChkExtend" + i;
                // The index travels as a string and the handlers parse it back with
                // Convert.ToInt32.
                AnthemCheckBox1.CommandArgument = i.ToString();
                AnthemCheckBox1.CssClass = ExtendListItem[i].CheckCssClass;
                AnthemCheckBox1.Text = ExtendListItem[i].CheckText;
                AnthemCheckBox1.Checked = ExtendListItem[i].Checked;
                //Evenement            
                if (ExtendRunat == EnumExtendRunat.Server)
                {
                    // Handlers and auto-callback are wired only in Server mode; Client mode relies
                    // on the onclick script alone.
                    AnthemCheckBox1.CheckedChanged += new System.EventHandler(this.ChkExtend_CheckedChanged);
                    AnthemCheckBox1.AutoCallBack = true;
                };
                //Affectation dans la collection des controls
                Controls.Add(AnthemCheckBox1);
                //Pour les controled optionnels
                Anthem.Label AnthemLabel = new Anthem.Label();
                AnthemLabel.AutoUpdateAfterCallBack = this.ExtendAutoUpdateAfterCallBack;
                AnthemLabel.ID = "Lbl" + i;
                AnthemLabel.CssClass = ExtendListItem[i].PrecisionLabelCssClass;
                AnthemLabel.Text = ExtendListItem[i].PrecisionLabel;
                Controls.Add(AnthemLabel);
                AnthemExtensions.TextBox AnthemTextBox1 = new AnthemExtensions.TextBox();
                AnthemTextBox1.AutoUpdateAfterCallBack = this.ExtendAutoUpdateAfterCallBack;
                // Every text box shares the single control-wide maximum length rather than a
                // per-item one.
                AnthemTextBox1.MaxLength = ExtendPrecisionMaxLength;
                AnthemTextBox1.ID = "TxtExtend" + i;
                AnthemTextBox1.CommandArgument = i.ToString();
                AnthemTextBox1.CssClass = ExtendListItem[i].PrecisionValueCssClass;
                AnthemTextBox1.Text = ExtendListItem[i].PrecisionValue;
                if (ExtendRunat == EnumExtendRunat.Server)
                {
                    AnthemTextBox1.AutoCallBack = true;
                    AnthemTextBox1.TextChanged += new System.EventHandler(this.TxtPrecision_TextChanged);
                }
                Controls.Add(AnthemTextBox1);

            }
            // The children are added and configured above, before base.CreateChildControls runs.
            base.CreateChildControls();
        }

        /// <summary>
        /// In design mode only the control's name is written, since items and children need not
        /// exist there.
        /// </summary>
        protected override void Render(HtmlTextWriter output)
        {
            if (DesignMode)
            {
                output.Write("ExtendCheckBoxList");
            }
            else
            {
                // A missing checkbox for the last index means items were added after the children
                // were built. The loop first saves each existing child's checked state and text
                // into its item, so CreateChildControls can rebuild without losing user input.
                if (ExtendListItem.Count > 0 && GetControl("ChkExtend" + (ExtendListItem.Count - 1).ToString()) == null)
                {
                    for (int i = 0; i < ExtendListItem.Count; i++) GetExtendListItem(i);
                    CreateChildControls();
                }
                // Every item gets a row, and numLign is the item count.
                CreateHtmlControls(ExtendListItem.Count, output);
            }
        }

        /// <summary>
        /// Writes the table by hand and renders each child in place, so the children's layout comes
        /// only from this markup.
        /// </summary>
        private void CreateHtmlControls(int numLign, HtmlTextWriter output)
        {
            #region Width
	        // Vertical width with labels is the text box width plus the widest check text and the
	        // widest label, e.g. 200+150+80=430 pixels.
	        int iwidth = ExtendWidthPrecisionValue + ExtendListItem.MaxLengthCheckText() + ExtendListItem.MaxLengthPrecisionLabel();
            if (ExtendRepeatDirection == EnumExtendRepeatDirection.Horizontal)
            {
                // Horizontal width is one check-text column per item plus one text box and label
                // per item with a precision. With 4 items and 2 precisions: 4*150 + 2*(200+80) =
                // 1160.
                iwidth = numLign * ExtendListItem.MaxLengthCheckText();
                iwidth += ExtendListItem.NumItemHavePrecision() * (ExtendWidthPrecisionValue + ExtendListItem.MaxLengthPrecisionLabel());
            }
            else
                if (ExtendListItem.NumItemHavePrecision() == 0) 
                    iwidth = ExtendListItem.MaxLengthCheckText();
                else
                    if (ExtendListItem.NumItemHavePrecisionLabel() == 0) 
                        iwidth = ExtendListItem.MaxLengthCheckText() + ExtendWidthPrecisionValue;
            // width feeds the scrolling div, while iwidth stays as the table width, so the table
            // does not grow by the scroll-bar offset.
            int width = iwidth;
            // With 8 items and 5 displayed, 20 pixels are added for the scroll bar; with exactly 5
            // nothing is added.
            if (numLign > ExtendDisplayedChoiceNumber) width += 20; //Offset pour scroll bar
            #endregion
            #region Height
            // For example, 5 displayed rows at 22 pixels give a 110 pixel div. Horizontal layout,
            // or fewer items than displayed rows, sets height to 0 and drops the div.
            int height = ExtendDisplayedChoiceNumber * ExtendHeighItem;
            if (ExtendRepeatDirection == EnumExtendRepeatDirection.Horizontal) height = 0;
            if (numLign < ExtendDisplayedChoiceNumber) height = 0;
            #endregion
            // The div opened here is closed only under the same height test at the end.
            if (height != 0)
            {
                if (BorderExtendCheckBoxList)
                    output.Write(@"<div id='divExtendCheckBoxList'  style='OVERFLOW: auto;BORDER-TOP-STYLE:solid;BORDER-TOP-COLOR:Scrollbar;BORDER-TOP-WIDTH:1px; BORDER-RIGHT-STYLE:solid;BORDER-RIGHT-COLOR:Scrollbar;BORDER-RIGHT-WIDTH:1px;BORDER-LEFT-STYLE:solid;BORDER-LEFT-COLOR:Scrollbar;BORDER-LEFT-WIDTH:1px; HEIGHT: " + height + "px; Width: " + width + @"px;BORDER-bottom-STYLE:solid;BORDER-bottom-COLOR:Scrollbar;BORDER-bottom-WIDTH:1px;'>");
                else output.Write(@"<div id='divExtendCheckBoxList' style='OVERFLOW: auto;BORDER-TOP-STYLE:none; BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE:none; HEIGHT: " + height + "px; Width: " + width + @"px;BORDER-bottom-STYLE:none;'>");
            }
            output.Write("<table border='0' cellpadding='0' cellspacing='0' style='width:" + iwidth + "px'>");
            // Tracks whether a checked box has already been kept in Simple mode, so later checked
            // boxes are cleared. This enforces a single selection even if view state held several.
            bool IsOtherChecked = false;
            for (int i = 0; i < numLign; i++)
            {
                if (ExtendRepeatDirection == EnumExtendRepeatDirection.Vertical) output.Write("<tr>");
                output.Write("<td align='left' style='width:" + ExtendListItem.MaxLengthCheckText() + "px'>");
                //Affectation du checkbox
                AnthemExtensions.CheckBox AnthemCheckBox1 = (AnthemExtensions.CheckBox)GetControl("ChkExtend" + i.ToString());
                //Controle simple
                if (ExtendCheckType == EnumExtendCheckType.Simple)
                    if (AnthemCheckBox1.Checked && !IsOtherChecked)
                    {
                        IsOtherChecked = true;
                    }
                    else
                        AnthemCheckBox1.Checked = false;
                // Disabling here, not in CreateChildControls, means changes to ExtendEnabled take
                // effect on the next render.
                AnthemCheckBox1.Enabled = ExtendEnabled;
                StringBuilder Script = new StringBuilder();
                //Controle simple
                if (ExtendCheckType == EnumExtendCheckType.Simple)
                {
                    // The JavaScript loops over every index and rebuilds each sibling's ID from
                    // this box's ClientID. It unchecks the others and makes their text boxes
                    // read-only, then checks this one and makes its text box editable.
                    Script.Append("for (i=0; i<"); Script.Append(numLign); Script.Append("; i++) {");
                    Script.Append(@"var elementcurrentchk = document.getElementById('");
                    // For example, ClientID ctl00_List_ChkExtend2 becomes ctl00_List_ChkExtend,
                    // and the script appends the loop index to it.
                    Script.Append(AnthemCheckBox1.ClientID.Replace("ChkExtend" + i.ToString(), "ChkExtend"));
                    Script.Append(@"'+i); ");
                    Script.Append(@"var elementcurrenttxt = document.getElementById('");
                    Script.Append(AnthemCheckBox1.ClientID.Replace("ChkExtend" + i.ToString(), "TxtExtend"));
                    Script.Append(@"'+i); ");
                    Script.Append(@"if(elementcurrentchk  && elementcurrentchk.id!='");
                    Script.Append(AnthemCheckBox1.ClientID);
                    Script.Append(@"') {elementcurrentchk.checked=false; if(elementcurrenttxt)elementcurrenttxt.setAttribute('readOnly','readOnly');} else if(elementcurrentchk && elementcurrentchk.id=='");
                    Script.Append(AnthemCheckBox1.ClientID);
                    Script.Append(@"')  {elementcurrentchk.checked=true;if(elementcurrenttxt)elementcurrenttxt.removeAttribute('readOnly');} }");
                }
                else
                {
                    // In Multiple mode only items with a visible precision get script, which
                    // toggles their own text box's read-only state from the checkbox.
                    if (ExtendListItem[i].PrecisionVisible)
                    {
                        Script.Append(@"var element = document.getElementById('");
                        // This swap relies on the checkbox and text box IDs differing only in
                        // their ChkExtend and TxtExtend prefixes.
                        Script.Append(AnthemCheckBox1.ClientID.Replace("ChkExtend", "TxtExtend"));
                        Script.Append(@"');");
                        Script.Append(@" if(document.getElementById('");
                        Script.Append(AnthemCheckBox1.ClientID);
                        Script.Append(@"').checked==true){element.removeAttribute('readOnly');} else { element.setAttribute('readOnly','readOnly');}");
                    }
                }
                // The builder stays empty in Multiple mode for items without a precision, so those
                // checkboxes get no onclick attribute.
                if (Script.ToString() != "")
                {
                    AnthemCheckBox1.Attributes.Add("onclick", Script.ToString());
                }
                // These settings apply at render whatever ExtendRunat says, so checkboxes call
                // back rather than post back even in Client mode, where no handler is attached.
                AnthemCheckBox1.AutoCallBack = true;
                AnthemCheckBox1.AutoPostBack = false;
                AnthemCheckBox1.RenderControl(output);
                output.Write("</td>");
                //Pour les controled optionnels
                if (ExtendListItem[i].PrecisionVisible) output.Write("<td align='center' style='width:" + ExtendListItem.MaxLengthPrecisionLabel() + "px'>");
                else
                {
                    if (ExtendRepeatDirection == EnumExtendRepeatDirection.Vertical) output.Write("<td align='center'>");
                }
                if (ExtendListItem[i].PrecisionVisible)
                {
                    Anthem.Label AnthemLabel = (Anthem.Label)GetControl("Lbl" + i.ToString());
                    AnthemLabel.Enabled = ExtendEnabled;
                    AnthemLabel.RenderControl(output);
                }
                // The closing tag is written only under the same conditions that opened the cell.
                if (ExtendRepeatDirection == EnumExtendRepeatDirection.Vertical || ExtendListItem[i].PrecisionVisible) output.Write("</td>");
                if (ExtendListItem[i].PrecisionVisible) output.Write("<td align='center' style='width:" + ExtendWidthPrecisionValue + "px'>");
                else
                {
                    if (ExtendRepeatDirection == EnumExtendRepeatDirection.Vertical) output.Write("<td align='center'>");
                }
                if (ExtendListItem[i].PrecisionVisible)
                {
                    AnthemExtensions.TextBox AnthemTextBox1 = (AnthemExtensions.TextBox)GetControl("TxtExtend" + i.ToString());
                    // The text box is editable only while the control is enabled and its checkbox
                    // is checked, matching what the onclick script does on the client.
                    if (ExtendEnabled) AnthemTextBox1.ReadOnly = !AnthemCheckBox1.Checked;
                    else AnthemTextBox1.ReadOnly = true;
                    AnthemTextBox1.RenderControl(output);
                }
                if (ExtendRepeatDirection == EnumExtendRepeatDirection.Vertical || ExtendListItem[i].PrecisionVisible) output.Write("</td>");
                if (ExtendRepeatDirection == EnumExtendRepeatDirection.Vertical) output.Write("</tr>");
            }
            output.Write(" </table>");
            // Matches the div opened only when height is not 0.
            if (height != 0) output.Write("</div>");
        }

        /// <summary>
        /// Searches this naming container, so bare IDs like ChkExtend0 resolve; it yields null when
        /// the child does not exist yet.
        /// </summary>
        [Browsable(false)]
        public System.Web.UI.Control GetControl(string id)
        {
            return FindControl(id);
        }

        /// <summary>
        /// Copies the current checked state and text from the children at index numItem into the
        /// collection item and returns it. A missing child leaves that field as stored, so calling
        /// this before the children exist just returns the stored item.
        /// </summary>
        [Browsable(false)]
        public ExtendListItem GetExtendListItem(int numItem)
        {
            AnthemExtensions.CheckBox cb = (AnthemExtensions.CheckBox)GetControl("ChkExtend" + numItem.ToString());
            AnthemExtensions.TextBox tb = (AnthemExtensions.TextBox)GetControl("TxtExtend" + numItem.ToString());
            if (cb != null)
            {
                ExtendListItem[numItem].Checked = cb.Checked;
            }
            if (tb != null)
            {
                ExtendListItem[numItem].PrecisionValue = tb.Text;
            }
            return ExtendListItem[numItem];
        }

        #endregion Methods
    }
}
