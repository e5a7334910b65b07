/*
 * Shows the currently connected users in a grid, with five text filters, column sorting,
 * row-selection buttons, mailto links and a report export. The user list is kept in
 * Session["ConnectedUser"]. The first load and each filter run reload it from
 * BLL.UserManager.UsersList. FilterGVUsers then replaces it with the rows that pass the filters.
 * Sorting, selection, export and mailing all read that same session list, so its order must stay
 * aligned with the grid rows. FillGVUsers binds whatever the session holds, and the timer tick
 * reruns the filter so the list refreshes with the current filter text.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Collections.Generic;
using Anthem;
using Objects.Commun;
using Objects.Users;

namespace Modules.Users.Controls
{
    using Commun = Objects.Commun.Commun;
    public class Modules_Users_Controls_ConnectionManagement : System.Web.UI.UserControl

    {
        protected Anthem.ImageButton ImgBtnExport;
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnPrés;
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.ImageButton ImgBtnFin;
        protected Anthem.ImageButton ImgbtnSendMail;
        protected Anthem.Panel PnlMenu;
        protected AnthemExtensions.FilterTextBox TxtFilterUserName;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterConectedDate;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterDuré;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected AnthemExtensions.FilterTextBox TxtFilterTreatemnt;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected AnthemExtensions.FilterTextBox TxtFilterPhone;
        protected Anthem.ImageButton ImgBtnFilter5;
        protected Anthem.Panel PnllOrderFilter;
        protected AnthemExtensions.GridView GVConnectedUser;
        protected Anthem.Timer TimerConnectedUser;

        /// <summary>
        /// Casts Context.Profile to ProfileCommon to give typed access to the Culture and Theme
        /// values used for loading data, titles and row styling.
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

        #region initialisation

        /// <summary>
        /// Runs only on the first request. The header indexes 1 to 5 must match the grid's column
        /// order, because LstUsersFilter reads the same indexes back as export labels; column 0 is
        /// left untouched.
        /// </summary>
        private void InitializeGlobalisation()
        {
            //button globalisation
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;

            //Globalisation header
            GVConnectedUser.Columns[1].HeaderText = Resources.Users.UserList_GridLblName;
            GVConnectedUser.Columns[2].HeaderText = Resources.Users.LblUserConnectionTime;
            GVConnectedUser.Columns[3].HeaderText = Resources.Users.LblUserConnectionLasted;
            GVConnectedUser.Columns[4].HeaderText = Resources.Users.LblCurentTreat;
            GVConnectedUser.Columns[5].HeaderText = Resources.Users.LblPhone;
            // The tooltip is three resource strings joined with single spaces.
            ImgbtnSendMail.ToolTip = Resources.Users.User_LblE_Mail + " " + Resources.Projects.LblFor + " " + Resources.Projects.LblAll;
            Commun.AddSurvol(ImgbtnSendMail);

            // This binding happens before any data source is set; Page_Load then binds again
            // through FillGVUsers with the loaded list.
            GVConnectedUser.DataBind();
        }

        /// <summary>
        /// Unlike the globalisation step, this is called on every request, postbacks included, so
        /// Commun.AddSurvol is applied again to each filter, export and navigation button each
        /// time.
        /// </summary>
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnFilter1);
            Commun.AddSurvol(ImgBtnFilter2);
            Commun.AddSurvol(ImgBtnFilter3);
            Commun.AddSurvol(ImgBtnFilter4);
            Commun.AddSurvol(ImgBtnFilter5);

            Commun.AddSurvol(ImgBtnExport);
            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
        }
        #endregion

        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs on every request, before the postback check, so the date filter box is prepared
            // even on callbacks.
            Commun.TextBoxFilterDate(TxtFilterConectedDate);
            AddSabierToControls();
            // Only the first request relabels the controls and reloads the session list with
            // modified set to true; later requests keep the cached list.
            if (!IsPostBack)
            {
                InitializeGlobalisation();
                FillGVUsers(true);
            }
        }

        /// <summary>
        /// With modified true, the connected users are fetched again into the session; with false,
        /// the cached list (possibly filtered or sorted) is rebound as is. AutoUpdateAfterCallBack
        /// makes Anthem re-render the grid after the callback.
        /// </summary>
        private void FillGVUsers(bool modified)
        {
            if (modified)
            {
                Session["ConnectedUser"] = BLL.UserManager.UsersList("IsConnected", "", Profile.Culture);
            }
            GVConnectedUser.DataSource = (List<User>)Session["ConnectedUser"];
            GVConnectedUser.DataBind();
            GVConnectedUser.AutoUpdateAfterCallBack = true;
        }

        /// <summary>
        /// Filters always start from freshly loaded data, not from the previously narrowed list, so
        /// clearing a box widens the result again. Each user starts with Flag true, and any
        /// Commun.IsEquals or IsEqualsDate call that returns true for its field sets Flag false and
        /// drops the user. Flag is written on the user objects themselves.
        /// </summary>
        private void FilterGVUsers()
        {
            Session["ConnectedUser"] = Session["ConnectedUser"] = BLL.UserManager.UsersList("IsConnected", "", Profile.Culture);
            List<User> elfilter = new List<User>();
            foreach (User user in(List<User>) Session["ConnectedUser"])
            {
                user.Flag = true;
                if (Commun.IsEquals(TxtFilterUserName, user.UserName))
                {
                    user.Flag = false;
                }
                // The date is compared as ToShortDateString, so its format follows the current
                // thread culture.
                if (Commun.IsEqualsDate(TxtFilterConectedDate, user.LastLoginDate.ToShortDateString()))
                {
                    user.Flag = false;
                }
                if (Commun.IsEquals(TxtFilterDuré, user.Timeofconnection))
                {
                    user.Flag = false;
                }
                if (Commun.IsEquals(TxtFilterTreatemnt, user.LastTreatmentLabel))
                {
                    user.Flag = false;
                }
                if (Commun.IsEquals(TxtFilterPhone, user.Phone))
                {
                    user.Flag = false;
                }
                if (user.Flag)
                {
                    elfilter.Add(user);
                }
            }
            // Replacing the session list means sorting, export and both mailing handlers all act
            // on the filtered rows only.
            Session["ConnectedUser"] = elfilter;
            FillGVUsers(false);
        }

        /// <summary>
        /// Builds an HTML summary of the active filters, with each label wrapped in a coloured bold
        /// span. An empty box shows Resources.Commun.FilterAll. For example, with only the user
        /// name box holding "bob", the name entry reads bob and the other four entries read
        /// FilterAll.
        /// </summary>
        private string GetFilterLabel()
        {
            string filter = "";
            string UserName = TxtFilterUserName.Text;
            string DurationK = TxtFilterDuré.Text;
            string ConnectedDate = TxtFilterConectedDate.Text;
            string Treatment = TxtFilterTreatemnt.Text;
            string Phone = TxtFilterPhone.Text;
            if (TxtFilterUserName.Text.Equals(""))
            {
                UserName = Resources.Commun.FilterAll;
            }
            if (TxtFilterDuré.Text.Equals(""))
            {
                DurationK = Resources.Commun.FilterAll;
            }
            if (TxtFilterConectedDate.Text.Equals(""))
            {
                ConnectedDate = Resources.Commun.FilterAll;
            }
            if (TxtFilterTreatemnt.Text.Equals(""))
            {
                Treatment = Resources.Commun.FilterAll;
            }
            if (TxtFilterPhone.Text.Equals(""))
            {
                Phone = Resources.Commun.FilterAll;
            }
            string KeyUserName = "<span style='color: #993333'><strong>" + Resources.Users.UserList_GridLblName + "</strong></span>";
            string KeyConnectedDate = "<span style='color: #993333'><strong>" + Resources.Users.LblUserConnectionTime + "</strong></span>";
            string KeyTreatment = "<span style='color: #993333'><strong>" + Resources.Users.LblCurentTreat + "</strong></span>";
            string KeyDuration = "<span style='color: #993333'><strong>" + Resources.Users.LblUserConnectionLasted + "</strong></span>";
            string KeyPhone = "<span style='color: #993333'><strong>" + Resources.Users.LblPhone + "</strong></span>";
            filter = KeyUserName + " : " + UserName + " " + KeyDuration + " : " + ConnectedDate + " " + KeyConnectedDate + " : " + DurationK + " " + KeyTreatment + " : " + Treatment + " " + KeyPhone + " : " + Phone;
            return filter;
        }

        /// <summary>
        /// Produces the same summary as GetFilterLabel but with plain labels and no span markup,
        /// for output that cannot render HTML.
        /// </summary>
        private string GetFilterLabelForPDF()
        {
            string filter = "";
            string UserName = TxtFilterUserName.Text;
            string DurationK = TxtFilterDuré.Text;
            string ConnectedDate = TxtFilterConectedDate.Text;
            string Treatment = TxtFilterTreatemnt.Text;
            string Phone = TxtFilterPhone.Text;
            if (TxtFilterUserName.Text.Equals(""))
            {
                UserName = Resources.Commun.FilterAll;
            }
            if (TxtFilterDuré.Text.Equals(""))
            {
                DurationK = Resources.Commun.FilterAll;
            }
            if (TxtFilterConectedDate.Text.Equals(""))
            {
                ConnectedDate = Resources.Commun.FilterAll;
            }
            if (TxtFilterTreatemnt.Text.Equals(""))
            {
                Treatment = Resources.Commun.FilterAll;
            }
            if (TxtFilterPhone.Text.Equals(""))
            {
                Phone = Resources.Commun.FilterAll;
            }
            string KeyUserName = Resources.Users.UserList_GridLblName;
            string KeyConnectedDate = Resources.Users.LblUserConnectionTime;
            string KeyTreatment = Resources.Users.LblCurentTreat;
            string KeyDuration = Resources.Users.LblUserConnectionLasted;
            string KeyPhone = Resources.Users.LblPhone;
            filter = KeyUserName + " : " + UserName + " " + KeyDuration + " : " + ConnectedDate + " " + KeyConnectedDate + " : " + DurationK + " " + KeyTreatment + " : " + Treatment + " " + KeyPhone + " : " + Phone;
            return filter;
        }

        /// <summary>
        /// Converts the session list to edition rows, passes them with the filters, title, report
        /// path, both filter labels and file name to Edition.InitDataExport, and stores the grid in
        /// Session["GridView"].
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            List<Objects.Editions.EditionData> ve = UsersListEdition((List<User>)Session["ConnectedUser"]);
            List<Objects.Editions.EditionFilter> vf = LstUsersFilter();
            Objects.Editions.Edition.InitDataExport(GetTitle(), ve, vf, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            Session["GridView"] = GVConnectedUser;

            // The export options popup opens only when there is at least one row; an empty list
            // shows an alert instead. The popup URL is rooted at Session["SitePath"].
            if (ve.Count != 0)
            {
                Anthem.Manager.AddScriptForClientSideEval("gobjWin=window.open('/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
            }
            else
            {

                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }

        /// <summary>
        /// Clears the user's temporary files as a side effect, then returns the user name, an
        /// underscore, and the page title text after its last colon, skipping the colon and the
        /// character after it. For example, the title "Users : Connected" gives name_Connected. A
        /// title without a colon gives -1 + 2 = 1, which drops only the first character.
        /// </summary>
        private string GetFileName()
        {
             Commun.ClearTemp(Page.User.Identity.Name);
            return Page.User.Identity.Name + "_" + this.Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }

        private string GetPath()
        {
            // Maps the site-relative report file under Session["SitePath"] to a physical path.
            return System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Users/ConnectedUser.rpt");
        }

        private string GetTitle()
        {
            // The reference key is Commun.CONNECTIONTRAIT with "01" appended, and its label is
            // looked up in SIMEDITION for the profile culture.
            string Id = Commun.CONNECTIONTRAIT + "01";
            return BLL.CommunManager.ReferencesGetLabel("KeyCode", Id, "SIMEDITION", Profile.Culture);
        }

        /// <summary>
        /// Lists the filters in column order 1 to 5, reusing the localized header texts as labels;
        /// only the connection date entry is typed as a date.
        /// </summary>
        private List<Objects.Editions.EditionFilter> LstUsersFilter()
        {
            List<Objects.Editions.EditionFilter> rf = new List<Objects.Editions.EditionFilter>();
            rf.Add(new Objects.Editions.EditionFilter(GVConnectedUser.Columns[1].HeaderText, TxtFilterUserName.Text));
            rf.Add(new Objects.Editions.EditionFilter(GVConnectedUser.Columns[2].HeaderText, TxtFilterConectedDate.Text, Objects.Editions.ExportDataType.TypeDate));
            rf.Add(new Objects.Editions.EditionFilter(GVConnectedUser.Columns[3].HeaderText, TxtFilterDuré.Text));
            rf.Add(new Objects.Editions.EditionFilter(GVConnectedUser.Columns[4].HeaderText, TxtFilterTreatemnt.Text));
            rf.Add(new Objects.Editions.EditionFilter(GVConnectedUser.Columns[5].HeaderText, TxtFilterPhone.Text));
            return rf;
        }

        /// <summary>
        /// Maps each user to one edition row, with DataField1 to DataField5 in grid column order
        /// and DataField10 carrying the profile theme. The login date uses the full ToString here,
        /// while the filter compares short dates. An empty input gives an empty list, which the
        /// export handler treats as no data.
        /// </summary>
        public List<Objects.Editions.EditionData> UsersListEdition(List<User> lstData)
        {
            List<Objects.Editions.EditionData> rs = new List<Objects.Editions.EditionData>();
            foreach (User data in lstData)
            {
                Objects.Editions.EditionData r = new Objects.Editions.EditionData();
                r.DataField1 = data.UserName;
                r.DataField2 = data.LastLoginDate.ToString();
                r.DataField3 = data.Timeofconnection;
                r.DataField4 = data.LastTreatmentLabel;
                r.DataField5 = data.Phone;
                r.DataField10 = Profile.Theme;
                rs.Add(r);
            }
            return rs;
        }

        /// <summary>
        /// One session-wide direction is toggled on every sort, whatever the column. On the first
        /// click the null value becomes Ascending and is immediately flipped, so the first sort is
        /// Descending.
        /// </summary>
        protected void GVConnectedUser_Sorting(object sender, GridViewSortEventArgs e)
        {
            if (Session["UserSortDirection"] == null)
            {
                Session["UserSortDirection"] = SortDirection.Ascending.ToString();
            }
            if (Session["UserSortDirection"].ToString().Equals(SortDirection.Ascending.ToString()))
            {
                Session["UserSortDirection"] = SortDirection.Descending.ToString();
            }
            else
            {
                Session["UserSortDirection"] = SortDirection.Ascending.ToString();
            }
            ((List<User>)Session["ConnectedUser"]).Sort(new UserCollection(Session["UserSortDirection"].ToString(), e.SortExpression));
            FillGVUsers(false);
        }

        protected void GVConnectedUser_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            // Row hover styling, the e-mail tooltip on cell 0 and the image arguments are all set
            // through Commun helpers for each bound row.
            Commun.RowAddAttributesSurvole(e, this, this.Page, Profile.Theme);
            Commun.AddToolTipToRow(e, 0, 0, Resources.Users.User_LblE_Mail, Resources.Users.User_LblE_Mail);
            Commun.AddImagesArguments(e);
        }

        /// <summary>
        /// Joins every non-empty address in the session list, each followed by ";", so a@x and b@x
        /// give "a@x;b@x;". Only the currently filtered users are included.
        /// </summary>
        protected void ImgbtnSendMail_Click(object sender, ImageClickEventArgs e)
        {
            string mail = "";
            string c = ";";
            foreach (User user in (List<User>)Session["ConnectedUser"])
            {
                //Mail existence control
                if (!string.IsNullOrEmpty(user.Email))
                {
                    mail = mail + user.Email + c;
                }
            }

            {
                string subject = "Call Center Info";
            // The whole mailto string, with its fixed subject, is JavaScript-encoded before being
            // embedded in the window.open script.
            Anthem.Manager.AddScriptForClientSideEval("window.open (\"" + HttpUtility.JavaScriptStringEncode("mailto:" + mail + "?CC= &BCC= &Subject=" + subject + "&Body= " + " ") + "\");");
                }
        }

        /// <summary>
        /// Moves up one row only when a row below the first is selected; with no selection (-1)
        /// nothing changes.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            if (GVConnectedUser.SelectedIndex != 0 && GVConnectedUser.SelectedIndex != -1)
            {
                GVConnectedUser.SelectedIndex = GVConnectedUser.SelectedIndex - 1;
            }
        }

        /// <summary>
        /// With no selection (-1) this selects row 0; on the last row it stays put. An empty grid
        /// gives Rows.Count - 1 = -1, which matches -1, so nothing happens.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            if (GVConnectedUser.SelectedIndex != GVConnectedUser.Rows.Count - 1)
            {
                GVConnectedUser.SelectedIndex = GVConnectedUser.SelectedIndex + 1;
            }
        }

        /// <summary>
        /// Jumps to the last row unless it is already selected.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if (GVConnectedUser.SelectedIndex != GVConnectedUser.Rows.Count - 1)
            {
                GVConnectedUser.SelectedIndex = GVConnectedUser.Rows.Count - 1;
            }
        }

        /// <summary>
        /// Jumps to row 0 only when some later row is selected.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            if (GVConnectedUser.SelectedIndex != 0 && GVConnectedUser.SelectedIndex != -1)
            {
                GVConnectedUser.SelectedIndex = 0;
            }
        }

        /// <summary>
        /// Acts only when both click coordinates are non-zero and a row is selected. The grid's
        /// SelectedIndex is used as an index into the session list, which relies on both having the
        /// same order.
        /// </summary>
        protected void Row_Mailing(object sender, ImageClickEventArgs e)
        {
            if (e.X != 0 && e.Y != 0 && GVConnectedUser.SelectedDataKey != null)
            {
                string mail = "";
                mail = ((List<User>)Session["ConnectedUser"])[GVConnectedUser.SelectedIndex].Email;
                // For a user whose InterveningKey is "0", the address is replaced by the value of
                // parameter code "02".
                if(((List<User>)Session["ConnectedUser"])[GVConnectedUser.SelectedIndex].InterveningKey =="0")
                {
                    mail = BLL.CommunManager.ParametersGet("Code", "02").Value;
                }
                string subject = "Help BELVONIA";
                Anthem.Manager.AddScriptForClientSideEval("window.open (\"" + HttpUtility.JavaScriptStringEncode("mailto:" + mail + "?CC= &BCC= &Subject=" + subject + "&Body= " + " ") + "\");");
            }
        }

        /// <summary>
        /// The cached list is rebound first so the grid has rows before the new index is applied.
        /// </summary>
        protected void GVConnectedUser_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            FillGVUsers(false);
            GVConnectedUser.SelectedIndex = e.NewSelectedIndex;
        }

        /// <summary>
        /// Runs the full five-field filter against freshly loaded users, not just the user name
        /// field.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGVUsers();
        }

        /// <summary>
        /// Each tick reloads the connected users and reapplies whatever is currently typed in the
        /// filter boxes.
        /// </summary>
        protected void TimerConnectedUser_Tick(object sender, EventArgs e)
        {
            FilterGVUsers();
        }
    }
}
