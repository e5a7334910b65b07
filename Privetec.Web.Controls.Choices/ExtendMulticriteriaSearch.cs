/*
 * A search control that renders an image button and, for each entry of its item collection, a
 * checkbox, a label and a text box, laid out in a table. CreateChildControls builds these children
 * with the IDs ImgSearch, ChkExtend{i}, Lbl{i} and TxtExtend{i}. Render and GetExtendListItem find
 * them again by those same IDs, so the naming scheme ties all three together. Every setting lives
 * in ViewState, and its default is written there on the first read. In Server mode the image click
 * raises ExtendMulticriteriaSearchCommand; the boxes themselves are wired to inline client script.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Runtime.Serialization.Formatters;
using System.Security.Cryptography;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.ComponentModel;
using Anthem;
using AnthemExtensions;

namespace Privetec.Web.Controls.Choices
{
    /// <summary>
    /// Acts as a naming container, so each child's ClientID carries this control's prefix; the
    /// generated script depends on that when it swaps "ChkExtend" for "TxtExtend" inside a
    /// ClientID.
    /// </summary>
    [DefaultEvent("OnExtendMulticriteriaSearchCommand")]
    [DefaultProperty("Text")]
    [ToolboxData("<{0}:ExtendMulticriteriaSearch runat=server></{0}:ExtendMulticriteriaSearch>")]
    public class ExtendMulticriteriaSearch:WebControl,INamingContainer
    {
        /// <summary>
        /// CheckBoxList is an alias with the same value as Multiple, so the two names compare equal
        /// and behave identically.
        /// </summary>
        public enum EnumExtendCheckType { Simple,Multiple, CheckBoxList = Multiple };
        public enum EnumExtendRunat { Client,Server };
        public enum EnumExtendRepeatDirection { Horizontal,Vertical}
         #region Methods
        /// <summary>
        /// Raised only when ExtendRunat is Server, because only then is ImgSearch_Click attached to
        /// the image button.
        /// </summary>
        public event CommandEventHandler ExtendMulticriteriaSearchCommand;
        
        /// <summary>
        /// Protected and virtual so a derived control can intercept the command before subscribers
        /// see it; it does nothing when no handler is attached.
        /// </summary>
        protected virtual void OnExtendMulticriteriaSearchCommand(object sender, CommandEventArgs e)
        {
            if (ExtendMulticriteriaSearchCommand != null)
                ExtendMulticriteriaSearchCommand(sender,e);
        }

        /// <summary>
        /// Turns the image button's click into a CommandEventArgs and passes the button itself on
        /// as sender.
        /// </summary>
        protected void ImgSearch_Click(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton lsender= (Anthem.ImageButton)(sender);
            // Subscribers can tell this command apart by the command name "ImgSearch_Click"; the
            // argument is always empty.
            CommandEventArgs arg = new CommandEventArgs("ImgSearch_Click",string.Empty);

            OnExtendMulticriteriaSearchCommand(sender, arg); 
           
        }

        #endregion

        #region Properties

        /// <summary>
        /// No setter exists. The collection is created lazily, kept in ViewState, and read on every
        /// access, so item edits made through it persist across postbacks along with the rest of
        /// ViewState.
        /// </summary>
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [Category("ExtendData"), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), Description("Gets the collection of the  items"),DefaultValueAttribute(""), NotifyParentProperty(true)]
        public ExtendListItemCollection ExtendListItem
        {
            get
            {
                if (ViewState["ExtendListItem"] == null)
                    ViewState["ExtendListItem"] = new ExtendListItemCollection();
               
                return (ExtendListItemCollection)ViewState["ExtendListItem"];
            }        
        }

        /// <summary>
        /// Defaults to Vertical, which writes one table row per item; Horizontal writes every cell
        /// in a single run with no row elements.
        /// </summary>
        [Category("ExtendDesign"), Themeable(false),DefaultValueAttribute("")]
        public EnumExtendRepeatDirection ExtendRepeatDirection
        {
            get
            {
                // Every getter below follows the same pattern: on first read it stores its default
                // into ViewState and returns it, so even a read-only access marks the key as set.
                if (ViewState["ExtendRepeatDirection"] == null)
                {
                    ViewState["ExtendRepeatDirection"] = EnumExtendRepeatDirection.Vertical; 
                    return (EnumExtendRepeatDirection)ViewState["ExtendRepeatDirection"];
                 }
                else
                    return (EnumExtendRepeatDirection)ViewState["ExtendRepeatDirection"];
               
            }
            set { ViewState["ExtendRepeatDirection"] = value;}

        
        }

        /// <summary>
        /// Defaults to Multiple. With Simple, Render keeps only the first checked box on the server
        /// and adds script that enforces one checked box in the browser.
        /// </summary>
        [Category("ExtendDesign"), DefaultValueAttribute(""),NotifyParentProperty(true), Description("")]
        public EnumExtendCheckType ExtendCheckType
        {
            get
            {
                if (ViewState["ExtendCheckType"] != null)
                    return (EnumExtendCheckType)ViewState["ExtendCheckType"];
                else
                {
                    ViewState["ExtendCheckType"] = EnumExtendCheckType.Multiple; 
                    return (EnumExtendCheckType)ViewState["ExtendCheckType"];
                }
            }
            set { ViewState["ExtendCheckType"] = value;}

        
        }

        /// <summary>
        /// Read only inside CreateChildControls to decide whether to attach the click handler, so a
        /// change after the children exist has no effect until they are rebuilt.
        /// </summary>
        [Category("ExtendEvent"), DefaultValueAttribute(""), NotifyParentProperty(true), Description("")]
        public EnumExtendRunat ExtendRunat
        {
            get
            {
                if (ViewState["ExtendRunat"] != null)
                    return (EnumExtendRunat)ViewState["ExtendRunat"];
                else
                {
                    ViewState["ExtendRunat"] = EnumExtendRunat.Client;
                
                    return (EnumExtendRunat)ViewState["ExtendRunat"];
                }

            }

            set { ViewState["ExtendRunat"] = value;} 
        }

        /// <summary>
        /// Copied onto every checkbox, label and text box at creation time, not applied later.
        /// </summary>
        [Category("ExtendEvent"), DefaultValueAttribute(""), NotifyParentProperty(true), Description("")]
        public bool ExtendAutoUpdateAfterCallBack
        {
            get
            {
                if (ViewState["ExtendAutoUpdateAfterCallBack"] != null)
                    return (bool)ViewState["ExtendAutoUpdateAfterCallBack"];
                else
                {
                    ViewState["ExtendAutoUpdateAfterCallBack"] = false;
                    
                    return (bool)ViewState["ExtendAutoUpdateAfterCallBack"];

                }
            }

            set { ViewState["ExtendAutoUpdateAfterCallBack"] = value; }
            }
            
        

        /// <summary>
        /// Defaults to true. Render applies it to the image button, checkboxes and labels; when
        /// false, every text box is forced read-only whatever its checkbox state.
        /// </summary>
        [Category("ExtendDesign"), DefaultValueAttribute(""), NotifyParentProperty(true), Description("")]
        public bool ExtendEnabled
        {
            get
            {
                if (ViewState["ExtendEnabled"] != null)
                    return (bool)ViewState["ExtendEnabled"]; 
                else
                {
                    ViewState["ExtendEnabled"] = true;
                    
                    return (bool)ViewState["ExtendEnabled"];

                }
            }
            
            set { ViewState["ExtendEnabled"] = value; }
        }

        /// <summary>
        /// Number of items visible before scrolling. Multiplied by ExtendHeighItem to get the
        /// scroll div height, so its default of 0 means no div is written.
        /// </summary>
        [Category("ExtendDesign"), DefaultValueAttribute(""), NotifyParentProperty(true), Description("")]
        public int ExtendDisplayedChoiceNumber
        {
            get
            {
                if (ViewState["ExtendDisplayedChoiceNumber"] != null)
                    return (int)ViewState["ExtendDisplayedChoiceNumber"];
                else
                {
                    ViewState["ExtendDisplayedChoiceNumber"] = 0;
                    return (int)ViewState["ExtendDisplayedChoiceNumber"];
                }
            }

            set { ViewState["ExtendDisplayedChoiceNumber"] = value; } 
        }

        /// <summary>
        /// Pixel height per item used in the div height; with the default 0 the height is 0 and the
        /// div is skipped.
        /// </summary>
        [Category("ExtendDesign"), DefaultValueAttribute(""), NotifyParentProperty(true), Description("")]
        public int ExtendHeighItem
        {
            get
            {
                if (ViewState["ExtendHeighItem"] != null)
                    return (int)ViewState["ExtendHeighItem"];
                else
                {
                    ViewState["ExtendHeighItem"] = 0;
                    return (int)ViewState["ExtendHeighItem"];
                }
            }

            set { ViewState["ExtendHeighItem"] = value; } 
        }

        /// <summary>
        /// Only matters when the scroll div is written; it picks between a 1px solid border and no
        /// border.
        /// </summary>
        [Category("ExtendDesign"), DefaultValueAttribute(""), NotifyParentProperty(true), Description("")]
        public bool BorderExtendMulticriteriaSearch
        {
            get
            {
                if (ViewState["BorderExtendMulticriteriaSearch"] != null)
                    return (bool)ViewState["BorderExtendMulticriteriaSearch"];
                else
                {
                    ViewState["BorderExtendMulticriteriaSearch"] = false;
                    return (bool)ViewState["BorderExtendMulticriteriaSearch"]; ;
                }
            }

            set { ViewState["BorderExtendMulticriteriaSearch"] = value; }
        }

        /// <summary>
        /// Pixel width of each text box cell, defaulting to 200, and a term in every table width
        /// calculation.
        /// </summary>
        [Category("ExtendDesign"), DefaultValueAttribute(""), Description(""), NotifyParentProperty(true)]
        public int ExtendWidthPrecisionValue
        {
            get
            {
                if (ViewState["ExtendWidthPrecisionValue"] != null)
                    return (int)ViewState["ExtendWidthPrecisionValue"];
                else
                {
                    ViewState["ExtendWidthPrecisionValue"] = 200; 
                    return (int)ViewState["ExtendWidthPrecisionValue"];
                }
            }

            set { ViewState["ExtendWidthPrecisionValue"] = value; } 
        }

        
        /// <summary>
        /// Copied onto the image button when it is created.
        /// </summary>
        [Category("ExtendDesign"), DefaultValueAttribute(""), NotifyParentProperty(true), Description("")]
        public string ExtendImageFindCssClass
        {
            get
            {
                if (ViewState["ExtendImageFindCssClass"] != null)
                    return ViewState["ExtendImageFindCssClass"].ToString();
                else
                {
                    ViewState["ExtendImageFindCssClass"] = "";
                    return ViewState["ExtendImageFindCssClass"].ToString();
                }
            }
            set { ViewState["ExtendImageFindCssClass"] = value; }
        }

        [Category("ExtendDesign"), DefaultValueAttribute(""), NotifyParentProperty(true), Description("")]
        public string ExtendImageFindToolTip
        {
            get
            {
                if (ViewState["ExtendImageFindToolTip"] != null)
                    return ViewState["ExtendImageFindToolTip"].ToString();
                else
                {
                    ViewState["ExtendImageFindToolTip"] = "";
                    return ViewState["ExtendImageFindToolTip"].ToString();
                }
            }
            
            
            set { ViewState["ExtendImageFindToolTip"] = value; }
        }

        /// <summary>
        /// When non-empty, Render attaches script that opens this address in a popup window of
        /// fixed size; when empty, no onclick script is added.
        /// </summary>
        [Category("ExtendDesign"), DefaultValueAttribute(""), NotifyParentProperty(true), Description("")]
        public string ExtendMulticriteriaSearchURL
        {
           

            get
            {
                if (ViewState["ExtendMulticriteriaSearchURL"] != null)
                    return ViewState["ExtendMulticriteriaSearchURL"].ToString();
                else
                {
                    ViewState["ExtendMulticriteriaSearchURL"] = "";
                    return ViewState["ExtendMulticriteriaSearchURL"].ToString();
                }
            }
            
            
            
            set { ViewState["ExtendMulticriteriaSearchURL"] = value; }
        }

        [Category("ExtendDesign"), DefaultValueAttribute(""), NotifyParentProperty(true), Description("")]
        public string ExtendImageFindURL
        {
            get
            {
                if (ViewState["ExtendImageFindURL"] != null)
                    return ViewState["ExtendImageFindURL"].ToString();
                else
                {
                    ViewState["ExtendImageFindURL"] = "";
                    return ViewState["ExtendImageFindURL"].ToString();
                }
            }
            
            
            
            set { ViewState["ExtendImageFindURL"] = value; }
        }

        #endregion

        #region Override Methods

        /// <summary>
        /// Builds the image button first and then three controls per item, reading item data at
        /// this moment. Later changes to the collection appear only if the children are rebuilt.
        /// </summary>
        protected override void CreateChildControls()
        {
            // Clearing first means a repeated call rebuilds the children rather than appending
            // duplicates.
            Controls.Clear();

            Anthem.ImageButton imgSearch = new Anthem.ImageButton();
            imgSearch.CssClass = ExtendImageFindCssClass;
            imgSearch.ImageUrl=ExtendImageFindURL;
            imgSearch.ToolTip = ExtendImageFindToolTip;
            // Render and GetControl look the button up by this exact ID.
            imgSearch.ID = "ImgSearch";
            
            
            if (ExtendRunat == EnumExtendRunat.Server)
                imgSearch.Click +=new ImageClickEventHandler(ImgSearch_Click);

            this.Controls.Add(imgSearch);
            // Index i is baked into each ID and CommandArgument, so control i always belongs to
            // collection entry i.
            for (int i = 0; i < ExtendListItem.Count; i++)   {
                
                AnthemExtensions.CheckBox ChkExtend= new AnthemExtensions.CheckBox();
                ChkExtend.AutoUpdateAfterCallBack = ExtendAutoUpdateAfterCallBack;
                ChkExtend.ID = "ChkExtend" + i;
                ChkExtend.CommandArgument = i.ToString();
                ChkExtend.CssClass = this.ExtendListItem[i].CheckCssClass;
                ChkExtend.Text = this.ExtendListItem[i].CheckText;
                ChkExtend.Checked=this.ExtendListItem[i].Checked;
                this.Controls.Add(ChkExtend);

                Anthem.Label Lbl = new Anthem.Label();
                Lbl.AutoUpdateAfterCallBack = ExtendAutoUpdateAfterCallBack;
                Lbl.ID = "Lbl" + i;
                Lbl.CssClass= this.ExtendListItem[i].PrecisionLabelCssClass;
                Lbl.Text = this.ExtendListItem[i].PrecisionLabel;
                this.Controls.Add(Lbl);

                AnthemExtensions.TextBox TxtExtend = new AnthemExtensions.TextBox();
                TxtExtend.AutoUpdateAfterCallBack = ExtendAutoUpdateAfterCallBack;
                TxtExtend.ID = "TxtExtend" + i;
                TxtExtend.CommandArgument = i.ToString();
                TxtExtend.CssClass = this.ExtendListItem[i].PrecisionValueCssClass;
                TxtExtend.Text= this.ExtendListItem[i].PrecisionValue;
                this.Controls.Add(TxtExtend);
            
            }

            // Called after the children are added; the base implementation does not add anything
            // shown here.
            base.CreateChildControls();
        }

        [Browsable(false)]
        public Control GetControl(string id)
        {
            return FindControl(id);
        }

        /// <summary>
        /// Copies the posted checkbox state and text back into entry numItem of the ViewState
        /// collection and returns that entry. Checked and PrecisionValue therefore hold the user's
        /// input only after this call.
        /// </summary>
        [Browsable(false)]
        public ExtendListItem GetExtendListItem(int numItem)
        {
            AnthemExtensions.CheckBox ChkExtend=(AnthemExtensions.CheckBox)GetControl("ChkExtend" + numItem.ToString());
            AnthemExtensions.TextBox TxtExtend=(AnthemExtensions.TextBox)GetControl("TxtExtend" + numItem.ToString());

            // A missing control leaves the stored value unchanged instead of failing.
            if (ChkExtend != null)
            {
                ExtendListItem[numItem].Checked = ChkExtend.Checked;
            }

            if (TxtExtend != null)
            {
                ExtendListItem[numItem].PrecisionValue = TxtExtend.Text;
            }

            return ExtendListItem[numItem];
        }


        /// <summary>
        /// At design time only the control's name is written; otherwise the whole layout comes from
        /// CreateHtmlControls.
        /// </summary>
        protected override void Render(HtmlTextWriter output)
        {
            if (this.DesignMode)
            {
                output.Write("ExtendMulticriteriaSearch");
                return;
            }

            CreateHtmlControls(this.ExtendListItem.Count, output);

        }

        /// <summary>
        /// Writes the image button, an optional scroll div and the table of items. numLign is the
        /// item count; each row's controls come from the IDs CreateChildControls assigned.
        /// </summary>
        private void CreateHtmlControls(int numLign,HtmlTextWriter output)
        {
            // The window handle is stored in the global gobjWinExtend before focus is called on
            // it.
            string js = "  gobjWinExtend=window.open('" + ExtendMulticriteriaSearchURL + "','Page','left=200,top=100,width=610,height=580,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');gobjWinExtend.focus(); "; 

            Anthem.ImageButton imgSearch =(Anthem.ImageButton)GetControl("ImgSearch");
            imgSearch.Enabled = ExtendEnabled;
            if (!(string.IsNullOrEmpty(ExtendMulticriteriaSearchURL)))
                imgSearch.Attributes.Add("onclick", js);
            imgSearch.RenderControl(output);
            
            //DefaultWidth
            int DefaultWidth = this.ExtendWidthPrecisionValue + this.ExtendListItem.MaxLengthCheckText() + this.ExtendListItem.MaxLengthPrecisionLabel();
            if (ExtendRepeatDirection == EnumExtendRepeatDirection.Horizontal)
            {
                // For example, with 3 items, MaxLengthCheckText 100, NumItemHavePrecision 2,
                // ExtendWidthPrecisionValue 200 and MaxLengthPrecisionLabel 50, the width is 3*100
                // + 2*(200+50) = 800.
                DefaultWidth = numLign * this.ExtendListItem.MaxLengthCheckText();
                DefaultWidth = DefaultWidth + this.ExtendListItem.NumItemHavePrecision() * (this.ExtendWidthPrecisionValue + this.ExtendListItem.MaxLengthPrecisionLabel());
            }
            else
            {
                // When NumItemHavePrecision is 0, only the checkbox column counts. When
                // NumItemHavePrecisionLabel is 0, the label column is dropped. Otherwise the
                // starting sum stands.
                if (this.ExtendListItem.NumItemHavePrecision() == 0)
                    DefaultWidth = this.ExtendListItem.MaxLengthCheckText();
                else
                    if (this.ExtendListItem.NumItemHavePrecisionLabel() == 0)
                        DefaultWidth = this.ExtendListItem.MaxLengthCheckText()+this.ExtendWidthPrecisionValue;
            }

            int intWidth = DefaultWidth;

            // The extra 20 pixels go only to the div width; the table below still uses
            // DefaultWidth.
            if (numLign > ExtendDisplayedChoiceNumber)
                 intWidth=intWidth+20; 

            // For example, 8 vertical items with ExtendDisplayedChoiceNumber 5 and ExtendHeighItem
            // 20 give a 100px div, 20px wider than the table.
            int intheight = ExtendDisplayedChoiceNumber * ExtendHeighItem;
            int nbrow = 0;

            if (ExtendRepeatDirection == EnumExtendRepeatDirection.Horizontal)
                intheight=0;
            
            // With exactly as many items as the displayed count, the height stays non-zero and the
            // div is written, but the width gets no extra 20 pixels, since that needs strictly
            // more items.
            if (numLign < ExtendDisplayedChoiceNumber)
                intheight = 0;

            // A height of 0 means no div, and the closing tag at the end is skipped under the same
            // test.
            if (intheight !=0)
            {
                if (BorderExtendMulticriteriaSearch)
                {
                    output.Write("<div id='divExtendMulticriteriaSearch'  style='OVERFLOW: auto;BORDER-TOP-STYLE:solid;BORDER-TOP-COLOR:Scrollbar;BORDER-TOP-WIDTH:1px; BORDER-RIGHT-STYLE:solid;BORDER-RIGHT-COLOR:Scrollbar;BORDER-RIGHT-WIDTH:1px;BORDER-LEFT-STYLE:solid;BORDER-LEFT-COLOR:Scrollbar;BORDER-LEFT-WIDTH:1px; HEIGHT: " + intheight + "px; Width: " + intWidth + "px;BORDER-bottom-STYLE:solid;BORDER-bottom-COLOR:Scrollbar;BORDER-bottom-WIDTH:1px;'>");
                }
                else
                {
                    output.Write("<div id='divExtendMulticriteriaSearch' style='OVERFLOW: auto;BORDER-TOP-STYLE:none; BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE:none; HEIGHT: " + intheight + "px; Width: " + intWidth + "px;BORDER-bottom-STYLE:none;'>");
                
                }
                        
            }
                
            output.Write("<table border='0' cellpadding='0' cellspacing='0' style='width:" + DefaultWidth + "px'>");
            // In Simple mode this records whether a checked box has already been seen in this
            // pass.
            bool bNonBlocStab=false;

            for (int i = 0; i < numLign; i++)
            {
               
                // Horizontal mode writes cells straight into the table without opening a row.
                if (ExtendRepeatDirection == EnumExtendRepeatDirection.Vertical)
                    output.Write("<tr>");

                output.Write("<td align='left' style='width:" + this.ExtendListItem.MaxLengthCheckText() + "px'>");
                AnthemExtensions.CheckBox ChkExtend = (AnthemExtensions.CheckBox)GetControl("ChkExtend" + i.ToString());
                // Simple mode keeps the first checked box and unchecks every later one. For
                // example, if boxes 1 and 3 arrive checked, box 3 is cleared before rendering.
                if (ExtendCheckType == EnumExtendCheckType.Simple)
                {
                    if (ChkExtend.Checked && !bNonBlocStab)
                    {
                        bNonBlocStab = true;
                    }
                    else
                        ChkExtend.Checked = false;
                }
                ChkExtend.Enabled = ExtendEnabled;
                string  js1 = "";
                // The script loops over all numLign indices and rebuilds each sibling's ID by
                // replacing this box's "ChkExtend{i}" with the bare prefix and appending the
                // index. It unchecks the others and makes their text boxes read-only, then checks
                // this box and makes its text box editable.
                if (ExtendCheckType == EnumExtendCheckType.Simple)
                {
                    js1 = js1 + "for (i=0; i<" + numLign + "; i++) {" +
                    "var elementcurrentchk = document.getElementById('" + ChkExtend.ClientID.Replace("ChkExtend" + i.ToString(), "ChkExtend") + "'+i); " +
                    "var elementcurrenttxt = document.getElementById('" + ChkExtend.ClientID.Replace("ChkExtend" + i.ToString(), "TxtExtend") + "'+i); " +
                    "if(elementcurrentchk  && elementcurrentchk.id!='" + ChkExtend.ClientID + "') {elementcurrentchk.checked=false; if(elementcurrenttxt)elementcurrenttxt.setAttribute('readOnly','readOnly');} else if(elementcurrentchk && elementcurrentchk.id=='" + ChkExtend.ClientID + "')  {elementcurrentchk.checked=true;if(elementcurrenttxt)elementcurrenttxt.removeAttribute('readOnly');} }";
                }
                else
                {
                    // In Multiple mode, script is added only to items whose text box is rendered;
                    // it toggles that box's readOnly attribute to match the checkbox.
                    if (ExtendListItem[i].PrecisionVisible)
                    {
                        js1 = js1 + "var element = document.getElementById('" + ChkExtend.ClientID.Replace("ChkExtend", "TxtExtend") + "'); if(document.getElementById('" + ChkExtend.ClientID + "').checked==true){element.removeAttribute('readOnly');} else { element.setAttribute('readOnly','readOnly');}";
                    }
                }
                
                if (js1 != "")
                    ChkExtend.Attributes.Add("onclick", js1);

                ChkExtend.RenderControl(output);

                output.Write("</td>");

                // When no label is shown, vertical mode still writes an empty cell so every row
                // has the same three columns, while horizontal mode writes none.
                if (ExtendListItem[i].PrecisionVisible)
                    output.Write("<td align='center' style='width:" + this.ExtendListItem.MaxLengthPrecisionLabel() + "px'>");
                
                else
                {
                    if (ExtendRepeatDirection == EnumExtendRepeatDirection.Vertical)
                        output.Write("<td align='center'>");
                }

                if (ExtendListItem[i].PrecisionVisible)
                {
                    Anthem.Label Lbl = (Anthem.Label)GetControl("Lbl" + i.ToString());
                    Lbl.Enabled = ExtendEnabled;
                    Lbl.RenderControl(output);
                }

                if (ExtendRepeatDirection == EnumExtendRepeatDirection.Vertical || ExtendListItem[i].PrecisionVisible)
                    output.Write("</td>");

                // The text box cell follows the same rule: a width-bound cell when shown, an empty
                // cell only in vertical mode.
                if (ExtendListItem[i].PrecisionVisible)
                    output.Write("<td align='center' style='width:" + ExtendWidthPrecisionValue + "px'>");
                
                else
                {
                    if (ExtendRepeatDirection == EnumExtendRepeatDirection.Vertical)
                        output.Write("<td align='center'>");
                }

                if (ExtendListItem[i].PrecisionVisible)
                {
                    AnthemExtensions.TextBox TxtExtend = (AnthemExtensions.TextBox)GetControl("TxtExtend" + i.ToString());
                    // On the server, an enabled control makes the text box editable only when its
                    // checkbox is checked; a disabled control always renders it read-only.
                    if (ExtendEnabled)
                        TxtExtend.ReadOnly = !ChkExtend.Checked;
                    else
                        TxtExtend.ReadOnly = true;

                    TxtExtend.RenderControl(output);
                }
                if (ExtendRepeatDirection == EnumExtendRepeatDirection.Vertical || ExtendListItem[i].PrecisionVisible)
                    output.Write("</td>");

                if (ExtendRepeatDirection == EnumExtendRepeatDirection.Vertical)
                    output.Write("</tr>");
            }
            output.Write(" </table>");
            
            // Closes the div only under the same non-zero height test that opened it.
            if (intheight != 0)
                output.Write("</div>");

        }

        #endregion
    }
}
