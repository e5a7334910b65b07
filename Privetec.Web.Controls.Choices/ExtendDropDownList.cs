/*
 * Builds a drop-down list from the ExtendListItem collection and renders it, optionally raising a
 * command event when the selection changes on the server. CreateChildControls creates a single
 * child list under a fixed ID, and GetControl, CreateHtmlControls, GetSelectedExtendListItem and
 * GetExtendListItem all find that child by the ID. They also rely on the list's item positions
 * matching the collection's positions. Settings are kept in ViewState by getters that store their
 * default on first read. Settings read in CreateChildControls are copied into the child when it is
 * built, while ExtendEnabled and the onChange attribute are applied at render time.
 */
using System;
using System.ComponentModel;
using System.Web.UI.WebControls; 
using System.Web.UI;

namespace Privetec.Web.Controls.Choices
{
	[DefaultProperty("Text"), ToolboxData("<{0}:ExtendDropDownList runat=server></{0}:ExtendDropDownList>")]
	public class ExtendDropDownList : WebControl, INamingContainer
	{

		#region Constructor from abstract class and abstract method implementation
        /// <summary>
		/// Initialize and load usercontrol
		/// </summary>
		protected override void CreateChildControls()
		{
			// Clearing first means a rebuild replaces the list instead of adding a second one
			// beside it.
			Controls.Clear();
			//Create dropdown list
			AnthemExtensions.DropDownList DrpExtend = new AnthemExtensions.DropDownList();
			// GetControl lookups elsewhere in this class depend on this exact ID.
			DrpExtend.ID = "DrpExtend";
			// These values are copied only while the child is being built, so a later change to
			// ExtendAutoUpdateAfterCallBack or DrpCssClass does not reach a list that already
			// exists.
			DrpExtend.AutoUpdateAfterCallBack  =this.ExtendAutoUpdateAfterCallBack; 
			DrpExtend.CommandArgument = "0";
			DrpExtend.CssClass = DrpCssClass;

			//Attach event AutoCallBack
			if (ExtendRunat==EnumExtendRunat.Server)
			{
				// The handler is attached only in Server mode, so in the default Client mode this
				// class never raises ExtendDropDownListCommand.
				DrpExtend.SelectedIndexChanged += new EventHandler(DrpExtend_SelectedIndexChanged);
				DrpExtend.AutoCallBack = true;
			}
			//Init and add item to DropDownList
			int numItemChecked = 0;
			// Items are added in collection order, so list index i maps to ExtendListItem[i]. For
			// example, entries unchecked, checked, checked give numItemChecked 1, and if nothing
			// is checked it stays 0. An empty collection adds no items, and the count guard below
			// then leaves SelectedIndex unset.
			for (int i=0;i<this.ExtendListItem.Count;i++)
			{
				if ((numItemChecked==0)&&(this.ExtendListItem[i].Checked))
					numItemChecked = i;
				//Add item in dropdown list
				ListItem item = new ListItem();
				item.Text = this.ExtendListItem[i].CheckText;
				// An item without a URL gets a value from its position, so the third item gets
				// "#2". An item with HaveUrl gets its Url as the value instead.
				item.Value = "#"+i.ToString();
				if (ExtendListItem[i].HaveUrl) 
					item.Value = ExtendListItem[i].Url;
				DrpExtend.Items.Add(item);
			}
			//Select item checked
			if (DrpExtend.Items.Count>numItemChecked)  
				DrpExtend.SelectedIndex = numItemChecked; 

			this.Controls.Add(DrpExtend);

            base.CreateChildControls();
		}

        /// <summary>
        /// method render
        /// </summary>
        /// <param name="output">object HtmlTextWriter</param>
        protected override void Render(HtmlTextWriter output)
        {
            // The designer shows only placeholder text. At run time only the child list is
            // written, through CreateHtmlControls, and the base rendering is not used.
            if (this.DesignMode)
            {
                    output.Write("ExtendDropDownList");
            }
            else
				CreateHtmlControls(this.ExtendListItem.Count,output);
        }
		#endregion
		#region Custom

		private void CreateHtmlControls(int numLign,HtmlTextWriter output)
		{
			// FindControl returns null if the child has not been created yet, and in that case
			// nothing is rendered.
			AnthemExtensions.DropDownList DrpExtend = (AnthemExtensions.DropDownList)GetControl("DrpExtend"); 
			if (DrpExtend!=null)
			{
				// Adds a call to the client-side OpenUrl function, passing the list's rendered
				// client ID. Neither the function nor its script is defined here.
				DrpExtend.Attributes.Add("onChange","OpenUrl('"+DrpExtend.ClientID+"');");
				DrpExtend.Enabled = this.ExtendEnabled;
				DrpExtend.RenderControl(output);
			}
		}

		/// <summary>
		/// return control in panel
		/// </summary>
		[ System.ComponentModel.Browsable( false ) ]
		public Control GetControl(String id)
		{
			return FindControl(id);
		}

		/// <summary>
		/// return Select ExtendListItem in dropdown
		/// </summary>
		[ System.ComponentModel.Browsable( false ) ]
		public ExtendListItem GetSelectedExtendListItem()
		{
			// Returns null when the child list is missing or has no selected item. Otherwise it
			// uses the list index directly as the collection index.
			AnthemExtensions.DropDownList DrpExtend = (AnthemExtensions.DropDownList)GetControl("DrpExtend"); 

			if ((DrpExtend!=null) && (DrpExtend.SelectedItem!=null))
				return ExtendListItem[DrpExtend.SelectedIndex];
			else 
				return null;
		}

		/// <summary>
		/// return ExtendListItem with
		/// </summary>
		[ System.ComponentModel.Browsable( false ) ]
		public ExtendListItem GetExtendListItem(int numItem)
		{
			// Writes the selection back into the stored item, setting Checked to true only if
			// numItem is the selected index. If the child is missing, Checked is left as it was. A
			// numItem outside the collection throws from the indexer.
			AnthemExtensions.DropDownList DrpExtend = (AnthemExtensions.DropDownList)GetControl("DrpExtend"); 

			if (DrpExtend!=null) 
				if (DrpExtend.SelectedIndex==numItem) 
					ExtendListItem[numItem].Checked = true;
				else
					ExtendListItem[numItem].Checked = false;
				
			return ExtendListItem[numItem];
		}
		#endregion
		#region Events and abstract event implementation
		/// <summary>
		/// Is define for collect select item ondropdownlist
		/// </summary>
		public event CommandEventHandler ExtendDropDownListCommand;
		
		/// <summary>
		/// Handle the event.
		/// </summary>
		protected virtual void OnExtendDropDownListCommand(object sender, CommandEventArgs e) 
		{
			// The event is raised only when at least one handler is subscribed.
			if (ExtendDropDownListCommand!=null)
				ExtendDropDownListCommand(sender, e);

            return;
		}

		/// <summary>
		/// event selected index changed on DropDownList
		/// </summary>
		protected void DrpExtend_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			AnthemExtensions.DropDownList drpExtend = (AnthemExtensions.DropDownList)sender;
			// The argument is the selected ListItem itself, so handlers can read its Text and its
			// Value, which is either a Url or "#index".
			CommandEventArgs args = new CommandEventArgs("DrpExtend_SelectedIndexChanged", drpExtend.SelectedItem);
			OnExtendDropDownListCommand(sender, args);
		}

		#endregion
		#region Declaration properties

		public enum EnumExtendRunat{Client, Server}

		[Category("ExtendEvent")]
		[NotifyParentProperty(true)]
		[DefaultValue("")]
		[System.ComponentModel.Description("")]
        public EnumExtendRunat ExtendRunat
        {
            get
            {
                // On first read the getter stores the default, Client, in ViewState, so later
                // reads find a value.
                if (base.ViewState["ExtendRunat"]!=null)return (EnumExtendRunat)base.ViewState["ExtendRunat"];
                base.ViewState["ExtendRunat"]=EnumExtendRunat.Client;
                return (EnumExtendRunat)base.ViewState["ExtendRunat"];
            }

            set
            {
                base.ViewState["ExtendRunat"]=value;
            }
        }

		[NotifyParentProperty(true)]
		[Category("ExtendEvent")]
		[DefaultValue("")]
		[System.ComponentModel.Description("")]
        public bool ExtendAutoUpdateAfterCallBack
		{
			get
			{
				// The default, false, is stored on first read.
				if (base.ViewState["ExtendAutoUpdateAfterCallBack"]!=null)return (bool)base.ViewState["ExtendAutoUpdateAfterCallBack"];
				base.ViewState["ExtendAutoUpdateAfterCallBack"]=false;
				return (bool)base.ViewState["ExtendAutoUpdateAfterCallBack"];
			}

			set
			{
				base.ViewState["ExtendAutoUpdateAfterCallBack"]=value;
			}
		}

		[DefaultValue("")]
		[Category("ExtendDesign")]
		[NotifyParentProperty(true)]
		[System.ComponentModel.Description("")]
        public bool ExtendEnabled
        {
            get
            {
                // The default is true. CreateHtmlControls applies this value while rendering.
                if (base.ViewState["ExtendEnabled"]!=null)return (bool)base.ViewState["ExtendEnabled"];
                base.ViewState["ExtendEnabled"]=true;
                return (bool)base.ViewState["ExtendEnabled"];
            }

            set
            {
                base.ViewState["ExtendEnabled"]=value;
            }
        }

		[Category("ExtendDesign")]
		[NotifyParentProperty(true)]
		[DefaultValue("")]
		[System.ComponentModel.Description("")]
        public string DrpCssClass
		{
			get
			{
				// The default is an empty string, which CreateChildControls copies to the list's
				// CssClass.
				if (base.ViewState["DrpCssClass"]!=null)return (string)base.ViewState["DrpCssClass"];
				base.ViewState["DrpCssClass"]="";
				return (string)base.ViewState["DrpCssClass"];
			}

			set
			{
				base.ViewState["DrpCssClass"]=value;
			}
		}
		#endregion
		#region Collections

		/// <summary>Get the collection of the choices</summary>
        [PersistenceModeAttribute(PersistenceMode.InnerProperty), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), DefaultValue(""), Category("ExtendData")]
        [NotifyParentProperty(true)]
        [System.ComponentModel.Description("Gets the collection of the  items")]
        public ExtendListItemCollection ExtendListItem
        {  
            get
            {
                // The collection is created lazily and kept in ViewState. Both it and its items
                // are marked Serializable.
                if ( base.ViewState["ExtendListItem"] == null )
                    base.ViewState["ExtendListItem"] = new ExtendListItemCollection();
                return (ExtendListItemCollection)base.ViewState["ExtendListItem"];
            }
        }

		#endregion
	}
}
