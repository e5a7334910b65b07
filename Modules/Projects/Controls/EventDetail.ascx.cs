/*
 * Shows a read-only detail view of one project event, with a one-tab menu whose single entry
 * starts disabled. The current event key lives in session, so it survives postbacks and Anthem
 * callbacks. A connected provider web part pushes a key through Consommation, which stores it and
 * calls FillDetail. FillDetail loads the event through ProjectManager, fills or hides the
 * caption/value label pairs, and marks every label for refresh after a callback. On the first
 * request, Page_Load builds the menu, stores the default view code in session, selects that view,
 * then enables the menu entry when the user holds the UPDATE authorization.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Anthem;
using Objects.Commun;
using Objects.Users;
using Objects.Projects;
using BLL;
using skmMenu;


    namespace Modules.Projects.Controls
    {
    using Commun = Objects.Commun.Commun;
        /// <summary>
        /// Each field's data comes from a lookup keyed by the session event key, so two instances
        /// of this control in one session show the same event.
        /// </summary>
        public class Modules_Projects_Controls_EventDetail : System.Web.UI.UserControl
        {
        /// <summary>
        /// LblTitle shows the text of the selected sub-menu item. Each LblX caption label below is
        /// paired with an LblDataX value label, and FillDetail always shows or hides both members
        /// of a pair together.
        /// </summary>
        protected Anthem.Label LblTitle;
        /// <summary>
        /// FillMenu gives this menu one root item holding one sub-item. MenuAutorization and
        /// GetSelectedMenuItem index Items[0].SubItems[0] directly and depend on that shape.
        /// </summary>
        protected skmMenu.Menu MnuDetail;
        protected Anthem.Panel PnlMenu;
        protected Anthem.Label LblDetail;
        protected Anthem.Label LblEventDate;
        protected Anthem.Label LblDataEventDate;
        protected Anthem.Label LblEventLabel;
        protected Anthem.Label LblDataEventLabel;
        protected Anthem.Label LblCallingRoleLabel;
        protected Anthem.Label LblDataCallingRoleLabel;
        protected Anthem.Label LblCallingActorLabel;
        protected Anthem.Label LblDataCallingActorLabel;
        protected Anthem.Label LblConcerningRoleLabel;
        protected Anthem.Label LblDataConcerningRoleLabel;
        protected Anthem.Label LblConcerningActorLabel;
        protected Anthem.Label LblDataConcerningActorLabel;
        protected Anthem.Label LblCreatedBy;
        protected Anthem.Label LblDataCreatedBy;
        protected Anthem.Label LblCreatedDate;
        protected Anthem.Label LblDataCreatedDate;
        protected Anthem.Label LblModifiedBy;
        protected Anthem.Label LblDataModifiedBy;
        protected Anthem.Label LblCategoryLabel;
        protected Anthem.Label LblDataCategoryLabel;
        protected Anthem.Label LblStatus;
        protected Anthem.Label LblDataStatus;
        protected Anthem.Label LblComment;
        protected Anthem.Label LblDataComment;
        protected Anthem.Panel PnlView;
        protected Anthem.Panel PnlDetail;
        protected Anthem.Panel PnlEventDetail;

        /// <summary>
        /// The profile supplies the Theme and Culture passed to every lookup in this control.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }

        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }

            /// <summary>
            /// Stockage de la clé du EventKey
            /// dans une variable de session
            /// </summary>
            /// 
        public string EventKey
        {
            // Returns an empty string rather than null when no key is stored, so FillDetail then
            // queries with "" and takes the not-found branch if nothing matches.
            get
            {
                if (Session["D_EventKey"] != null)
                {
                    return Session["D_EventKey"].ToString();
                }
                else
                {
                    return "";
                }
            }
            // The key is stored in session so it persists across requests and callbacks without
            // viewstate.
            set { Session["D_EventKey"] = value; }
        }

            /// <summary>
            /// Ajoute un producteur / consommateur
            /// pour la gestion du swapping
            /// </summary>
            /// <param name="c"></param>
            [ConnectionConsumer("FournisseurConsommateur")]
            public void Consommation(IPartageEventKey c)
            {
                // Session is written only when the key changes, but FillDetail runs either way, so
                // labels are refreshed even when the provider resends the same key.
                if (EventKey != c.EventKey)
                {
                    EventKey = c.EventKey;
                }
                FillDetail();
            }

            /// <summary>
            /// Event Load
            /// </summary>
            /// <param name="sender"></param>
            /// <param name="e"></param>
            protected void Page_Load(object sender, System.EventArgs e)
            {
                // Menu construction, the default view and the authorization check run only on the
                // initial request, not on postbacks or callbacks.
                if (!Page.IsPostBack)
                {
                    FillMenu();
                    //init
                    Session["EventDetailNumControl"] = CommunManager.TreatmentsGet("TreatmentCode", Commun.EVENTMANAGERTREAT, Profile.Theme, Profile.Culture).DefaultViewCode;
                    // The cast assumes the stored DefaultViewCode is an int. A value of 0 shows
                    // the detail panel, and any other value still sets the title through
                    // CheckMenu.
                    CheckMenu(((int)Session["EventDetailNumControl"]));
                    //Autorisations
                    MenuAutorization();
                }

            }

            #region Autorisations
            /// <summary>
            /// Application des autorisations sur le menu
            /// </summary>
            private void MenuAutorization()
            {
                // The empty list is immediately replaced by the result of the authorization
                // lookup.
                List<TreatmentAuthorization> listAutho = new List<TreatmentAuthorization>();
                // Authorizations are fetched for the logged-in user's name and the event-manager
                // treatment code, in the profile culture.
                listAutho = UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Commun.EVENTMANAGERTREAT, Profile.Culture);
                foreach (TreatmentAuthorization ta in listAutho)
                {
                    // Only the "UPDATE" code has an effect and other codes are ignored. It
                    // re-enables the sub-item that FillMenu disabled, so FillMenu must have run
                    // first.
                    switch (ta.AuthorizationCode)
                    {
                        case "UPDATE":
                            MnuDetail.Items[0].SubItems[0].Enabled = true;
                            break;
                    }
                }
            }
            #endregion

            #region Remplissage détail
            /// <summary>
            /// Remplissage du détail 
            /// </summary>
            private void FillDetail()
            {
                // Captions are rebuilt on every call as resource text plus " : ". For example,
                // LblStatus becomes the localized status label followed by " : ".
                LblEventDate.Text = Resources.Projects.LblEventDate + " : ";
                LblEventLabel.Text = Resources.Projects.LblEventLabel + " : ";
                LblCallingActorLabel.Text = Resources.Projects.LblCallingActor + " : ";
                LblCallingRoleLabel.Text = Resources.Projects.LblCallingRole + " : ";
                LblConcerningActorLabel.Text = Resources.Projects.LblConcerningActor + " : ";
                LblConcerningRoleLabel.Text = Resources.Projects.LblConcerningRole + " : ";
                LblCategoryLabel.Text = Resources.Projects.LblCategory + " : ";
                LblStatus.Text = Resources.Projects.LblStatus + " : ";
                LblComment.Text = Resources.Projects.LblComment + " : ";
                LblCreatedBy.Text = Resources.Commun.LblCreatedBy + " : ";
                LblCreatedDate.Text = Resources.Commun.LblAt + " : ";
                LblModifiedBy.Text = Resources.Commun.LblModifiedBy + " : ";
                Event myEvent = new Event();
                // The event is looked up by key in the profile culture. An empty session key is
                // passed through unchanged.
                myEvent = ProjectManager.EventsGet("EventKey", "", EventKey, "", Profile.Culture);

                // A result whose EventKey is null or empty counts as "no event": every caption and
                // value label is then hidden instead of showing stale or blank data.
                if (!String.IsNullOrEmpty(myEvent.EventKey))
                {
                    // Values are HTML-encoded before assignment because the labels render their
                    // Text as raw markup.
                    LblDataEventDate.Text = HttpUtility.HtmlEncode(myEvent.EventDateLabel);
                    LblDataEventLabel.Text = HttpUtility.HtmlEncode(myEvent.EventLabel);
                    LblDataCallingActorLabel.Text = HttpUtility.HtmlEncode(myEvent.CallingName);
                    LblDataCallingRoleLabel.Text = HttpUtility.HtmlEncode(myEvent.CallingRoleLabel);
                    LblDataConcerningActorLabel.Text = HttpUtility.HtmlEncode(myEvent.ConcerningName);
                    LblDataConcerningRoleLabel.Text = HttpUtility.HtmlEncode(myEvent.ConcerningRoleLabel);
                    LblDataCategoryLabel.Text = HttpUtility.HtmlEncode(myEvent.CategoryLabel);
                    LblDataStatus.Text = HttpUtility.HtmlEncode(myEvent.StatusLabel);
                    LblDataComment.Text = HttpUtility.HtmlEncode(myEvent.Comment);
                    LblDataCreatedBy.Text = HttpUtility.HtmlEncode(myEvent.CreatedBy);
                    // The creation date is formatted with ToShortDateString, which uses the
                    // current thread culture, before being encoded.
                    LblDataCreatedDate.Text = HttpUtility.HtmlEncode(myEvent.CreatedDate.ToShortDateString());
                    LblDataModifiedBy.Text = HttpUtility.HtmlEncode(myEvent.ModifiedBy);

                    // All 12 value labels and their 12 captions are made visible together, undoing
                    // a previous not-found hide.
                    LblDataEventDate.Visible = true;
                    LblDataEventLabel.Visible = true;
                    LblDataCallingActorLabel.Visible = true;
                    LblDataCallingRoleLabel.Visible = true;
                    LblDataConcerningActorLabel.Visible = true;
                    LblDataConcerningRoleLabel.Visible = true;
                    LblDataStatus.Visible = true;
                    LblDataCategoryLabel.Visible = true;
                    LblDataComment.Visible = true;
                    LblDataCreatedBy.Visible = true;
                    LblDataCreatedDate.Visible = true;
                    LblDataModifiedBy.Visible = true;

                    LblEventDate.Visible = true;
                    LblEventLabel.Visible = true;
                    LblCallingActorLabel.Visible = true;
                    LblCallingRoleLabel.Visible = true;
                    LblConcerningActorLabel.Visible = true;
                    LblConcerningRoleLabel.Visible = true;
                    LblStatus.Visible = true;
                    LblCategoryLabel.Visible = true;
                    LblComment.Visible = true;
                    LblCreatedBy.Visible = true;
                    LblCreatedDate.Visible = true;
                    LblModifiedBy.Visible = true;

                }
                else
                {
                    // Not-found case: all 24 labels are hidden so the panel shows no partial
                    // record.
                    LblDataEventDate.Visible = false;
                    LblDataEventLabel.Visible = false;
                    LblDataCallingActorLabel.Visible = false;
                    LblDataCallingRoleLabel.Visible = false;
                    LblDataConcerningActorLabel.Visible = false;
                    LblDataConcerningRoleLabel.Visible = false;
                    LblDataStatus.Visible = false;
                    LblDataCategoryLabel.Visible = false;
                    LblDataComment.Visible = false;
                    LblDataCreatedBy.Visible = false;
                    LblDataCreatedDate.Visible = false;
                    LblDataModifiedBy.Visible = false;
                    LblEventDate.Visible = false;
                    LblEventLabel.Visible = false;
                    LblCallingActorLabel.Visible = false;
                    LblCallingRoleLabel.Visible = false;
                    LblConcerningActorLabel.Visible = false;
                    LblConcerningRoleLabel.Visible = false;
                    LblStatus.Visible = false;
                    LblCategoryLabel.Visible = false;
                    LblComment.Visible = false;
                    LblCreatedBy.Visible = false;
                    LblCreatedDate.Visible = false;
                    LblModifiedBy.Visible = false;
                }

                //on demande l'update du controle après Callback
                LblDataEventDate.UpdateAfterCallBack = true;
                // Each of the 24 labels is flagged so Anthem re-renders it in the callback
                // response. Without the flag, text and visibility changes made during a callback
                // would not reach the browser.
                LblDataEventLabel.UpdateAfterCallBack = true;
                LblDataCallingActorLabel.UpdateAfterCallBack = true;
                LblDataCallingRoleLabel.UpdateAfterCallBack = true;
                LblDataConcerningActorLabel.UpdateAfterCallBack = true;
                LblDataConcerningRoleLabel.UpdateAfterCallBack = true;
                LblDataStatus.UpdateAfterCallBack = true;
                LblDataCategoryLabel.UpdateAfterCallBack = true;
                LblDataComment.UpdateAfterCallBack = true;
                LblDataCreatedBy.UpdateAfterCallBack = true;
                LblDataCreatedDate.UpdateAfterCallBack = true;
                LblDataModifiedBy.UpdateAfterCallBack = true;

                LblEventDate.UpdateAfterCallBack = true;
                LblEventLabel.UpdateAfterCallBack = true;
                LblCallingActorLabel.UpdateAfterCallBack = true;
                LblCallingRoleLabel.UpdateAfterCallBack = true;
                LblConcerningActorLabel.UpdateAfterCallBack = true;
                LblConcerningRoleLabel.UpdateAfterCallBack = true;
                LblStatus.UpdateAfterCallBack = true;
                LblCategoryLabel.UpdateAfterCallBack = true;
                LblComment.UpdateAfterCallBack = true;
                LblCreatedBy.UpdateAfterCallBack = true;
                LblCreatedDate.UpdateAfterCallBack = true;
                LblModifiedBy.UpdateAfterCallBack = true;

            }
            #endregion

            #region Gestion des onglets
        /// <summary>
        /// Remplissage du Menu
        /// </summary>
        private void FillMenu()
        {
            //style des menus
            Commun.SetStyleMnuCmd(MnuDetail);

            //menu principal détail
            MnuDetail.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            //sous menu
            MnuDetail.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuViewDetail, "Detail"));
            // The detail entry stays disabled until MenuAutorization finds an UPDATE
            // authorization. This line must run before that check so the enable can override it.
            MnuDetail.Items[0].SubItems[0].Enabled = false;

        }

        /// <summary>
        /// Vérifie les menus afficher (visibilité)
        /// </summary>
        /// <param name="numControl"></param>
        private void CheckMenu(int numControl)
        {
            // Only view 0 has a panel to show. Other codes leave panel visibility unchanged but
            // still update the title below.
            switch (numControl)
            {
                case 0: //detail
                    PnlDetail.Visible = true;
                    break;
            }
            GetSelectedMenuItem(numControl);
        }

        /// <summary>
        /// Affiche le menu courant sélectionnée
        /// </summary>
        /// <param name="numcontrol"></param>
        private void GetSelectedMenuItem(int numcontrol)
        {
            // Bounds check against the number of sub-items: with the single sub-item built by
            // FillMenu, numcontrol 0 yields its text and 1 or more yields an empty title.
            if (MnuDetail.Items[0].SubItems.Count > numcontrol)
            {
                // A null item text falls back to an empty title.
                LblTitle.Text = MnuDetail.Items[0].SubItems[numcontrol].Text ?? "";
            }
            else
            {
                LblTitle.Text = "";
            }
        }

        /// <summary>
        /// gestion du passage d'un onglet à l'autre
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void MnuDetail_MenuItemClick(object sender, MenuItemClickEventArgs e)
        {
            // The command name comes from the clicked sub-item. FillMenu registers "Detail" for
            // the only one.
            string comm = e.CommandName;

            switch (comm)
            {

                // Selecting the tab resets the stored view code to 0, and CheckMenu then shows the
                // detail panel and sets the title from the same session value.
                case "Detail":

                    //Detail
                    Session["EventDetailNumControl"] = 0;
                    CheckMenu(((int)Session["EventDetailNumControl"]));
                    break;

            }
        }

            #endregion


        }
    }
