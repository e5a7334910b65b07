/*
 * A web control that shows a list of choices, each made of a radio button, a label and a text box
 * holding a precision value, laid out by hand in an HTML table that can sit inside a scrolling
 * div. The item data lives in a collection kept in ViewState. CreateChildControls builds three
 * child controls per item, with the item's position in their IDs. Render rebuilds them if they are
 * missing and then writes the markup, while GetExtendListItem copies the children's checked state
 * and text back into the matching item. When ExtendRunat is Server, the children call back to the
 * server and raise ExtendRadioButtonListCommand with the synced item.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using AnthemExtensions;
using System.ComponentModel;
using Privetec.Web.Controls.Choices;
using RadioButton = AnthemExtensions.RadioButton;
using TextBox = AnthemExtensions.TextBox;
using Label = Anthem.Label;

namespace Privetec.Web.Controls.Choices
{
    /// <summary>
    /// As a naming container, the control keeps the child IDs RbtnExtend{i}, Lbl{i} and
    /// TxtExtend{i} unique on the page, and FindControl looks them up inside this control by
    /// exactly those names.
    /// </summary>
    [
    DefaultProperty("Text"),
    ToolboxData("<{0}:ExtendRadioButtonList runat=server></{0}:ExtendRadioButtonList>"),
    DefaultEvent("OnExtendRadioButtonListCommand")
    ]
    public class ExtendRadioButtonList : WebControl, INamingContainer
    {
        #region Public Declarations

        #region Enumeration

        /// <summary>
        /// Vertical gives each item its own table row, while Horizontal writes no row tags and puts
        /// every cell one after another.
        /// </summary>
        public enum EnumExtendRepeatDirection
        {
            Horizontal,
            Vertical
        }

        /// <summary>
        /// There are only two distinct values: radiobutton and None are the same as Simple, and
        /// checkbox and ShowChecked are the same as Multiple. Simple allows one selection both at
        /// render time and in the client script, while Multiple leaves each button independent.
        /// </summary>
        public enum EnumExtendCheckType
        {
            Simple,
            Multiple,
            radiobutton = Simple,
            checkbox = Multiple,
            None = Simple,
            ShowChecked = Multiple
        }

        /// <summary>
        /// Server attaches change handlers and turns on AutoCallBack for the children, while Client
        /// relies only on the onclick script written at render.
        /// </summary>
        public enum EnumExtendRunat
        {
            Client,
            Server
        }

        #endregion

        #endregion

        #region Event
        /// <summary>
        /// Both change handlers raise this event through OnExtendRadioButtonListCommand.
        /// CommandName is the handler's name and CommandArgument is either the synced item or an
        /// empty string.
        /// </summary>
        public event CommandEventHandler ExtendRadioButtonListCommand;
        #endregion

        #region Properties

        #region Collection

        [
        Category("ExtendData"),
        DefaultValue(""),
        NotifyParentProperty(true),
        PersistenceMode(PersistenceMode.InnerProperty),
        Description("Gets the collection of the  items"),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)
        ]
        public ExtendListItemCollection ExtendListItem
        {
            get
            {
                // The collection is created the first time it is read and kept in ViewState so
                // items survive postbacks. There is no setter, so callers fill the returned
                // collection.
                if (ViewState["ExtendListItem"] == null)
                    ViewState["ExtendListItem"] = new ExtendListItemCollection();
                return (ExtendListItemCollection)ViewState["ExtendListItem"];
            }
        }

        #endregion

        #region Design

        [Category("ExtendDesign")]
        [DefaultValue("")]
        [Themeable(false)]
        public EnumExtendRepeatDirection ExtendRepeatDirection
        {
            get
            {
                if (ViewState["ExtendRepeatDirection"] == null)
                {
                    // The first read stores the default in ViewState, and every property below
                    // uses the same pattern. The default here is Vertical.
                    ViewState["ExtendRepeatDirection"] = EnumExtendRepeatDirection.Vertical;
                    return (EnumExtendRepeatDirection)ViewState["ExtendRepeatDirection"];
                }
                else
                    return (EnumExtendRepeatDirection)ViewState["ExtendRepeatDirection"];
            }
            set { ViewState["ExtendRepeatDirection"] = value; }
        }

        [
        Category("ExtendDesign"),
        NotifyParentProperty(true),
        Description(""),
        DefaultValue("")
        ]
        public EnumExtendCheckType ExtendCheckType
        {
            get
            {
                if (ViewState["ExtendCheckType"] != null)
                    return (EnumExtendCheckType)ViewState["ExtendCheckType"];
                else
                {
                    // When the type was never set, it defaults to Multiple, so each button is
                    // independent.
                    ViewState["ExtendCheckType"] = EnumExtendCheckType.Multiple;
                    return (EnumExtendCheckType)ViewState["ExtendCheckType"];
                }
            }
            set { ViewState["ExtendCheckType"] = value; }
        }

        [
        Category("ExtendEvent"),
        NotifyParentProperty(true),
        Description(""),
        DefaultValue("")
        ]
        public EnumExtendRunat ExtendRunat
        {
            get
            {
                if (ViewState["ExtendRunat"] != null)
                    return (EnumExtendRunat)ViewState["ExtendRunat"];
                else
                {
                    // The default is Client, so no server events fire unless Server is set.
                    ViewState["ExtendRunat"] = EnumExtendRunat.Client;
                    return (EnumExtendRunat)ViewState["ExtendRunat"];
                }
            }
            set { ViewState["ExtendRunat"] = value; }
        }

        [
        Category("ExtendEvent"),
        NotifyParentProperty(true),
        Description(""),
        DefaultValue("")]
        public Boolean ExtendAutoUpdateAfterCallBack
        {
            get
            {
                if (ViewState["ExtendAutoUpdateAfterCallBack"] != null)
                    return (Boolean)ViewState["ExtendAutoUpdateAfterCallBack"];
                else
                {
                    // This value is copied to AutoUpdateAfterCallBack on each child when the
                    // children are created, so changing it later has no effect until they are
                    // rebuilt.
                    ViewState["ExtendAutoUpdateAfterCallBack"] = false;
                    return (Boolean)ViewState["ExtendAutoUpdateAfterCallBack"];
                }
            }
            set { ViewState["ExtendAutoUpdateAfterCallBack"] = value; }
        }

        [
        Category("ExtendDesign"),
        NotifyParentProperty(true),
        Description(""),
        DefaultValue("")
        ]
        public Boolean ExtendEnabled
        {
            get
            {
                if (ViewState["ExtendEnabled"] != null)
                    return (Boolean)ViewState["ExtendEnabled"];
                else
                {
                    // Render applies this to every button and label, and when it is false every
                    // text box is also forced read-only.
                    ViewState["ExtendEnabled"] = true;
                    return (Boolean)ViewState["ExtendEnabled"];
                }
            }
            set { ViewState["ExtendEnabled"] = value; }
        }

         [
     Category("ExtendDesign"),
     NotifyParentProperty(true),
     Description(""),
     DefaultValue("")
     ]
        public int ExtendDisplayedChoiceNumber
        {
            get
            {
                if (ViewState["ExtendDisplayedChoiceNumber"] != null)
                    return (int)ViewState["ExtendDisplayedChoiceNumber"];
                else
                {
                    // This is the number of rows visible before scrolling, and it is multiplied by
                    // ExtendHeighItem to give the div height. A value of 0 means no scrolling div
                    // is written.
                    ViewState["ExtendDisplayedChoiceNumber"] = 0;
                    return (int)ViewState["ExtendDisplayedChoiceNumber"];
                }
            }
            set { ViewState["ExtendDisplayedChoiceNumber"] = value; }
        }

        [
        Category("ExtendDesign"),
        NotifyParentProperty(true),
        Description(""),
        DefaultValue("")
        ]
        public int ExtendHeighItem
        {
            get
            {
                if (ViewState["ExtendHeighItem"] != null)
                    return (int)ViewState["ExtendHeighItem"];
                else
                {
                    // This is the pixel height of one row. For example, 5 displayed choices at 24
                    // give a 120px div.
                    ViewState["ExtendHeighItem"] = 0;
                    return (int)ViewState["ExtendHeighItem"];
                }
            }
            set { ViewState["ExtendHeighItem"] = value; }
        }

        [
      Category("ExtendDesign"),
      NotifyParentProperty(true),
      Description(""),
      DefaultValue("")
      ]
        public Boolean BorderExtendRadioButtonList
        {
            get
            {
                if (ViewState["BorderExtendRadioButtonList"] != null)
                    return (Boolean)ViewState["BorderExtendRadioButtonList"];
                else
                {
                    // This only decides whether the scrolling div gets a solid 1px border, so it
                    // has no effect when no div is written.
                    ViewState["BorderExtendRadioButtonList"] = false;
                    return (Boolean)ViewState["BorderExtendRadioButtonList"];
                }
            }
            set { ViewState["BorderExtendRadioButtonList"] = value; }
        }

        [
        Category("ExtendDesign"),
        NotifyParentProperty(true),
        Description(""),
        DefaultValue("")
        ]
        public int ExtendWidthPrecisionValue
        {
            get
            {
                if (ViewState["ExtendWidthPrecisionValue"] != null)
                    return (int)ViewState["ExtendWidthPrecisionValue"];
                else
                {
                    // This is the pixel width of the precision text box column, and it also enters
                    // the table width sums. The default is 200.
                    ViewState["ExtendWidthPrecisionValue"] = 200;
                    return (int)ViewState["ExtendWidthPrecisionValue"];
                }
            }
            set { ViewState["ExtendWidthPrecisionValue"] = value; }
        }

        [
     Category("ExtendDesign"),
     NotifyParentProperty(true),
     Description(""),
     DefaultValue("")
     ]
        public int ExtendPrecisionMaxLength
        {
            get
            {
                if (ViewState["ExtendPrecisionMaxLength"] != null)
                    return (int)ViewState["ExtendPrecisionMaxLength"];
                else
                {
                    // This value is given to each text box as MaxLength when the children are
                    // created.
                    ViewState["ExtendPrecisionMaxLength"] = 0;
                    return (int)ViewState["ExtendPrecisionMaxLength"];
                }
            }
            set { ViewState["ExtendPrecisionMaxLength"] = value; }
        }

        #endregion


        #endregion


        #region Event handler

        protected virtual void OnExtendRadioButtonListCommand(Object sender, CommandEventArgs e)
        {
            // The null check makes raising the event a no-op when nothing is subscribed.
            if (ExtendRadioButtonListCommand != null)
                ExtendRadioButtonListCommand(sender, e);
        }

        /// <summary>
        /// The sender must be one of this control's text boxes, whose CommandArgument holds the
        /// item index. GetExtendListItem syncs the item first, so subscribers see the new text.
        /// </summary>
        protected void TxtPrecision_TextChanged(object sender, EventArgs e)
        {
            TextBox cmdCrt = (TextBox)sender;
            CommandEventArgs cmdarg;
            if (!string.IsNullOrEmpty(cmdCrt.CommandArgument))
            {
                // Convert.ToInt32 parses the index string written in CreateChildControls.
                cmdarg = new CommandEventArgs("TxtPrecision_TextChanged", GetExtendListItem(Convert.ToInt32(cmdCrt.CommandArgument)));
                OnExtendRadioButtonListCommand(sender, cmdarg);
            }
            else
            {
                cmdarg = new CommandEventArgs("TxtPrecision_TextChanged", "");
                OnExtendRadioButtonListCommand(sender, cmdarg);
            }

        }

        /// <summary>
        /// This mirrors TxtPrecision_TextChanged for the radio buttons, syncing the item so
        /// subscribers see its new Checked value.
        /// </summary>
        protected void RbtnExtend_CheckedChanged(object sender, EventArgs e)
        {
            RadioButton cmdCrt = (RadioButton)sender;
            CommandEventArgs cmdarg;
            if (!string.IsNullOrEmpty(cmdCrt.CommandArgument))
            {
                cmdarg = new CommandEventArgs("RbtnExtend_CheckedChanged", GetExtendListItem(Convert.ToInt32(cmdCrt.CommandArgument)));
                OnExtendRadioButtonListCommand(sender, cmdarg);
            }
            else
            {
                cmdarg = new CommandEventArgs("RbtnExtend_CheckedChanged", "");
                OnExtendRadioButtonListCommand(sender, cmdarg);
            }
        }

        #endregion



        #region Controls

        protected override void CreateChildControls()
        {
            // Clearing first means a second call rebuilds all children from the collection. Each
            // child's initial Checked and Text come from the item, so state not yet copied back by
            // GetExtendListItem is lost on a rebuild.
            Controls.Clear();
            for (int i = 0; i < ExtendListItem.Count; i++)
            {
                RadioButton rbtnExtend = new RadioButton();
                rbtnExtend.AutoUpdateAfterCallBack = ExtendAutoUpdateAfterCallBack;
                rbtnExtend.ID = "RbtnExtend" + i;
                // The index is kept as a string so the change handlers can find the matching
                // collection item.
                rbtnExtend.CommandArgument = i.ToString();
                rbtnExtend.CssClass = ExtendListItem[i].CheckCssClass;
                rbtnExtend.Text = ExtendListItem[i].CheckText;
                rbtnExtend.Checked = ExtendListItem[i].Checked;
                // Handlers and auto callback are attached only in Server mode, and the text box
                // below follows the same rule.
                if (ExtendRunat == EnumExtendRunat.Server)
                {
                    rbtnExtend.CheckedChanged += new EventHandler(RbtnExtend_CheckedChanged);
                    rbtnExtend.AutoCallBack = true;
                }
                Controls.Add(rbtnExtend);

                // Each item always gets a label and a text box, even when the item hides its
                // precision, and Render simply skips rendering them.
                Label lbl = new Label();
                lbl.AutoUpdateAfterCallBack = ExtendAutoUpdateAfterCallBack;
                lbl.ID = "Lbl" + i;
                lbl.CssClass = ExtendListItem[i].PrecisionLabelCssClass;
                lbl.Text = ExtendListItem[i].PrecisionLabel;
                Controls.Add(lbl);

                TextBox txtPrecision = new TextBox();
                txtPrecision.AutoUpdateAfterCallBack = ExtendAutoUpdateAfterCallBack;
                txtPrecision.MaxLength = ExtendPrecisionMaxLength;
                txtPrecision.ID = "TxtExtend" + i;
                txtPrecision.CommandArgument = i.ToString();
                txtPrecision.CssClass = ExtendListItem[i].PrecisionValueCssClass;
                txtPrecision.Text = ExtendListItem[i].PrecisionValue;
                if (ExtendRunat == EnumExtendRunat.Server)
                {
                    txtPrecision.AutoCallBack = true;
                    txtPrecision.TextChanged += new EventHandler(TxtPrecision_TextChanged);
                }
                Controls.Add(txtPrecision);
            }
            base.CreateChildControls();
        }

        protected override void
            Render(HtmlTextWriter output)
        {
            // The design surface shows only the control's name as placeholder text.
            if (DesignMode)
            {
                output.Write("ExtendRadioButtonList");
            }
            else
            {
                // The presence of the last button is used as a check that the children match the
                // item count. For example, if 3 items were built and a 4th was added, RbtnExtend3
                // is missing. Items 0 to 2 are then synced from their existing controls, item 3 is
                // returned unchanged because it has no controls, and all four sets are rebuilt.
                if (ExtendListItem.Count > 0 && GetControl("RbtnExtend" + (ExtendListItem.Count - 1).ToString()) == null)
                {
                    for (int i = 0; i < ExtendListItem.Count; i++) GetExtendListItem(i);
                    CreateChildControls();
                }
                // The markup is written directly instead of through the base render, so only the
                // children rendered explicitly below appear.
                CreateHtmlControls(ExtendListItem.Count, output);
            }
        }


        private void
             CreateHtmlControls(int numLign, HtmlTextWriter output)
        {
            int width;
            int widthDisabled;
            // The base width is the precision width plus the longest check text plus the longest
            // label. In Horizontal mode it is the item count times the longest check text, plus,
            // for each item with a precision, the precision width and longest label. For example,
            // 3 items at 100, with 1 precision of 200 and a label of 50, give 300 + 250 = 550. In
            // Vertical mode the width shrinks to the check text alone when there are no
            // precisions, or to the check text plus the precision width when there are no labels.
            width = ExtendWidthPrecisionValue + ExtendListItem.MaxLengthCheckText() + ExtendListItem.MaxLengthPrecisionLabel();
            if (ExtendRepeatDirection == EnumExtendRepeatDirection.Horizontal)
            {
                width = numLign * ExtendListItem.MaxLengthCheckText();
                width = width + (ExtendListItem.NumItemHavePrecision() * (ExtendWidthPrecisionValue + ExtendListItem.MaxLengthPrecisionLabel()));
            }
            else
            {
                if (ExtendListItem.NumItemHavePrecision() == 0)
                    width = ExtendListItem.MaxLengthCheckText();
                else
                {
                    if (ExtendListItem.NumItemHavePrecisionLabel() == 0)
                        width = ExtendListItem.MaxLengthCheckText() + ExtendWidthPrecisionValue;
                }
            }

            widthDisabled = width;
            // The div is made 20px wider than the table only when there are more items than
            // visible rows, so a list exactly equal to ExtendDisplayedChoiceNumber gets a div
            // without the extra width.
            if (numLign > ExtendDisplayedChoiceNumber)
                widthDisabled = widthDisabled + 20;
            int heigt = ExtendDisplayedChoiceNumber * ExtendHeighItem;

            // The height becomes 0, and no div is written, in Horizontal mode or when there are
            // fewer items than visible rows. It is also 0 when either factor is 0. For example, 10
            // items with 5 visible rows of 24 give 120px.
            if (ExtendRepeatDirection == EnumExtendRepeatDirection.Horizontal)
                heigt = 0;
            if (numLign < ExtendDisplayedChoiceNumber)
                heigt = 0;

            if (heigt != 0)
            {
                if (BorderExtendRadioButtonList)
                {

                    output.Write("<div id='divExtendRadioButtonList'  style='OVERFLOW: auto;BORDER-TOP-STYLE:solid;BORDER-TOP-COLOR:Scrollbar;" +
                        "BORDER-TOP-WIDTH:1px; BORDER-RIGHT-STYLE:solid;BORDER-RIGHT-COLOR:Scrollbar;BORDER-RIGHT-WIDTH:1px;" +
                        "BORDER-LEFT-STYLE:solid;BORDER-LEFT-COLOR:Scrollbar;BORDER-LEFT-WIDTH:1px;" +
                        " HEIGHT: " + heigt + "px; Width: " + widthDisabled + "px;BORDER-bottom-STYLE:solid;" +
                        "BORDER-bottom-COLOR:Scrollbar;BORDER-bottom-WIDTH:1px;'>");
                }
                else
                {
                    output.Write("<div id='divExtendRadioButtonList' style='OVERFLOW: auto;BORDER-TOP-STYLE:none;" +
                        " BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE:none; HEIGHT: " + heigt + "px; Width: " + widthDisabled +
                        "px;BORDER-bottom-STYLE:none;'>");
                }
            }

            output.Write("<table border='0' cellpadding='0' cellspacing='0' style='width:" + width +
                                                                                        "px'>");
            // In Simple mode the first checked button wins, and any later checked button is
            // unchecked on the server before rendering. For example, if items 1 and 3 are checked,
            // item 3 is cleared.
            bool alreadyChosen = false;

            for (int i = 0; i < numLign; i++)
            {
                if (ExtendRepeatDirection == EnumExtendRepeatDirection.Vertical)
                    output.Write("<tr>");
                output.Write("<td align='left' style='width:" + ExtendListItem.MaxLengthCheckText() +
                                                                                       "px'>");
                RadioButton rbtnExtend = (RadioButton)GetControl("RbtnExtend" + i);
                if (ExtendCheckType == EnumExtendCheckType.Simple)
                {
                    if (rbtnExtend.Checked)
                    {
                        if (alreadyChosen)
                        {
                            rbtnExtend.Checked = false;
                        }
                        else
                            alreadyChosen = true;
                    }
                }
                rbtnExtend.Enabled = ExtendEnabled;
                string strClienAction = "";
                if (ExtendCheckType == EnumExtendCheckType.Simple)
                {
                    // The script removes this button's own index from its ClientID and appends the
                    // loop variable, which gives every sibling's ID. For example, ...RbtnExtend2
                    // becomes '...RbtnExtend'+i. Clicking then unchecks every other button and
                    // makes its text box read-only, and checks this one and makes its box
                    // editable.
                    strClienAction = @"for (i=0; i<" + numLign + "; i++) {var elementcurrentchk = document.getElementById('" +
                             rbtnExtend.ClientID.Replace("RbtnExtend" + i.ToString(), "RbtnExtend") + @"'+i); " +
                            "var elementcurrenttxt = document.getElementById('" +
                            rbtnExtend.ClientID.Replace("RbtnExtend" + i.ToString(), "TxtExtend") + @"'+i); " +
                            "if(elementcurrentchk  && elementcurrentchk.id!='" + rbtnExtend.ClientID + @"') " +
                            "{elementcurrentchk.checked=false; if(elementcurrenttxt)elementcurrenttxt.setAttribute('readOnly','readOnly');} " +
                            "else if(elementcurrentchk && elementcurrentchk.id=='" + rbtnExtend.ClientID + @"') " +
                            " {elementcurrentchk.checked=true;if(elementcurrenttxt)elementcurrenttxt.removeAttribute('readOnly');} }";
                }
                else
                {
                    // In Multiple mode only an item with a precision gets a script, and that
                    // script toggles read-only on its own text box to match its own checked state.
                    // Replacing RbtnExtend with TxtExtend works because both children share the
                    // naming container prefix.
                    if (ExtendListItem[i].PrecisionVisible)
                    {
                        strClienAction +=
                            "var element = document.getElementById('" + rbtnExtend.ClientID.Replace("RbtnExtend", "TxtExtend") + "'); " +
                            "if(document.getElementById('" + rbtnExtend.ClientID + "').checked==true)" +
                            "{element.removeAttribute('readOnly');} else { element.setAttribute('readOnly','readOnly');}";
                    }
                }

                // When the button is checked after the click, the item's Url is opened in a
                // fixed-size popup named Page and kept in the global gobjWinExtend. The Url is
                // written into the script as given.
                if (ExtendListItem[i].HaveUrl)
                {
                    strClienAction += "if(document.getElementById('" + rbtnExtend.ClientID + "').checked==true)" +
                        "{  gobjWinExtend=window.open('" + ExtendListItem[i].Url + "','Page','left=100,top=100," +
                        "width=710,height=550,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0'); gobjWinExtend.focus();" +
                        " } ";
                }
                // The onclick attribute is added only when a script was built, so an independent
                // item without precision or Url gets none.
                if (strClienAction != "")
                    rbtnExtend.Attributes.Add("onclick", strClienAction);

                // The children must be rendered explicitly here, because Render does not call the
                // base render.
                rbtnExtend.RenderControl(output);
                output.Write("</td>");

                // An item with a precision gets a label cell sized to the longest label. Without
                // one, Vertical mode still writes an empty cell to keep the columns aligned, while
                // Horizontal mode writes no cell. The closing tag below uses the same condition.
                if (ExtendListItem[i].PrecisionVisible)
                    output.Write("<td align='center' style='width:" + ExtendListItem.MaxLengthPrecisionLabel() + "px'>");
                else if (ExtendRepeatDirection == EnumExtendRepeatDirection.Vertical)
                    output.Write("<td align='center'>");
                if (ExtendListItem[i].PrecisionVisible)
                {
                    Label lbl = (Label)GetControl("Lbl" + i);
                    lbl.Enabled = ExtendEnabled;
                    lbl.RenderControl(output);
                }
                if (ExtendRepeatDirection == EnumExtendRepeatDirection.Vertical || ExtendListItem[i].PrecisionVisible)
                    output.Write("</td>");

                // The text box cell follows the same rule as the label cell, sized to
                // ExtendWidthPrecisionValue.
                if (ExtendListItem[i].PrecisionVisible)
                    output.Write("<td align='center' style='width:" + ExtendWidthPrecisionValue + "px'>");
                else if (ExtendRepeatDirection == EnumExtendRepeatDirection.Vertical)
                    output.Write("<td align='center'>");
                if (ExtendListItem[i].PrecisionVisible)
                {
                    TextBox txtPrecision = (TextBox)GetControl("TxtExtend" + i);
                    // The box is editable only when the control is enabled and its button is
                    // checked, which matches the state the client script produces.
                    if (ExtendEnabled)
                        txtPrecision.ReadOnly = !rbtnExtend.Checked;
                    else
                        txtPrecision.ReadOnly = true;

                    txtPrecision.RenderControl(output);
                }
                if (ExtendRepeatDirection == EnumExtendRepeatDirection.Vertical || ExtendListItem[i].PrecisionVisible)
                    output.Write("</td>");

                // Only Vertical mode closes a row, matching the opening tag written at the start
                // of each item.
                if (ExtendRepeatDirection == EnumExtendRepeatDirection.Vertical)
                    output.Write("</tr>");
            }
            output.Write(" </table>");
            // The div is closed under the same height test that opened it.
            if (heigt != 0)
                output.Write("</div>");
        }

        #endregion

        #region Utilities

        /// <summary>
        /// This returns FindControl's result, which is null when no child has that ID, so callers
        /// such as Render test for null before use.
        /// </summary>
        [Browsable(false)]
        public System.Web.UI.Control GetControl(string id)
        {
            return FindControl(id);
        }

        /// <summary>
        /// This copies the button's Checked value and the text box's Text into the collection item
        /// at that index and returns that same item. A missing control leaves its field unchanged.
        /// Render calls it before a rebuild, and the change handlers call it before raising the
        /// event.
        /// </summary>
        [Browsable(false)]
        public ExtendListItem GetExtendListItem(int numItem)
        {
            RadioButton rbtn = (RadioButton)GetControl("RbtnExtend" + numItem.ToString());
            TextBox txt = (TextBox)GetControl("TxtExtend" + numItem.ToString());
            if (rbtn != null)
            {
                ExtendListItem[numItem].Checked = rbtn.Checked;
            }
            if (txt != null)
            {
               ExtendListItem[numItem].PrecisionValue = txt.Text;
            }
            return ExtendListItem[numItem];
        }
        #endregion
    }
}
