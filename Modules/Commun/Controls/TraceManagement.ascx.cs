/*
 * Shows the traces of one chosen nature, either open or archived, in a paged, sortable and
 * filterable grid, and lets users archive or delete them one at a time or all at once, or export
 * the filtered view. InitializeSessionList loads the full list into Session["TraceList"].
 * FilterGVTrace then applies the seven filter boxes to build CurrentViewList, sorts it and binds
 * it. The selected row, the page and the selected key live in session keys, so they survive
 * postbacks and callbacks. SetNewIndexs finds the selected trace again after the list changes, and
 * InitializeSession applies the stored indexes to the grid. Session["TraceFilter"] and the int
 * session keys are read here without being created, so they must exist before this control loads.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using BLL;
using Objects.Commun;
using Anthem;
using Resources;
using Objects.Users;
using Objects.Editions;

namespace Modules.Commun.Controls
{
	public partial class Modules_Commun_Controls_TraceManagement : System.Web.UI.UserControl
	{
        /// <summary>
        /// Per-user profile. Culture drives every lookup and list query, and Theme is passed to row
        /// styling and to exported rows.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
		#region Properties
		/// <summary>
		/// The filtered and sorted list that the grid binds to. The getter stores an empty list the
		/// first time, so it never returns null. The key is session-wide, so all uses of this
		/// control in one session share it.
		/// </summary>
		public List<Trace> CurrentViewList
		{
			get
			{
				if (Session["TraceCurrentViewList"] != null)
					return (List<Trace>)Session["TraceCurrentViewList"];
				else
				{
					Session["TraceCurrentViewList"] = new List<Trace>();
					return (List<Trace>)Session["TraceCurrentViewList"];
				}
			}
			set { Session["TraceCurrentViewList"] = value; }
		}
		/// <summary>
		/// Coordinates of the last row-image click, as X and Y text joined together. Row_Closing
		/// and Row_Deleting compare against it to ignore a click at the same spot as the one
		/// before.
		/// </summary>
		public string Position
		{
			get
			{
				if (Session["Position"] != null)
					return Session["Position"].ToString();
				return "";
			}
			set { Session["Position"] = value; }
		}
		/// <summary>
		/// Code of the trace nature picked in DrpTraceNature, passed to the list query. Returns ""
		/// when unset.
		/// </summary>
		public string TraceNatureCode
		{
			get
			{
				if (Session["TraceNatureCode"] != null)
					return Session["TraceNatureCode"].ToString();
				return "";
			}
			set { Session["TraceNatureCode"] = value; }
		}
		/// <summary>
		/// Stored under "TraceSelectedKey", this holds the TraceCode of the selected row.
		/// PrdicateKey uses it to find that trace again after the list is refiltered or resorted.
		/// </summary>
		public string TraceCode
		{
			get
			{
				if (Session["TraceSelectedKey"] != null)
					return Session["TraceSelectedKey"].ToString();
				return "";
			}
			set { Session["TraceSelectedKey"] = value; }
		}
		#endregion

		#region PageLoad
		/// <summary>
		/// Initialize Globalisation
		/// </summary>
		private void InitializeGlobalisation()
		{
			RbtnTable.Items[0].Text = Resources.Commun.LblOpenedTraces;
			RbtnTable.Items[1].Text = Resources.Commun.LblArchivedTraces;
			this.ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
			this.ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
			this.ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
			this.ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
			this.ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;
			this.ImgBtnFilter6.ToolTip = Resources.Commun.LblFilter;
			this.ImgBtnFilter7.ToolTip = Resources.Commun.LblFilter;
			this.ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
			this.ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
			this.ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
			this.ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
			this.ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
			this.ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
			this.ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
			// These header texts are read back by GetFilterLabel, GetFilterLabelForPDF and
			// LstTracesFilter, so they must be set before any filter summary or export.
			GVTrace.Columns[2].HeaderText = Resources.Commun.LblTraceType;
			GVTrace.Columns[3].HeaderText = Resources.Commun.LblTraeDate;
			GVTrace.Columns[4].HeaderText = Resources.Commun.LblTraceValue;
			GVTrace.Columns[5].HeaderText = Resources.Projects.LblProjet;
			GVTrace.Columns[6].HeaderText = Resources.Projects.LblPatientInfo;
			GVTrace.Columns[7].HeaderText = Resources.Projects.LblForm;
			GVTrace.Columns[8].HeaderText = Resources.Projects.LblInterveningName;
			// Columns 0 and 1 hold the per-row archive and delete images. At most one is shown,
			// and only for users with UPDATE rights: column 0 for open traces (value "1"), column
			// 1 for archived ones.
			GVTrace.Columns[0].Visible = false;
			GVTrace.Columns[1].Visible = false;

			if (CanUpdateTraces())
			{
				if (RbtnTable.SelectedValue == "1")
					GVTrace.Columns[0].Visible = true;
				else
					GVTrace.Columns[1].Visible = true;
			}
			this.GVTrace.DataBind();
		}
		private bool CanUpdateTraces()
		{
			// Asks for the current user's authorizations on the trace-management treatment. It
			// returns true as soon as one has code "UPDATE" and false on an empty list. It is
			// queried again on every row action.
			List<TreatmentAuthorization> lstTreatment = BLL.UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Objects.Commun.Commun.MANGEMENTTRACETRAIT, Profile.Culture);
			foreach (TreatmentAuthorization treatment in lstTreatment)
			{
				if (treatment.AuthorizationCode == "UPDATE")
					return true;
			}
			return false;
		}
		private void AddSabierToControls()
		{
			Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
			Objects.Commun.Commun.AddSurvol(ImgBtnFilter2);
			Objects.Commun.Commun.AddSurvol(ImgBtnFilter3);
			Objects.Commun.Commun.AddSurvol(ImgBtnExport);
			Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
			Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
			Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
			Objects.Commun.Commun.AddSurvol(ImgBtnFin);
			Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
			Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
		}
		/// <summary>
		/// Le page_Load se déclanche à chaque chargement de la page
		/// </summary>
		protected void Page_Load(object sender, EventArgs e)
		{
			// Runs on every load, postbacks included, before the first-load block.
			Objects.Commun.Commun.TextBoxFilterDate(TxtFilterTraceDateLabel);
			#region Sabier les controls du page
			AddSabierToControls();
			#endregion
			// The order matters here. FillDrpTraces sets TraceNatureCode, which
			// InitializeSessionList needs. That fills Session["TraceList"], which FilterGVTrace
			// reads. PageSize must be set before FilterGVTrace, because SetNewIndexs divides by
			// it.
			if (!IsPostBack)
			{
				FillDrpTraces();
				InitializeSessionList();
				FillMenu();
				// PageSize comes from parameter "03". A value that is not an integer makes
				// Convert.ToInt32 throw.
				Objects.Commun.Commun.AuthorizationMenuContextuel(this.MnuTrace, 1, Objects.Commun.Commun.MANGEMENTTRACETRAIT, Page.User.Identity.Name, Profile.Culture); GVTrace.PageSize = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
				InitializeGlobalisation();
				FilterGVTrace();
			}
		}
		/// <summary>
		/// Effectuer le hiérarchie
		/// </summary>
		private void BindData()
		{
			GVTrace.DataSource = this.CurrentViewList;
			GVTrace.DataBind();
			// Lets the Anthem grid re-render itself after a callback, not only on a full postback.
			GVTrace.AutoUpdateAfterCallBack = true;
		}
		#endregion

		#region Filter
		private void FilterGVTrace()
		{
			// Rebuilds the view from the full session list each time, so earlier filtering never
			// narrows later results.
			this.CurrentViewList = ((List<Objects.Commun.Trace>)Session["TraceList"]).FindAll(new Predicate<Trace>(PrdicateFilter));
			SortData();
			FillGVTrace();
		}
		/// <summary>
		/// A trace is kept only when none of the seven IsEquals/IsEqualsDate checks returns true. A
		/// true from any check excludes the trace.
		/// </summary>
		private bool PrdicateFilter(Trace objTrace)
		{
			if (Objects.Commun.Commun.IsEquals(TxtFilterTraceTypeLabel, objTrace.TraceTypeLabel))
				return false;
			// The trace date is parsed and reduced to a short date string in the current culture
			// before comparing. A TraceDateLabel that cannot be parsed makes Convert.ToDateTime
			// throw.
			if (Objects.Commun.Commun.IsEqualsDate(TxtFilterTraceDateLabel, Convert.ToDateTime(objTrace.TraceDateLabel).ToShortDateString()))
				return false;
			if (Objects.Commun.Commun.IsEquals(TxtFilterTraceValue, objTrace.TraceValue))
				return false;
			if (Objects.Commun.Commun.IsEquals(TxtFilterProjectLabel, objTrace.ProjectLabel))
				return false;
			if (Objects.Commun.Commun.IsEquals(TxtFilterPatientCode, objTrace.PatientCode))
				return false;
			if (Objects.Commun.Commun.IsEquals(TxtFilterFormLabel, objTrace.FormLabel))
				return false;
			if (Objects.Commun.Commun.IsEquals(TxtFilterCreatedBy, objTrace.CreatedBy))
				return false;
			return true;
		}
		/// <summary>
		/// Builds an HTML summary of the form "header :value" for columns 2 to 8, using the
		/// FilterAll resource for each empty box. For example, with only the type box set to
		/// "Login", the type entry shows "Login" and the other six show FilterAll.
		/// </summary>
		private string GetFilterLabel()
		{
			string message = "";
			string filterTraceType = TxtFilterTraceTypeLabel.Text;
			string filterTraceDate = TxtFilterTraceDateLabel.Text;
			string filterTraceValue = TxtFilterTraceValue.Text;
			string filterProject = TxtFilterProjectLabel.Text;
			string filterPatient = TxtFilterPatientCode.Text;
			string filterForm = TxtFilterFormLabel.Text;
			string filterCreated = TxtFilterCreatedBy.Text;
			if (TxtFilterTraceTypeLabel.Text.Equals(""))
				filterTraceType = Resources.Commun.FilterAll;
			if (TxtFilterTraceDateLabel.Text.Equals(""))
				filterTraceDate = Resources.Commun.FilterAll;
			if (TxtFilterTraceValue.Text.Equals(""))
				filterTraceValue = Resources.Commun.FilterAll;
			if (TxtFilterProjectLabel.Text.Equals(""))
				filterProject = Resources.Commun.FilterAll;
			if (TxtFilterPatientCode.Text.Equals(""))
				filterPatient = Resources.Commun.FilterAll;
			if (TxtFilterFormLabel.Text.Equals(""))
				filterForm = Resources.Commun.FilterAll;
			if (TxtFilterCreatedBy.Text.Equals(""))
				filterCreated = Resources.Commun.FilterAll;
			message = "<span style='color: #993333'><strong> " + this.GVTrace.Columns[2].HeaderText + "</strong></span> :" + filterTraceType +
					"<span style='color: #993333'><strong> " + this.GVTrace.Columns[3].HeaderText + "</strong></span> :" + filterTraceDate +
					"<span style='color: #993333'><strong> " + this.GVTrace.Columns[4].HeaderText + "</strong></span> :" + filterTraceValue +
					"<span style='color: #993333'><strong> " + this.GVTrace.Columns[5].HeaderText + "</strong></span> :" + filterProject +
					"<span style='color: #993333'><strong> " + this.GVTrace.Columns[6].HeaderText + "</strong></span> :" + filterPatient +
					"<span style='color: #993333'><strong> " + this.GVTrace.Columns[7].HeaderText + "</strong></span> :" + filterForm +
					"<span style='color: #993333'><strong> " + this.GVTrace.Columns[8].HeaderText + "</strong></span> :" + filterCreated;
			return message;
		}
		/// <summary>
		/// Gives the same summary as GetFilterLabel without markup, for the PDF output.
		/// </summary>
		private string GetFilterLabelForPDF()
		{
			string message = "";
			string filterTraceType = TxtFilterTraceTypeLabel.Text;
			string filterTraceDate = TxtFilterTraceDateLabel.Text;
			string filterTraceValue = TxtFilterTraceValue.Text;
			string filterProject = TxtFilterProjectLabel.Text;
			string filterPatient = TxtFilterPatientCode.Text;
			string filterForm = TxtFilterFormLabel.Text;
			string filterCreated = TxtFilterCreatedBy.Text;
			if (TxtFilterTraceTypeLabel.Text.Equals(""))
				filterTraceType = Resources.Commun.FilterAll;
			if (TxtFilterTraceDateLabel.Text.Equals(""))
				filterTraceDate = Resources.Commun.FilterAll;
			if (TxtFilterTraceValue.Text.Equals(""))
				filterTraceValue = Resources.Commun.FilterAll;
			if (TxtFilterProjectLabel.Text.Equals(""))
				filterProject = Resources.Commun.FilterAll;
			if (TxtFilterPatientCode.Text.Equals(""))
				filterPatient = Resources.Commun.FilterAll;
			if (TxtFilterFormLabel.Text.Equals(""))
				filterForm = Resources.Commun.FilterAll;
			if (TxtFilterCreatedBy.Text.Equals(""))
				filterCreated = Resources.Commun.FilterAll;
			message = " " + this.GVTrace.Columns[2].HeaderText + " :" + filterTraceType +
					" " + this.GVTrace.Columns[3].HeaderText + " :" + filterTraceDate +
					" " + this.GVTrace.Columns[4].HeaderText + " :" + filterTraceValue +
					" " + this.GVTrace.Columns[5].HeaderText + " :" + filterProject +
					" " + this.GVTrace.Columns[6].HeaderText + " :" + filterPatient +
					" " + this.GVTrace.Columns[7].HeaderText + " :" + filterForm +
					" " + this.GVTrace.Columns[8].HeaderText + " :" + filterCreated;
			return message;
		}
		#endregion

		#region ExportInit
		protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
		{
			// Exports CurrentViewList, so only the filtered and sorted rows go out, not the whole
			// of Session["TraceList"].
			List<EditionData> lstData = TracesListEdition(CurrentViewList);
			List<EditionFilter> lstFiltres = LstTracesFilter();
			Edition.InitDataExport(GetTitle(), lstData, lstFiltres, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
			Session["GridView"] = this.GVTrace;
			// InitDataExport runs even for an empty list. Only the popup depends on there being
			// rows; otherwise the user gets the no-data alert.
			if (lstData.Count != 0)
				Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
			else
				MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
		}
		private string GetFileName()
		{
			// The user's temporary files are cleared before the new name is handed out.
			Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name);
			// Takes the page title after its last ':' and skips two characters, the colon and the
			// space after it. The title "Admin : Traces" with user "u1" gives "u1_Traces". With no
			// ':' in the title, only the first character is dropped.
			return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
		}
		private string GetPath()
		{
			// Physical path of the report template under the site's virtual root.
			return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Commun/TraceList.rpt");
		}
		private string GetTitle()
		{
			string KeyCode = Objects.Commun.Commun.MANGEMENTTRACETRAIT + "01";
			// Produces "label nature -table-". The label is the SIMEDITION reference for the trace
			// treatment code plus "01", followed by the texts of the selected nature and of the
			// open/archived choice.
			return string.Format("{0} {1} -{2}-", CommunManager.ReferencesGetLabel("KeyCode", KeyCode, "SIMEDITION", Profile.Culture), DrpTraceNature.SelectedItem.Text, RbtnTable.SelectedItem.Text);
		}
		private List<EditionFilter> LstTracesFilter()
		{
			// Gives one entry per data column, in grid order 2 to 8. Only the date entry is typed
			// as ExportDataType.Date.
			List<EditionFilter> lstFiltres = new List<EditionFilter>();
			lstFiltres.Add(new EditionFilter(this.GVTrace.Columns[2].HeaderText, TxtFilterTraceTypeLabel.Text));
			lstFiltres.Add(new EditionFilter(this.GVTrace.Columns[3].HeaderText, TxtFilterTraceDateLabel.Text, ExportDataType.Date));
			lstFiltres.Add(new EditionFilter(this.GVTrace.Columns[4].HeaderText, TxtFilterTraceValue.Text));
			lstFiltres.Add(new EditionFilter(this.GVTrace.Columns[5].HeaderText, TxtFilterProjectLabel.Text));
			lstFiltres.Add(new EditionFilter(this.GVTrace.Columns[6].HeaderText, TxtFilterPatientCode.Text));
			lstFiltres.Add(new EditionFilter(this.GVTrace.Columns[7].HeaderText, TxtFilterFormLabel.Text));
			lstFiltres.Add(new EditionFilter(this.GVTrace.Columns[8].HeaderText, TxtFilterCreatedBy.Text));
			return lstFiltres;
		}
		public List<EditionData> TracesListEdition(List<Trace> lstData)
		{
			// Maps each trace to DataField1 through DataField7 in the same column order as the
			// filters. DataField10 carries the theme, and DataField8 and DataField9 stay unset. An
			// empty input gives an empty list.
			List<EditionData> lstFinale = new List<EditionData>();
			foreach (Trace data in lstData)
			{
				EditionData objData = new EditionData();
				objData.DataField1 = data.TraceTypeLabel;
				objData.DataField2 = data.TraceDateLabel;
				objData.DataField3 = data.TraceValue;
				objData.DataField4 = data.ProjectLabel;
				objData.DataField5 = data.PatientCode;
				objData.DataField6 = data.FormLabel;
				objData.DataField7 = data.CreatedBy;
				objData.DataField10 = Profile.Theme;
				lstFinale.Add(objData);
			}
			return lstFinale;
		}
		#endregion

		#region GVTrace Events
		protected void GVTrace_RowDataBound(object sender, GridViewRowEventArgs e)
		{
			// Adds hover styling, tooltips for the archive and delete columns, and row image
			// arguments. Row_Closing and Row_Deleting read each button's CommandArgument as a row
			// index.
			Objects.Commun.Commun.RowAddAttributesSurvole(e, this, this.Page, Profile.Theme);
			Objects.Commun.Commun.AddToolTipToRow(e, 0, 1, Resources.Commun.MnuEnClosed, Resources.Commun.MnuDelete);
			Objects.Commun.Commun.AddImagesArguments(e);
		}
		protected void GVTrace_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
		{
			// Sends the new index through InitializeSession so that the session indexes and
			// TraceCode stay in step with the grid.
			InitializeSession(e.NewSelectedIndex);
		}
		protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
		{
			// Reapplies every filter box, not just the one next to this button.
			FilterGVTrace();
		}
		#endregion

		#region Navigation
		protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
		{
			// Page index kept in session. On the first page nothing happens. Otherwise
			// FillPageGrid selects the first row of the new page.
			if ((int)Session["TraceCurrentPageIndex"] != 0)
			{
				Session["TraceCurrentPageIndex"] = ((int)Session["TraceCurrentPageIndex"]) - 1;
				FillPageGrid();
			}
		}
		protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
		{
			// Stops at the last page, PageCount - 1.
			if ((int)Session["TraceCurrentPageIndex"] != (GVTrace.PageCount - 1))
			{
				Session["TraceCurrentPageIndex"] = ((int)Session["TraceCurrentPageIndex"]) + 1;
				FillPageGrid();
			}
		}
		protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
		{
			Session["TraceCurrentPageIndex"] = 0;
			FillPageGrid();
		}
		protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
		{
			// Moves the selection up one row within the current page only. It does nothing on row
			// 0 or when no row is selected (-1).
			if ((GVTrace.SelectedIndex != 0) && (GVTrace.SelectedIndex != -1))
				InitializeSession(this.GVTrace.SelectedIndex - 1);
		}
		protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
		{
			// Moves down one row within the page. With no selection (-1) and rows present, it
			// selects row 0. With an empty grid, -1 equals Rows.Count - 1, so nothing happens.
			if (GVTrace.SelectedIndex != GVTrace.Rows.Count - 1)
				InitializeSession(this.GVTrace.SelectedIndex + 1);
		}
		protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
		{
			if ((int)Session["TraceCurrentPageIndex"] != (GVTrace.PageCount - 1))
			{
				Session["TraceCurrentPageIndex"] = (GVTrace.PageCount - 1);
				FillPageGrid();
			}
		}
		private void FillPageGrid()
		{
			// Each page change selects the first row of the page stored in session.
			InitializeSession(0);
			if (GVTrace.Rows.Count == 0)
			{
				LblStatus.Text = " Page : " + GVTrace.PageIndex.ToString() + " / " + GVTrace.PageCount.ToString();
			}
			else
			{
				LblStatus.Text = " Page : " + (GVTrace.PageIndex + 1).ToString() + " / " + GVTrace.PageCount.ToString();
			}
			FillLblCurrentItem();
		}
		#endregion

		#region SessionEvents
		/// <summary>
		/// Central selection step. It selects the row and stores its index, then applies the stored
		/// page. PageCount is read before BindData, so it reflects the previous binding. For
		/// example, with 25 rows and PageSize 10 there are 3 pages, so a stored page 4 is not
		/// applied and the session is reset to the grid's current page.
		/// </summary>
		private void InitializeSession(int value)
		{
			GVTrace.SelectedIndex = value;
			Session["TraceCurrentIndex"] = value;
			if (((int)Session["TraceCurrentPageIndex"]) < GVTrace.PageCount)
				this.GVTrace.PageIndex = ((int)Session["TraceCurrentPageIndex"]);
			else
				Session["TraceCurrentPageIndex"] = this.GVTrace.PageIndex;
			BindData();
			// When the index points past the rows of the page, SelectedDataKey is null and the
			// selected key becomes "".
			if (GVTrace.SelectedDataKey != null)
				this.TraceCode = GVTrace.SelectedDataKey["TraceCode"].ToString();
			else
				this.TraceCode = "";
			FillLblCurrentItem();
		}
		private void InitializeSessionList()
		{
			// Value "1" loads open traces ("TraceNatureCode"), and any other value loads archived
			// ones ("TraceNatureCode_Arch"). The result replaces Session["TraceList"], which the
			// filter and the bulk menu actions read.
			if (RbtnTable.SelectedValue == "1")
				Session["TraceList"] = CommunManager.TraceList("TraceNatureCode", "", TraceNatureCode, "", "", "", "", "", "", Profile.Culture);
			else
				Session["TraceList"] = CommunManager.TraceList("TraceNatureCode_Arch", "", TraceNatureCode, "", "", "", "", "", "", Profile.Culture);
		}
		#endregion

		#region FillContols
		private void FillGVTrace()
		{
			BindData();
			// Keeps the selection on the same trace after refiltering. If that trace is gone, the
			// previous row and page indexes from the session are reused, and InitializeSession
			// falls back to the grid's current page if the stored one no longer exists.
			SetNewIndexs();
			InitializeSession((int)Session["TraceCurrentIndex"]);
			Objects.Commun.Commun.ShowScroll(this.GVTrace, Unit.Pixel(980), this.PnlFilter, this.TxtFilterCreatedBy, Unit.Pixel(140), 20);
			FillLblCurrentItem();
		}
		private void FillLblCurrentItem()
		{
			// Shows the selected position over the whole filtered count, not the page size. If
			// GetIndex returns 12 for a 40-trace view, the label ends "13 / 40".
			if (this.GVTrace.Rows.Count > 0)
				LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " +
													(Objects.Commun.Commun.GetIndex(GVTrace, GVTrace.SelectedIndex) + 1) +
													" / " + this.CurrentViewList.Count;
			else
				LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
			// An empty grid shows the raw page index, "Page : 0 / 0". Otherwise the index is shown
			// from 1, so page index 2 of 5 reads "Page : 3 / 5".
			if (GVTrace.Rows.Count == 0)
				LblStatus.Text = " Page : " + GVTrace.PageIndex.ToString() + " / " + GVTrace.PageCount.ToString();
			else
				LblStatus.Text = " Page : " + (GVTrace.PageIndex + 1).ToString() + " / " + GVTrace.PageCount.ToString();
		}
		#endregion

		#region SessionEvents
		private bool PrdicateKey(Trace objTrace)
		{
			if (objTrace.TraceCode == TraceCode)
				return true;
			return false;
		}
		/// <summary>
		/// Validation des nouveaux indexs
		/// </summary>
		public void SetNewIndexs()
		{
			// Turns the trace's position in the whole sorted list into a row and a page. With
			// PageSize 10, position 23 gives row 3 on page 2, both counted from 0. If the key is
			// not found, the session indexes are left unchanged.
			int index = this.CurrentViewList.FindIndex(new Predicate<Trace>(PrdicateKey));
			if (index != -1)
			{
				Session["TraceCurrentIndex"] = (index % GVTrace.PageSize);
				Session["TraceCurrentPageIndex"] = (index / GVTrace.PageSize);
			}
		}
		private void SortData()
		{
			// Sorts in place with a TraceCollection comparer. The Trace in Session["TraceFilter"]
			// is used only to hold the sort direction and column.
			CurrentViewList.Sort(new TraceCollection(((Trace)Session["TraceFilter"]).SortDirection, ((Trace)Session["TraceFilter"]).SortColumn));
		}
		protected void GVTrace_Sorting(object sender, GridViewSortEventArgs e)
		{
			// The direction flips on every header click, even when the column changes. Ascending
			// on date, then a click on value, gives descending on value.
			if (((Trace)Session["TraceFilter"]).SortDirection == SortDirection.Ascending.ToString())
				((Trace)Session["TraceFilter"]).SortDirection = SortDirection.Descending.ToString();
			else
				((Trace)Session["TraceFilter"]).SortDirection = SortDirection.Ascending.ToString();
			((Trace)Session["TraceFilter"]).SortColumn = e.SortExpression;
			SortData();
			BindData();
			// Sorting moves the selected trace, so its row and page are found again before the
			// selection is reapplied.
			SetNewIndexs();
			InitializeSession((int)Session["TraceCurrentIndex"]);
		}
		#endregion

		#region AddMenu
		private void FillDrpTraces()
		{
			Objects.Commun.Commun.FillDrp("TRACENATURE", DrpTraceNature, Profile.Culture);
			// The dropdown's initial selection becomes the nature loaded on first display.
			TraceNatureCode = DrpTraceNature.SelectedValue;
		}
		private void FillMenu()
		{
			Objects.Commun.Commun.SetStyleMnuCmd(MnuTrace);
			// Clearing the menu drops earlier items, so the single root item (the down arrow
			// image) gets only the bulk action that matches the current table.
			MnuTrace.Items.Clear();
			MnuTrace.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
			if (RbtnTable.SelectedValue == "1")
				MnuTrace.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem("ArchiveAll", "ArchiveAll"));
			else
				MnuTrace.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem("DeleteAll", "DeleteAll"));
		}
		protected void MnuTrace_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
		{
			switch (e.CommandName)
			{
				case "ArchiveAll":
					// Works on all of Session["TraceList"], so every trace of the selected nature
					// is archived, whatever the filter boxes hold. The list is then reloaded and
					// refiltered.
					foreach (Trace objtrace in (List<Trace>)Session["TraceList"])
						CommunManager.TraceArchive("TraceCode", objtrace.TraceCode);
					InitializeSessionList();
					this.FilterGVTrace();
					break;
				case "DeleteAll":
					// Deletes every archived trace of the selected nature by its archive key,
					// ignoring the filters, then reloads the list.
					foreach (Trace objtrace in (List<Trace>)Session["TraceList"])
						CommunManager.TraceDelete("ArchTraceCode", objtrace.TraceCode);
					InitializeSessionList();
					this.FilterGVTrace();
					break;
			}
		}
		#endregion

		#region EnClosedClick
		protected void Row_Closing(object sender, ImageClickEventArgs e)
		{
			Anthem.ImageButton btn = (Anthem.ImageButton)sender;
			// Only clicks inside the top-left 15x15 pixels of the image take effect. A click at
			// the same coordinates as the previous one returns at once.
			if ((e.X < 15) && (e.Y < 15) && (btn != null))
			{
				if (Position == (e.X.ToString() + e.Y.ToString()))
					return;
				Position = (e.X.ToString() + e.Y.ToString());
				InitializeSession(Convert.ToInt32(btn.CommandArgument));
				// Archiving needs a non-empty selected key and UPDATE rights. The list is reloaded
				// and refiltered either way.
				if (!string.IsNullOrEmpty(TraceCode) && CanUpdateTraces())
					CommunManager.TraceArchive("TraceCode", TraceCode);
				InitializeSessionList();
				this.FilterGVTrace();
			}
		}
		#endregion

		#region DeleteClick
		protected void Row_Deleting(object sender, ImageClickEventArgs e)
		{
			Anthem.ImageButton btn = (Anthem.ImageButton)sender;
			if ((e.X < 15) && (e.Y < 15) && (btn != null))
			{
				if (Position == (e.X.ToString() + e.Y.ToString()))
					return;
				Position = (e.X.ToString() + e.Y.ToString());
				InitializeSession(Convert.ToInt32(btn.CommandArgument));
				// Deletes from the archive by "ArchTraceCode" under the same conditions as
				// archiving. The reload follows either way.
				if (!string.IsNullOrEmpty(TraceCode) && CanUpdateTraces())
					CommunManager.TraceDelete("ArchTraceCode", TraceCode);
				InitializeSessionList();
				this.FilterGVTrace();
			}
		}
		#endregion

		#region Traces Events
		protected void DrpTraceNature_SelectedIndexChanged(object sender, EventArgs e)
		{
			TraceNatureCode = DrpTraceNature.SelectedValue;
			// The boxes are cleared so the old filter values do not hide traces of the newly
			// chosen nature.
			TxtFilterTraceTypeLabel.Text = string.Empty;
			TxtFilterTraceDateLabel.Text = string.Empty;
			TxtFilterTraceValue.Text = string.Empty;
			TxtFilterProjectLabel.Text = string.Empty;
			TxtFilterPatientCode.Text = string.Empty;
			TxtFilterFormLabel.Text = string.Empty;
			TxtFilterCreatedBy.Text = string.Empty;
			InitializeSessionList();
			FilterGVTrace();
		}
		protected void RbtnTable_SelectedIndexChanged(object sender, EventArgs e)
		{
			// Column visibility is reapplied as in InitializeGlobalisation, because the action
			// column depends on the table choice.
			this.GVTrace.Columns[0].Visible = false;
			this.GVTrace.Columns[1].Visible = false;
			if (CanUpdateTraces())
			{
				if (RbtnTable.SelectedValue == "1")
					this.GVTrace.Columns[0].Visible = true;
				else
					this.GVTrace.Columns[1].Visible = true;
			}
			InitializeSessionList();
			FilterGVTrace();
			// The menu is rebuilt so the bulk action matches the new table. Authorization is then
			// applied again, because FillMenu cleared the items.
			FillMenu();
			Objects.Commun.Commun.AuthorizationMenuContextuel(this.MnuTrace, 1, Objects.Commun.Commun.MANGEMENTTRACETRAIT, Page.User.Identity.Name, Profile.Culture);
		}
		#endregion
	}
}
