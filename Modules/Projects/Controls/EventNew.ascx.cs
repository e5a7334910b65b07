/*
 * A popup user control that records a new project event. It keeps the project code and event type
 * in session and fills the event, category, role and actor lists on first load. It rebuilds an
 * actor list whenever its role changes. On save it checks for an identical event: it either asks
 * for confirmation through MessageManager with SaveEvent as the callback, or calls SaveEvent
 * directly. SaveEvent inserts the event and reloads the opener window. Choosing the "NEW" event
 * value swaps in a second panel, where a new event label is added to the referential and then
 * selected.
 */
using System;
using System.Collections.Generic;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Modules.Projects.Controls {

    public partial class Modules_Projects_Controls_EventNew : System.Web.UI.UserControl {

        /// <summary>
        /// Backed by the session key "N_ProjectCode", so it survives postbacks and is shared with
        /// other code in the same session that uses that key. It returns "" when unset, and both
        /// save paths treat "" as no project.
        /// </summary>
        public string ProjectCode {
            get {
                if (Session["N_ProjectCode"] != null) {
                    return Session["N_ProjectCode"].ToString();
                }
                return "";
            }
            set {
                Session["N_ProjectCode"] = value;
            }
        }

        /// <summary>
        /// Same session pattern under "N_EventType", returning "" when nothing is stored.
        /// </summary>
        public string EventType {
            get {
                if (Session["N_EventType"] != null) {
                    return Session["N_EventType"].ToString();
                }
                return "";
            }
            set {
                Session["N_EventType"] = value;
            }
        }

        /// <summary>
        /// Hover effects and the required-field texts are set on every request. List filling and
        /// defaults run only on first load, because item lists and selections then persist across
        /// postbacks.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e) {
            AddSabierToControls();
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetailReferenciel.Text = Resources.Messages.MsgRequiredField;
            if (!Page.IsPostBack) {
                // Client-side guard that refuses further keypresses once the comment holds 250
                // characters.
                TxtComment.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");
                Objects.Commun.Commun.ApplySkinToCalendar(DTPEventDate, Profile.Theme, Profile.Culture);
                // A ProjectCode in the query string replaces the session value. This must happen
                // before the lists are filled, because the actor and patient queries are filtered
                // by ProjectCode.
                if (Request.QueryString["ProjectCode"] != null) {
                    ProjectCode = Request.QueryString["ProjectCode"].ToString();
                }
                FillDrps();
                // Runs after FillDrps so that each role list already has a selected value, which
                // decides which actors are loaded.
                FillDrpActor(DrpCallingActor, DrpCallingRole);
                FillDrpActor(DrpConcerningActor, DrpConcerningRole);
                InitializationGlobalisation();
                DTPEventDate.DateValue = DateTime.Now;
                LblTitle.Text = BLL.CommunManager.ReferencielsGetLabel("KeyCode", "EVENT", "TITLE");
                TxtComment.Focus();
                Objects.Commun.Commun.ApplySkinToCalendar(DTPEventDate, Profile.Theme, Profile.Culture);
            }
            // Reapplied on every request, postbacks included, unlike the first-load setup above.
            SetItemsColors();
        }

        private void AddSabierToControls() {
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
        }

        private void InitializationGlobalisation() {
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            LblEventDate.Text = Resources.Projects.LblEventDate;
            LblEvent.Text = Resources.Projects.LblEventLabel;
            LblCallingRole.Text = Resources.Projects.LblCallingRole;
            LblCallingActor.Text = Resources.Projects.LblCallingActor;
            LblConcerningRole.Text = Resources.Projects.LblConcerningRole;
            LblConcerningActor.Text = Resources.Projects.LblConcerningActor;
            LblCategory.Text = Resources.Projects.LblCategory;
            LblComment.Text = Resources.Projects.LblComment;
        }

        private void SetItemsColors() {
            Objects.Commun.Commun.SetItemColor(DrpEvent, Profile.Theme);
        }

        /// <summary>
        /// Items are sorted before the fallback item and AddItemToDrp, so whatever those add stays
        /// unsorted. If the event referential is empty, an item with value "EMPTY" keeps the list
        /// non-empty. ImgBtnReferencielSave_Click repeats this event-list sequence and must stay in
        /// step with it.
        /// </summary>
        private void FillDrps() {
            Objects.Commun.Commun.FillDrpReferenciel("EVENT", DrpEvent);
            Objects.Commun.Commun.FillDrp("CATEGORY", DrpCategory, Profile.Culture);
            Objects.Commun.Commun.FillDrp("ROLE", DrpCallingRole, Profile.Culture);
            Objects.Commun.Commun.FillDrp("ROLE", DrpConcerningRole, Profile.Culture);
            Objects.Commun.Commun.SortDrp(DrpCallingRole, true);
            Objects.Commun.Commun.SortDrp(DrpConcerningRole, true);
            Objects.Commun.Commun.SortDrp(DrpEvent, true);
            Objects.Commun.Commun.SortDrp(DrpCategory, true);
            if (DrpEvent.Items.Count == 0) {
                DrpEvent.Items.Add(new ListItem("", "EMPTY"));
            }
            Objects.Commun.Commun.AddItemToDrp(DrpEvent, "M");
        }

        /// <summary>
        /// Rebuilds DrpActor from scratch for the role selected in DrpRole. Role "5" lists the
        /// project's patients; any other role lists the project actors holding that role. For
        /// example, two actor rows with Actor "A12" produce only one item.
        /// </summary>
        private void FillDrpActor(Anthem.DropDownList DrpActor, Anthem.DropDownList DrpRole) {
            DrpActor.Items.Clear();
            // The current user is looked up by login name only to read AccesCode for the patient
            // labels.
            Objects.Users.User user = BLL.UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);
            if (DrpRole.SelectedValue != "5") {
                List<Objects.Projects.ProjectActor> actors = BLL.ProjectManager.ProjectActorList("Role", ProjectCode, "", DrpRole.SelectedValue, Profile.Culture);
                foreach (Objects.Projects.ProjectActor actor in actors) {
                    if (DrpActor.Items.FindByValue(actor.Actor) == null) {
                        DrpActor.Items.Add(new ListItem(actor.ActorName, actor.Actor));
                    }
                }
            } else {
                List<Objects.Projects.Patient> patients = BLL.ProjectManager.PatientList("ProjectCode", ProjectCode, Profile.Culture);
                foreach (Objects.Projects.Patient patient in patients) {
                    // With AccesCode "1", the label shows the patient code followed by first name
                    // and name in parentheses. Otherwise the label is the code alone. Patient
                    // items are not checked for duplicates, unlike actor items.
                    if (user.AccesCode == "1") {
                        string text = patient.PatientCode + " ( " + patient.FirstName + " " + patient.Name + " ) ";
                        DrpActor.Items.Add(new ListItem(text, patient.PatientCode));
                    } else {
                        DrpActor.Items.Add(new ListItem(patient.PatientCode, patient.PatientCode));
                    }
                }
            }
            Objects.Commun.Commun.SortDrp(DrpActor, true);
            // Tells Anthem to re-render this list after the callback, so the refreshed items reach
            // the browser without a full postback.
            DrpActor.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Can run directly or later as the confirmation callback, so every field is read from the
        /// controls at call time. It does nothing when ProjectCode is empty.
        /// </summary>
        private void SaveEvent() {
            if (!string.IsNullOrEmpty(ProjectCode)) {
                Objects.Projects.Event projectEvent = new Objects.Projects.Event();
                // The key comes from the "EVENTKEY" counter and is stored in session under
                // "EventSelectedEventKey" before the insert.
                projectEvent.EventKey = BLL.CommunManager.CountersAllocNum("EVENTKEY").ToString();
                Session["EventSelectedEventKey"] = projectEvent.EventKey;
                projectEvent.ProjectCode = ProjectCode;
                projectEvent.EventCode = DrpEvent.SelectedValue;
                projectEvent.EventModeCode = "MANUEL";
                projectEvent.CallingRoleCode = DrpCallingRole.SelectedValue;
                projectEvent.CallingKey = DrpCallingActor.SelectedValue;
                projectEvent.ConcerningRoleCode = DrpConcerningRole.SelectedValue;
                projectEvent.ConcerningKey = DrpConcerningActor.SelectedValue;
                // Parses the picker's text with Convert.ToDateTime, which uses the current culture
                // and throws on text it cannot parse. ImgBtnSave_Click checks IsDate before either
                // save path.
                projectEvent.EventDate = Convert.ToDateTime(DTPEventDate.TextValue);
                projectEvent.CategoryCode = DrpCategory.SelectedValue;
                projectEvent.Comment = TxtComment.Text;
                projectEvent.KeyWord = "OTHER";
                // DataLink gets the same calling-actor value as CallingKey.
                projectEvent.DataLink = DrpCallingActor.SelectedValue;
                projectEvent.StatusCode = "00";
                projectEvent.CreatedBy = Page.User.Identity.Name;
                projectEvent.ModifiedBy = Page.User.Identity.Name;
                projectEvent.CreatedDate = DateTime.Now;
                projectEvent.ModifiedDate = DateTime.Now;
                projectEvent.LastUpdate = DateTime.Now;
                BLL.ProjectManager.EventsInsert("Insert", projectEvent);
                TxtComment.Text = "";
                // Writes a script that reloads the opener by reassigning its own location. This
                // popup stays open.
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e) {
            if (Page.IsValid) {
                // Silently returns without saving when the date text is not a date or no project
                // is set.
                if (!Objects.Commun.Commun.IsDate(DTPEventDate.TextValue) || string.IsNullOrEmpty(ProjectCode)) {
                    return;
                }
                // The duplicate-check label joins the fields with "-" and ends with unpadded day,
                // month and year numbers. For example, project "PR1", event "3", roles "2"/"5",
                // actors "A12"/"P7", comment "call", day 4, month 3 gives
                // "PR1-3-2-A12-5-P7-call-4-3-" followed by the year. It reads DateValue, while
                // SaveEvent reads TextValue.
                string label = ProjectCode
                    + "-" + DrpEvent.SelectedValue
                    + "-" + DrpCallingRole.SelectedValue
                    + "-" + DrpCallingActor.SelectedValue
                    + "-" + DrpConcerningRole.SelectedValue
                    + "-" + DrpConcerningActor.SelectedValue
                    + "-" + TxtComment.Text
                    + "-" + DTPEventDate.DateValue.Day.ToString()
                    + "-" + DTPEventDate.DateValue.Month.ToString()
                    + "-" + DTPEventDate.DateValue.Year.ToString();
                // A true result means an event with this label exists. The user is asked to
                // confirm, with SaveEvent passed as the delegate, and the early return keeps the
                // event from being saved immediately as well.
                if (BLL.ProjectManager.EventsCount("Label", label)) {
                    BLL.Delegate saveDelegate = new BLL.Delegate(SaveEvent);
                    BLL.MessageManager.ConfirmPost(Resources.Messages.MsgExistSameEvent, saveDelegate);
                    return;
                }
                SaveEvent();
            }
        }

        /// <summary>
        /// Closes the popup without saving anything.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e) {
            Response.Write("<body><script>window.close();</script></body>");
        }

        protected void DrpCallingRole_SelectedIndexChanged(object sender, EventArgs e) {
            FillDrpActor(DrpCallingActor, DrpCallingRole);
        }

        protected void DrpConcerningRole_SelectedIndexChanged(object sender, EventArgs e) {
            FillDrpActor(DrpConcerningActor, DrpConcerningRole);
        }

        /// <summary>
        /// Adds TxtLabel as a new "EVENT" referential entry only if no entry with that label
        /// exists. The code comes from the "REFERENCIEL" counter. The event list is then rebuilt
        /// and the new entry selected, and the event form is shown again.
        /// </summary>
        protected void ImgBtnReferencielSave_Click(object sender, ImageClickEventArgs e) {
            if (Page.IsValid) {
                Objects.Commun.Referenciel referenciel = new Objects.Commun.Referenciel();
                if (!BLL.CommunManager.ReferencielsCount("Label", TxtLabel.Text, "EVENT")) {
                    referenciel.KeyWord = "EVENT";
                    referenciel.Code = BLL.CommunManager.CountersAllocNum("REFERENCIEL").ToString();
                    referenciel.Label = TxtLabel.Text;
                    referenciel.CreatedDate = DateTime.Now;
                    referenciel.CreatedBy = Page.User.Identity.Name;
                    referenciel.ModifiedDate = DateTime.Now;
                    referenciel.ModifiedBy = Page.User.Identity.Name;
                    referenciel.LastUpdate = DateTime.Now;
                    BLL.CommunManager.ReferencielsInsert("Insert", referenciel);
                    PnlNewEvent.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    Objects.Commun.Commun.FillDrpReferenciel("EVENT", DrpEvent);
                    Objects.Commun.Commun.SortDrp(DrpEvent, true);
                    if (DrpEvent.Items.Count == 0) {
                        DrpEvent.Items.Add(new ListItem("", "EMPTY"));
                    }
                    Objects.Commun.Commun.AddItemToDrp(DrpEvent, "M");
                    // The FindByValue guard is needed because assigning a SelectedValue that is
                    // not in the list throws.
                    if (DrpEvent.Items.FindByValue(referenciel.Code) != null) {
                        DrpEvent.SelectedValue = referenciel.Code;
                    }
                } else {
                    LblDetailReferenciel.Visible = true;
                    // On a duplicate label the referential panel stays open and shows the exists
                    // message.
                    LblDetailReferenciel.Text = Resources.Messages.MsgExistData;
                }
            }
            SetItemsColors();
        }

        protected void ImgBtnReferencielCancel_Click(object sender, ImageClickEventArgs e) {
            // Resets the selection to the first item so "NEW" is no longer selected. The guard
            // skips this when the list is empty.
            if (DrpEvent.Items.Count != 0) {
                DrpEvent.SelectedValue = DrpEvent.Items[0].Value;
            }
            PnlNewEvent.Visible = true;
            PnlNewReferenciel.Visible = false;
        }

        protected void DrpEvent_SelectedIndexChanged(object sender, EventArgs e) {
            // The value "NEW" swaps to the referential entry panel; any other value returns to the
            // event form.
            if (DrpEvent.SelectedValue == "NEW") {
                PnlNewEvent.Visible = false;
                PnlNewReferenciel.Visible = true;
                return;
            }
            PnlNewEvent.Visible = true;
            PnlNewReferenciel.Visible = false;
        }
    }
}
