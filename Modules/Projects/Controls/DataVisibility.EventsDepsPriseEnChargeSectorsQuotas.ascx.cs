/*
 * Shows several lists kept in session state in grid views: events, patient responsibilities,
 * geographical sectors, patient quotas and form headers. It also writes a dependency listing into
 * a label. Each list follows one cycle: an InitializeSessionList method loads it from the business
 * layer into Session, and a Filter method reloads it and keeps only the items that pass every
 * filter box. A Fill method then binds the session list to its grid and rewrites the page status
 * label, and an InitializeSession method reapplies the stored selected row and page index. Sorting
 * handlers toggle one direction stored under Session["RefSortDirection"], sort the session list in
 * place and rebind. The list, current-index and page-index session entries are cast without null
 * checks, so they must exist before any Fill or Initialize method runs.
 */
using System;

using System.Collections.Generic;

using Resources;
using Objects.Commun;
using Objects.Projects;

namespace Modules.Projects.Controls
{
	public partial class Modules_Projects_Controls_DataVisibility : System.Web.UI.UserControl
	{
		/// <summary>
		/// Row styling and attributes come from the shared helper, using the profile theme, for
		/// every bound row.
		/// </summary>
		protected void GVForms_RowDataBound(object sender, System.Web.UI.WebControls.GridViewRowEventArgs e)
		{
			Objects.Commun.Commun.RowAddAttributes(e,this,this.Page,Profile.Theme);
		}

		/// <summary>
		/// The grid is rebound first and the clicked index is applied afterwards, the same order
		/// the events grid uses, so the new selection is the last one written.
		/// </summary>
		protected void GVForms_SelectedIndexChanging(object sender, System.Web.UI.WebControls.GridViewSelectEventArgs e)
		{
			FillGridViewForms();
			InitializeSessionForms(e.NewSelectedIndex);
		}

		protected void GVForms_Sorting(object sender, System.Web.UI.WebControls.GridViewSortEventArgs e)
		{
			// The direction key is shared by the forms, events and sectors grids, so each sort
			// click on any of them flips it. On the very first click the value is seeded as
			// Ascending and then flipped at once, so the first sort is Descending.
			if (Session["RefSortDirection"] == null)
				Session["RefSortDirection"] = System.Web.UI.WebControls.SortDirection.Ascending.ToString();

			if (Session["RefSortDirection"].ToString().Equals(System.Web.UI.WebControls.SortDirection.Ascending.ToString()))
				Session["RefSortDirection"] = System.Web.UI.WebControls.SortDirection.Descending.ToString();
			else
				Session["RefSortDirection"] = System.Web.UI.WebControls.SortDirection.Ascending.ToString();
			// The expression is stored alongside the direction, and both are passed to the
			// comparer as (direction, expression).
			Session["SortExpression"] = e.SortExpression;

			((List<FormHeader>)Session["VisibilityFormHeaderList"]).Sort(new FormHeaderCollection(Session["RefSortDirection"].ToString(),Session["SortExpression"].ToString()));

			// The sort reordered the session list in place, so rebinding is all that is needed to
			// show the new order.
			FillGridViewForms();
		}

		protected void ImgBtnFormFilter1_Click(object sender, System.Web.UI.ImageClickEventArgs e)
		{
			// The filter runs before the selection is reset to row 0, because the filtered list
			// may be shorter than the previous selected index.
			FilterGridViewForms();
			InitializeSessionForms(0);
		}

#region events

		public void FillGVEvents()
		{
			// The grid binds straight to the session list object, so in-place sorts and filtered
			// replacements of that list appear on the next bind.
			GVEvents.DataSource = (List<Event>)Session["VisibilityEventList"];
			GVEvents.DataBind();
			// This reapplies the stored selection and page after binding, which requires
			// VisibilityEventCurrentIndex to already hold an int.
			InitializeSessionEvents((int)Session["VisibilityEventCurrentIndex"]);

			GVEvents.UpdateAfterCallBack = true;

			// An empty grid has PageCount 0 and prints "Page : 0 / 0". Otherwise the page index is
			// shown 1-based, so PageIndex 2 of 5 pages prints "Page : 3 / 5".
			if (GVEvents.Rows.Count == 0)
				LblStatus.Text = " Page : " + GVEvents.PageIndex.ToString() + " / " + GVEvents.PageCount.ToString();
			else
				LblStatus.Text = " Page : " + (GVEvents.PageIndex + 1).ToString() + " / " + GVEvents.PageCount.ToString();

			FillLblCurrentItem();
		}

		protected void GVEvents_RowDataBound(object sender, System.Web.UI.WebControls.GridViewRowEventArgs e)
		{
			Objects.Commun.Commun.RowAddAttributes(e,this,this.Page,Profile.Theme);
		}

		/// <summary>
		/// This restores the filter boxes from the session filter object once a filter has been
		/// applied (Flag true) and clears them otherwise. The event date box is neither restored
		/// here nor saved by FilterGVEvents.
		/// </summary>
		private void PositionFilterGVEvents()
		{
			if (((Event)Session["VisibilityEventFilter"]).Flag)
			{
				TxtEventFilterEventLabel.Text = ((Event)Session["VisibilityEventFilter"]).EventLabel;
				TxtEventFilterEventModeLabel.Text = ((Event)Session["VisibilityEventFilter"]).EventModeLabel;
				TxtEventFilterCallingActorLabel.Text = ((Event)Session["VisibilityEventFilter"]).CallingName;
				TxtEventFilterConcerningActorLabel.Text = ((Event)Session["VisibilityEventFilter"]).ConcerningName;
				TxtEventFilterCategoryLabel.Text = ((Event)Session["VisibilityEventFilter"]).CategoryLabel;
				TxtEventFilterComment.Text = ((Event)Session["VisibilityEventFilter"]).Comment;
			}
			else
			{
				TxtEventFilterEventLabel.Text = "";
				TxtEventFilterEventModeLabel.Text = "";
				TxtEventFilterCallingActorLabel.Text = "";
				TxtEventFilterConcerningActorLabel.Text = "";
				TxtEventFilterCategoryLabel.Text = "";
				TxtEventFilterComment.Text = "";
			}
		}

		/// <summary>
		/// The full list is reloaded before filtering, so each filter starts from unfiltered data
		/// instead of narrowing the previous result.
		/// </summary>
		private void FilterGVEvents()
		{
			InitializeSessionListEvents();

			List<Event> marray = new List<Event> ();

			foreach (Event objects in (List<Event>)Session["VisibilityEventList"])
			{
				// Each item starts as kept. Any helper check that returns true clears Flag, so an
				// item survives only when no box rejects it. Flag is written on the list items
				// themselves.
				objects.Flag = true;
				if (Objects.Commun.Commun.IsEqualsDate(TxtEventFilterEventDate,objects.EventDateLabel))
					objects.Flag = false;
				if (Objects.Commun.Commun.IsEquals(TxtEventFilterEventLabel,objects.EventLabel))
					objects.Flag = false;
				if (Objects.Commun.Commun.IsEquals(TxtEventFilterEventModeLabel,objects.EventModeLabel))
					objects.Flag = false;
				if (Objects.Commun.Commun.IsEquals(TxtEventFilterCallingActorLabel,objects.CallingName))
					objects.Flag = false;
				if (Objects.Commun.Commun.IsEquals(TxtEventFilterConcerningActorLabel,objects.ConcerningName))
					objects.Flag = false;
				if (Objects.Commun.Commun.IsEquals(TxtEventFilterCategoryLabel,objects.CategoryLabel))
					objects.Flag = false;
				if (Objects.Commun.Commun.IsEquals(TxtEventFilterComment,objects.Comment))
					objects.Flag = false;
				// Items still flagged after all seven checks are copied, in their loaded order,
				// into the result list.
				if (objects.Flag)
					marray.Add (objects);
			}
			((Event)Session["VisibilityEventFilter"]).Flag = true;
			((Event)Session["VisibilityEventFilter"]).EventLabel = TxtEventFilterEventLabel.Text;
			((Event)Session["VisibilityEventFilter"]).EventModeLabel = TxtEventFilterEventModeLabel.Text;
			((Event)Session["VisibilityEventFilter"]).CallingName = TxtEventFilterCallingActorLabel.Text;
			((Event)Session["VisibilityEventFilter"]).ConcerningName = TxtEventFilterConcerningActorLabel.Text;
			((Event)Session["VisibilityEventFilter"]).CategoryLabel = TxtEventFilterCategoryLabel.Text;
			((Event)Session["VisibilityEventFilter"]).Comment = TxtEventFilterComment.Text;

			// The filtered list replaces the session list, so later sorts and rebinds work on this
			// subset until the next filter reloads it. The filter values saved just above with
			// Flag true let PositionFilterGVEvents refill the boxes.
			Session["VisibilityEventList"] = marray;

			FillGVEvents();
		}

		protected void GVEvents_Sorting(object sender, System.Web.UI.WebControls.GridViewSortEventArgs e)
		{
			if (Session["RefSortDirection"] == null)
				Session["RefSortDirection"] = System.Web.UI.WebControls.SortDirection.Ascending.ToString();

			if (Session["RefSortDirection"].ToString().Equals(System.Web.UI.WebControls.SortDirection.Ascending.ToString()))
				Session["RefSortDirection"] = System.Web.UI.WebControls.SortDirection.Descending.ToString();
			else
				Session["RefSortDirection"] = System.Web.UI.WebControls.SortDirection.Ascending.ToString();
			Session["SortExpression"] = e.SortExpression;

			((List<Event>)Session["VisibilityEventList"]).Sort(new EventCollection(Session["RefSortDirection"].ToString(),Session["SortExpression"].ToString()));

			FillGVEvents();
		}

#endregion

#region events
		/// <summary>
		/// The page index stored in session is reapplied only while it is still below PageCount.
		/// Otherwise the grid's current page is written back to session. For example, a stored page
		/// 4 after a filter leaves 3 pages keeps the grid's page and stores that.
		/// </summary>
		private void InitializeSessionEvents(int value)
		{
			GVEvents.SelectedIndex = value;
			Session["VisibilityEventCurrentIndex"] = value;

			if ((int)Session["VisibilityEventCurrentPageIndex"] < GVEvents.PageCount)
				GVEvents.PageIndex = (int)Session["VisibilityEventCurrentPageIndex"];
			else
				Session["VisibilityEventCurrentPageIndex"] = GVEvents.PageIndex;
				
			GVEvents.UpdateAfterCallBack = true;
			FillLblCurrentItem();
		}

		private void InitializeSessionListEvents()
		{
			// The Numtraitement code selects the scope argument for VisibilityEvents, and the
			// three FollowUp cases also pass PatientCode. Any other code leaves the session list
			// unchanged, so the filter then runs over whatever list is already stored. A missing
			// Numtraitement entry throws on ToString.
			switch (Session["Numtraitement"].ToString())
			{
				case "0401":
					Session["VisibilityEventList"] = BLL.ProjectManager.VisibilityEvents("Intervening", "", 100, ProjectCode, PatientCode,  InterveningKey, InterveningRole, "",  Profile.Culture);
					break;
				case "0402":
					Session["VisibilityEventList"] = BLL.ProjectManager.VisibilityEvents("Patient", "", 100, ProjectCode, PatientCode,  InterveningKey, InterveningRole, "",  Profile.Culture);
					break;
				case "0403":
					Session["VisibilityEventList"] = BLL.ProjectManager.VisibilityEvents("FollowUp", "", 100, ProjectCode, PatientCode,  InterveningKey, InterveningRole, PatientCode,  Profile.Culture);
					break;
				case "0404":
					Session["VisibilityEventList"] = BLL.ProjectManager.VisibilityEvents("FollowUp", "", 100, ProjectCode, PatientCode,  InterveningKey, InterveningRole, PatientCode,  Profile.Culture);
					break;
				case "0408":
					Session["VisibilityEventList"] = BLL.ProjectManager.VisibilityEvents("FollowUp", "", 100, ProjectCode, PatientCode,  InterveningKey, InterveningRole, PatientCode,  Profile.Culture);
					break;
			}
		}

		protected void GVEvents_SelectedIndexChanging(object sender, System.Web.UI.WebControls.GridViewSelectEventArgs e)
		{
			// FillGVEvents binds and reapplies the old stored index. InitializeSessionEvents then
			// overwrites it with NewSelectedIndex, so the clicked row ends up selected and stored.
			FillGVEvents();
			InitializeSessionEvents(e.NewSelectedIndex);
		}

		protected void ImgBtnEventFilter1_Click(object sender, System.Web.UI.ImageClickEventArgs e)
		{
			// The selection resets to the first row because the filtered list may no longer
			// contain the old index.
			FilterGVEvents();
			InitializeSessionEvents(0);
		}
#endregion events

#region Dependecies
		///<summary>
        ///Numérotation des modules
		///</summary>
		///<param name="lstobjtreat"></param>
		///<returns></returns> 
		private List<string> Nummodule(List<Treatment> lstobjtreat)
		{
			// This sorts the caller's list in place and then collects each ModuleCode once, in the
			// order met. For example, codes A, A, C give ["A", "C"].
			lstobjtreat.Sort(new TreatmentCollection("ModuleCode", System.Web.UI.WebControls.SortDirection.Ascending.ToString()));
			List<string> lstnummodule= new List<string>();

			foreach (Treatment objtrt in  lstobjtreat )
			{
               if(! lstnummodule.Contains(objtrt.ModuleCode))
				{
				  lstnummodule.Add (objtrt.ModuleCode);
				}
			}
			return lstnummodule;
		
		}

		///// <summary>
		///// classer par ordre de numerotation des modules
		///// </summary>
		///// <param name="lstobjtreat"></param>
		///// <param name="module"></param>
		///// <returns></returns>
		private List<Treatment> GetTreatmentByModule(List<Treatment> lstobjtreat, string module)
		{
			// The caller's list is sorted in place again. The items whose ModuleCode equals module
			// under ordinal string equality are copied into a new list, so later sorts of the
			// result leave the source order alone.
			lstobjtreat.Sort(new TreatmentCollection(System.Web.UI.WebControls.SortDirection.Ascending.ToString(), "ModuleCode"));
			List<Treatment> lstobjtreatment= new List<Treatment>();
			foreach (Treatment obj in lstobjtreat)
			{
				if(obj.ModuleCode==module)
				{
					lstobjtreatment.Add(obj);
				
				}
			}
			return lstobjtreatment;
		}

		/// <summary>
		///integer des dependances
		/// </summary>
		/// <param name="lstobjtreat"></param>
		private void GetTreatmentPus(List<Treatment> lstobjtreat)
		{
			// This renumbers Orderdep into consecutive levels and expects the list sorted
			// ascending by Orderdep. The counter rises each time a raw value exceeds the previous
			// raw value, which is saved before being overwritten. Raw 0, 0, 2, 5, 5 becomes 0, 0,
			// 1, 2, 2, while a list starting at raw 3 starts at level 1.
			int i = 0;
			int prev = 0;

			foreach (Treatment obj in lstobjtreat)
			{
				if (obj.Orderdep > prev)
				{
					i++;
				}

				prev = obj.Orderdep;
				obj.Orderdep = i;

			}

		}

		/// <summary>
		/// Affiche les dependances
		/// </summary>
		/// <param name="code"></param>
		/// <param name="keyWord"></param>
		private void FillDep(string code , string keyWord)
		{
			List<Treatment> lstobjReferencement = new List<Treatment>();
			// An empty result skips all rendering and shows the empty-dependency message instead.
			lstobjReferencement = Objects.Commun.Commun.DependencyList( "00", keyWord, code,Profile.Culture);

			if (lstobjReferencement.Count > 0)
			{
				List<string> lstnum = new List<string>();
				lstnum = Nummodule(lstobjReferencement);
				// The label text is rebuilt from this heading, and every treatment line below is
				// appended to it as HTML.
				LblDep.Text = "<span style='color: #993333'><strong>" + Resources.Commun.LblNbUsedTreat + ": </strong></span></BR>";
				foreach (string cod in lstnum)
				{
					List<Treatment> lstobjtreatment = new List<Treatment>();
					// Within each module the treatments are ordered by Orderdep and re-ranked, so
					// the switch below sees levels 0, 1, 2, 3.
					lstobjtreatment = GetTreatmentByModule(lstobjReferencement, cod);
					lstobjtreatment.Sort(new TreatmentCollection(System.Web.UI.WebControls.SortDirection.Ascending.ToString(), "Orderdep"));
					GetTreatmentPus(lstobjtreatment);


					foreach (Treatment objRef in lstobjtreatment)
					{

						// Level 0 is bold without an indent, and levels 1 to 3 are indented with
						// progressively lighter colours. A treatment ranked above 3 matches no
						// case and is not listed.
						switch (objRef.Orderdep)
						{
							case 0:
								LblDep.Text = LblDep.Text + "<span style='color: #7E8296'><strong>" + "-" + objRef.TreatmentLabel + "</strong></span></BR>";
								break;
							case 1:
								LblDep.Text = LblDep.Text + "<span style='color: #7E8296'>&nbsp;" + "-" + objRef.TreatmentLabel + "</span></BR>";
								break;
							case 2:
								LblDep.Text = LblDep.Text + "<span style='color: #999EB6'>&nbsp;" + "-" + objRef.TreatmentLabel + "</span></BR>";
								break;
							case 3:
								LblDep.Text = LblDep.Text + "<span style='color: #BFC5E4'>&nbsp;" + "-" + objRef.TreatmentLabel + "</span></BR>";
								break;

						}



					}
				}


			}
			else LblDep.Text = Resources.Messages.EmptyDepandancy;

		}
		#endregion Dependecies

#region Modify PriseEnCharge
		/// <summary>
		/// The index key and the page-index key follow different naming here. Unlike the events
		/// version, UpdateAfterCallBack is left to FillGridViewPriseEnCharge.
		/// </summary>
		private void InitializeSessionPriseEnCharge(int value)
		{
			GVPriseEnCharge.SelectedIndex = value;
			Session["PatientResponsibilitieCurrentIndex"] = value;
			
			if ((int)Session["VisibilityPriseEnChargeCurrentPageIndex"] < GVPriseEnCharge.PageCount)
				GVPriseEnCharge.PageIndex = (int)Session["VisibilityPriseEnChargeCurrentPageIndex"];
			else
				Session["VisibilityPriseEnChargeCurrentPageIndex"] = GVPriseEnCharge.PageIndex;
				
			FillLblCurrentItem();
		}

		private void InitializeSessionListPriseEnCharge()
		{
			// This loads the responsibilities for the current project and patient, with the
			// remaining criteria passed empty.
			Session["PatientResponsibilitieList"] = BLL.ProjectManager.PatientResponsibilitieList("PatientCode", ProjectCode,  PatientCode, "", "", "", "",  Profile.Culture);
		}

		public void FillGridViewPriseEnCharge()
		{
			GVPriseEnCharge.DataSource = (List<PatientResponsibilitie>)Session["PatientResponsibilitieList"];
			GVPriseEnCharge.DataBind();
			// This needs PatientResponsibilitieCurrentIndex in session as an int before binding,
			// exactly like the events grid.
			InitializeSessionPriseEnCharge((int)Session["PatientResponsibilitieCurrentIndex"]);

			
			GVPriseEnCharge.UpdateAfterCallBack = true;

			// The status label uses the same 0-based empty / 1-based non-empty page formatting as
			// the events grid.
			if (GVPriseEnCharge.Rows.Count == 0)
				LblStatus.Text = " Page : " + GVPriseEnCharge.PageIndex.ToString() + " / " + GVPriseEnCharge.PageCount.ToString();
			else
				LblStatus.Text = " Page : " + (GVPriseEnCharge.PageIndex + 1).ToString() + " / " + GVPriseEnCharge.PageCount.ToString();

			FillLblCurrentItem();
		}

		private void PositionFilterGridViewPriseEnCharge()
		{
			if (((Patient)Session["PatientFilter"]).Flag)
			{
			}
			else
			{
			}
		}

		private void FilterGridViewPriseEnCharge()
		{
			// Unlike the other filters, the entered values are not saved to a session filter
			// object, so only the filtered list persists.
			InitializeSessionListPriseEnCharge();

			List<PatientResponsibilitie> marray = new List<PatientResponsibilitie> ();
			foreach (PatientResponsibilitie objects in (List<PatientResponsibilitie>)Session["PatientResponsibilitieList"])
			{
				objects.Flag = true;
				if (Objects.Commun.Commun.IsEquals(TxtFilterPriseEnChargeDoctorName,objects.DoctorName))
					objects.Flag = false;
				if (Objects.Commun.Commun.IsEquals(TxtFilterPriseEnChargeStructName,objects.StructName))
					objects.Flag = false;
				if (Objects.Commun.Commun.IsEquals(TxtFilterPriseEnChargeGeographicalSectorLabel,objects.GeographicalSectorLabel))
					objects.Flag = false;
				if (Objects.Commun.Commun.IsEquals(TxtFilterPriseEnChargeEducatorName,objects.EducatorName))
					objects.Flag = false;
				if (Objects.Commun.Commun.IsEquals(TxtFilterPriseEnChargeCoordinatorName,objects.CoordinatorName))
					objects.Flag = false;
				if (Objects.Commun.Commun.IsEqualsDate(TxtPriseEnChargeFilterBeginDate,objects.BeginDateLabel))
					objects.Flag = false;
				if (Objects.Commun.Commun.IsEqualsDate(TxtPriseEnChargeFilterEndDate,objects.EndDateLabel))
					objects.Flag = false;
				// An item is kept only when none of the seven checks, text or date, cleared its
				// Flag.
				if (objects.Flag)
					marray.Add (objects);
			}

			// The session list becomes the filtered subset until the next reload.
			Session["PatientResponsibilitieList"] = marray;

			FillGridViewPriseEnCharge();
		}


		protected void ImgBtnPriseEnChargeFilter1_Click(object sender, System.Web.UI.ImageClickEventArgs e)
		{
			FilterGridViewPriseEnCharge();
			// Filtering runs first, and the selection then resets to row 0.
			InitializeSessionPriseEnCharge(0);
		}

#endregion Modify PriseEnCharge

#region Modify GeographicalSectors
		private void PositionFilterSectors()
		{
			// This restores the sector filter boxes when a filter has been applied and clears them
			// otherwise, mirroring the events version.
			if (((GeographicalSector)Session["GeographicalSectorFilter"]).Flag)
			{
				TxtFilterSectorLabel.Text = ((GeographicalSector)Session["GeographicalSectorFilter"]).Label;
				TxtFilterSectorIMS.Text = ((GeographicalSector)Session["GeographicalSectorFilter"]).IMS;
				TxtFilterSectorETMS.Text = ((GeographicalSector)Session["GeographicalSectorFilter"]).ETMS;
			}
			else
			{
				TxtFilterSectorLabel.Text = "";
				TxtFilterSectorIMS.Text = "";
				TxtFilterSectorETMS.Text = "";
			}
		}

		private void FilterGridViewSectors()
		{
			// Filtering always starts from a fresh load, so earlier sector filters do not
			// compound.
			InitializeSessionListSectors();

			List<GeographicalSector> marray = new List<GeographicalSector> ();
			foreach (GeographicalSector objects in (List<GeographicalSector>)Session["GeographicalSectorList"])
			{
				objects.Flag = true;
				if (Objects.Commun.Commun.IsEquals(TxtFilterSectorLabel,objects.Label))
					objects.Flag = false;
				if (Objects.Commun.Commun.IsEquals(TxtFilterSectorIMS,objects.IMS))
					objects.Flag = false;
				if (Objects.Commun.Commun.IsEquals(TxtFilterSectorETMS,objects.ETMS))
					objects.Flag = false;
				// A sector passes only if the label, IMS and ETMS checks all leave Flag set.
				if (objects.Flag)
					marray.Add (objects);
			}
			((GeographicalSector)Session["GeographicalSectorFilter"]).Flag = true;
			((GeographicalSector)Session["GeographicalSectorFilter"]).Label = TxtFilterSectorLabel.Text;
			((GeographicalSector)Session["GeographicalSectorFilter"]).IMS = TxtFilterSectorIMS.Text;
			((GeographicalSector)Session["GeographicalSectorFilter"]).ETMS = TxtFilterSectorETMS.Text;

			// The filtered subset replaces the session list and is what later sorts reorder.
			Session["GeographicalSectorList"] = marray;

			FillGridViewSectors();
		}

		private void FillGridViewSectors()
		{
			GVGeographicalSectors.DataSource = (List<GeographicalSector>)Session["GeographicalSectorList"];
			GVGeographicalSectors.DataBind();
			InitializeSession((int)Session["GeographicalSectorCurrentIndex"]);

			
			// This marks the Anthem grid to be re-rendered in the callback response.
			GVGeographicalSectors.UpdateAfterCallBack = true;

			if (GVGeographicalSectors.Rows.Count == 0)
				LblStatus.Text = " Page : " + GVGeographicalSectors.PageIndex.ToString() + " / " + GVGeographicalSectors.PageCount.ToString();
			else
				LblStatus.Text = " Page : " + (GVGeographicalSectors.PageIndex + 1).ToString() + " / " + GVGeographicalSectors.PageCount.ToString();

			FillLblCurrentItem();
		}

		private void InitializeSessionListSectors()
		{
			// The sector load is scoped by ReferencementFlag, the intervening key and role, and
			// SectorCode.
			Session["GeographicalSectorList"] = BLL.ProjectManager.VisibilityGeographicalSectors("Intervening", ReferencementFlag, 100, ProjectCode, InterveningKey, InterveningRole, SectorCode,  Profile.Culture);
		}

		/// <summary>
		/// The page index is reapplied only while it is still valid for the rebound grid. Otherwise
		/// the grid's page is stored back to session.
		/// </summary>
		private void InitializeSessionSectors(int value)
		{
			GVGeographicalSectors.SelectedIndex = value;
			Session["GeographicalSectorCurrentIndex"] = value;
			
			if ((int)Session["VisibilitySectorCurrentPageIndex"] < GVGeographicalSectors.PageCount)
				GVGeographicalSectors.PageIndex = (int)Session["VisibilitySectorCurrentPageIndex"];
			else
				Session["VisibilitySectorCurrentPageIndex"] = GVGeographicalSectors.PageIndex;
				
			FillLblCurrentItem();
		}

		protected void GVGeographicalSectors_RowDataBound(object sender, System.Web.UI.WebControls.GridViewRowEventArgs e)
		{
			Objects.Commun.Commun.RowAddAttributes(e,this,this.Page,Profile.Theme);
		}

		protected void GVGeographicalSectors_SelectedIndexChanging(object sender, System.Web.UI.WebControls.GridViewSelectEventArgs e)
		{
			FillGridViewSectors();
			InitializeSessionSectors(e.NewSelectedIndex);
		}

		/// <summary>
		/// Sorting here flips the same shared direction key used by the forms and events grids.
		/// </summary>
		protected void GVGeographicalSectors_Sorting(object sender, System.Web.UI.WebControls.GridViewSortEventArgs e)
		{
			if (Session["RefSortDirection"] == null)
				Session["RefSortDirection"] = System.Web.UI.WebControls.SortDirection.Ascending.ToString();

			if (Session["RefSortDirection"].ToString().Equals(System.Web.UI.WebControls.SortDirection.Ascending.ToString()))
				Session["RefSortDirection"] = System.Web.UI.WebControls.SortDirection.Descending.ToString();
			else
				Session["RefSortDirection"] = System.Web.UI.WebControls.SortDirection.Ascending.ToString();
			Session["SortExpression"] = e.SortExpression;

			((List<GeographicalSector>)Session["GeographicalSectorList"]).Sort(new GeographicalSectorCollection(Session["RefSortDirection"].ToString(),Session["SortExpression"].ToString()));

			FillGridViewSectors();
		}


		protected void ImgBtnSectorFilter1_Click(object sender, System.Web.UI.ImageClickEventArgs e)
		{
			FilterGridViewSectors();
			// The selection resets to the first row after filtering.
			InitializeSessionSectors(0);
		}

#endregion Modify GeographicalSectors

#region Modify Quotas
		private void PositionFilterQuotasPatients()
		{
			// This restores the quota filter boxes when a filter has been applied. The follow-up
			// date box is neither restored nor saved.
			if (((QuotasPatient)Session["QuotasPatientFilter"]).Flag)
			{
				TxtFilterQuotasDoctorName.Text = ((QuotasPatient)Session["QuotasPatientFilter"]).DoctorName;
				TxtFilterQuotasFormLabel.Text = ((QuotasPatient)Session["QuotasPatientFilter"]).FormLabel;
				TxtFilterQuotasOfferedQuantityLabel.Text = ((QuotasPatient)Session["QuotasPatientFilter"]).OfferedQuantityLabel;
			}
			else
			{
				TxtFilterQuotasDoctorName.Text = "";
				TxtFilterQuotasFormLabel.Text = "";
				TxtFilterQuotasOfferedQuantityLabel.Text = "";
			}
		}

		private void FilterGridViewQuotasPatients()
		{
			// Quotas are reloaded for the current project and patient before each filter pass.
			InitializeSessionListQuotasPatients();

			List<QuotasPatient> marray = new List<QuotasPatient> ();
			foreach (QuotasPatient objects in (List<QuotasPatient>)Session["QuotasPatientList"])
			{
				objects.Flag = true;
				if (Objects.Commun.Commun.IsEquals(TxtFilterQuotasDoctorName,objects.DoctorName))
					objects.Flag = false;
				if (Objects.Commun.Commun.IsEquals(TxtFilterQuotasFormLabel,objects.FormLabel))
					objects.Flag = false;
				if (Objects.Commun.Commun.IsEqualsDate(TxtFilterQuotasFollowUpDateLabel,objects.QuotasDateLabel))
					objects.Flag = false;
				if (Objects.Commun.Commun.IsEquals(TxtFilterQuotasOfferedQuantityLabel,objects.OfferedQuantityLabel))
					objects.Flag = false;
				// A quota row is kept only when all four checks leave its Flag set.
				if (objects.Flag)
					marray.Add (objects);
			}
			((QuotasPatient)Session["QuotasPatientFilter"]).Flag = true;
			((QuotasPatient)Session["QuotasPatientFilter"]).DoctorName = TxtFilterQuotasDoctorName.Text;
			((QuotasPatient)Session["QuotasPatientFilter"]).FormLabel = TxtFilterQuotasFormLabel.Text;
			((QuotasPatient)Session["QuotasPatientFilter"]).OfferedQuantityLabel = TxtFilterQuotasOfferedQuantityLabel.Text;

			// The filtered list replaces the session list that the grid binds to.
			Session["QuotasPatientList"] = marray;

			FillGridViewQuotasPatients();
		}

		private void FillGridViewQuotasPatients()
		{
			GVQuotasPatients.DataSource = (List<QuotasPatient>)Session["QuotasPatientList"];
			GVQuotasPatients.DataBind();
			InitializeSession((int)Session["QuotasPatientCurrentIndex"]);

			
			GVQuotasPatients.UpdateAfterCallBack = true;
			// This passes the grid, its filter panel, the date filter box and fixed pixel sizes to
			// the shared scroll helper after each rebind.
			Objects.Commun.Commun.ShowScroll((Anthem.GridView)GVQuotasPatients, System.Web.UI.WebControls.Unit.Pixel(974),PnlQuotasPatientFilter,TxtFilterQuotasFollowUpDateLabel,System.Web.UI.WebControls.Unit.Pixel(117),7); 


			if (GVQuotasPatients.Rows.Count == 0)
				LblStatus.Text = " Page : " + GVQuotasPatients.PageIndex.ToString() + " / " + GVQuotasPatients.PageCount.ToString();
			else
				LblStatus.Text = " Page : " + (GVQuotasPatients.PageIndex + 1).ToString() + " / " + GVQuotasPatients.PageCount.ToString();

			FillLblCurrentItem();
		}

		private void InitializeSessionListQuotasPatients()
		{
			// This loads the quota list by patient code, and both the fill and filter methods read
			// it from this session key.
			Session["QuotasPatientList"] = BLL.ProjectManager.QuotasPatientList("PatientCode", ProjectCode, PatientCode, "",  Profile.Culture);
		}

#endregion Modify Quotas
	}
}
