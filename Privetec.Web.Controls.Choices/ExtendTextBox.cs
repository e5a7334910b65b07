/*
 * Renders an ASP.NET composite input made of a response text box plus an optional precision label
 * and precision text box, laid out in a one-row HTML table. All settings live in ViewState, read
 * through properties that store a default on first read. CreateChildControls builds the three
 * Anthem children from the first item of ExtendListItem and from the response type. Render then
 * finds them by ID and writes them inside the table markup. In Server mode, text changes in either
 * box raise ExtendTextBoxCommand, and GetExtendListItem copies the boxes' current text back into a
 * list item.
 */
using System;
using System.Web;
using System.ComponentModel;
using System.Drawing.Design;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Security.Permissions;
using System.Linq;
using System.Web.Security;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls.WebParts;
using Anthem;
using AnthemExtensions;

namespace Privetec.Web.Controls.Choices
{
    /// <summary>
    /// Implements INamingContainer, so the fixed child IDs TxtResponse, LblPrecision and
    /// TxtPrecision are scoped to each instance and several of these controls can share a page.
    /// </summary>
    [DefaultProperty("Text")]
    [ToolboxData("<{0}:ExtendTextBox runat=server></{0}:ExtendTextBox>")]
    public class ExtendTextBox : WebControl, INamingContainer
    {
        #region "Property"-----------------------------------------------------
        /// <summary>
        /// Client leaves both boxes as plain inputs. Server turns on AutoCallBack for both boxes
        /// and wires their TextChanged handlers in CreateChildControls.
        /// </summary>
        public enum EnumExtendRunat
        {
            Client,
            Server
        }
        [Category("ExtendEvent"), DefaultValue(""), Description(""), NotifyParentProperty(true)]
        public EnumExtendRunat ExtendRunat
        {
            // Like the other properties here, the getter writes its default (Client) into
            // ViewState on first read, so every later read returns that stored value until a set
            // replaces it.
            get
            {
                if (ViewState["ExtendRunat"] == null)
                {
                    ViewState["ExtendRunat"] = EnumExtendRunat.Client;
                }
                return (EnumExtendRunat)ViewState["ExtendRunat"];
            }
            set
            {
                ViewState["ExtendRunat"] = value;
            }
        }
        /// <summary>
        /// Copied onto all three children in CreateChildControls and read nowhere else, so a change
        /// only reaches them when the children are built.
        /// </summary>
        [Category("ExtendEvent"), DefaultValue(""), Description(""), NotifyParentProperty(true)]
        public bool ExtendAutoUpdateAfterCallBack
        {
            get
            {
                if (ViewState["ExtendAutoUpdateAfterCallBack"] == null)
                {
                    ViewState["ExtendAutoUpdateAfterCallBack"] = false;
                }
                return (bool)ViewState["ExtendAutoUpdateAfterCallBack"];
            }
            set
            {
                ViewState["ExtendAutoUpdateAfterCallBack"] = value;
            }
        }
        [Category("ExtendDesign"), DefaultValue(""), Description(""), NotifyParentProperty(true)]
        public bool ExtendEnabled
        {
            get
            {
                if (ViewState["ExtendEnabled"] == null)
                {
                    ViewState["ExtendEnabled"] = true;
                }
                return (bool)ViewState["ExtendEnabled"];
            }
            set
            {
                ViewState["ExtendEnabled"] = value;
            }
        }
        [Category("ExtendData"), DefaultValue(""), Description("Gets the collection of the  items"), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), NotifyParentProperty(true), PersistenceMode(PersistenceMode.InnerProperty)]
        public ExtendListItemCollection ExtendListItem
        {
            // Created lazily and stored under the ViewState key ListItem, which differs from the
            // property name. Only item 0 feeds the children; with an empty collection they keep
            // their default text and classes.
            get 
            {
                if (ViewState["ListItem"] == null) ViewState["ListItem"] = new ExtendListItemCollection();
                return (ExtendListItemCollection)ViewState["ListItem"];
            }
        }
        [Category("ExtendDesign"), DefaultValue(""), Description(""), NotifyParentProperty(true)]
        public string TxtCssClass
        {
            get
            {
                if (ViewState["TxtCssClass"] == null)
                {
                    ViewState["TxtCssClass"] = "";
                }
                return (string)ViewState["TxtCssClass"];
            }
            set
            {
                ViewState["TxtCssClass"] = value;
            }
        }
        [Category("ExtendDesign"), DefaultValue(""), Description(""), NotifyParentProperty(true)]
        public int ExtendWidthPrecisionValue
        {
            get
            {
                if (ViewState["ExtendWidthPrecisionValue"] == null)
                {
                    ViewState["ExtendWidthPrecisionValue"] = 200;
                }
                return (int)ViewState["ExtendWidthPrecisionValue"];
            }
            set
            {
                ViewState["ExtendWidthPrecisionValue"] = value;
            }
        }
        /// <summary>
        /// Used only as the pixel width of TxtResponse; the precision box gets no width from this
        /// control.
        /// </summary>
        [Category("ExtendDesign"), DefaultValue(""), Description(""), NotifyParentProperty(true)]
        public int ExtendTextWidth
        {
            get
            {
                if (ViewState["ExtendTextWidth"] == null)
                {
                    ViewState["ExtendTextWidth"] = 150;
                }
                return (int)ViewState["ExtendTextWidth"];
            }
            set
            {
                ViewState["ExtendTextWidth"] = value;
            }
        }
        [Category("ExtendDesign"), DefaultValue(""), Description(""), NotifyParentProperty(true)]
        public int ExtendTextHeight
        {
            get
            {
                if (ViewState["ExtendTextHeight"] == null)
                {
                    ViewState["ExtendTextHeight"] = 20;
                }
                return (int)ViewState["ExtendTextHeight"];
            }
            set
            {
                ViewState["ExtendTextHeight"] = value;
            }
        }
        /// <summary>
        /// Only three distinct values exist, and the other six names are aliases. For example, Date
        /// equals Numerique, so it gets the numeric key filter and the separator conversion, while
        /// Memo equals TextLong and gets a multi-line box. TextCourt and its aliases take neither
        /// branch and give a single-line box with no filter.
        /// </summary>
        public enum EnumResponseDataType
        {
            Numerique,
            TextCourt,
            TextLong,
            R_Integer = Numerique,
            R_String = TextCourt,
            R_TextArea = TextLong,
            Date = Numerique,
            Alphanumeric = TextCourt,
            Memo = TextLong
        }
        [Category("ExtendDesign"), DefaultValue(""), Description(""), NotifyParentProperty(true)]
        public EnumResponseDataType ResponseDataType
        {
            get
            {
                // Defaults to TextLong, so a control with no type set renders a multi-line box.
                if (ViewState["ResponseDataType"] == null)
                {
                    ViewState["ResponseDataType"] = EnumResponseDataType.TextLong;
                }
                return (EnumResponseDataType)ViewState["ResponseDataType"];
            }
            set
            {
                ViewState["ResponseDataType"] = value;
            }
        }
        /// <summary>
        /// GB is an alias of EN, so ConvertToLocalFloat treats GB exactly as EN.
        /// </summary>
        public enum EnumCulture
        {
            FR,
            EN,
            GB = EN
        }
        [Category("ExtendDesign"), DefaultValue(""), Description(""), NotifyParentProperty(true)]
        public EnumCulture Culture
        {
            get
            {
                if (ViewState["Culture"] == null)
                {
                    ViewState["Culture"] = EnumCulture.FR;
                }
                return (EnumCulture)ViewState["Culture"];
            }
            set
            {
                ViewState["Culture"] = value;
            }
        }
        /// <summary>
        /// Applied to TxtPrecision.MaxLength at render time; the default 0 leaves the ASP.NET
        /// TextBox without a length limit.
        /// </summary>
        [Category("ExtendDesign"), DefaultValue(""), Description(""), NotifyParentProperty(true)]
        public int ExtendPrecisionMaxLength
        {
            get
            {
                if (ViewState["ExtendPrecisionMaxLength"] == null)
                {
                    ViewState["ExtendPrecisionMaxLength"] = 0;
                }
                return (int)ViewState["ExtendPrecisionMaxLength"];
            }
            set
            {
                ViewState["ExtendPrecisionMaxLength"] = value;
            }
        }
        /// <summary>
        /// Used in two places: as TxtResponse.MaxLength at render time, and, for TextLong only and
        /// only when above 0, inside the onkeypress script that blocks typing once this length is
        /// reached.
        /// </summary>
        [Category("ExtendDesign"), DefaultValue(""), Description(""), NotifyParentProperty(true)]
        public int ExtendMaxLength
        {
            get
            {
                if (ViewState["ExtendMaxLength"] == null)
                {
                    ViewState["ExtendMaxLength"] = 0;
                }
                return (int)ViewState["ExtendMaxLength"];
            }
            set
            {
                ViewState["ExtendMaxLength"] = value;
            }
        }
        #endregion

        #region "Event"--------------------------------------------------------
        public event CommandEventHandler ExtendTextBoxCommand;
        /// <summary>
        /// Copies the delegate to a local before the null test, so a handler removed between the
        /// test and the call cannot cause a null invocation. The sender passed on is the inner
        /// TextBox, not this control.
        /// </summary>
        protected virtual void OnExtendTextBoxCommand(object sender, CommandEventArgs e)
        {
            CommandEventHandler handler = ExtendTextBoxCommand;
            if (handler != null) handler(sender, e);
        }
        /// <summary>
        /// Wired only in Server mode. Raises ExtendTextBoxCommand with CommandName
        /// TxtPrecision_TextChanged and an empty argument; the CommandName is how a subscriber
        /// tells the two boxes apart.
        /// </summary>
        protected void TxtPrecision_TextChanged(object sender, System.EventArgs e)
        {
            AnthemExtensions.TextBox MyTxtPrecision = (AnthemExtensions.TextBox)sender;
            CommandEventArgs arg = new CommandEventArgs("TxtPrecision_TextChanged", "");
            OnExtendTextBoxCommand(sender, arg);
        }
        /// <summary>
        /// Same as the precision handler, but with CommandName TxtResponse_TextChanged.
        /// </summary>
        protected void TxtResponse_TextChanged(object sender, System.EventArgs e)
        {
            AnthemExtensions.TextBox MyTxtResponse = (AnthemExtensions.TextBox)sender;
            CommandEventArgs arg = new CommandEventArgs("TxtResponse_TextChanged", "");
            OnExtendTextBoxCommand(sender, arg);
        }
        #endregion

        #region "Method"-------------------------------------------------------
        /// <summary>
        /// Builds the three children in a fixed order: response box, precision label, precision
        /// box. All initial text and CSS classes come from ExtendListItem[0].
        /// </summary>
        protected override void CreateChildControls()
        {
            // Clearing first keeps a repeated call from adding a second set of children with the
            // same IDs.
            Controls.Clear();

            //Creation du (des) txtReponse(s).
            AnthemExtensions.TextBox TxtResponse = new AnthemExtensions.TextBox();
            TxtResponse.AutoUpdateAfterCallBack = ExtendAutoUpdateAfterCallBack;
            TxtResponse.ID = "TxtResponse";
            TxtResponse.Width = Unit.Pixel(ExtendTextWidth);
            TxtResponse.CommandArgument = "0";
            //Affectation des élément de la collection aux textBox
            if (ExtendListItem.Count != 0) TxtResponse.CssClass = ExtendListItem[0].TxtCssClass;
            // A numeric stored value is shown with the separator of Culture, for example "2.5" as "2,5"
            // under FR. TxtPrecision below is loaded as is.
            if (ExtendListItem.Count != 0) TxtResponse.Text = ResponseDataType == EnumResponseDataType.Numerique ? ConvertToLocalFloat(ExtendListItem[0].Text) : ExtendListItem[0].Text;
            // This branch and the TextLong branch exclude each other, because ResponseDataType
            // holds one of three values, so at most one onkeypress script is attached.
            if (ResponseDataType == EnumResponseDataType.Numerique)
            {
                //JavaScript Autorise l'entrée uniquement des valeurs numériques, du point et de la virgule.
                TxtResponse.Attributes.Add("onkeypress", "if(window.event.keyCode != 44 && window.event.keyCode != 46  &&window.event.keyCode != 48 && window.event.keyCode != 49  && window.event.keyCode != 50 && window.event.keyCode != 51 && window.event.keyCode != 52 && window.event.keyCode != 53 && window.event.keyCode != 54 && window.event.keyCode != 55 && window.event.keyCode != 56 && window.event.keyCode != 57) {return false;}");
            }
            // Example: with ExtendMaxLength 500, a key press is rejected once the value holds 500
            // characters. With 0, no script is added and only the multi-line mode is set.
            if (ResponseDataType == EnumResponseDataType.TextLong)
            {
                //Pour limiter la longueur du texte multiligne on écrit en javascript dans l'attribut onkeypress : if(this.value.length >= max) return false;
                if (ExtendMaxLength > 0)
                    TxtResponse.Attributes.Add("onkeypress", "if(this.value.length >= " + ExtendMaxLength + ") return false;");
                TxtResponse.TextMode = TextBoxMode.MultiLine;
            }
            // With AutoCallBack on, the TextChanged subscription below is what turns a text change
            // into an ExtendTextBoxCommand.
            if (ExtendRunat == EnumExtendRunat.Server)
            {
                TxtResponse.AutoCallBack = true;
                TxtResponse.TextChanged += new EventHandler(this.TxtResponse_TextChanged);
            }
            Controls.Add(TxtResponse);

            //Creation du lblPrecision
            Anthem.Label LblPrecision = new Anthem.Label();
            LblPrecision.AutoUpdateAfterCallBack = ExtendAutoUpdateAfterCallBack;
            LblPrecision.ID = "LblPrecision";
            if (ExtendListItem.Count != 0) LblPrecision.CssClass = ExtendListItem[0].PrecisionLabelCssClass;
            if (ExtendListItem.Count != 0) LblPrecision.Text = ExtendListItem[0].PrecisionLabel;
            Controls.Add(LblPrecision);

            //Creation du TxtPrecision
            AnthemExtensions.TextBox TxtPrecision = new AnthemExtensions.TextBox();
            TxtPrecision.AutoUpdateAfterCallBack = ExtendAutoUpdateAfterCallBack;
            TxtPrecision.ID = "TxtPrecision";
            TxtPrecision.CommandArgument = "0";
            if (ExtendListItem.Count != 0) TxtPrecision.CssClass = ExtendListItem[0].PrecisionValueCssClass;
            if (ExtendListItem.Count != 0) TxtPrecision.Text = ExtendListItem[0].PrecisionValue;
            if (ExtendRunat == EnumExtendRunat.Server)
            {
                TxtPrecision.AutoCallBack = true;
                TxtPrecision.TextChanged += new EventHandler(this.TxtPrecision_TextChanged);
            }
            Controls.Add(TxtPrecision);

            base.CreateChildControls();
        }
        /// <summary>
        /// At design time only the control name is written as placeholder text, instead of the
        /// children.
        /// </summary>
        protected override void Render(HtmlTextWriter output)
        {
            if (DesignMode)
            {
                output.Write("ExtendTextBox");
            }
            else CreateHtmlControls(this.ExtendListItem.Count, output);
        }
        /// <summary>
        /// Looks up the children by their fixed IDs and writes nothing at all if any of them is
        /// missing. The layout is a response cell and a 10px spacer, followed, only when item 0 has
        /// PrecisionVisible, by an optional label cell with its own spacer and then the precision
        /// box cell.
        /// </summary>
        private void CreateHtmlControls(int numLign, HtmlTextWriter output)
        {
            AnthemExtensions.TextBox TxtResponse = (AnthemExtensions.TextBox)GetControl("TxtResponse");
            Anthem.Label LblPrecision = (Anthem.Label)GetControl("LblPrecision");
            AnthemExtensions.TextBox TxtPrecision = (AnthemExtensions.TextBox)GetControl("TxtPrecision");

            if (TxtResponse != null && LblPrecision != null && TxtPrecision != null)
            {
                // Length limits are assigned here, just before rendering, so values set on the
                // properties late in the page cycle still take effect.
                TxtPrecision.MaxLength = ExtendPrecisionMaxLength;
                TxtResponse.MaxLength = ExtendMaxLength;

                output.Write("<table border='0' cellpadding='0' cellspacing='0'>");
                output.Write("<tr>");
                output.Write("<td valign='top'>");
                TxtResponse.RenderControl(output);
                output.Write("</td>");

                output.Write("<td style='width:10px' valign='top'></td>");

                // With an empty collection or PrecisionVisible false, the label and precision box
                // are skipped, and only the row and the table are closed.
                if (this.ExtendListItem.Count != 0 && this.ExtendListItem[0].PrecisionVisible)
                {
                    // The label cell and its spacer are left out when PrecisionLabel is null or
                    // empty, so the precision box then follows the first spacer directly.
                    if (!string.IsNullOrEmpty(this.ExtendListItem[0].PrecisionLabel))
                    {
                        output.Write("<td valign='top'>");
                        LblPrecision.RenderControl(output);
                        output.Write("</td>");

                        output.Write("<td style='width:10px'></td>");
                    }

                    output.Write("<td valign='top'>");
                    TxtPrecision.RenderControl(output);
                    output.Write("</td>");

                    output.Write("</tr>");
                    output.Write("</table>");
                }
                else
                {
                    output.Write("</tr>");
                    output.Write("</table>");
                }
            }
        }
        #endregion

        #region "GetControl"--------------------------------------------------------------
        /// <summary>
        /// FindControl searches this control's naming scope, so the child IDs are passed without
        /// any prefix.
        /// </summary>
        [Browsable(false)]
        public Control GetControl(string id)
        {
            return FindControl(id);
        }
        [Browsable(false)]
        public ExtendListItem GetExtendListItem(int numItem)
        {
            AnthemExtensions.TextBox TxtResponse = (AnthemExtensions.TextBox)GetControl("TxtResponse");
            AnthemExtensions.TextBox TxtPrecision = (AnthemExtensions.TextBox)GetControl("TxtPrecision");

            if (TxtResponse != null && TxtPrecision != null && this.ExtendListItem.Count!=0)
            {
                this.ExtendListItem[numItem].Text = TxtResponse.Text;
                this.ExtendListItem[numItem].PrecisionValue = TxtPrecision.Text;
                return this.ExtendListItem[numItem];
            }
            return null;
        }
        #endregion

        #region "Public method"
        /// <summary>
        /// Used to to convert a float FR or EN . to format the output for a specific user's computer language
        /// </summary>
        /// <param name="data">integer or float</param>
        /// <returns>integer or float with format for  user'computer language.</returns>
        public string ConvertToLocalFloat(string data)
        {
            // Rewrites the decimal separator for Culture and keeps at most two decimals by
            // truncation, not rounding. Under FR, 3.14159 becomes 3,14 and 2.999 becomes 2,99;
            // under EN, 2,5 becomes 2.5. Input without a separator comes back unchanged.
            try
            {
                string[] retour = null;
                string a = "";
                string b = "";

                if (Culture == EnumCulture.FR)//Warning the only separator is the ,
                {
                    // Every dot becomes a comma first, so 1.2.3 splits into three parts and only
                    // the first two are kept, giving 1,2.
                    data = data.Replace(".", ",");
                    if (data.Contains(","))
                    {
                        retour = data.Split(',');
                        a = retour[0].ToString();
                        b = retour[1].ToString();
                        if (b.Length > 2) b = b.Substring(0, 2);//limit the number of decimals to 2
                        data = a + "," + b;
                    }
                }
                // This test is separate from the FR test, but Culture holds a single value, so at
                // most one branch runs.
                if (Culture == EnumCulture.EN)//Warning the only separator is the .
                {
                    data = data.Replace(",", ".");
                    if (data.Contains("."))
                    {
                        retour = data.Split('.');
                        a = retour[0].ToString();
                        b = retour[1].ToString();
                        if (b.Length > 2) b = b.Substring(0, 2);//limit the number of decimals to 2
                        data = a + "." + b;
                    }
                }
            }
            catch
            {
            }
            // If any step throws, the empty catch falls through to here and data is returned as
            // far as it had been changed. A null input throws on Replace and so comes back as
            // null.
            return data;
        }
        #endregion
    }
}
