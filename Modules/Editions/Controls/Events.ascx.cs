/*
 * Lets a user split an edition selection's events between a selected list and a refused list, then
 * save the result. Shared state lives in Session: the EditSelectionHeader under "Objesh", plus the
 * edition treatment, selection code, event type and ClearData flag. On the first request,
 * Page_Load copies the query string into EditionNumTreat and then SelectionCode, preselects the
 * event type, localizes the labels and fills both lists from Objesh. Arrow clicks move items
 * between the lists, and changing the event type reloads them from Objesh. Saving writes both
 * lists back into Objesh, calls GetRequestEvents, sets ClearData, then reloads the opener window
 * and closes this one.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Xml.Linq;
using System.Collections.Generic;


namespace Modules.Editions.Controls
{
    public class Modules_Editions_Controls_Events : System.Web.UI.UserControl
    {
        #region controls
        protected System.Web.UI.WebControls.Label LblEditionTitile;
        protected Anthem.ImageButton ImgBtnSave;
        protected Anthem.Panel PnlMenuSelection;
        protected Anthem.DropDownList DrpEventType;
        protected System.Web.UI.WebControls.Label LblNonSelectedEvent;
        /// <summary>
        /// Filled from Objesh.Events and read back into it on save.
        /// </summary>
        protected Anthem.ListBox LstSelectedEvent;
        protected Anthem.ImageButton ImgBtnSelectDroite;
        protected Anthem.ImageButton ImgBtnSelectGauche;
        /// <summary>
        /// Filled from Objesh.EventsRefused and read back into it on save.
        /// </summary>
        protected Anthem.ListBox LstNonSelectedEvent;
        protected Anthem.Panel Pnl1;
        #endregion

        #region propertis
        /// <summary>
        /// The first read of a missing value stores false in Session, so later reads find a stored
        /// value; save sets it to true.
        /// </summary>
        public bool ClearData
        {
            get
            {
                if (Session["ClearData"] != null)
                    return (bool)Session["ClearData"];
                else
                {
                    Session["ClearData"] = false;
                    return (bool)Session["ClearData"];
                }
            }
            set 
            {
                Session["ClearData"] = value;
            }
        }

        /// <summary>
        /// Built lazily from the current EditionNumTreat and SelectionCode, the user name and the
        /// profile culture. It is then reused from Session until one of those two setters replaces
        /// it with a changed value.
        /// </summary>
        public global::Objects.Editions.EditSelectionHeader Objesh 
        {
            get 
            {
                if (Session["Objesh"] != null)
                    return (global::Objects.Editions.EditSelectionHeader)Session["Objesh"];
                else
                {
                    Session["Objesh"] = new global::Objects.Editions.EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, this.Page.User.Identity.Name, Profile.Culture);
                    return (global::Objects.Editions.EditSelectionHeader)Session["Objesh"];
                }
            }
            set
            {
                Session["Objesh"] = value;
            }


        }
        /// <summary>
        /// A missing value yields "01" without storing it in Session.
        /// </summary>
        public string EventType 
        {
            get
            {
                if (Session["EventType"] != null)
                    return Session["EventType"].ToString();
                else
                    return "01";
            }
            set
            {
                Session["EventType"] = value;            
            }

        }
        public string EditionNumTreat
        {
            get
            {
                if (Session["EditionNumTreat"] != null)
                    return Session["EditionNumTreat"].ToString();
                else
                    return "";
            }
            // Rebuilds Objesh only when a value is already stored and differs: stored "A", set "B"
            // gives a header built with "B" and the current SelectionCode. The first assignment,
            // when nothing is stored, leaves any existing Objesh untouched.
            set
            {
                if (Session["EditionNumTreat"] != null)
                    if (Session["EditionNumTreat"].ToString() != value)
                        Session["Objesh"] = new global::Objects.Editions.EditSelectionHeader("SelectionCode", value, SelectionCode, this.Page.User.Identity.Name, Profile.Culture);
                Session["EditionNumTreat"] = value;
                
            }
        }
        public string SelectionCode 
        {
            get
            {
                if (Session["SelectionCode"] != null)
                    return Session["SelectionCode"].ToString();
                else
                    return "";
            }
            // Works like the EditionNumTreat setter but reads EditionNumTreat for the new header,
            // so EditionNumTreat must be assigned first.
            set 
            {
                if (Session["SelectionCode"] != null)
                    if (Session["SelectionCode"].ToString() != value)
                        Session["Objesh"] = new global::Objects.Editions.EditSelectionHeader("SelectionCode", EditionNumTreat, value, this.Page.User.Identity.Name, Profile.Culture);
                Session["SelectionCode"] = value;
            
            }
        }
        #endregion

        #region private methods

        /// <summary>
        /// Adds hover behaviour to the three image buttons on every load, postbacks included.
        /// </summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(this.ImgBtnSelectDroite);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnSelectGauche);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnSave);
        }
        private void InitializeGlobalisation()
        {
            // Assumes the event type dropdown already holds at least one item.
            DrpEventType.Items[0].Text = Resources.Editions.LblAuto;
            // The title label is looked up from EditionNumTreat in the "MNUTREAT" references under
            // the profile culture.
            LblEditionTitile.Text = BLL.CommunManager.ReferencesGetLabel("KeyCode", EditionNumTreat, "MNUTREAT", Profile.Culture);
            // The right arrow button gets the left label as its tooltip, and the left arrow gets
            // the right one.
            ImgBtnSelectDroite.ToolTip = Resources.Commun.LblSelectGauche;
            ImgBtnSelectGauche.ToolTip = Resources.Commun.LblSelectDroite;
            ImgBtnSave.ToolTip = Resources.Editions.LblSave;
            LblNonSelectedEvent.Text = Resources.Editions.LblNonSelectedEvent;
            
        }
        #endregion

        #region events

        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();
            // Postbacks skip this, so items the user has moved are not overwritten by Objesh's
            // saved contents.
            if (!IsPostBack)
            {
                if (Request.QueryString["EditionNumTreat"] != null)
                {
                 // Set before SelectionCode so that a rebuilt Objesh uses the new edition.
                 EditionNumTreat= Request.QueryString["EditionNumTreat"].ToString();
                }
                 if (Request.QueryString["SelectionCode"] != null)
                 {
                     SelectionCode = Request.QueryString["SelectionCode"].ToString();
                 }
                 else
                 {
                     // A missing code becomes "", which rebuilds Objesh if a non-empty code was
                     // stored.
                     SelectionCode = "";
                 }
                DrpEventType.SelectedValue = EventType;
                InitializeGlobalisation();
                BindLsts();
               
            }
        }

        /// <summary>
        /// Clears both lists before refilling them, which avoids duplicates when this is called
        /// again after a type change.
        /// </summary>
        private void BindLsts()
        {
            
            LstSelectedEvent.Items.Clear();
            LstNonSelectedEvent.Items.Clear();
            foreach (Objects.Editions.EditSelectionDetail objesd in Objesh.Events)
            {
                System.Web.UI.WebControls.ListItem lst = new ListItem(objesd.Label, objesd.Code);
                LstSelectedEvent.Items.Add(lst);
            }
            foreach (Objects.Editions.EditSelectionDetail objesd in Objesh.EventsRefused)
            {
                System.Web.UI.WebControls.ListItem lst = new ListItem(objesd.Label, objesd.Code);
                LstNonSelectedEvent.Items.Add(lst);
            }
            Objects.Commun.Commun.SortLst(LstSelectedEvent, true);
            Objects.Commun.Commun.SortLst(LstNonSelectedEvent, true);
            // Marks the lists so that Anthem sends them back in the callback response.
            LstSelectedEvent.AutoUpdateAfterCallBack = true;
            LstNonSelectedEvent.AutoUpdateAfterCallBack = true;
        }
        protected void ImgBtnSelectDroite_Click(object sender, ImageClickEventArgs e)
        {
            // Does nothing when no item is selected.
            if (LstSelectedEvent.SelectedItem == null)
                return;
            // Snapshots the items first, because removing from Items while enumerating it would
            // throw. The moved instances stay selected in the target list.
            List<ListItem> item = new List<ListItem>();
            foreach (ListItem lst in LstSelectedEvent.Items)
            {
                item.Add(lst);
            }
            foreach (ListItem lst in item)
            {
                if (lst.Selected)
                {
                    LstNonSelectedEvent.Items.Add(lst);
                    LstSelectedEvent.Items.Remove(lst);
                }
            }
            Objects.Commun.Commun.SortLst(LstSelectedEvent, true);
            Objects.Commun.Commun.SortLst(LstNonSelectedEvent, true);
            LstSelectedEvent.AutoUpdateAfterCallBack = true;
            LstNonSelectedEvent.AutoUpdateAfterCallBack = true;
        }
        /// <summary>
        /// Mirror of the right arrow handler: moves selected items from the refused list back into
        /// the selected list.
        /// </summary>
        protected void ImgBtnSelectGauche_Click(object sender, ImageClickEventArgs e)
        {
            if (LstNonSelectedEvent.SelectedItem == null)
                return;
            List<ListItem> item = new List<ListItem>();
            foreach (ListItem lst in LstNonSelectedEvent.Items)
            {
                item.Add(lst);
            }
            foreach (ListItem lst in item)
            {
                if (lst.Selected)
                {
                    LstSelectedEvent.Items.Add(lst);
                    LstNonSelectedEvent.Items.Remove(lst);
                }
            }
            Objects.Commun.Commun.SortLst(LstSelectedEvent, true);
            Objects.Commun.Commun.SortLst(LstNonSelectedEvent, true);
            LstSelectedEvent.AutoUpdateAfterCallBack = true;
            LstNonSelectedEvent.AutoUpdateAfterCallBack = true;
        }

        /// <summary>
        /// Reloads both lists from Objesh for the new type, which discards any moves that were not
        /// saved.
        /// </summary>
        protected void DrpEventType_SelectedIndexChanged(object sender, EventArgs e)
        {
            EventType = DrpEventType.SelectedValue;
            Objesh.InitEvents(DrpEventType.SelectedValue);
            BindLsts();
        }

        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            // Both collections are emptied first, so the lists fully replace the previous contents
            // rather than adding to them.
            Objesh.Events.Clear();
            Objesh.EventsRefused.Clear();
            foreach (ListItem item in LstSelectedEvent.Items)
            {
                Objesh.AddInEvents(item.Value, item.Text);

            }
            foreach (ListItem item in LstNonSelectedEvent.Items)
            {
                Objesh.AddInEventsRefused(item.Value, item.Text);
            }
            // Runs only after both collections are rebuilt from the sorted lists.
            Objesh.GetRequestEvents();
            ClearData = true;
            // The opener reload is queued before the close, so the parent page refreshes before
            // this popup disappears.
            Anthem.Manager.AddScriptForClientSideEval(
String.Format("window.opener.location=window.opener.location;"));
            Anthem.Manager.AddScriptForClientSideEval(
String.Format("window.close();"));
        }
        #endregion
        /// <summary>
        /// Typed profile access; its Culture drives the labels and the header construction.
        /// </summary>
        protected ProfileCommon Profile
        {
            get
            {
                return (ProfileCommon)Context.Profile;
            }
        }
        protected global::ASP.global_asax ApplicationInstance
        {
            get
            {
                return (global::ASP.global_asax)Context.ApplicationInstance;
            }
        }
    }
}
