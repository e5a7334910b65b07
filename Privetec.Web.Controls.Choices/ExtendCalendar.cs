/*
 * Renders a date entry box, optionally followed by a precision label and a second text box, as a
 * one-row HTML table, with its settings kept in ViewState. CreateChildControls builds the three
 * child controls with fixed IDs and fills them from the first entry of ExtendListItem. Render then
 * finds them by those IDs, attaches a client-side date check and writes the table. When
 * ExtendRunat is Server, an edit in either box posts a callback that is passed on as
 * ExtendCalendarCommand. GetExtendListItem copies the boxes' current text back into an entry of
 * ExtendListItem so the page can read what the user typed.
 */
using System;
using System.ComponentModel;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

using AnthemExtensions;

#region Namespaces

namespace Privetec.Web.Controls.Choices
{ 
	#endregion

	/// <summary>
	/// INamingContainer keeps the fixed child IDs TxtResponse, LblPrecision and TxtPrecision unique
	/// within each instance, so FindControl resolves them even when a page holds several calendars.
	/// </summary>
	[
	ToolboxData("<{0}:ExtendCalendar runat=server></{0}:ExtendCalendar>"),
	DefaultProperty("Text")
	]
	public class ExtendCalendar: System.Web.UI.WebControls.WebControl, INamingContainer
	{

		#region Evenements de contrôle

		/// <summary>
		/// Raised from the two TextChanged handlers, which are wired only in Server mode. The
		/// CommandName is "TxtResponse_TextChanged" or "TxtPrecision_TextChanged", and the
		/// CommandArgument is empty.
		/// </summary>
		public event CommandEventHandler ExtendCalendarCommand; 
		/// <summary>
		/// Redirige l'évènement au parent  
		/// </summary>
		/// <param name="sender"></param> 
		/// <param name="e"></param> 
		protected virtual void OnExtendCalendarCommand (object sender, CommandEventArgs e)
		{
			// The sender passed on is the child text box that changed, not this control. The null
			// check skips raising the event when no handler is attached.
			if(ExtendCalendarCommand!=null)  ExtendCalendarCommand(sender,e);    
		}

		#endregion

		#region Enumération


		/// <summary>
		/// Client leaves both boxes without server events. Server turns on AutoCallBack and wires
		/// TextChanged in CreateChildControls.
		/// </summary>
		public enum EnumExtendRunat
		{
			/// <summary>
			/// Client
			/// </summary>
			Client,
			/// <summary>
			/// Serveur
			/// </summary>
			Server
		}


		/// <summary>
		/// The member name, FR or EN, is written into the client script as the culture argument of
		/// IsDate.
		/// </summary>
		public enum EnumCulture
		{
			/// <summary>
			/// Lag: Française
			/// </summary>
			FR,
			/// <summary>
			/// Lag:Anglaise
			/// </summary>
			EN
		}

		#endregion

		#region Propriétés de control ExtendCalendar

		[
		Description(""),
		Category("ExtendEvent"),
		DefaultValue(""),
		NotifyParentProperty(true)
		]
		public EnumExtendRunat ExtendRunat
		{
			get
			{
				// On the first read, each getter in this region writes its default into ViewState,
				// so later reads see the stored value. Here the default is Client.
				if(ViewState["ExtendRunat"] !=null) return  (EnumExtendRunat)ViewState["ExtendRunat"]; 
				else
				{ 
					ViewState["ExtendRunat"]=EnumExtendRunat.Client ; 
					return  (EnumExtendRunat)ViewState["ExtendRunat"]; 
				}
			}
			set
			{
				ViewState["ExtendRunat"]=(value) ; 
			}
		}  

		[
		Description(""),
		Category("ExtendEvent"),
		DefaultValue(""),
		NotifyParentProperty(true)
		]
		public bool ExtendAutoUpdateAfterCallBack
		{
			get
			{
				// Copied onto the AutoUpdateAfterCallBack of each child control; defaults to
				// false.
				if(ViewState["ExtendAutoUpdateAfterCallBack"] !=null) return  (bool)ViewState["ExtendAutoUpdateAfterCallBack"]; 
				else
				{ 
					ViewState["ExtendAutoUpdateAfterCallBack"]=false ; 
					return  (bool)ViewState["ExtendAutoUpdateAfterCallBack"]; 
				}
			}
			set
			{
				ViewState["ExtendAutoUpdateAfterCallBack"]=(value) ; 
			}
		}  

		[
		Description(""),
		Category("ExtendDesign"),
		DefaultValue(""),
		NotifyParentProperty(true)
		]
		public bool ExtendEnabled
		{
			get
			{
				if(ViewState["ExtendEnabled"] !=null) return  (bool)ViewState["ExtendEnabled"]; 
				else
				{ 
					ViewState["ExtendEnabled"]=true ; 
					return  (bool)ViewState["ExtendEnabled"]; 
				}
			}
			set
			{
				ViewState["ExtendEnabled"]=(value) ; 
			}
		}  

		
		[
		Description("Gets the collection of the  items"), 
		Category("ExtendData"),
		DefaultValue(""),
		NotifyParentProperty(true),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
		PersistenceMode(PersistenceMode.InnerProperty)
		] 
		public ExtendListItemCollection ExtendListItem
		{
			get
			{
				// The collection is created on first access and stored in ViewState, so items
				// added through this getter change the stored instance. Only index 0 feeds the
				// child controls.
				if (ViewState["ListItem"] == null)
					
					ViewState["ListItem"] = new ExtendListItemCollection();
				return (ExtendListItemCollection)ViewState["ListItem"];
			}
			
		} 

		[
		Description(""), 
		Category("ExtendDesign"),
		DefaultValue(""),
		NotifyParentProperty(true)
		] 
		public string TxtCssClass
		{
			get
			{
				if(ViewState["TxtCssClass"] !=null) return  (string)ViewState["TxtCssClass"]; 
				else
				{ 
					ViewState["TxtCssClass"]="" ; 
					return  (string)ViewState["TxtCssClass"]; 
				}
			}
			set
			{
				ViewState["TxtCssClass"]=(value) ; 
			}
		}

		[
		Description(""), 
		Category("ExtendDesign"),
		DefaultValue(""),
		NotifyParentProperty(true)
		] 
		public int ExtendWidthPrecisionValue
		{
			get
			{
				if(ViewState["ExtendWidthPrecisionValue"] !=null) return  (int)ViewState["ExtendWidthPrecisionValue"]; 
				else
				{ 
					ViewState["ExtendWidthPrecisionValue"]=200 ; 
					return  (int)ViewState["ExtendWidthPrecisionValue"]; 
				}
			}
			set
			{
				ViewState["ExtendWidthPrecisionValue"]=(value) ; 
			}
		} 

		[
		Description(""), 
		Category("ExtendDesign"),
		DefaultValue(""),
		NotifyParentProperty(true)
		] 
		public int ExtendTextWidth
		{
			get
			{
				// Width of the date box in pixels, 150 by default; ExtendTextHeight likewise
				// defaults to 20 pixels.
				if(ViewState["ExtendTextWidth"] !=null) return  (int)ViewState["ExtendTextWidth"]; 
				else
				{ 
					ViewState["ExtendTextWidth"]=150 ; 
					return  (int)ViewState["ExtendTextWidth"]; 
				}
			}
			set
			{
				ViewState["ExtendTextWidth"]=(value) ; 
			}
		} 


		[
		Description(""), 
		Category("ExtendDesign"),
		DefaultValue(""),
		NotifyParentProperty(true)
		] 
		public int ExtendTextHeight
		{
			get
			{
				if(ViewState["ExtendTextHeight"] !=null) return  (int)ViewState["ExtendTextHeight"]; 
				else
				{ 
					ViewState["ExtendTextHeight"]=20 ; 
					return  (int)ViewState["ExtendTextHeight"]; 
				}
			}
			set
			{
				ViewState["ExtendTextHeight"]=(value) ; 
			}
		}

		[
		Description(""), 
		Category("ExtendDesign"),
		DefaultValue(""),
		NotifyParentProperty(true)
		] 
		public EnumCulture Culture
		{
			get
			{
				if(ViewState["Culture"] !=null) return  (EnumCulture)ViewState["Culture"]; 
				else
				{ 
					ViewState["Culture"]=EnumCulture.FR ; 
					return  (EnumCulture)ViewState["Culture"]; 
				}
			}
			set
			{
				ViewState["Culture"]=(value) ; 
			}
		} 

		[
		Description(""),
		Category("ExtendDesign"),
		DefaultValue(""),
		NotifyParentProperty(true)
		]  
		public string MsgInvalidDate
		{
			get
			{
				// Text of the alert shown when a date is rejected; on the client any '#1' in it is
				// replaced by the typed value. It is empty by default.
				if(ViewState["MsgInvalidDate"] !=null) return  (string)ViewState["MsgInvalidDate"]; 
				else
				{ 
					ViewState["MsgInvalidDate"]="" ; 
					return  (string)ViewState["MsgInvalidDate"]; 
				}
			}
			set
			{
				ViewState["MsgInvalidDate"]=(value) ; 
			}
		}

        [
        Description(""),
        Category("ExtendDesign"),
        DefaultValue(""),
        NotifyParentProperty(true)
        ]
		public int ExtendPrecisionMaxLength
		{
			get
			{
				// Defaults to 0, which TextBox.MaxLength treats as no length limit on the
				// precision box.
				if(ViewState["ExtendPrecisionMaxLength"] !=null) return  (int)ViewState["ExtendPrecisionMaxLength"]; 
				else
				{ 
					ViewState["ExtendPrecisionMaxLength"]=0 ; 
					return  (int)ViewState["ExtendPrecisionMaxLength"]; 
				}
			}
			set
			{
				ViewState["ExtendPrecisionMaxLength"]=(value) ; 
			}
		} 
		#endregion

		#region Evenements de contrôle

		protected void TxtPrecision_TextChanged(object sender, System.EventArgs e)
		{
			AnthemExtensions.TextBox  oTxt =(AnthemExtensions.TextBox)sender; 
			// Wraps the change in a command named after this handler, so a single
			// ExtendCalendarCommand subscriber can tell the two boxes apart.
			CommandEventArgs oArg = new CommandEventArgs("TxtPrecision_TextChanged",""); 
			OnExtendCalendarCommand(sender, oArg);   
		}

		protected void TxtResponse_TextChanged(object sender, System.EventArgs e)
		{
			AnthemExtensions.TextBox  oTxt =(AnthemExtensions.TextBox)sender; 
			CommandEventArgs oArg = new CommandEventArgs("TxtResponse_TextChanged",""); 
			OnExtendCalendarCommand(sender, oArg);   
		}

		#endregion

		#region Contruction du control de type One à Many selon l'evenement Runat

		/// <summary>
		/// Rebuilds all three children from the current properties. Until this has run, the lookups
		/// in Render and GetExtendListItem return null, so nothing is rendered or read.
		/// </summary>
		protected override void CreateChildControls()
		{
			// Clearing first keeps a repeated call from adding a second set of controls with the
			// same IDs.
			this.Controls.Clear();

			#region Zone de text libre

			AnthemExtensions.TextBox oTxt = new AnthemExtensions.TextBox();
			oTxt.AutoUpdateAfterCallBack=ExtendAutoUpdateAfterCallBack;
			oTxt.ID ="TxtResponse";
			oTxt.Width =Unit.Pixel(ExtendTextWidth);  
			oTxt.Height =Unit.Pixel(ExtendTextHeight);  
			oTxt.CommandArgument ="0";  
			// At most ten characters, limited further by the keypress filter below.
			oTxt.MaxLength = 10;

			// Style and initial text come from the first list item only; with an empty list they
			// keep the TextBox defaults.
			if(this.ExtendListItem.Count!=0 )  oTxt.CssClass=this.ExtendListItem[0].TxtCssClass;
			if(this.ExtendListItem.Count!=0 )  oTxt.Text=this.ExtendListItem[0].Text;

			// Cancels any key press whose code lies outside 47 to 57, which in ASCII are '/' and
			// the digits 0 to 9, so only digits and slashes can be typed. Text that is pasted
			// raises no keypress and is not filtered here.
			oTxt.Attributes.Add("onkeypress","if(window.event.keyCode != 47 &&window.event.keyCode != 48 && window.event.keyCode != 49  && window.event.keyCode != 50 && window.event.keyCode != 51 && window.event.keyCode != 52 && window.event.keyCode != 53 && window.event.keyCode != 54 && window.event.keyCode != 55 && window.event.keyCode != 56 && window.event.keyCode != 57) {return false;}");

			#region Evenements Client,serveur

			// In Server mode, AutoCallBack makes a change in the box start a callback, and the
			// handler turns that callback into ExtendCalendarCommand.
			if(ExtendRunat==EnumExtendRunat.Server)
			{
				oTxt.AutoCallBack=true;  
				oTxt.TextChanged +=new EventHandler(this.TxtResponse_TextChanged);
			}

			#endregion

			this.Controls.Add(oTxt); 

			#endregion      

			#region Zone de text d'etiquette de la précision

			// Text and class come from PrecisionLabel and PrecisionLabelCssClass of item 0;
			// CreateHtmlControls decides whether the label is shown.
			Anthem.Label oLblPrecision = new Anthem.Label();
			oLblPrecision.AutoUpdateAfterCallBack=ExtendAutoUpdateAfterCallBack;
			oLblPrecision.ID ="LblPrecision";
			if(this.ExtendListItem.Count!=0 )  oLblPrecision.CssClass=this.ExtendListItem[0].PrecisionLabelCssClass;
			if(this.ExtendListItem.Count!=0 )  oLblPrecision.Text=this.ExtendListItem[0].PrecisionLabel;

			this.Controls.Add(oLblPrecision); 

			#endregion   

			#region Zone de text libre

			AnthemExtensions.TextBox oTxtPrecision = new AnthemExtensions.TextBox();
			oTxtPrecision.AutoUpdateAfterCallBack=ExtendAutoUpdateAfterCallBack;
			oTxtPrecision.MaxLength=ExtendPrecisionMaxLength; 
			oTxtPrecision.ID ="TxtPrecision";
			oTxtPrecision.CommandArgument ="0";  
			if(this.ExtendListItem.Count!=0 )  oTxtPrecision.CssClass=this.ExtendListItem[0].PrecisionValueCssClass;
			if(this.ExtendListItem.Count!=0 )  oTxtPrecision.Text=this.ExtendListItem[0].PrecisionValue;

			#region Evenements Client,serveur

			if(ExtendRunat==EnumExtendRunat.Server)
			{
				oTxtPrecision.AutoCallBack=true;  
				oTxtPrecision.TextChanged +=new EventHandler(this.TxtPrecision_TextChanged);
			}
			#endregion

			this.Controls.Add(oTxtPrecision); 

			#endregion 

			base.CreateChildControls();
		}

		#endregion

		#region Affichage du control de type One à Many

		/// <summary>
		/// Replaces WebControl rendering entirely, so the control's own outer tag and style
		/// attributes are not written, only the table from CreateHtmlControls. In the designer a
		/// plain placeholder text is written instead.
		/// </summary>
		protected override void Render(HtmlTextWriter output)
		{
			if (this.DesignMode)
			{
				output.Write("ExtendCalendar"); 
			}
			else
				CreateHtmlControls(this.ExtendListItem.Count,output); 
		}

		/// <summary>
		/// Writes one table row: the date box, a 10px spacer cell, then the precision part if item
		/// 0 has PrecisionVisible set. That part is the label cell with another spacer (only when
		/// PrecisionLabel is non-empty) and the precision box.
		/// </summary>
		private  void CreateHtmlControls(int numLign,HtmlTextWriter output)
		{ 
			AnthemExtensions.TextBox oTxt =(AnthemExtensions.TextBox) GetControl("TxtResponse"); 
			Anthem.Label oLblPrecision =(Anthem.Label) GetControl("LblPrecision"); 
			AnthemExtensions.TextBox oTxtPrecision =(AnthemExtensions.TextBox) GetControl("TxtPrecision");

			// If any child is missing, for example because CreateChildControls has not run,
			// nothing at all is written.
			if(oTxt!=null && oLblPrecision!=null && oTxtPrecision!=null)
			{ 
				// The message is escaped for a single-quoted JavaScript literal. Backslashes are
				// doubled before quotes get a backslash; in the reverse order the backslash added
				// for a quote would itself be doubled. For example, L'heure #1 becomes 'L\'heure
				// #1'. If IsDate rejects 12/3, the alert reads L'heure 12/3 and the box is
				// cleared.
				oTxt.Attributes.Add ("onchange","if(!IsDate(this.value,'" + Culture + "')){alert('" + MsgInvalidDate.Replace("\\", "\\\\").Replace("'", "\\'") + "'.replace('#1',this.value));this.value='';}"); 
				output.Write("<table border='0' cellpadding='0' cellspacing='0'>");
				output.Write("<tr>");
				output.Write("<td valign='top'>");
				oTxt.RenderControl(output);  
				output.Write("</td>");

				output.Write("<td style='width:10px' valign='top'></td>");

				// With an empty list, or with PrecisionVisible false on item 0, neither the
				// precision label nor the precision box is rendered.
				if(this.ExtendListItem.Count!=0 && this.ExtendListItem[0].PrecisionVisible)
				{

					if(!String.IsNullOrEmpty(this.ExtendListItem[0].PrecisionLabel) )
					{
						output.Write("<td valign='top'>");
						oLblPrecision.RenderControl(output);  
						output.Write("</td>");
						output.Write("<td style='width:10px'></td>");
					}

					output.Write("<td valign='top'>");
					oTxtPrecision.RenderControl(output);  
					output.Write("</td>");

					// Both branches close the row and the table, so the markup is balanced
					// whichever cells were written.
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

		/// <summary>
		/// Récupère le controle Fill dans l'arbre des controles ouvert
		/// </summary>
		/// <param name="id"></param>
		/// <returns></returns>
		[Browsable (false)]
		public Control GetControl(string id)
		{
			// Searches within this naming container, so the short child IDs resolve. It returns
			// null when no child has that ID, and the callers check for that.
			return 	this.FindControl(id);  
		}

		/// <summary>
		/// Récupère une instance ExtendListItem selon l'index
		/// </summary>
		/// <param name="numItem"></param> 
		/// <returns></returns>
		[Browsable (false)]
		public ExtendListItem GetExtendListItem(int numItem)
		{ 
			// Copies the boxes' text into the entry at numItem and returns that same entry. It
			// returns null when either box is missing or the list is empty.
			AnthemExtensions.TextBox oTxt =(AnthemExtensions.TextBox) GetControl("TxtResponse");
			AnthemExtensions.TextBox oTxtPrecision =(AnthemExtensions.TextBox) GetControl("TxtPrecision");

			if(oTxt!=null && oTxtPrecision!=null  && ExtendListItem.Count!=0)
			{ 
				// The boxes were filled from item 0, so with numItem 0 this writes the user's
				// edits over the values they started from. For any other index, the entry receives
				// text that was first loaded from item 0.
				this.ExtendListItem[numItem].Text= oTxt.Text;  
				this.ExtendListItem[numItem].PrecisionValue= oTxtPrecision.Text;   
				return this.ExtendListItem[numItem];
			}
			else
				return null; 
		}
		#endregion

	}
}
