using System;
using System.Web.UI.WebControls;

namespace Modules.Projects.Controls
{
    /// <summary>
    /// User control that is also the IPartageEventKey provider: its EventKey property exposes the
    /// selected event's key to connected web parts.
    /// </summary>
    public class Modules_Projects_Controls_EventList : System.Web.UI.UserControl, Objects.Projects.IPartageEventKey
    {
        #region Contrôles
        /// <summary>
        /// Image buttons for export and navigation: first page, previous page, previous row, next
        /// row, next page and last page. AddSabierToControls hooks all of them on every request.
        /// </summary>
        protected Anthem.ImageButton ImgBtnExport;
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnPrés;
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.ImageButton ImgBtnNextPage;
        protected Anthem.ImageButton ImgBtnFin;
        /// <summary>
        /// LblStatus holds the "Page : n / m" text and LblNbrItem the current item out of the view
        /// count; FillLblCurrentItem writes both.
        /// </summary>
        protected Anthem.Label LblStatus;
        protected Anthem.Label LblSeparator;
        protected Anthem.Label LblNbrItem;
        /// <summary>
        /// Items are addressed by index 0 to 2. The selected value is compared with "ALL" and
        /// "MANUEL", and any other value loads automatic events. The choice is kept in
        /// Session["C_EventType"].
        /// </summary>
        protected Anthem.RadioButtonList RbtEventType;
        /// <summary>
        /// When checked, InitializeSessionList appends "OnlyOpened" to the list mode it requests.
        /// </summary>
        protected Anthem.CheckBox ChkStatus;
        /// <summary>
        /// Command menu built by FillMenu; its sub-item command names drive MEvents_MenuItemClick.
        /// </summary>
        protected skmMenu.Menu MEvents;
        protected Anthem.Panel PnlMenu;
        /// <summary>
        /// Each FilterTextBox holds one column's quick-filter text. PrdicateFilter tests events
        /// against it, FilterGVEvents saves it into the session filter object, and
        /// PositionFilterGVEvents writes it back after reloads.
        /// </summary>
        protected AnthemExtensions.FilterTextBox TxtFilterStatus;
        protected Anthem.ImageButton ImgBtnFilter0;
        protected AnthemExtensions.FilterTextBox TxtFilterEventDate;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterEventLabel;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterConcerningRoleLabel;
        protected Anthem.ImageButton ImgBtnFilter5;
        protected AnthemExtensions.FilterTextBox TxtFilterConcerningActorLabel;
        protected Anthem.ImageButton ImgBtnFilter6;
        protected AnthemExtensions.FilterTextBox TxtFilterCallingRoleLabel;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected AnthemExtensions.FilterTextBox TxtFilterCallingActorLabel;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected AnthemExtensions.FilterTextBox TxtFilterComment;
        protected Anthem.ImageButton ImgBtnFilter8;
        protected AnthemExtensions.FilterTextBox TxtFilterEventModeLabel;
        protected Anthem.ImageButton ImgBtnFilter9;
        protected Anthem.Panel PnllProjectFilter;
        /// <summary>
        /// Columns 0 to 3 hold row actions whose visibility encodes update rights; columns 5 to 13
        /// are data columns whose headers are set by index.
        /// </summary>
        protected AnthemExtensions.GridView GVEvents;
        #endregion

        #region Objets
        /// <summary>
        /// Typed view of the current profile; its Theme and Culture build image paths and choose
        /// resource and reference labels.
        /// </summary>
        protected ProfileCommon Profile 
        {
            get 
            {
                return (ProfileCommon)this.Context.Profile;
            }  
        }
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }
        #endregion

        #region Propriétés

        //Liste représentant la vue courante des évènements
        public System.Collections.Generic.List<Objects.Projects.Event> CurrentViewList
        {
            // Never returns null. When the session slot is empty, or was set to null, an empty
            // list is created and stored first, so SortData, FindIndex and the row lookups can use
            // the result directly.
            get
            {
                if (Session["EventCurrentViewList"] != null)
                {
                    return (System.Collections.Generic.List<Objects.Projects.Event>)Session["EventCurrentViewList"];
                }
                else
                {
                    Session["EventCurrentViewList"] = new System.Collections.Generic.List<Objects.Projects.Event>();
                    return (System.Collections.Generic.List<Objects.Projects.Event>)Session["EventCurrentViewList"];
                }
            }
            // FilterGVEvents assigns the filtered result here; it is the data source for BindData,
            // the export and the row lookups.
            set
            {
                Session["EventCurrentViewList"] = value;
            }
        }

        /// <summary>
        /// Session flag for Row_Mailing's two-click handshake; the getter yields true only when a
        /// stored value exists and is true.
        /// </summary>
        public bool IsFirstMail
        {
            get
            {
                if ((Session["C_IsFirstMail"] != null) && ((bool)Session["C_IsFirstMail"]))
                {
                    return (bool)Session["C_IsFirstMail"];
                }
                return false;
            }
            set
            {
                Session["C_IsFirstMail"] = value;
            }
        }
        /// <summary>
        /// Written by InitializeGlobalisation from the user's UPDATE authorization and read by
        /// FillMenu and AuthorizedData, so it must be computed before they run. An absent value
        /// reads as false.
        /// </summary>
        public bool IsAuthorized
        {
            get
            {
                if ((Session["C_IsAuthorized"] != null) && ((bool)Session["C_IsAuthorized"]))
                {
                    return (bool)Session["C_IsAuthorized"];
                }
                return false;
            }
            set
            {
                Session["C_IsAuthorized"] = value;
            }
        }
        /// <summary>
        /// Empty string when unset. Consommation compares against this value to decide whether the
        /// incoming project is new.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (Session["C_ProjectCode"] != null)
                {
                    return Session["C_ProjectCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["C_ProjectCode"] = value;
            }
        }
        /// <summary>
        /// Status of the selected row, copied by InitializeSession from the grid's data keys. The
        /// edit and close handlers branch on "00" and "01".
        /// </summary>
        public string StatusCode
        {
            get
            {
                if (Session["C_StatusCode"] != null)
                {
                    return Session["C_StatusCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["C_StatusCode"] = value;
            }
        }
        /// <summary>
        /// String view of the same Session["C_EventType"] key that the radio list and checkbox
        /// handlers write.
        /// </summary>
        public string EventType
        {
            get
            {
                if (Session["C_EventType"] != null)
                {
                    return Session["C_EventType"].ToString();
                }
                return "";
            }
            set
            {
                Session["C_EventType"] = value;
            }
        }
        /// <summary>
        /// Label of the selected event; it replaces the "#1" placeholder in the delete confirmation
        /// text.
        /// </summary>
        public string EventLabel
        {
            get
            {
                if (Session["C_EventLabel"] != null)
                {
                    return Session["C_EventLabel"].ToString();
                }
                return "";
            }
            set
            {
                Session["C_EventLabel"] = value;
            }
        }
        #endregion
 
        #region Initialisation PartageProjectCode :

        //Transfert de la clé de l'évènement sélectionné vers les contrôles autorisés.
        public string EventKey
        {
            // Stored under its own session key so consumers of IPartageEventKey see the current
            // selection. PrdicateKey also uses it to find the same event again after sorts,
            // filters and reloads. Empty string when unset.
            get
            {
                if (Session["EventSelectedEventKey"] != null)
                {
                    return Session["EventSelectedEventKey"].ToString();
                }
                return "";
            }
            set
            {
                Session["EventSelectedEventKey"] = value;
            }
        }
        /// <summary>
        /// Provider side of the connection named FournisseurConsommateur. It returns the control
        /// itself, so consumers read EventKey through the live property.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionProvider("FournisseurConsommateur")]
        public Objects.Projects.IPartageEventKey IPartageEventKey()
        {
            return this;
        }
        /// <summary>
        /// Consumer side of the same connection; it receives the project code from the connected
        /// provider.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Projects.IPartageProjectCode c)
        {
            // Reloads only when the incoming project code differs from the stored one, so repeated
            // connection calls for the same project do nothing.
            if (ProjectCode != c.ProjectCode)
            {
                if (Session["C_EventType"] != null)
                {
                    // The saved event type goes back into the radio list before
                    // InitializeGlobalisation and FillMenu read its value.
                    RbtEventType.SelectedValue = Session["C_EventType"].ToString();
                }
                ProjectCode = c.ProjectCode;
                // Order matters: InitializeGlobalisation sets IsAuthorized before FillMenu reads
                // it, the list is loaded before filtering, and the saved filter texts are put back
                // into the boxes before FilterGVEvents reads them. AuthorizedData runs last so its
                // column visibility is the one that stands.
                InitializeGlobalisation();
                FillMenu();
                InitializeSessionList();
                PositionFilterGVEvents();
                FilterGVEvents();
                AuthorizedData();
            }
        }
        #endregion

        #region Chargement

        //Chargement des données de la grille
        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs on every request, postbacks included, before the first-load branch.
            AddSabierToControls();
            // Only the first load builds the grid; later requests rely on the session state and
            // the event handlers.
            if (!IsPostBack)
            {
                if (Session["C_EventType"] != null)
                {
                    RbtEventType.SelectedValue = Session["C_EventType"].ToString();
                }
                Objects.Commun.Commun.TextBoxFilterDate(TxtFilterEventDate);
                // Page size comes from the parameter with code "03". Convert.ToInt32 throws if
                // that value is not an integer. It is set before FillGVEvents so SetNewIndexs
                // divides by the real page size.
                GVEvents.PageSize = System.Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                InitializeGlobalisation();
                FillMenu();
                InitializeSessionList();
                PositionFilterGVEvents();
                FilterGVEvents();
                AuthorizedData();
            }
        }
        #endregion

        #region AddSabierToControls
        //
        // Add Sabier trap for Anthem control
        //
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter0);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter2);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter3);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter4);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter5);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter6);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter8);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter9);
        }

        #endregion

        #region Globalisation

        //Initialisation de la globalisation
        private void InitializeGlobalisation()
        {
            //chkStatus
            ChkStatus.Text = Resources.Projects.LblOnlyOpened;
            //Commande
            GVEvents.Columns[5].HeaderText = Resources.Projects.LblStatus;
            GVEvents.Columns[6].HeaderText = Resources.Projects.LblEventDate;
            GVEvents.Columns[7].HeaderText = Resources.Projects.LblEventLabel;
            // Headers are assigned by column position, so the data columns must keep this order in
            // the markup; LstEventsFilter later reuses headers 6 to 13 as export filter labels.
            GVEvents.Columns[8].HeaderText = Resources.Projects.LblConcerningRole;
            GVEvents.Columns[9].HeaderText = Resources.Projects.LblConcerningActor;
            GVEvents.Columns[10].HeaderText = Resources.Projects.LblCallingRole;
            GVEvents.Columns[11].HeaderText = Resources.Projects.LblCallingActor;
            GVEvents.Columns[12].HeaderText = Resources.Projects.LblComment;
            GVEvents.Columns[13].HeaderText = Resources.Projects.LblEventType;
            // Only the item texts are localized; the values compared elsewhere ("ALL", "MANUEL")
            // come from the markup.
            RbtEventType.Items[0].Text = Resources.Projects.LblAll;
            RbtEventType.Items[1].Text = Resources.Projects.LblEventManuel;
            RbtEventType.Items[2].Text = Resources.Projects.LblEventAuto;
            // All nine filter buttons share one tooltip.
            ImgBtnFilter0.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter6.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter8.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter9.ToolTip = Resources.Commun.LblFilter;
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

            //Gestion des droits d'accès en mise à jour
            GVEvents.Columns[0].Visible = true;
            // Resets to the read-only layout first: only column 0 stays visible until an UPDATE
            // authorization is found.
            GVEvents.Columns[1].Visible = false;
            GVEvents.Columns[2].Visible = false;
            GVEvents.Columns[3].Visible = false;

            //Application des règles de traitement lié au métier
            System.Collections.Generic.List<Objects.Users.TreatmentAuthorization> lst = new System.Collections.Generic.List<Objects.Users.TreatmentAuthorization>();
            // Authorizations for the current user on EVENTMANAGERTREAT, with labels in the profile
            // culture.
            lst = BLL.UserManager.TreatmentAuthorizationList("UserTreat", this.Page.User.Identity.Name, Objects.Commun.Commun.EVENTMANAGERTREAT, Profile.Culture);

            // Cleared before the loop so a stored true from an earlier request cannot survive when
            // the list no longer grants UPDATE.
            IsAuthorized = false;
            foreach (Objects.Users.TreatmentAuthorization item in lst)
            {
                // Any item with code UPDATE shows column 3 and sets IsAuthorized. Columns 1 and 2
                // appear only when the manual type is selected, so an authorized user viewing all
                // or automatic events gets column 3 alone. Duplicate UPDATE items repeat the same
                // assignments.
                if (item.AuthorizationCode == "UPDATE")
                {
                        if (RbtEventType.SelectedValue == "MANUEL")
                    {
                        GVEvents.Columns[1].Visible = true;
                        GVEvents.Columns[2].Visible = true;
                    }
                        GVEvents.Columns[3].Visible = true;
                        IsAuthorized = true;
                }
             }
            GVEvents.DataBind();
        }

        #endregion

        #region Menu
        //Remplit le menu des commandes
        private void FillMenu()
        {
            // Cleared first because FillMenu runs on every reload and would otherwise append a
            // second set of items.
            MEvents.Items.Clear();
            Objects.Commun.Commun.SetStyleMnuCmd(MEvents);
            // The top item carries only the drop-down image, whose path is built under
            // Session["SitePath"]. A missing SitePath makes ToString throw here.
            MEvents.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/" + "img_mn_down.gif"));
            MEvents.Items[0].SubItems.Clear();
            // The command names "New", "Edit" and "Delete" are the strings MEvents_MenuItemClick
            // switches on.
            MEvents.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuNew, "New"));
            MEvents.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuEdit, "Edit"));
            MEvents.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuDelete, "Delete"));

            // The drop-down is enabled only when three conditions hold: the manual type is
            // selected, IsAuthorized is true, and Commun.IsUpdatedProject accepts the current
            // project. Otherwise none of the three commands can be reached.
            if ((RbtEventType.SelectedValue == "MANUEL") && IsAuthorized && Objects.Commun.Commun.IsUpdatedProject(ProjectCode))
                MEvents.Items[0].Enabled = true;
            else
                MEvents.Items[0].Enabled = false;
        }

        #endregion

        #region GVEvents : Remplissage du DataGrid

        //Lier les données à la grille
        public void BindData()
        {
            // Rebinds from the session view list each time, so any change to CurrentViewList shows
            // only after this call.
            GVEvents.DataSource = CurrentViewList;
            GVEvents.DataBind();
            GVEvents.UpdateAfterCallBack = true; //pour éviter le rafraichissement de tout les controles
        }

        //Remplit le DataGrid :
        public void FillGVEvents()
        {
            // Order matters: binding first makes PageCount current. SetNewIndexs then locates the
            // previously selected EventKey, InitializeSession applies the resulting page and row,
            // and the labels are refreshed last.
            BindData();
            SetNewIndexs();
            // Unboxing requires Session["EventCurrentIndex"] to hold an int; SetNewIndexs updates
            // it only when the selected key is found in the view.
            InitializeSession((int)Session["EventCurrentIndex"]);
            FillLblCurrentItem();
        }
        protected void GVEvents_RowDataBound(Object sender, GridViewRowEventArgs e)
        {
            // Header, footer and pager rows carry no DataItem, so only data rows get a status
            // image; the tooltip, attribute and argument helpers below run for every row.
            if (e.Row.DataItem != null)
            {
                Anthem.ImageButton RowImgBtnClosed = (Anthem.ImageButton)e.Row.FindControl("ImgBtnClosed");
                Objects.Projects.Event obj = (Objects.Projects.Event)e.Row.DataItem;
                // Status "00" gets img_mn_closed.gif with the LblMasque tooltip, and "01" gets
                // img_mn_opened.gif with MnuOpen; any other code keeps the markup image. With
                // theme Blue and culture fr-FR, the path runs through
                // App_Themes/Blue_fr-FR/Images/ImgCommun/.
                if ((obj.StatusCode == "00") && (RowImgBtnClosed != null))
                {
                    RowImgBtnClosed.ImageUrl = "/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/" + "img_mn_closed.gif";
                    Objects.Commun.Commun.AddToolTipToRow(e, 0, 3, "", Resources.Projects.LblMasque);
                }
                else if ((obj.StatusCode == "01") && (RowImgBtnClosed != null))
                {
                    RowImgBtnClosed.ImageUrl = "/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/" + "img_mn_opened.gif";
                    Objects.Commun.Commun.AddToolTipToRow(e, 0, 3, "", Resources.Commun.MnuOpen);
                }
            }
            Objects.Commun.Commun.AddToolTipToRow(e, 0, 2, Resources.Commun.ImgBtnMail, "");
            Objects.Commun.Commun.AddToolTipToRow(e, 1, 2, Resources.Commun.MnuEdit, Resources.Commun.MnuDelete);
            Objects.Commun.Commun.RowAddAttributes(e, this, this.Page, Profile.Theme);
            Objects.Commun.Commun.AddImagesArguments(e);
        }

        //Gère le choix en fonction du filtre
        private void PositionFilterGVEvents()
        {
            // Session["EventFilter"] must already hold an Event, or the cast fails. When its Flag
            // is set, which FilterGVEvents does on every run, the saved texts go back into the
            // boxes so a reload keeps the user's filters. Otherwise every box is emptied. The date
            // box is filled from TmpEventDateLabel.
            if (((Objects.Projects.Event)Session["EventFilter"]).Flag)
            {
                TxtFilterStatus.Text = ((Objects.Projects.Event)Session["EventFilter"]).StatusLabel;
                TxtFilterEventDate.Text = ((Objects.Projects.Event)Session["EventFilter"]).TmpEventDateLabel;
                TxtFilterEventLabel.Text = ((Objects.Projects.Event)Session["EventFilter"]).EventLabel;
                TxtFilterEventModeLabel.Text = ((Objects.Projects.Event)Session["EventFilter"]).EventModeLabel;
                TxtFilterCallingActorLabel.Text = ((Objects.Projects.Event)Session["EventFilter"]).CallingName;
                TxtFilterCallingRoleLabel.Text = ((Objects.Projects.Event)Session["EventFilter"]).CallingRoleLabel;
                TxtFilterConcerningActorLabel.Text = ((Objects.Projects.Event)Session["EventFilter"]).ConcerningName;
                TxtFilterConcerningRoleLabel.Text = ((Objects.Projects.Event)Session["EventFilter"]).ConcerningRoleLabel;
                TxtFilterComment.Text = ((Objects.Projects.Event)Session["EventFilter"]).Comment;
            }
            else
            {
                TxtFilterStatus.Text = "";
                TxtFilterEventDate.Text = "";
                TxtFilterEventLabel.Text = "";
                TxtFilterEventModeLabel.Text = "";
                TxtFilterCallingActorLabel.Text = "";
                TxtFilterCallingRoleLabel.Text = "";
                TxtFilterConcerningActorLabel.Text = "";
                TxtFilterConcerningRoleLabel.Text = "";
                TxtFilterComment.Text = "";
            }
        }

        //Prédicat de passage du filtre pour les évènements
        private bool PrdicateFilter(Objects.Projects.Event objEvent)
        {
            // Used by List.FindAll. An event is dropped as soon as any Commun.IsEquals check, or
            // Commun.IsEqualsDate for the date box, returns true for a box and its field. It is
            // kept only when all nine checks return false.
            if (Objects.Commun.Commun.IsEquals(TxtFilterStatus, objEvent.StatusLabel))
                return false;
            if (Objects.Commun.Commun.IsEqualsDate(TxtFilterEventDate, objEvent.EventDateLabel))
                return false;
            if (Objects.Commun.Commun.IsEquals(TxtFilterEventLabel, objEvent.EventLabel))
                return false;
            if (Objects.Commun.Commun.IsEquals(TxtFilterEventModeLabel, objEvent.EventModeLabel))
                return false;
            if (Objects.Commun.Commun.IsEquals(TxtFilterCallingActorLabel, objEvent.CallingName))
                return false;
            if (Objects.Commun.Commun.IsEquals(TxtFilterCallingRoleLabel, objEvent.CallingRoleLabel))
                return false;
            if (Objects.Commun.Commun.IsEquals(TxtFilterConcerningRoleLabel, objEvent.ConcerningRoleLabel))
                return false;
            if (Objects.Commun.Commun.IsEquals(TxtFilterConcerningActorLabel, objEvent.ConcerningName))
                return false;
            if (Objects.Commun.Commun.IsEquals(TxtFilterComment, objEvent.Comment))
                return false;
            return true;
        }

        //Filtre la Grille
        private void FilterGVEvents()
        {
            //Sauvegarder les valeurs filtrées
            ((Objects.Projects.Event)Session["EventFilter"]).Flag = true;
            ((Objects.Projects.Event)Session["EventFilter"]).StatusLabel = TxtFilterStatus.Text;
            ((Objects.Projects.Event)Session["EventFilter"]).TmpEventDateLabel = TxtFilterEventDate.Text;
            ((Objects.Projects.Event)Session["EventFilter"]).EventLabel = TxtFilterEventLabel.Text;
            ((Objects.Projects.Event)Session["EventFilter"]).EventModeLabel = TxtFilterEventModeLabel.Text;
            ((Objects.Projects.Event)Session["EventFilter"]).CallingRoleLabel = TxtFilterCallingRoleLabel.Text;
            ((Objects.Projects.Event)Session["EventFilter"]).CallingName = TxtFilterCallingActorLabel.Text;
            ((Objects.Projects.Event)Session["EventFilter"]).ConcerningRoleLabel = TxtFilterConcerningRoleLabel.Text;
            ((Objects.Projects.Event)Session["EventFilter"]).ConcerningName = TxtFilterConcerningActorLabel.Text;
            ((Objects.Projects.Event)Session["EventFilter"]).Comment = TxtFilterComment.Text;

            // Filters the full list loaded by InitializeSessionList rather than the current view,
            // so clearing a box widens the result again. The texts saved just above, with Flag
            // set, are what PositionFilterGVEvents restores after the next reload.
            CurrentViewList = ((System.Collections.Generic.List<Objects.Projects.Event>)Session["EventList"]).FindAll(new Predicate<Objects.Projects.Event>(PrdicateFilter));

            // Sorted with the saved column and direction before FillGVEvents binds, so a new
            // filter keeps the last sort.
            SortData();
            FillGVEvents();
        }

        //Evènement sur le changement de l'index de tri
        protected void GVEvents_Sorting(object sender, GridViewSortEventArgs e)
        {
            //Tri inverse si besoin
            if (((Objects.Projects.Event)Session["EventFilter"]).SortDirection == SortDirection.Ascending.ToString())
            {
                ((Objects.Projects.Event)Session["EventFilter"]).SortDirection = SortDirection.Descending.ToString();
            }
            else
            {
                ((Objects.Projects.Event)Session["EventFilter"]).SortDirection = SortDirection.Ascending.ToString();
            }
            //Trier selon la colonne
            ((Objects.Projects.Event)Session["EventFilter"]).SortColumn = e.SortExpression;
            // The direction flips on every header click, whichever column was clicked. Ascending
            // becomes descending, and anything else, an unset direction included, becomes
            // ascending. SetNewIndexs then finds the selected EventKey in the new order, so the
            // same event stays selected, possibly on another page.
            SortData();
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["EventCurrentIndex"]);
        }
        #endregion

        #region Editions

        #region Export

        // Evènement de la sélection d'export
        protected void ImgBtnExport_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Préparer les objets DataSet, Filtres et Profils
            System.Collections.Generic.List<Objects.Editions.EditionData> LstEvents = EventsListEdition(CurrentViewList);
            // Filters and data both come from the current state: CurrentViewList gives the
            // filtered and sorted rows of every page, not just the visible one.
            System.Collections.Generic.List<Objects.Editions.EditionFilter> LstFilter = LstEventsFilter();
            // InitDataExport receives the title, rows, filters, report path, the two filter labels
            // (both empty strings here) and the file name.
            Objects.Editions.Edition.InitDataExport(GetTitle(), LstEvents, LstFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            //Stockage de la gridview pour l'édition
            Session["GridView"] = GVEvents;
            // The export options popup opens only when the view has rows; an empty view raises
            // MsgPrintDataIsNull instead. Session["GridView"] is set either way.
            if (LstEvents.Count != 0)
            {
                Anthem.Manager.AddScriptForClientSideEval("gobjWin=window.open('/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
            }
            else
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }
        //Modification du nom de l'export envoyé à la page ExportOption
        private string GetFileName()
        {
            // The user's temporary files are cleared every time a file name is built.
            Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name);                                         //Suppression des fichiers temporaires
            // For a page title "Projets : Evènements", LastIndexOf(":") + 2 skips the colon and
            // the following space, giving "<user>_Evènements". Without a colon the start index is
            // -1 + 2 = 1 and only the first character is dropped; a title ending in ":" makes
            // Substring throw.
            string FileName = Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(":") + 2);   //Envoit du nom du fichier sans les caractères spéciaux.
            return FileName;
        }

        //Modification du nom du rapport envoyé à la page ExportOption
        private string GetPath()
        {
            // Physical path of Reports/Projects/EventList.rpt under the SitePath virtual folder.
            return System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/EventList.rpt");
        }

        //Gére le title de l'export
        private string GetTitle()
        {
            // The reference key is EVENTMANAGERTREAT followed by "01", looked up in SIMEDITION for
            // the profile culture.
            string KeyCode = Objects.Commun.Commun.EVENTMANAGERTREAT + "01";
            return BLL.CommunManager.ReferencesGetLabel("KeyCode", KeyCode, "SIMEDITION", Profile.Culture);
        }

        //Gére le stockage des filtres de la liste pour l'export
        private System.Collections.Generic.List<Objects.Editions.EditionFilter> LstEventsFilter()
        {
            System.Collections.Generic.List<Objects.Editions.EditionFilter> LstFilter = new System.Collections.Generic.List<Objects.Editions.EditionFilter>();
            // Only the date filter is typed as ExportDataType.Date. These eight entries follow the
            // order of DataField1 to DataField8 in EventsListEdition, and the status filter is not
            // exported.
            LstFilter.Add(new Objects.Editions.EditionFilter((GVEvents.Columns[6].HeaderText), TxtFilterEventDate.Text, Objects.Editions.ExportDataType.Date));
            LstFilter.Add(new Objects.Editions.EditionFilter((GVEvents.Columns[7].HeaderText), TxtFilterEventLabel.Text));
            LstFilter.Add(new Objects.Editions.EditionFilter((GVEvents.Columns[8].HeaderText), TxtFilterConcerningRoleLabel.Text));
            LstFilter.Add(new Objects.Editions.EditionFilter((GVEvents.Columns[9].HeaderText), TxtFilterConcerningActorLabel.Text));
            LstFilter.Add(new Objects.Editions.EditionFilter((GVEvents.Columns[10].HeaderText), TxtFilterCallingRoleLabel.Text));
            LstFilter.Add(new Objects.Editions.EditionFilter((GVEvents.Columns[11].HeaderText), TxtFilterCallingActorLabel.Text));
            LstFilter.Add(new Objects.Editions.EditionFilter((GVEvents.Columns[12].HeaderText), TxtFilterComment.Text));
            LstFilter.Add(new Objects.Editions.EditionFilter((GVEvents.Columns[13].HeaderText), TxtFilterEventModeLabel.Text));
            return LstFilter;
        }

        //Gére le stockage des données de la liste pour l'export
        public System.Collections.Generic.List<Objects.Editions.EditionData> EventsListEdition(System.Collections.Generic.List<Objects.Projects.Event> lstData)
        {
            System.Collections.Generic.List<Objects.Editions.EditionData> lstEditionData = new System.Collections.Generic.List<Objects.Editions.EditionData>();
            Objects.Editions.EditionData objEditionData;
            // One EditionData per event, in list order. DataField1 to DataField8 mirror grid
            // columns 6 to 13, DataField9 is left unset, and DataField10 carries the profile
            // theme. An empty input yields an empty list, which ImgBtnExport_Click treats as
            // nothing to print.
            foreach (Objects.Projects.Event obj in lstData)
            {
                objEditionData = new Objects.Editions.EditionData();
                objEditionData.DataField1 = obj.EventDateLabel;
                objEditionData.DataField2 = obj.EventLabel;
                objEditionData.DataField3 = obj.ConcerningRoleLabel;
                objEditionData.DataField4 = obj.ConcerningName;
                objEditionData.DataField5 = obj.CallingRoleLabel;
                objEditionData.DataField6 = obj.CallingName;
                objEditionData.DataField7 = obj.Comment;
                objEditionData.DataField8 = obj.EventModeLabel;
                objEditionData.DataField10 = Profile.Theme;
                lstEditionData.Add(objEditionData);
            }
            return lstEditionData;
        }
        #endregion

        #endregion

        #region Interactions

        //Initialisation de la session et fonctions lier après un changement d'index
        private void InitializeSession(int value)
        {
            // Clamps the stored page. If it is not below PageCount, for example page 5 after
            // filtering leaves 3 pages, the grid keeps its own PageIndex and that value is written
            // back to session.
            if ((int)Session["EventCurrentPageIndex"] < GVEvents.PageCount)
                GVEvents.PageIndex = (int)Session["EventCurrentPageIndex"];
            else
                Session["EventCurrentPageIndex"] = GVEvents.PageIndex;
            // Bound once so Rows.Count reflects the chosen page before the row index is checked.
            // For example, value 7 on a page with 5 rows becomes 0, the first row.
            BindData();
            if (value >= GVEvents.Rows.Count)
                value = 0;
            GVEvents.SelectedIndex = value;
            Session["EventCurrentIndex"] = value;
            // Rebound after SelectedIndex is set, and only then are the selected row's data keys
            // read.
            BindData();
            if (GVEvents.SelectedDataKey != null)
            {
                // EventKey, StatusCode and EventLabel must be among the grid's DataKeyNames for
                // these lookups to work.
                EventKey = GVEvents.SelectedDataKey["EventKey"].ToString();
                StatusCode = GVEvents.SelectedDataKey["StatusCode"].ToString();
                EventLabel = GVEvents.SelectedDataKey["EventLabel"].ToString();
            }
            else
            {
                // With no selectable row, as in an empty view, all three are cleared. StatusCode
                // then matches neither "00" nor "01" in the edit and close handlers.
                EventKey = "";
                StatusCode = "";
                EventLabel = "";
            }
            FillLblCurrentItem();
        }

        //Initialise la liste des évènements
        private void InitializeSessionList()
        {
            // The first argument joins a mode prefix with "OnlyOpened" when ChkStatus is checked.
            // Manual type with the box checked gives "ManuelOnlyOpened", and all types unchecked
            // gives "Project". Only the full list is replaced here; FilterGVEvents must run
            // afterwards to rebuild CurrentViewList.
            string Opened = "";
            if (ChkStatus.Checked)
                Opened = "OnlyOpened";

            if (RbtEventType.SelectedValue == "ALL")
            {
                Session["EventList"] = BLL.ProjectManager.EventsList("Project" + Opened, ProjectCode, "", "", "", "", "", "", System.DateTime.Now, "", "", "", Profile.Culture);
            }
            else if (RbtEventType.SelectedValue == "MANUEL")
            {
                Session["EventList"] = BLL.ProjectManager.EventsList("Manuel" + Opened, ProjectCode, "", "MANUEL", "", "", "", "", System.DateTime.Now, "", "", "", Profile.Culture);
            }
            else
            {
                Session["EventList"] = BLL.ProjectManager.EventsList("Auto" + Opened, ProjectCode, "", "AUTO", "", "", "", "", System.DateTime.Now, "", "", "", Profile.Culture);
            }
        }

        private string GetFilterLabel()
        {
            return "";
        }

        private string GetFilterLabelForPDF()
        {
            return "";
        }

        //Action de changement de menu
        protected void MEvents_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            // A null command name does nothing, and unknown names fall to the default case.
            if (e.CommandName != null)
            {
                switch (e.CommandName.ToString())
                {
                    // Ajouter
                    case "New":
                        // Writes a script block straight into the response that opens
                        // EventsNew.aspx in a fixed-size popup, with the current ProjectCode in
                        // the query string.
                        Response.Write("<body><script>" +
                                    "gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventsNew.aspx?ProjectCode="
                                    + ProjectCode +
                                    "\"," +
                                    "'EventsNew'" +
                                    ",'left=300,top=150,width=328,height=475,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  " +
                                    "</script></body>");
                        break;
                    // Modifier
                    case "Edit":
                        // Editing is offered only for status "00"; other statuses post the
                        // MsgHiddenEvent alert. StatusCode belongs to the row last selected
                        // through InitializeSession.
                        if (StatusCode == "00")
                        {
                            Response.Write("<body><script>" +
                                        "gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventsEdit.aspx?ProjectCode="
                                        + ProjectCode +
                                        "\"," +
                                        "'EventsEdit'" +
                                        ",'left=300,top=150,width=328,height=475,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  " +
                                        "</script></body>");
                        }
                        else
                        {
                            BLL.MessageManager.AlertPost("MsgHiddenEvent");
                        }
                        break;
                    // Supprimer
                    case "Delete":
                        // EventsDelete is wrapped in a BLL.Delegate and passed to ConfirmPost with
                        // the confirmation text.
                        BLL.Delegate dlg = new BLL.Delegate(EventsDelete);
                        BLL.MessageManager.ConfirmPost(Resources.Messages.MsgConfirmDelete.Replace("#1", EventLabel), dlg);
                        break;
                    default:
                        break;
                }
            }
        }

        //Supprime le Event
        private void EventsDelete()
        {
            Objects.Projects.Event objEvents = new Objects.Projects.Event();
            // The selected row index is turned into a list position with Commun.GetIndex; the
            // Count check skips the delete when that position lies outside CurrentViewList.
            int indexDataKey = Objects.Commun.Commun.GetIndex(this.GVEvents, (int)Session["EventCurrentIndex"]);
            if (CurrentViewList.Count > indexDataKey)
            {
                objEvents = CurrentViewList[indexDataKey];
                BLL.ProjectManager.EventsDelete("EventKey", objEvents);
                // Moves the selection one row up, for example from row 4 to row 3, while row 0
                // stays 0. The deleted EventKey can no longer be found by SetNewIndexs, so this
                // stored index is the row FillGVEvents reselects.
                if ((int)Session["EventCurrentIndex"] > 0)
                    Session["EventCurrentIndex"] = (int)Session["EventCurrentIndex"] - 1;
                // Reloads from the store, restores the filter boxes and refilters, so the grid no
                // longer shows the deleted event.
                InitializeSessionList();
                PositionFilterGVEvents();
                FilterGVEvents();
            }
        }

        //Action de changement de l'index de sélection dans le dataGrid
        protected void GVEvents_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            //Mesure entreprise pour éviter les erreurs de déplacement de datakeys
            InitializeSession(e.NewSelectedIndex);
        }

        //Sélectionner l'occurence pour modifier
        protected void Row_Editing(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            //Vérifier la mise à jour                              
            Anthem.ImageButton EditButton = (Anthem.ImageButton)sender;
            // Only clicks whose reported X and Y are both below 15 go on; the row index comes from
            // the button's CommandArgument.
            if ((e.X < 15) && (e.Y < 15) && (EditButton != null))
            {
                //Il faut toujours récupérer les données enfant dans la session
                InitializeSession(System.Convert.ToInt32(EditButton.CommandArgument));
                // Checked after InitializeSession, so StatusCode belongs to the clicked row. The
                // popup is queued with Anthem.Manager.AddScriptForClientSideEval, not
                // Response.Write, and other statuses get the MsgHiddenEvent alert.
                if (StatusCode == "00")
                {
                    Anthem.Manager.AddScriptForClientSideEval("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventsEdit.aspx?ProjectCode="
                            + ProjectCode +
                            "\"," +
                            "'EventsEdit'" +
                            ",'left=300,top=150,width=328,height=475,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
                }
                else
                {
                    BLL.MessageManager.Alert("MsgHiddenEvent");
                }
            }
        }

        //Sélectionner l'occurence pour supprimer
        protected void Row_Deleting(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            //Vérifier la mise à jour                              
            Anthem.ImageButton DeleteButton = (Anthem.ImageButton)sender;
            if ((e.X < 15) && (e.Y < 15) && (DeleteButton != null))
            {
                // Selects the clicked row first, so both the EventLabel in the confirmation and
                // the index EventsDelete reads belong to it. This path uses Confirm, while the
                // menu uses ConfirmPost.
                InitializeSession(System.Convert.ToInt32(DeleteButton.CommandArgument));
                BLL.Delegate dlg = new BLL.Delegate(EventsDelete);
                BLL.MessageManager.Confirm(Resources.Messages.MsgConfirmDelete.Replace("#1", EventLabel), dlg);
            }
        }

        //Sélectionner l'occurence pour avoir un mail
        protected void Row_Mailing(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            //Vérifier la mise à jour                              
            Anthem.ImageButton MailButton = (Anthem.ImageButton)sender;
            if ((e.X < 15) && (e.Y < 15) && (MailButton != null))
            {
                Objects.Projects.Event objEvent;                        //Creation d'un objet OR
                int index;                                            //Incrémentation
                string strSubject, strBody, strMailTo, strMailToStyle;  //initialisation variable

                //Niveau de l'occurence
                //Le premier clic se fait sur l'occurence sélectionnée, cas général
                if (GVEvents.SelectedIndex == Convert.ToInt32(MailButton.CommandArgument))
                {
                    //Transformation du lien mailTo
                    objEvent = new Objects.Projects.Event();                        //Creation d'un objet OR
                    // Same list lookup as EventsDelete; the mail is built only when the position
                    // lies inside CurrentViewList.
                    index = Objects.Commun.Commun.GetIndex(this.GVEvents, (int)Session["EventCurrentIndex"]);  //pour récupérer l'id
                    if (CurrentViewList.Count > index)
                    {
                        objEvent = CurrentViewList[index];
                        // Subject parts are joined by underscores: project "P1", label "Visit" and
                        // name "X" give "P1_Visit_X" before Commun.FormatString. The body is the
                        // event comment passed through the same formatter.
                        strSubject = objEvent.ProjectCode + "_" + objEvent.EventLabel + "_" + objEvent.ConcerningName;
                        strSubject = Objects.Commun.Commun.FormatString(strSubject);
                        strBody = Objects.Commun.Commun.FormatString(objEvent.Comment);
                        // récupère l'adresse email de l'interlocuteur
                        strMailTo = "";
                        // ConcerningKey "0" takes the address from parameter code "02". Other keys
                        // use the intervening party's Email, except roles "5" and "6", which leave
                        // the address empty, so the mail opens with no recipient.
                        if (objEvent.ConcerningKey == "0")
                        {
                            //si le concerning est l'application on récupère le paramètre MailAdress
                            strMailTo = BLL.CommunManager.ParametersGet("Code", "02").Value;
                        }
                        else
                        {
                            //si le concerning n'est pas l'application
                            if ((objEvent.ConcerningRoleCode != "5") && (objEvent.ConcerningRoleCode != "6"))
                            {
                                //et s'il n'est ni établissement ni banque
                                strMailTo = BLL.CommunManager.InterveningGet("Code", objEvent.ConcerningKey, Profile.Culture).Email;
                            }
                        }
                        // The mailto text is JavaScript-string encoded before it goes inside the
                        // double-quoted window.open argument, so quotes or line breaks in the
                        // subject or comment do not end the script string.
                        strMailToStyle = "mailto:" + strMailTo + "?CC= &BCC= &Subject=" + strSubject + "&Body=" + strBody;
                        Anthem.Manager.AddScriptForClientSideEval("window.open (\"" + System.Web.HttpUtility.JavaScriptStringEncode(strMailToStyle) + " \");");
                    }
                }
                //Le premier clic se fait sur une autre occurence que celle sélectionnée, on bloque le second clic
                else
                {
                    //Rendre implicite le second clic de l'utilisateur sur sélection (cas premier clic)
                    //Il faut attendre le second clic de l'utilisateur sur envoi de message
                    if (!IsFirstMail)
                    {
                        // A click on a row other than the selected one only raises IsFirstMail and
                        // returns, with no selection change and no mail. The next such click
                        // clears the flag, selects the clicked row and builds the mail. The flag
                        // is per session, not per row, so the two clicks may land on different
                        // rows.
                        IsFirstMail = true;
                        return;
                    }
                    //Rendre explicite le second clic de l'utilisateur sur envoi de message (cas second clic)
                    else
                        if (IsFirstMail)
                    {
                        IsFirstMail = false;

                        //1-Gérer la sélection de l'occurrence courante
                        InitializeSession(System.Convert.ToInt32(MailButton.CommandArgument));
                        // Rebinds after the selection change and reruns SetNewIndexs with the new
                        // EventKey, so the lookup below reads the freshly selected event.
                        FillGVEvents();

                        //2-Transformation du lien mailTo
                        objEvent = new Objects.Projects.Event();                        //Creation d'un objet OR
                        index = Objects.Commun.Commun.GetIndex(this.GVEvents, (int)Session["EventCurrentIndex"]);  //pour récupérer l'id
                        if (CurrentViewList.Count > index)
                        {
                            objEvent = CurrentViewList[index];
                            strSubject = objEvent.ProjectCode + "_" + objEvent.EventLabel + "_" + objEvent.ConcerningName;
                            strSubject = Objects.Commun.Commun.FormatString(strSubject);
                            strBody = Objects.Commun.Commun.FormatString(objEvent.Comment);
                            // récupère l'adresse email de l'interlocuteur
                            strMailTo = "";
                            if (objEvent.ConcerningKey == "0")
                            {
                                //si le concerning est l'application on récupère le paramètre MailAdress
                                strMailTo = BLL.CommunManager.ParametersGet("Code", "02").Value;
                            }
                            else
                            {
                                //si le concerning n'est pas l'application
                                if ((objEvent.ConcerningRoleCode != "5") && (objEvent.ConcerningRoleCode != "6"))
                                {
                                    //et s'il n'est ni établissement ni banque
                                    strMailTo = BLL.CommunManager.InterveningGet("Code", objEvent.ConcerningKey, Profile.Culture).Email;
                                }
                            }
                            strMailToStyle = "mailto:" + strMailTo + "?CC= &BCC= &Subject=" + strSubject + "&Body=" + strBody;
                            Anthem.Manager.AddScriptForClientSideEval("window.open (\"" + System.Web.HttpUtility.JavaScriptStringEncode(strMailToStyle) + " \");");
                        }
                    }

                }
            }
        }


        //Sélectionner l'occurence pour modifier son statut
        protected void Row_Closing(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            //Vérifier la mise à jour                              
            Anthem.ImageButton ClosedButton = (Anthem.ImageButton)sender;
            if ((e.X < 15) && (e.Y < 15) && (ClosedButton != null))
            {
                //Il faut toujours récupérer les données enfant dans la session
                InitializeSession(System.Convert.ToInt32(ClosedButton.CommandArgument));
                // Same list lookup as the other row handlers, taken after the clicked row has been
                // selected.
                int index = Objects.Commun.Commun.GetIndex(this.GVEvents, (int)Session["EventCurrentIndex"]);
                if (CurrentViewList.Count > index)
                {
                    Objects.Projects.Event objEvent = new Objects.Projects.Event();
                    objEvent = CurrentViewList[index];
                    // Toggles the stored status between "00" and "01" on the list object itself
                    // and saves it with EventsUpdate; any other status saves nothing. The grid is
                    // rebound afterwards, and RowDataBound sets each row's image from the reloaded
                    // status.
                    if (StatusCode == "00")
                    {
                        objEvent.StatusCode = "01";
                        ClosedButton.ImageUrl = "/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/" + "img_mn_closed.gif";
                        BLL.ProjectManager.EventsUpdate("EventKey", objEvent);
                    }
                    else if (StatusCode == "01")
                    {
                        objEvent.StatusCode = "00";
                        ClosedButton.ImageUrl = "/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/" + "img_mn_opened.gif";
                        BLL.ProjectManager.EventsUpdate("EventKey", objEvent);
                    }
                    // Reloads, restores the filter boxes and refilters, so a status filter or the
                    // OnlyOpened option applies to the new status at once.
                    InitializeSessionList();
                    PositionFilterGVEvents();
                    FilterGVEvents();
                }
            }
        }
        #endregion

        #region Quick Filtrage

        //Filtrer les évènements
        protected void ImgBtnFilter1_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // FilterGVEvents reads all nine boxes, so this refilters on every column, not just
            // one.
            FilterGVEvents();
        }

        protected void RbtEventType_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Saved so Page_Load and Consommation restore the choice. The same reload order as
            // Consommation follows, including the filter boxes being refilled from session before
            // filtering.
            Session["C_EventType"] = RbtEventType.SelectedValue;
            InitializeGlobalisation();
            FillMenu();
            InitializeSessionList();
            PositionFilterGVEvents();
            FilterGVEvents();
            AuthorizedData();
        }
        #endregion

        #region Gestion des droits

        //Réintialiser les données après les changements d'états des objets et types
        private void AuthorizedData()
        {
            // Final visibility matrix. For a project that IsUpdatedProject rejects, only column 0
            // shows. For an updatable project, columns 0 to 3 show when IsAuthorized and the
            // manual type both hold, and columns 0 and 3 otherwise.
            bool blnIsUpdatedProject = Objects.Commun.Commun.IsUpdatedProject(ProjectCode);
            if (blnIsUpdatedProject == false)
            {
                GVEvents.Columns[0].Visible = true;
                GVEvents.Columns[1].Visible = false;
                GVEvents.Columns[2].Visible = false;
                GVEvents.Columns[3].Visible = false;
            }
            else
            {
                // This runs after InitializeGlobalisation in each reload, so these values override
                // the ones set there. For example, column 3 stays visible for an unauthorized user
                // on an updatable project.
                if ((IsAuthorized) && (RbtEventType.SelectedValue == "MANUEL"))
                {
                    GVEvents.Columns[0].Visible = true;
                    GVEvents.Columns[1].Visible = true;
                    GVEvents.Columns[2].Visible = true;
                    GVEvents.Columns[3].Visible = true;
                }
                else
                {
                    GVEvents.Columns[0].Visible = true;
                    GVEvents.Columns[1].Visible = false;
                    GVEvents.Columns[2].Visible = false;
                    GVEvents.Columns[3].Visible = true;
                }
            }
            GVEvents.UpdateAfterCallBack = true; //pour éviter le rafraichissement des controles
        }
        #endregion

        #region Gestion de flux de page

        //Agir sur le numéro de la page courante
        protected void ImgBtnPrevPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Page moves only change the stored page index; FillPageGrid applies it and selects
            // the first row. Nothing happens on page 0.
            if ((int)Session["EventCurrentPageIndex"] != 0)
            {
                Session["EventCurrentPageIndex"] = (int)Session["EventCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }

        //Agir sur le numéro de la page courante
        protected void ImgBtnNextPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // With PageCount 4, page index 3 is the last, so the click is ignored there.
            if ((int)Session["EventCurrentPageIndex"] != GVEvents.PageCount - 1)
            {
                Session["EventCurrentPageIndex"] = (int)Session["EventCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }

        //Aller au début
        protected void ImgBtnDebut_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Unconditional: the first page is reapplied even when it is already shown.
            Session["EventCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        //Passer à la précédente
        protected void ImgBtnPrés_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Moves within the current page only: nothing happens at row 0 or when no row is
            // selected (-1).
            if ((GVEvents.SelectedIndex != 0) && (GVEvents.SelectedIndex != -1))
            {
                InitializeSession(GVEvents.SelectedIndex - 1);
            }
        }

        //Passer à la suivante
        protected void ImgBtnSuiv_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Nothing happens on the page's last row. With no selection (-1) on a page with rows,
            // this moves to row 0; InitializeSession resets any index beyond the rows to 0.
            if (GVEvents.SelectedIndex != GVEvents.Rows.Count - 1)
            {
                InitializeSession(GVEvents.SelectedIndex + 1);
            }
        }

        //Aller à la fin
        protected void ImgBtnFin_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Jumps to PageCount - 1 unless that page is already shown.
            if ((int)Session["EventCurrentPageIndex"] != GVEvents.PageCount - 1)
            {
                Session["EventCurrentPageIndex"] = GVEvents.PageCount - 1;
                FillPageGrid();
            }
        }

        //Réinitialiser les valeurs de la Page 
        private void FillPageGrid()
        {
            // Always selects row 0 of the newly applied page.
            InitializeSession(0);
            // Shown 1-based when the page has rows, so PageIndex 2 of 5 reads "Page : 3 / 5"; with
            // no rows the raw zero-based index is shown.
            if (GVEvents.Rows.Count == 0)
                LblStatus.Text = " Page : " + GVEvents.PageIndex.ToString() + " / " + GVEvents.PageCount.ToString();
            else
                LblStatus.Text = " Page : " + (GVEvents.PageIndex + 1).ToString() + " / " + GVEvents.PageCount.ToString();
            FillLblCurrentItem();
        }
        
        //Filtrer les évènements ouverts
        protected void ChkStatus_CheckedChanged(object sender, System.EventArgs e)
        {
            // The current event type is kept under the event-type key, so Page_Load and Consommation
            // later restore it into RbtEventType.SelectedValue. Unlike the type
            // change, this handler does not restore the saved filter texts before filtering.
            Session["C_EventType"] = RbtEventType.SelectedValue;
            InitializeGlobalisation();
            FillMenu();
            // Reloads with or without "OnlyOpened" according to the new box state, then filters
            // with whatever texts the boxes currently hold.
            InitializeSessionList();
            FilterGVEvents();
            AuthorizedData();
        }

        //Affiche l'occurrence courante et la page courante
        private void FillLblCurrentItem()
        {
            // The numerator is Commun.GetIndex of the selected row plus one, and the denominator
            // is the whole filtered view count, not the page's row count. A page with no rows
            // shows "0 / 0".
            if (GVEvents.Rows.Count > 0)
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " "
                    + (Objects.Commun.Commun.GetIndex(this.GVEvents, (this.GVEvents.SelectedIndex)) + 1)
                    + " / " + this.CurrentViewList.Count;
            }
            else
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            }
            // Same page text as FillPageGrid, so callers that never go through FillPageGrid still
            // get an up-to-date page label.
            if (GVEvents.Rows.Count == 0)
                LblStatus.Text = " Page : " + GVEvents.PageIndex.ToString() + " / " + GVEvents.PageCount.ToString();
            else
                LblStatus.Text = " Page : " + (GVEvents.PageIndex + 1).ToString() + " / " + GVEvents.PageCount.ToString();
        }

        //Prédicat pour ItemDataBound
        private bool PrdicateKey(Objects.Projects.Event obj)
        {
            // Exact string match with the session EventKey; an empty EventKey matches only events
            // whose key is also empty.
            if (obj.EventKey == EventKey)
                return true;
            return false;
        }

        //Gére les index de la grille et de la page courante
        public void SetNewIndexs()
        {
            // Finds the selected event's position in the whole view and splits it by page size:
            // position 23 with PageSize 10 gives row 3 on page 2, both zero-based. When the key is
            // not found (-1), both session indexes keep their previous values. PageSize must be
            // non-zero for the division.
            int index = CurrentViewList.FindIndex(new Predicate<Objects.Projects.Event>(PrdicateKey));
            if (index != -1)
            {
                Session["EventCurrentIndex"] = index % GVEvents.PageSize;
                Session["EventCurrentPageIndex"] = index / GVEvents.PageSize;
            }
        }

        //Gère le tri
        private void SortData()
        {
            // Sorts CurrentViewList in place with an EventCollection comparer built from the saved
            // direction and column, so Session["EventFilter"] must already hold an Event.
            CurrentViewList.Sort(new Objects.Projects.EventCollection(((Objects.Projects.Event)Session["EventFilter"]).SortDirection, ((Objects.Projects.Event)Session["EventFilter"]).SortColumn));
        }
        #endregion
    }
}
