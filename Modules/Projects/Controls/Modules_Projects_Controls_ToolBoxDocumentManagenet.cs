/*
 * Lists a project's documents in a selectable grid, filters and sorts them, steps through them
 * with first/previous/next/last buttons, and exports or mails the chosen one. The working list
 * lives in Session["DocumentList"]. InitializeSessionList reloads it for the selected project and
 * document type, FilterGVDocuments narrows it, sorting reorders it in place, and FillGVDocuments
 * binds it. After each bind, InitializeSession reselects the row index kept in
 * Session["DocumentCurrentIndex"] and copies that row's Path, Name and CompletedName keys into
 * session-backed properties. The project drop-down must be filled before the first load, because
 * the load reads its selected value.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Web.Profile;
using System.Collections.Generic;
using System.Resources;
using System.Runtime.CompilerServices;
using Anthem;
using AnthemExtensions;
using skmMenu;
using Resources;

namespace Modules.Projects.Controls
{
	public class Modules_Projects_Controls_ToolBoxDocumentManagenet : System.Web.UI.UserControl
	{
		/// <summary>
		/// Path of the selected document, kept under Session["T_Path"] so it survives callbacks; it
		/// reads as "" when the key is absent. Name and CompletedName below follow the same pattern
		/// with their own keys.
		/// </summary>
		public string Path
		{
			get
			{
				if (Session["T_Path"] != null)
				{
					return Session["T_Path"].ToString();
				}
				else
				{
					return "";
				}
			}
			set
			{
				Session["T_Path"] = value;
			}
		}
		public string Name
		{
			get
			{
				if (Session["T_Name"] != null)
				{
					return Session["T_Name"].ToString();
				}
				else
				{
					return "";
				}
			}
			set
			{
				this.Session["T_Name"] = value;
			}
		}
		/// <summary>
		/// Row_Mailing uses this value, JavaScript-encoded, as the file part of the URL it passes
		/// to Outlook.
		/// </summary>
		public string CompletedName
		{
			get
			{
				if (Session["T_CompletedName"] != null)
				{
					return Session["T_CompletedName"].ToString();
				}
				else
				{
					return "";
				}
			}
			set
			{
				Session["T_CompletedName"] = value;
			}
		}
		#region Fields

		/// <summary>
		/// Navigation and export buttons; AddSabierToControls passes each of these, plus the two
		/// filter buttons, to Commun.AddSurvol.
		/// </summary>
		protected Anthem.ImageButton ImgBtnExport;
		protected Anthem.ImageButton ImgBtnDebut;
		protected Anthem.ImageButton ImgBtnPrés;
		protected Anthem.ImageButton ImgBtnSuiv;
		protected Anthem.ImageButton ImgBtnFin;

		#endregion

		#region Fields

		protected Anthem.DropDownList drpProject;
		protected Anthem.RadioButtonList RbtnDocType;
		protected skmMenu.Menu MDocuments;
		protected Anthem.Panel PanelGVRefMenu;
		protected AnthemExtensions.FilterTextBox TxtFilterPatient;
		protected Anthem.ImageButton ImgBtnFilter1;
		protected AnthemExtensions.FilterTextBox TxtFilterDoc;
		protected Anthem.ImageButton ImgBtnFilter2;
		protected Anthem.Panel PnlFilter;
		protected AnthemExtensions.GridView GVDocuments;
		protected Anthem.Panel PnlDocumentList;
		protected Anthem.Panel PnlDetail;

		#endregion
		protected void Page_Load(object sender, EventArgs e)
		{
			// This runs before the IsPostBack check, so the buttons go through Commun.AddSurvol on
			// every request, postbacks and callbacks included.
			this.AddSabierToControls();
			if (!Page.IsPostBack)
			{
				// Restores the document type chosen earlier in the session. "PATIENT" shows the
				// patient column and patient filter and narrows the document filter to 455 px. Any
				// other value hides them, clears the patient filter and widens the document filter
				// to 575 px, the same as RbtnDocType_SelectedIndexChanged.
				if (Session["DocumentType"] != null)
				{
					RbtnDocType.SelectedValue = Session["DocumentType"].ToString();
					if (Session["DocumentType"].ToString() == "PATIENT")
					{
						GVDocuments.Columns[1].Visible = true;
						TxtFilterPatient.Visible = true;
						ImgBtnFilter1.Visible = true;
						TxtFilterDoc.Width = Unit.Pixel(455);
					}
					else
					{
						TxtFilterPatient.Text = "";
						TxtFilterPatient.Visible = false;
						ImgBtnFilter1.Visible = false;
						GVDocuments.Columns[1].Visible = false;
						TxtFilterDoc.Width = Unit.Pixel(575);
					}
					TxtFilterDoc.UpdateAfterCallBack = true;
					TxtFilterPatient.UpdateAfterCallBack = true;
					ImgBtnFilter1.UpdateAfterCallBack = true;
				}

				// Order matters: the drop-down must hold a project before FilterGVDocuments loads
				// the list for its selected value, and InitializeGlobalisation rebinds the grid
				// after setting the header texts.
				FillDrpproject();
				PositionFilterGVDocuments();
				FilterGVDocuments();
				InitializeGlobalisation();
				PositionWidthFilter();
			}
		}
		private void AddSabierToControls()
		{
			Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
			Objects.Commun.Commun.AddSurvol(ImgBtnFilter2);
			Objects.Commun.Commun.AddSurvol(ImgBtnExport);
			Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
			Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
			Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
			Objects.Commun.Commun.AddSurvol(ImgBtnFin);
		}
		private void PositionWidthFilter()
		{

		}
		private void InitializeGlobalisation()
		{
			this.ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
			this.ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;

			// Column 1 is the patient column and column 2 the document column; LstDocumentsFilter
			// reuses these header texts as export filter captions.
			this.GVDocuments.Columns[1].HeaderText = Resources.Projects.LblPatient;
			this.GVDocuments.Columns[2].HeaderText = Resources.Projects.LblDocument;

			this.ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
			this.ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
			this.ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
			this.ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
			this.ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
			// Item 0 of the type list is the project choice and item 1 the patient choice.
			this.RbtnDocType.Items[0].Text = Resources.Projects.LblProjet;
			this.RbtnDocType.Items[1].Text = Resources.Projects.LblPatient;
			this.GVDocuments.DataBind();
		}

		public void FillGVDocuments()
		{
			// Binds the current session list and then reselects the stored row index, so the
			// session-backed Path, Name and CompletedName match the grid after the rebind.
			// Session["DocumentCurrentIndex"] must hold an int; the unboxing cast throws on null.
			this.GVDocuments.DataSource = (List<Objects.Projects.Document>)Session["DocumentList"];
			this.GVDocuments.DataBind();
			InitializeSession((int)Session["DocumentCurrentIndex"]);
			GVDocuments.UpdateAfterCallBack = true;
		}
		private void PositionFilterGVDocuments()
		{
			// Session["DocumentFilter"] must hold an Objects.Projects.Document here; the cast and
			// the Flag read throw otherwise.
			bool FilterFlag = ((Objects.Projects.Document)this.Session["DocumentFilter"]).Flag;

		}
		protected void ImgBtnDebut_Click(object sender, System.Web.UI.ImageClickEventArgs e)
		{
			InitializeSession(0);
		}
		protected void ImgBtnPrés_Click(object sender, System.Web.UI.ImageClickEventArgs e)
		{
			// Moves back only when a row after the first is selected. With nothing selected (-1)
			// or with the first row selected, the click does nothing.
			if (GVDocuments.SelectedIndex != 0 && GVDocuments.SelectedIndex != -1)
			{
				InitializeSession(GVDocuments.SelectedIndex - 1);
			}
		}
		protected void ImgBtnSuiv_Click(object sender, System.Web.UI.ImageClickEventArgs e)
		{
			// Compares against the last row index. With 5 rows and row 2 selected it selects row
			// 3; with row 4 selected it does nothing. With nothing selected (-1) and at least one
			// row it selects row 0, and with no rows both sides are -1, so nothing happens.
			if (GVDocuments.SelectedIndex != GVDocuments.Rows.Count - 1)
			{
				InitializeSession(GVDocuments.SelectedIndex + 1);
			}
		}
		protected void ImgBtnFin_Click(object sender, System.Web.UI.ImageClickEventArgs e)
		{
			// Jumps to the last row unless that row is already selected; an empty grid gives -1 on
			// both sides and the click does nothing.
			if (GVDocuments.SelectedIndex != GVDocuments.Rows.Count - 1)
			{
				InitializeSession(GVDocuments.Rows.Count - 1);
			}
		}

		#region Grille haute
		protected void GVDocuments_RowDataBound(object sender, GridViewRowEventArgs e)
		{
			Objects.Commun.Commun.RowAddAttributesSurvole(e, this, this.Page, Profile.Theme);
			Objects.Commun.Commun.AddImagesArguments(e);
		}
		protected void GVDocuments_Sorting(object sender, GridViewSortEventArgs e)
		{
			// Direction is one session value shared by every column and flipped on each sort,
			// whichever column is clicked. On the first sort the key is null, is set to Ascending
			// and is flipped at once, so the first sort is Descending, the second Ascending, and
			// so on.
			if (Session["RefSortDirection"] == null)
			{
				Session["RefSortDirection"] = SortDirection.Ascending.ToString();
			}
			if (Session["RefSortDirection"].ToString().Equals(SortDirection.Ascending.ToString()) == true)
			{
				Session["RefSortDirection"] = SortDirection.Descending.ToString();
			}
			else
			{
				Session["RefSortDirection"] = SortDirection.Ascending.ToString();
			}

			// The session list is sorted in place with the DocumentCollection comparer, so the
			// order persists for later binds, navigation and export. The rebind then reselects the
			// stored row index, which may now point at a different document.
			Session["SortExpression"] = e.SortExpression;
			((List<Objects.Projects.Document>)Session["DocumentList"]).Sort(new Objects.Projects.DocumentCollection(Session["RefSortDirection"].ToString(), Session["SortExpression"].ToString()));
			FillGVDocuments();
			GVDocuments.UpdateAfterCallBack = true;
		}
		private void FilterGVDocuments()
		{
			// Starts from a fresh load rather than the current session list, so filters do not
			// compound: each pass sees every document of the selected project and type.
			InitializeSessionList();

			List<Objects.Projects.Document> AltLstData = new List<Objects.Projects.Document>();
			foreach (Objects.Projects.Document item in (List<Objects.Projects.Document>)Session["DocumentList"])
			{
				// A document is kept only if neither Commun.IsEquals call returns true for its
				// patient code or its name. Flag is written onto the loaded document objects as
				// well as deciding whether each one is kept.
				item.Flag = true;

				if (Objects.Commun.Commun.IsEquals(this.TxtFilterPatient, item.PatientCode))
				{
					item.Flag = false;
				}
				if (Objects.Commun.Commun.IsEquals(this.TxtFilterDoc, item.Name))
				{
					item.Flag = false;
				}
				if (item.Flag == true)
				{
					AltLstData.Add(item);
				}
			}

			// Replaces the session list with the kept subset, so sorting, navigation, export and
			// mailing then work on the filtered documents only.
			Session["DocumentList"] = AltLstData;
			FillGVDocuments();
		}

		#region Export
		protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
		{
			// Exports whatever the session list holds now, already filtered and sorted, together
			// with the current filter box texts.
			List<Objects.Editions.EditionData> LstData = DocumentsListEdition((List<Objects.Projects.Document>)Session["DocumentList"]);
			List<Objects.Editions.EditionFilter> LstFilter = LstDocumentsFilter();

			Objects.Editions.Edition.InitDataExport(this.GetTitle(), LstData, LstFilter, this.GetPath(), this.GetFilterLabel(), this.GetFilterLabelForPDF(), this.GetFileName());
			Session["GridView"] = GVDocuments;

			// The export option window opens in the browser only when there is at least one row;
			// an empty list shows an alert instead.
			if (LstData.Count != 0)
			{
				Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
			}
			else
			{
				BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
			}
		}
		private string GetFileName()
		{
			// Clears the user's temporary files before a new name is returned. The name is the
			// user name, an underscore and the page title after its last colon, skipping the colon
			// and the next character: a title "Documents : List" gives "<user>_List". With no
			// colon, LastIndexOf returns -1 and the substring starts at index 1.
			Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name);
			return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
		}
		private string GetPath()
		{
			// Maps the report path under Session["SitePath"] to a physical path on the server.
			return HttpContext.Current.Server.MapPath("/" + this.Session["SitePath"].ToString() + "/Reports/Projects/DocumentList.rpt");
		}
		private string GetTitle()
		{
			// Joins two labels in the profile culture. The first is the edition label for key
			// MANGEMENTDOCTRAIT + "01" from SIMEDITION; the second is the label of the selected
			// project code from Reference.
			string key = Objects.Commun.Commun.MANGEMENTDOCTRAIT + "01";
			return BLL.CommunManager.ReferencesGetLabel("KeyCode", key, "SIMEDITION", this.Profile.Culture) + " " + BLL.CommunManager.ReferencesGetLabel("KeyCode", this.drpProject.SelectedValue, "Reference", this.Profile.Culture);
		}
		private List<Objects.Editions.EditionFilter> LstDocumentsFilter()
		{
			List<Objects.Editions.EditionFilter> LstFilter = new List<Objects.Editions.EditionFilter>();

			// Adds one filter entry per filter box, captioned with the matching column header; the
			// patient entry is included even when that box is hidden and empty.
			LstFilter.Add(new Objects.Editions.EditionFilter(GVDocuments.Columns[1].HeaderText, TxtFilterPatient.Text));
			LstFilter.Add(new Objects.Editions.EditionFilter(GVDocuments.Columns[2].HeaderText, TxtFilterDoc.Text));

			return LstFilter;
		}
		/// <summary>
		/// Maps each document to one export row in list order: patient code, document name, the
		/// selected document type and, in DataField10, the profile theme. An empty input gives an
		/// empty list.
		/// </summary>
		public List<Objects.Editions.EditionData> DocumentsListEdition(List<Objects.Projects.Document> lstData)
		{
			List<Objects.Editions.EditionData> Lst = new List<Objects.Editions.EditionData>();
			Objects.Editions.EditionData Sed;

			foreach (Objects.Projects.Document Item in lstData)
			{
				Sed = new Objects.Editions.EditionData();

				Sed.DataField1 = Item.PatientCode;
				Sed.DataField2 = Item.Name;
				Sed.DataField3 = this.RbtnDocType.SelectedValue;

				Sed.DataField10 = Profile.Theme;
				Lst.Add(Sed);
			}
			return Lst;
		}
		#endregion
		#endregion
		private void InitializeSession(int value)
		{
		 	// Selects the row at value and records it as the current index. The selected row's
		 	// Path, Name and CompletedName data keys are then copied into the session-backed
		 	// properties, and all three are cleared when there is no selected data key. The grid's
		 	// data keys must include those three fields for the lookups by name.
		 	GVDocuments.SelectedIndex = value;
			Session["DocumentCurrentIndex"] = value;
			if (GVDocuments.SelectedDataKey != null)
			{
				Path = GVDocuments.SelectedDataKey["Path"].ToString();
				Name = GVDocuments.SelectedDataKey["Name"].ToString();
				CompletedName = GVDocuments.SelectedDataKey["CompletedName"].ToString();
			}
			else
			{
				CompletedName = "";
				Path = "";
				Name = "";
			}
			GVDocuments.UpdateAfterCallBack = true;
		}
		private void InitializeSessionList()
		{
			if (drpProject.SelectedValue != null)
			{
				// Reloads the full document list for the selected project, the selected document
				// type and the current user in the profile culture, replacing whatever the session
				// held.
				Session["DocumentList"] = BLL.ProjectManager.DocumentsList("", drpProject.SelectedValue, this.RbtnDocType.SelectedValue, Page.User.Identity.Name, Profile.Culture);
			}
		}
		protected void GVDocuments_RowCommand(object sender, GridViewCommandEventArgs e)
		{
		}
		private string GetFilterLabel()
		{
			return "";
		}
		private string GetFilterLabelForPDF()
		{
			return "";
		}
		protected void MDocuments_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
		{

		}
		protected void GVDocuments_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
		{
			// Rebinds first so the rows and data keys are in place before the new index is
			// selected.
			FillGVDocuments();
			InitializeSession(e.NewSelectedIndex);
		}
		protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
		{
			FilterGVDocuments();
			// After filtering, the first row is selected, replacing the stored index that the
			// filter's own bind reselected.
			InitializeSession(0);
		}
		protected void RbtnDocType_SelectedIndexChanged(object sender, EventArgs e)
		{
			// Stores the type so that Page_Load can restore it. The list is reloaded for the new
			// type without applying the filter boxes, and visibility and widths are then set as in
			// Page_Load before the grid is bound.
			Session["DocumentType"] = RbtnDocType.SelectedValue; ;
			InitializeSessionList();
			if (RbtnDocType.SelectedValue == "PATIENT")
			{
				GVDocuments.Columns[1].Visible = true;
				TxtFilterPatient.Visible = true;
				ImgBtnFilter1.Visible = true;
				TxtFilterDoc.Width = Unit.Pixel(455);
			}
			else
			{
				TxtFilterPatient.Text = "";
				TxtFilterPatient.Visible = false;
				ImgBtnFilter1.Visible = false;
				GVDocuments.Columns[1].Visible = false;
				TxtFilterDoc.Width = Unit.Pixel(575);
			}
			TxtFilterDoc.UpdateAfterCallBack = true;
			TxtFilterPatient.UpdateAfterCallBack = true;
			ImgBtnFilter1.UpdateAfterCallBack = true;
			FillGVDocuments();

		}

		#region Gestion drop down
		private void FillDrpproject()
		{
			List<Objects.Projects.Project> LstCall = new List<Objects.Projects.Project>();
			// Loads every project in the profile culture and lists each by its label with its code
			// as the value. The entries are then sorted and the drop-down is passed to
			// Commun.GetProjectValue.
			LstCall = BLL.ProjectManager.ProjectsList("All", "", "", "", Profile.Culture);
			drpProject.Items.Clear();
			foreach (Objects.Projects.Project Item in LstCall)
			{
				this.drpProject.Items.Add(new ListItem(Item.ProjectLabel, Item.ProjectCode));
			}
			Objects.Commun.Commun.SortDrp(drpProject, true);
			Objects.Commun.Commun.GetProjectValue(drpProject);
		}
		protected void drpProject_SelectedIndexChanged(object sender, EventArgs e)
		{
			// A project change reloads the list and applies the current filter texts.
			FilterGVDocuments();
		}
		protected void Row_Mailing(object sender, ImageClickEventArgs e)
		{
			Anthem.ImageButton ImgBtnRow = (Anthem.ImageButton)sender;
			// The click position inside the button image decides the action: only clicks in its
			// top-left 15 by 15 pixels select the row and start the mail.
			int X = e.X;
			int Y = e.Y;

			if (X < 15 && Y < 15)	//utilisé pour pas rentrer dans le SelectedIndexChanged
			{
				if (ImgBtnRow != null)
				{
					// CommandArgument carries the row index, and Convert.ToInt32 throws if it is
					// not numeric. The row is selected before the rebind, so FillGVDocuments
					// reselects it from the stored index and CompletedName is current.
					InitializeSession(System.Convert.ToInt32(ImgBtnRow.CommandArgument));
					FillGVDocuments();
					string OutlookFile = BLL.CommunManager.ParametersGet("Code", "01").Value;
					Anthem.Manager.AddScriptForClientSideEval(string.Format("var w = new ActiveXObject('WScript.Shell'); w.run ('Outlook /a http://" + OutlookFile + "/" + this.Session["SitePath"].ToString() + "/Upload/Doc/" + this.drpProject.SelectedValue + "/" + HttpUtility.JavaScriptStringEncode(CompletedName) + "'); "));
				}
			}
		}
		#endregion

		#region Properties
		/// <summary>
		/// Gives typed access to the current profile, which supplies the Theme and Culture used
		/// throughout.
		/// </summary>
		protected ProfileCommon Profile
		{
			get { return ((ProfileCommon)Context.Profile); }
		}
		protected ASP.global_asax ApplicationInstance
		{
			get { return ((ASP.global_asax)Context.ApplicationInstance); }
		}
		#endregion
	}
}
