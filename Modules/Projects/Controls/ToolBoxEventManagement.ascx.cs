/*
 * Manages the manual events of a chosen project inside an Anthem callback user control: a project
 * dropdown drives a header, the actor dropdowns and an event grid, and a small form records a new
 * event. Events are loaded from ProjectManager into Session["EventList"], filtered by the text
 * boxes above the grid, optionally sorted in place, and bound to GVEvents; the selected row index
 * and its EventKey are also kept in session. The filter values live in the Event object held in
 * Session["EventFilter"], which must already exist at first load because it is cast and
 * dereferenced without a null check. Saving inserts an event, after an optional duplicate
 * confirmation, then reloads and refilters the list; exporting hands the current session list and
 * filter values to Edition and opens an options window.
 */
#region NameSpaces

using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using Objects.Commun;
using Objects.Editions;
using Objects.Projects;
using Objects.Users;
using BLL;
using Privetec.Web.Controls;
using AnthemExtensions;
using Anthem;

#endregion

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_ToolBoxEventManagement : UserControl
    {
        /// <summary>
        /// Typed view of the request's profile; its Theme and Culture drive the skins, the resource
        /// lookups and every manager call below.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        #region Properties

        /// <summary>
        /// Key of the selected grid row, kept in session under "Event_EventKey", so any control in
        /// the same session reading that key sees the same value. Returns an empty string when
        /// nothing has been stored.
        /// </summary>
        public string EventKey
        {
            get
            {
                if (HttpContext.Current.Session["Event_EventKey"] != null)
                {
                    return HttpContext.Current.Session["Event_EventKey"].ToString();
                }
                return "";
            }
            set
            {
                HttpContext.Current.Session["Event_EventKey"] = value;
            }
        }

        /// <summary>
        /// Code of the project whose events, actors and patients are loaded; FillDrpProject and
        /// DrpProject_SelectedIndexChanged keep it in step with DrpProject. When unset it is an
        /// empty string, and that is what the manager calls then receive.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (HttpContext.Current.Session["Event_ProjectCode"] != null)
                {
                    return HttpContext.Current.Session["Event_ProjectCode"].ToString();
                }
                return "";
            }
            set
            {
                HttpContext.Current.Session["Event_ProjectCode"] = value;
            }
        }


        /// <summary>
        /// InitializeGlobalisation resets this session flag to false on first load. The stored
        /// object is unboxed to bool, so anything other than a boolean under that key would throw.
        /// </summary>
        public bool IsAuthorized
        {
            get
            {
                if (HttpContext.Current.Session["Event_IsAuthorized"] != null)
                {
                    return (bool)HttpContext.Current.Session["Event_IsAuthorized"];
                }
                return false;
            }
            set
            {
                HttpContext.Current.Session["Event_IsAuthorized"] = value;
            }
        }

        #endregion

        #region Events

        /// <summary>
        /// The first-load branch is ordered: FillDrpProject must run before FillHeader, the actor
        /// fills and FilterGVEvents, because they read DrpProject.SelectedValue or ProjectCode.
        /// FillDrps must come before the actor fills, which use the role dropdowns' selection.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs on every request, postbacks included, before the first-load setup.
            AddSabierToControls();

            if (!IsPostBack)
            {
                Commun.TextBoxFilterDate(TxtFilterEventDate);
                FillDrpProject();
                FillHeader();
                FillDrps();
                FillDrpActor(DrpCallingActor, DrpCallingRole);
                FillDrpActor(DrpConcerningActor, DrpConcerningRole);

                // A new event defaults to the current date and time.
                DTPEventDate.DateValue = DateTime.Now;

                InitializeGlobalisation();
                // Restoring the filter boxes from session first means FilterGVEvents reapplies the
                // filter the user left in place instead of showing the full list.
                PositionFilterGVEvents();
                FilterGVEvents();

                Commun.ApplySkinToCalendar(DTPEventDate, Profile.Theme, Profile.Culture);
            }

            // This call sits outside the first-load branch, so the event dropdown styling is
            // applied again on each postback.
            SetItemsColors();
        }

        /// <summary>
        /// Applies Commun.AddSurvol to the toolbar, navigation and filter image buttons.
        /// </summary>
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnCancel);
            Commun.AddSurvol(ImgBtnSave);
            Commun.AddSurvol(ImgBtnExport);
            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
            Commun.AddSurvol(ImgBtnFilter0);
            Commun.AddSurvol(ImgBtnFilter1);
            Commun.AddSurvol(ImgBtnFilter2);
            Commun.AddSurvol(ImgBtnFilter3);
            Commun.AddSurvol(ImgBtnFilter4);
            Commun.AddSurvol(ImgBtnFilter6);
        }

        #endregion

        #region Methods


        /// <summary>
        /// Sets captions and tooltips from the resource files in the profile culture. Columns 4 to
        /// 11 get localised headers, which LstEventsFilter later reads as export filter captions,
        /// and columns 1 and 2 are hidden. The method ends by resetting IsAuthorized, setting the
        /// Save and Cancel visibility for the selected project, and binding the grid.
        /// </summary>
        private void InitializeGlobalisation()
        {
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            LblResponsible.Text = Resources.Projects.LblProjectManager.Trim() + "&nbsp;: ";
            LblProduct.Text = Resources.Projects.LblProduct + "&nbsp;: ";
            LblLaunchDate.Text = Resources.Projects.LblLaunchDate + "&nbsp;: ";
            LblStatusLabel.Text = Resources.Projects.LblStatus + "&nbsp;: ";

            LblEventDate.Text = Resources.Projects.LblEventDate;
            LblEvent.Text = Resources.Projects.LblEventLabel;
            LblCallingRole.Text = Resources.Projects.LblCallingRole;
            LblCallingActor.Text = Resources.Projects.LblCallingActor;
            LblConcerningRole.Text = Resources.Projects.LblConcerningRole;
            LblConcerningActor.Text = Resources.Projects.LblConcerningActor;
            LblCategory.Text = Resources.Projects.LblCategory;
            LblComment.Text = Resources.Projects.LblComment;

            GVEvents.Columns[4].HeaderText = Resources.Projects.LblEventDate;
            GVEvents.Columns[5].HeaderText = Resources.Projects.LblEventLabel;
            GVEvents.Columns[6].HeaderText = Resources.Projects.LblConcerningRole;
            GVEvents.Columns[7].HeaderText = Resources.Projects.LblConcerningActor;
            GVEvents.Columns[8].HeaderText = Resources.Projects.LblCallingRole;
            GVEvents.Columns[9].HeaderText = Resources.Projects.LblCallingActor;
            GVEvents.Columns[10].HeaderText = Resources.Projects.LblComment;
            GVEvents.Columns[11].HeaderText = Resources.Projects.LblEventType;

            ImgBtnFilter0.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter6.ToolTip = Resources.Commun.LblFilter;

            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
            
            GVEvents.Columns[1].Visible = false;
            GVEvents.Columns[2].Visible = false;

            IsAuthorized = false;
            AuthorizedProjects();
            GVEvents.DataBind();
        }

        private void AuthorizedProjects()
        {
            // Save and Cancel are shown only when Commun.IsUpdatedProject accepts the selected
            // project code; this runs again whenever the project changes.
            if (Commun.IsUpdatedProject(DrpProject.SelectedValue))
            {
                ImgBtnSave.Visible = true;
                ImgBtnCancel.Visible = true;
            }
            else
            {
                ImgBtnSave.Visible = false;
                ImgBtnCancel.Visible = false;
            }
        }

        /// <summary> 
        /// MAJ de GVEvents + sessions
        /// </summary>
        public void FillGVEvents()
        {
            // Binds the list that is currently in session, filtered and possibly sorted, then
            // reapplies the stored selected index so a rebind keeps the same row selected. Both
            // session entries must be present, because unboxing a missing EventCurrentIndex
            // throws.
            GVEvents.DataSource = (List<Event>)HttpContext.Current.Session["EventList"];
            GVEvents.DataBind();

            InitializeSession((int)HttpContext.Current.Session["EventCurrentIndex"]);
            // Tells Anthem to re-render the grid in the callback response.
            GVEvents.UpdateAfterCallBack = true;
        }

        protected void GVEvents_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            // Runs for every row, header and footer included; the Commun helpers add the
            // resource-based tooltips, the row attributes and the image arguments.
            Commun.AddToolTipToRow(e, 0, 2, Resources.Commun.ImgBtnMail, "");
            Commun.AddToolTipToRow(e, 1, 2, Resources.Commun.MnuEdit, Resources.Commun.MnuDelete);
            Commun.RowAddAttributes(e, this, this.Page,Profile.Theme);
            Commun.AddImagesArguments(e);

            if (e.Row.RowType != DataControlRowType.Header
            && e.Row.RowType != DataControlRowType.Footer)
            {
                Anthem.ImageButton ImgBtnMailing = (Anthem.ImageButton)e.Row.FindControl("ImgBtnMailing");
            }
        }

        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // Moves up one row unless the first row is selected or there is no selection (-1).
            // Example: a selected index of 3 becomes 2, and an index of 0 stays as it is.
            if (GVEvents.SelectedIndex != 0
            && GVEvents.SelectedIndex != -1)
            {
                InitializeSession(GVEvents.SelectedIndex - 1);
            }
        }

        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // Moves down one row unless the last row is selected. With no selection (-1) it goes
            // to row 0. With an empty grid, Rows.Count - 1 is -1, which equals the unselected
            // index, so nothing happens.
            if (GVEvents.SelectedIndex != GVEvents.Rows.Count - 1)
            {
                InitializeSession(GVEvents.SelectedIndex + 1);
            }
        }

        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            // Jumps to the last row; for example, with 8 rows the index becomes 7. An empty grid
            // is left alone by the same -1 comparison as in ImgBtnSuiv_Click.
            if (GVEvents.SelectedIndex != GVEvents.Rows.Count - 1)
            {
                InitializeSession(GVEvents.Rows.Count - 1);
            }
        }

        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            // Jumps to row 0 only when a row other than the first is selected.
            if (GVEvents.SelectedIndex != 0
            && GVEvents.SelectedIndex != -1)
            {
                InitializeSession(0);
            }
        }

        private void PositionFilterGVEvents()
        {
            // Expects Session["EventFilter"] to hold an Event, since it is dereferenced without a
            // null check. FilterGVEvents sets its Flag, so once any filtering has run the boxes
            // are refilled from the stored values; before that they are cleared.
            if (((Event)HttpContext.Current.Session["EventFilter"]).Flag)
            {
                TxtFilterEventLabel.Text = ((Event)HttpContext.Current.Session["EventFilter"]).EventLabel;
                TxtFilterEventDate.Text = ((Event)HttpContext.Current.Session["EventFilter"]).TmpEventDateLabel;
                TxtFilterEventModeLabel.Text = ((Event)HttpContext.Current.Session["EventFilter"]).EventModeLabel;
                TxtFilterCallingActorLabel.Text = ((Event)HttpContext.Current.Session["EventFilter"]).CallingName;
                TxtFilterCallingRoleLabel.Text = ((Event)HttpContext.Current.Session["EventFilter"]).CallingRoleLabel;
                TxtFilterConcerningActorLabel.Text = ((Event)HttpContext.Current.Session["EventFilter"]).ConcerningName;
                TxtFilterConcerningRoleLabel.Text = ((Event)HttpContext.Current.Session["EventFilter"]).ConcerningRoleLabel;
                TxtFilterComment.Text = ((Event)HttpContext.Current.Session["EventFilter"]).Comment;
            }
            else
            {
                TxtFilterEventLabel.Text = "";
                TxtFilterEventDate.Text = "";
                TxtFilterEventModeLabel.Text = "";
                TxtFilterCallingActorLabel.Text = "";
                TxtFilterCallingRoleLabel.Text = "";
                TxtFilterConcerningActorLabel.Text = "";
                TxtFilterConcerningRoleLabel.Text = "";
                TxtFilterComment.Text = "";
            }
        }

        /// <summary>
        /// Filtre la gridview en fonction du choix de l'utilisateur
        /// flag=true ==> conforme à la valeur recherchée
        /// flag=false ==> pas conforme à la recherche (doit être cahché de la gridview)
        /// </summary>
        private void FilterGVEvents()
        {
            // Always starts again from a freshly loaded list, so each filter applies to everything
            // ProjectManager returns for ProjectCode rather than narrowing the list filtered last
            // time, and any earlier sort order is lost. After the loop the current box values are
            // saved into the session filter with Flag true, which PositionFilterGVEvents uses to
            // restore them.
            InitializeSessionList();

            List<Event> LstTmpData = new List<Event>();

            foreach (Event Itm in (List<Event>)HttpContext.Current.Session["EventList"])
            {
                // Flag serves as the keep marker. Each item starts as kept, and any one of the
                // eight Commun comparisons returning true drops it, so an item must pass every
                // filter to stay.
                Itm.Flag = true;

                //FILTRAGE DE LA DATE 
                if (Commun.IsEqualsDate(TxtFilterEventDate, Itm.EventDateLabel))
                {
                    Itm.Flag = false;
                }

                if (Commun.IsEquals(TxtFilterEventLabel, Itm.EventLabel)) { Itm.Flag = false; }
                if (Commun.IsEquals(TxtFilterEventModeLabel, Itm.EventModeLabel)) { Itm.Flag = false; }
                if (Commun.IsEquals(TxtFilterCallingActorLabel, Itm.CallingName)) { Itm.Flag = false; }
                if (Commun.IsEquals(TxtFilterCallingRoleLabel, Itm.CallingRoleLabel)) { Itm.Flag = false; }
                if (Commun.IsEquals(TxtFilterConcerningRoleLabel, Itm.ConcerningRoleLabel)) { Itm.Flag = false; }
                if (Commun.IsEquals(TxtFilterConcerningActorLabel, Itm.ConcerningName)) { Itm.Flag = false; }
                if (Commun.IsEquals(TxtFilterComment, Itm.Comment)) { Itm.Flag = false; }

                if (Itm.Flag)
                {
                    LstTmpData.Add(Itm);
                }
            }

            ((Event)HttpContext.Current.Session["EventFilter"]).Flag = true;
            ((Event)HttpContext.Current.Session["EventFilter"]).EventLabel = TxtFilterEventLabel.Text;
            ((Event)HttpContext.Current.Session["EventFilter"]).TmpEventDateLabel = TxtFilterEventDate.Text;
            ((Event)HttpContext.Current.Session["EventFilter"]).EventModeLabel = TxtFilterEventModeLabel.Text;
            ((Event)HttpContext.Current.Session["EventFilter"]).CallingRoleLabel = TxtFilterCallingRoleLabel.Text;
            ((Event)HttpContext.Current.Session["EventFilter"]).CallingName = TxtFilterCallingActorLabel.Text;
            ((Event)HttpContext.Current.Session["EventFilter"]).ConcerningRoleLabel = TxtFilterConcerningRoleLabel.Text;
            ((Event)HttpContext.Current.Session["EventFilter"]).ConcerningName = TxtFilterConcerningActorLabel.Text;
            ((Event)HttpContext.Current.Session["EventFilter"]).Comment = TxtFilterComment.Text;

            // The filtered list replaces the full list in session; sorting, navigation, export and
            // FillGVEvents all work on this replaced list.
            HttpContext.Current.Session["EventList"] = LstTmpData;
            FillGVEvents();
        }

        protected void GVEvents_Sorting(object sender, GridViewSortEventArgs e)
        {
            // One direction is stored for the whole grid and flipped on every sort click, whatever
            // the column. The first click finds no value, seeds Ascending and flips it at once, so
            // the first sort is descending, and a click on a second column then sorts that column
            // ascending.
            if (Session["RefSortDirection"] == null)
            {
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            }

            if (Session["RefSortDirection"].ToString().Equals(SortDirection.Ascending.ToString()))
            {
                Session["RefSortDirection"] = SortDirection.Descending.ToString();
            }
            else
            {
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            }

            // The session list is sorted in place with an EventCollection comparer built from the
            // direction and the expression. The order therefore survives later rebinds until the
            // next filtering reloads the list.
            Session["SortExpression"] = e.SortExpression;
            ((List<Event>)HttpContext.Current.Session["EventList"]).Sort(new EventCollection(Session["RefSortDirection"].ToString(), Session["SortExpression"].ToString()));

            FillGVEvents();
        }


        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            // Export uses the current session list, so it reflects the active filter and sort. The
            // data fields and the filter captions follow the same column order, 4 to 9.
            List<EditionData> LstTmpDataEdition = new List<EditionData>();
            LstTmpDataEdition = EventsListEdition((List<Event>)HttpContext.Current.Session["EventList"]);

            List<EditionFilter> LstTmpFilterEdition = new List<EditionFilter>();
            LstTmpFilterEdition = LstEventsFilter();

            Edition.InitDataExport(GetTitle(), LstTmpDataEdition, LstTmpFilterEdition, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            // The grid control itself is stored in session next to the export data.
            Session["GridView"] = GVEvents;

            // The options window opens only when there is something to export; otherwise a
            // resource message is shown. The window path is built from Session["SitePath"], which
            // must be set.
            if (LstTmpDataEdition.Count != 0)
            {
                Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option',"
                    + "'left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            else
            {
                MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }

        private string GetFileName()
        {
            // Clears the user's temporary files before naming the new export. The name is the user
            // name, an underscore, and the page title from two characters after its last colon.
            // Example: in "Projects : Events" the colon is at index 9, so the substring starts at
            // 11 and gives "Events". Without a colon, LastIndexOf returns -1 and only the first
            // character is dropped; a colon as the last character makes Substring throw.
            Commun.ClearTemp(Page.User.Identity.Name);
            return Page.User.Identity.Name + "_" + Page.Title.Substring(this.Page.Title.LastIndexOf(':') + 2);
        }

        private string GetPath()
        {
            // Maps EventList.rpt under the site path to a physical file path.
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/EventList.rpt");
        }

        private string GetTitle()
        {
            // The reference key is Commun.EVENTMANAGERTREAT followed by "01". Its label among the
            // SIMEDITION references, in the profile culture, becomes the title with " : "
            // appended.
            string fonction = Commun.EVENTMANAGERTREAT + "01";
            return CommunManager.ReferencesGetLabel("KeyCode", fonction, "SIMEDITION", Profile.Culture) + " : ";
        }

        /// <summary>
        /// retourne la liste des filtres utilisés dans la gridview des évènements
        /// </summary>
        private List<EditionFilter> LstEventsFilter()
        {
            // Six filters, each pairing a column header with its filter box, in the same order as
            // DataField1 to DataField6 in EventsListEdition. The event-mode and comment filter
            // boxes are not part of this list.
            List<EditionFilter> LstTmpFilter = new List<EditionFilter>();

            LstTmpFilter.Add(new EditionFilter(GVEvents.Columns[4].HeaderText, TxtFilterEventDate.Text));
            LstTmpFilter.Add(new EditionFilter(GVEvents.Columns[5].HeaderText, TxtFilterEventLabel.Text));
            LstTmpFilter.Add(new EditionFilter(GVEvents.Columns[6].HeaderText, TxtFilterConcerningRoleLabel.Text));
            LstTmpFilter.Add(new EditionFilter(GVEvents.Columns[7].HeaderText, TxtFilterConcerningActorLabel.Text));
            LstTmpFilter.Add(new EditionFilter(GVEvents.Columns[8].HeaderText, TxtFilterCallingRoleLabel.Text));
            LstTmpFilter.Add(new EditionFilter(GVEvents.Columns[9].HeaderText, TxtFilterCallingActorLabel.Text));

            return LstTmpFilter;
        }

        /// <summary>
        /// Fonction appelée uniquement pour les editions
        /// Conversion de la liste des Evènements en liste d'objet EditionData
        /// </summary>
        /// <param name="lstData">liste d'objets Projects.Event</param>
        public List<EditionData> EventsListEdition(List<Event> lstData)
        {
            // Copies six display fields of each event into DataField1 to DataField6 and the
            // profile theme into DataField10; an empty input gives an empty list.
            List<EditionData> LstTmp = new List<EditionData>();

            foreach (Event Itm in lstData)
            {
                EditionData ObjTmp = new EditionData();

                ObjTmp.DataField1 = Itm.EventDateLabel;
                ObjTmp.DataField2 = Itm.EventLabel;
                ObjTmp.DataField3 = Itm.ConcerningRoleLabel;
                ObjTmp.DataField4 = Itm.ConcerningName;
                ObjTmp.DataField5 = Itm.CallingRoleLabel;
                ObjTmp.DataField6 = Itm.CallingName;

                ObjTmp.DataField10 = Profile.Theme;

                LstTmp.Add(ObjTmp);
            }
            return LstTmp;
        }

        /// <summary>
        /// passage par session de la sélection
        /// </summary>
        private void InitializeSession(int value)
        {
            // The index is stored in session so FillGVEvents can reselect it after any rebind.
            // EventKey becomes the selected row's EventKey data key, or an empty string when the
            // grid reports no selected key, as after selecting -1.
            GVEvents.SelectedIndex = value;
            HttpContext.Current.Session["EventCurrentIndex"] = value;
            if (GVEvents.SelectedDataKey != null)
            {
                this.EventKey = GVEvents.SelectedDataKey["EventKey"].ToString();
            }
            else
            {
                this.EventKey = "";
            }
            GVEvents.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Redéfinit la liste des évènements
        /// </summary>
        private void InitializeSessionList()
        {
            // The list is requested with the "ManuelOnlyOpened" selector and the "MANUEL" mode
            // code for ProjectCode, the current time and the profile culture. "MANUEL" is the same
            // mode code that SaveEvent gives new events.
            HttpContext.Current.Session["EventList"] = ProjectManager.EventsList("ManuelOnlyOpened", ProjectCode, "", "MANUEL", "", "", "", "", DateTime.Now, "", "", "", Profile.Culture);
        }

        /// <summary>
        /// Prévue pour affichage de la liste des filtres utilisés
        /// </summary>
        private string GetFilterLabel()
        {
            return "";
        }

        /// <summary>
        /// Prévue pour affichage de la liste des filtres utilisés
        /// </summary>
        private string GetFilterLabelForPDF()
        {
            return "";
        }

        #endregion

        protected void GVEvents_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // Rebinds from the session list first, which reapplies the old stored index, and only
            // then applies the new index, so the new index is the one saved to session and
            // EventKey.
            FillGVEvents();
            InitializeSession(e.NewSelectedIndex);
        }

        protected void Row_Mailing(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton clickedButton = (Anthem.ImageButton)sender;

            // Reacts only to clicks within 15 pixels of the image's top-left corner on both axes.
            // The row index comes from the button's CommandArgument, so that argument must be
            // numeric. InitializeSession runs before FillGVEvents so the rebind reselects the
            // clicked row. The mailto link that opens has blank CC, BCC and body fields.
            if (e.X < 15 && e.Y < 15 && clickedButton != null)
            {
                InitializeSession(Convert.ToInt32(clickedButton.CommandArgument));

                FillGVEvents();

                string Subject = "Help BELVONIA";
                string mailtoText = "mailto:?CC=" + " " + "&BCC=" + " " + "&Subject=" + Subject + "&Body=" + " ";
                Manager.AddScriptForClientSideEval(string.Format("window.open (\"" + mailtoText + " \");"));
            }
        }

        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            // Filtering keeps the previously stored index through FillGVEvents, and the next call
            // moves the selection back to the first row of the filtered result.
            FilterGVEvents();
            InitializeSession(0);
        }

        /// <summary>
        /// Fonction de remplissage du drop down list des projets
        /// </summary>
        private void FillDrpProject()
        {
            // Lists every project, sorted. Commun.GetProjectValue then sets the dropdown's
            // selection, and ProjectCode is copied from it so the later steps of the load use the
            // same project.
            List<Project> LstTmpProject = new List<Project>();
            LstTmpProject = ProjectManager.ProjectsList("All", "", "", "", Profile.Culture);

            DrpProject.Items.Clear();
            foreach (Project ObjProject in LstTmpProject)
            {
                DrpProject.Items.Add(new ListItem(ObjProject.ProjectLabel, ObjProject.ProjectCode));
            }

            Commun.SortDrp(DrpProject, true);

            Commun.GetProjectValue(DrpProject);
            ProjectCode = DrpProject.SelectedValue;
        }

        /// <summary>
        /// Evenement différence sélection du drop down list des projets
        /// </summary>
        protected void DrpProject_SelectedIndexChanged(object sender, EventArgs e)
        {
            // ProjectCode must change first because the filtering reload reads it. The filter
            // boxes are refilled from the stored session filter before the list is refiltered for
            // the new project, and the Save and Cancel visibility is recomputed last.
            ProjectCode = DrpProject.SelectedValue;
            FillHeader();
            Commun.SetProjectValue(DrpProject.SelectedValue);
            PositionFilterGVEvents();
            FilterGVEvents();
            AuthorizedProjects();
        }

        /// <summary>
        /// Remplissage des labels et image en fonction du projet courant
        /// </summary>
        private void FillHeader()
        {
            // Loads the selected project and shows its image, product, manager, launch date and
            // status; the image URL carries the project and product codes as query parameters.
            // Each control is flagged so that an Anthem callback refreshes it.
            Project selectedProject = new Project();
            selectedProject = ProjectManager.ProjectsGet("ProjectCode", DrpProject.SelectedValue, "", Profile.Culture);

            ImgProject.ImageUrl = "~/Modules/Commun/WebUI/ParameterPhoto.aspx?NumTraitement=ImgProject&ProjectCode=" + selectedProject.ProjectCode + "&ProductCode=" + selectedProject.ProductCode;
            LblDataProduct.Text = selectedProject.ProductLabel;
            LblDataResponsible.Text = selectedProject.ProjectManagerFullName;
            LblDataLaunchDate.Text = selectedProject.LaunchDate.ToShortDateString();
            LblDataStatusLabel.Text = selectedProject.StatusLabel;

            LblDataProduct.UpdateAfterCallBack = true;
            LblDataResponsible.UpdateAfterCallBack = true;
            LblDataLaunchDate.UpdateAfterCallBack = true;
            LblDataStatusLabel.UpdateAfterCallBack = true;
            ImgProject.UpdateAfterCallBack = true;
        }

        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            // Closes the browser window by writing a script into the response.
            Response.Write("<body><script>window.close();</script></body>");
        }

        private void SaveEvent()
        {
            // Builds the event from the form: the key comes from the EVENTKEY counter, the mode is
            // "MANUEL", the status is "00", and the calling actor also serves as DataLink.
            // Convert.ToDateTime parses the picker text, which ImgBtnSave_Click has already
            // checked with Commun.IsDate. After the insert, the filter boxes are restored from
            // session and the list is reloaded so the grid shows the new data.
            Event ObjTmpEvent = new Event();

            ObjTmpEvent.EventKey = CommunManager.CountersAllocNum("EVENTKEY").ToString();
            ObjTmpEvent.ProjectCode = DrpProject.SelectedValue;
            ObjTmpEvent.EventCode = DrpEvent.SelectedValue;
            ObjTmpEvent.EventModeCode = "MANUEL";
            ObjTmpEvent.CallingRoleCode = DrpCallingRole.SelectedValue;
            ObjTmpEvent.CallingKey = DrpCallingActor.SelectedValue;
            ObjTmpEvent.ConcerningRoleCode = DrpConcerningRole.SelectedValue;
            ObjTmpEvent.ConcerningKey = DrpConcerningActor.SelectedValue;
            ObjTmpEvent.EventDate = Convert.ToDateTime(DTPEventDate.TextValue);
            ObjTmpEvent.CategoryCode = DrpCategory.SelectedValue;
            ObjTmpEvent.Comment = TxtComment.Text;
            ObjTmpEvent.KeyWord = "OTHER";
            ObjTmpEvent.DataLink = DrpCallingActor.SelectedValue;
            ObjTmpEvent.StatusCode = "00";
            ObjTmpEvent.CreatedBy = Page.User.Identity.Name;
            ObjTmpEvent.ModifiedBy = Page.User.Identity.Name;
            ObjTmpEvent.CreatedDate = System.DateTime.Now;
            ObjTmpEvent.ModifiedDate = System.DateTime.Now;
            ObjTmpEvent.LastUpdate = System.DateTime.Now;

            ProjectManager.EventsInsert("Insert", ObjTmpEvent);

            PositionFilterGVEvents();
            FilterGVEvents();
        }

        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {

            //Verification de la date
            if (!Commun.IsDate(DTPEventDate.TextValue))
            {
                //formata de date incorrecte
                return;
            }

            // A date text that Commun.IsDate rejects returns before this point without any
            // message. The duplicate check sends one hyphen-joined string: project, event, calling
            // role and actor, concerning role and actor, and comment, then day, month and year
            // without padding, so day 5 of month 3 gives "-5-3-". When EventsCount reports a
            // match, SaveEvent is passed as a delegate to MessageManager.ConfirmPost and runs only
            // if the user confirms; otherwise it runs at once.
            if (ProjectManager.EventsCount("Label", DrpProject.SelectedValue + "-" +
                                    DrpEvent.SelectedValue + "-" +
                                    DrpCallingRole.SelectedValue + "-" +
                                    DrpCallingActor.SelectedValue + "-" +
                                    DrpConcerningRole.SelectedValue + "-" +
                                    DrpConcerningActor.SelectedValue + "-" +
                                    TxtComment.Text + "-" +
                                    DTPEventDate.DateValue.Day.ToString() + "-" +
                                    DTPEventDate.DateValue.Month.ToString() + "-" +
                                    DTPEventDate.DateValue.Year.ToString()))
            {
                BLL.Delegate d = new BLL.Delegate(SaveEvent);
                MessageManager.ConfirmPost(Resources.Messages.MsgExistSameEvent, d);
            }
            else
            {
                SaveEvent();
            }

        }

        /// <summary>
        /// Evenement changement acteur appelant
        /// </summary>
        protected void DrpCallingRole_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Refills the calling actors for the newly selected role.
            FillDrpActor(DrpCallingActor, DrpCallingRole);
        }

        /// <summary>
        /// Evenement changement acteur concerné
        /// </summary>
        protected void DrpConcerningRole_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Refills the concerned actors for the newly selected role.
            FillDrpActor(DrpConcerningActor, DrpConcerningRole);
        }


        /// <summary>
        /// Remplissage des differentes Drops Downs List
        /// </summary>
        private void FillDrps()
        {
            // Event types come from Commun.FillDrpReferenciel, while categories and both role
            // lists come from Commun.FillDrp in the profile culture; all four lists are sorted. An
            // empty event list gets a blank item valued "EMPTY" before Commun.AddItemToDrp adds
            // its "M" item, so the dropdown always has a first item for
            // DrpEvent_SelectedIndexChanged to fall back to.
            Commun.FillDrpReferenciel("EVENT", DrpEvent);
            Commun.FillDrp("CATEGORY", DrpCategory, Profile.Culture);
            Commun.FillDrp("ROLE", DrpCallingRole, Profile.Culture);
            Commun.FillDrp("ROLE", DrpConcerningRole, Profile.Culture);

            Commun.SortDrp(DrpCallingRole, true);
            Commun.SortDrp(DrpConcerningRole, true);
            Commun.SortDrp(DrpEvent, true);
            Commun.SortDrp(DrpCategory, true);

            if (DrpEvent.Items.Count == 0)
            {
                DrpEvent.Items.Add(new ListItem("", "EMPTY"));
            }
            Commun.AddItemToDrp(DrpEvent, "M");
        }

        /// <summary>
        /// Rempissage d'un drop down list en fonction du projet courant et du rôle sélectionné
        /// </summary>
        /// <param name="DrpActor">drop down list acteur</param>
        /// <param name="DrpRole">drop down list rôle</param>
        private void FillDrpActor(Anthem.DropDownList DrpActor, Anthem.DropDownList DrpRole)
        {
            // Clears and refills an actor dropdown for ProjectCode and the role selected in
            // DrpRole. For the role value "5" the entries come from the project's patient list
            // instead of the project actors, and a patient's names appear next to the code only
            // when the current user's AccesCode is "1". FindByValue skips repeated codes, so an
            // actor listed twice appears once. The result is sorted and flagged for Anthem
            // refresh.
            DrpActor.Items.Clear();

            List<ProjectActor> lstTmpProjectActor = new List<ProjectActor>();
            List<Patient> lstTmpPatients = new List<Patient>();
            User currentUser = new User();

            //Récupération des informations de l'utilisateur connecté

            currentUser = UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);

            lstTmpProjectActor = ProjectManager.ProjectActorList("Role", ProjectCode, "", DrpRole.SelectedValue, Profile.Culture);

            if (DrpRole.SelectedValue != "5")
            {
                foreach (ProjectActor itm in lstTmpProjectActor)
                {
                    if (DrpActor.Items.FindByValue(itm.Actor) == null)
                    {
                        DrpActor.Items.Add(new ListItem(itm.ActorName, itm.Actor));
                    }
                }
            }
            else
            {
                lstTmpPatients = ProjectManager.PatientList("ProjectCode", ProjectCode, Profile.Culture);

                foreach (Patient itm in lstTmpPatients)
                {
                    if (DrpActor.Items.FindByValue(itm.PatientCode) == null)
                    {
                        if (currentUser.AccesCode == "1")
                        {
                            DrpActor.Items.Add(new ListItem(itm.PatientCode + " ( " + itm.FirstName + " " + itm.Name + " ) ", itm.PatientCode));
                        }
                        else
                        {
                            DrpActor.Items.Add(new ListItem(itm.PatientCode, itm.PatientCode));
                        }
                    }
                }

            }
            Commun.SortDrp(DrpActor, true);
            DrpActor.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Mise en forme de la liste déroulante des évènements
        /// </summary>
        private void SetItemsColors()
        {
            // Applies Commun.SetItemColor to the event dropdown for the profile theme.
            Commun.SetItemColor(DrpEvent, Profile.Theme);
        }

        /// <summary>
        /// Evenement associé à la saisie d'un nouvel évènement
        /// </summary>
        protected void DrpEvent_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Only the "NEW" value triggers an action: it sets P_KeyWord to "EVENT" in session and
            // opens the ReferencielNew window. It then moves the selection back to the first item,
            // so "NEW" is never left as the chosen event type. Other values do nothing here.
            switch (DrpEvent.SelectedValue)
            {
                case "NEW":
                    Session["P_KeyWord"] = "EVENT";
                    Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/ReferencielNew.aspx\",'AddReferenciel',"
                        + "'left=300,top=150,width=323,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
                    DrpEvent.SelectedValue = DrpEvent.Items[0].Value;
                    PnlNew.UpdateAfterCallBack = true;
                    break;
            }
        }
    }
  
}
