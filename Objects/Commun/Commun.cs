using System;
using System.Collections;
using System.Collections.Generic;
using System.Configuration;
using System.Data;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Text;
using System.Text.RegularExpressions;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Objects.Commun
{
    /// <summary>
    /// Shared UI helper of the site: treatment codes, menu and grid helpers, list filling from the
    /// references, filter comparisons and small checks. Every member is static.
    /// </summary>
    public static class Commun
    {
        #region Treatment codes
        // A treatment code is "MMSS": the module code (01 Parameters, 02 Administration,
        // 03 Projects, 04 Call centre, 05 Editions, 06 Interfaces) followed by the screen number.
        // Each one is the TreatmentCode of its Privetec_Treatments row.

        // 01 Parameters
        public const string REFERENCIELTREAT = "0101";
        public const string INTERVENINGTREAT = "0102";
        public const string GEOGRAPHICALSECTORTREAT = "0103";
        public const string MEDICALSTRUCTTREAT = "0104";
        public const string WORKPLACETREAT = "0105";
        public const string PRODUCTTREAT = "0106";
        public const string COMPOSITIONTREAT = "0107";
        public const string QUESTIONLIBRARYTREAT = "0108";

        // 02 Administration
        public const string PARAMTRAIT = "0201";
        public const string REFERENCETREAT = "0202";
        public const string TREATMENT = "0203";
        public const string USERTRAIT = "0204";
        public const string AUTHORIZATIONTRAIT = "0205";
        public const string CONNECTIONTRAIT = "0206";
        public const string MANGEMENTTRACETRAIT = "0207";

        // 03 Projects
        public const string PROJECTTREAT = "0301";
        public const string ACTIONTREAT = "0302";
        public const string PRJQCMTREAT = "0303";
        public const string CLASSIFICATIONTREAT = "0304";
        public const string PROJECTAUTHORISATIONTREAT = "0305";
        public const string USERREPLACEMENSTTREAT = "0306";
        public const string FILINGPROJECTTREAT = "0307";
        public const string MANGEMENTDOCTRAIT = "0308";

        // 04 Call centre
        public const string PRJINTERVENINGTREAT = "0401";
        public const string PATIENTMANAGERTREAT = "0402";
        public const string CALLCENTERTREAT = "0403";
        public const string FOLLOWUPTREAT = "0404";
        public const string EVENTFICHETREAT = "0405";
        public const string EVENTMANAGERTREAT = "0406";
        public const string QUOTAMANAGEMENTTREAT = "0407";
        public const string CALLCENTEREXCEPTIONALTREAT = "0408";

        // 05 Editions
        public const string NBINCLUSIONPATIENTSTREAT = "0501";
        public const string STATISTIQUEBYEVENTSTREAT = "0502";
        public const string NBEFFECTEDVISIENONV0TREAT = "0503";
        public const string NBEFFECTEDVISIEV0TREAT = "0504";
        public const string FUPINDAYTREAT = "0505";
        public const string ACTIVITYTREAT = "0506";
        public const string ECHANTIENTBYPATIENTTREAT = "0507";
        public const string ECHANTIENTBYDOCTORTREAT = "0508";
        public const string ECHANTIENTCALCULBYDOCTORTREAT = "0509";
        public const string ACTIVITYBYEFFETTREAT = "0510";
        public const string DETAILNBINCLUSIONPATIENTSTREAT = "0511";
        public const string NBEFUPRELISEBYCORDINATOR = "0512";
        // Names used only by the second code-behinds of ActivityRepport, StatistiqueByEventType
        // and EchantillonsByPatient.
        public const string TRACKINGREPORTTREAT = "0513";
        public const string EVENTBYTYPE = "0514";
        public const string ECHANIENTBYPATIENTTREAT = "0515";

        // 06 Interfaces
        public const string PLANIFICATIONTASKTREAT = "0601";
        public const string SUIVITASKTREAT = "0602";

        /// <summary>Session key holding the current treatment code.</summary>
        public const string NUMTRAITEMENT = "Numtraitement";

        // Cell identifiers given to ConstituerSection.
        public const string CELLBOOKSCARD = "BooksCard";
        public const string CELLQUESTIONLIBRARY = "QuestionLibrary";
        #endregion

        #region Enums and shared fields
        /// <summary>Views of the detail controls, in the order of their Detail menu.</summary>
        public enum Control { Detail = 0 }

        /// <summary>Position of a command in the action menus (New, Edit, ...).</summary>
        public enum CommandName { Edit = 2 }

        /// <summary>Title and filter text of the current export, held in the user's session.</summary>
        public static string title
        {
            get { return (string)HttpContext.Current.Session["Commun.title"] ?? ""; }
            set { HttpContext.Current.Session["Commun.title"] = value; }
        }
        public static string filter
        {
            get { return (string)HttpContext.Current.Session["Commun.filter"] ?? ""; }
            set { HttpContext.Current.Session["Commun.filter"] = value; }
        }
        #endregion

        #region Context
        private static ProfileCommon Profile
        {
            get { return (ProfileCommon)HttpContext.Current.Profile; }
        }

        private static string SitePath
        {
            get { return ConfigurationManager.AppSettings["SitePath"]; }
        }

        private static string UserName
        {
            get
            {
                HttpContext context = HttpContext.Current;
                if (context != null && context.User != null)
                    return context.User.Identity.Name;
                return "";
            }
        }

        /// <summary>
        /// Version label of the running site: the site path and the version of this assembly.
        /// </summary>
        public static string GetCurrentAppContext()
        {
            return SitePath + " V" + typeof(Commun).Assembly.GetName().Version.ToString();
        }
        #endregion

        #region Theme colours and hover images
        private static string ThemeColor(string theme)
        {
            switch ((theme ?? "").ToUpper())
            {
                case "BLUE": return "#00adef";
                case "GREEN": return "#b8d7b1";
                case "CREME": return "#D6A34D";
                case "BROWN": return "#e5a946";
                case "PURPLE": return "#e7a0cb";
                case "RED": return "#f69679";
                default: return "#000000";
            }
        }

        /// <summary>
        /// HTML colour of the current user's theme.
        /// </summary>
        public static string GetColorSwithTheme()
        {
            return ThemeColor(Profile.Theme);
        }

        private static string ToAbsolute(string url)
        {
            if (url.StartsWith("~"))
                return VirtualPathUtility.ToAbsolute(url);
            return url;
        }

        private static string SurvolUrl(string url)
        {
            int dot = url.LastIndexOf(".");
            if (dot <= url.LastIndexOf("/"))
                return null;
            return url.Remove(dot) + "_survol" + url.Substring(dot);
        }

        private static void SetSurvol(ImageButton button, string url, string urlSurvol)
        {
            button.Attributes["onmouseover"] = "this.src='" + urlSurvol + "';";
            button.Attributes["onmouseout"] = "this.src='" + url + "';";
        }

        /// <summary>
        /// Swaps the button image for its "_survol" variant while the mouse is over it.
        /// </summary>
        public static void AddSurvol(ImageButton button)
        {
            if (button == null || string.IsNullOrEmpty(button.ImageUrl))
                return;
            string url = ToAbsolute(button.ImageUrl);
            string urlSurvol = SurvolUrl(url);
            if (urlSurvol != null)
                SetSurvol(button, url, urlSurvol);
        }

        /// <summary>
        /// Hover for the module buttons: the "_survol" image is taken from the ImgModule folder of
        /// the given theme folder (e.g. "BLUE_FR").
        /// </summary>
        public static void AddSurvol(ImageButton button, string theme)
        {
            AddSurvolBtn(button, theme, "ImgModule");
        }

        /// <summary>
        /// Hover whose "_survol" image is taken from the given image folder of the theme folder.
        /// </summary>
        public static void AddSurvolBtn(ImageButton button, string theme, string folder)
        {
            if (button == null || string.IsNullOrEmpty(button.ImageUrl))
                return;
            string url = ToAbsolute(button.ImageUrl);
            string urlSurvol = SurvolUrl("/" + SitePath + "/App_Themes/" + theme + "/Images/" + folder + "/" + VirtualPathUtility.GetFileName(url));
            if (urlSurvol != null)
                SetSurvol(button, url, urlSurvol);
        }
        #endregion

        #region Menus
        /// <summary>
        /// Builds a menu item carrying the command name.
        /// </summary>
        public static skmMenu.MenuItem AddMenuItem(string text, string commandName)
        {
            skmMenu.MenuItem item = new skmMenu.MenuItem();
            item.Text = text;
            item.CommandName = commandName;
            return item;
        }

        /// <summary>
        /// Builds a menu item whose text is preceded by an image (the drop-down arrow of the
        /// action menus).
        /// </summary>
        public static skmMenu.MenuItem AddMenuItem(string text, string commandName, string imageUrl)
        {
            skmMenu.MenuItem item = AddMenuItem(text, commandName);
            if (!string.IsNullOrEmpty(imageUrl))
                item.Text = "<img src='" + imageUrl + "' style='border:0px' />" + text;
            return item;
        }

        private static void SetStyleMnu(skmMenu.Menu menu, skmMenu.MenuLayout layout)
        {
            menu.Layout = layout;
            menu.DefaultMouseOverCssClass = "mouseover1";
            menu.DefaultMouseUpCssClass = "mouseup1";
            menu.HighlightTopMenu = true;
            menu.Opacity = "100";
            menu.zIndex = 100;
        }

        /// <summary>
        /// Gives an action menu the action menu style, items side by side.
        /// </summary>
        public static void SetStyleMnuCmd(skmMenu.Menu menu)
        {
            SetStyleMnu(menu, skmMenu.MenuLayout.Horizontal);
        }

        /// <summary>
        /// Same as SetStyleMnuCmd for the menus of the list columns, items one under the other.
        /// </summary>
        public static void SetStyleMnuCmdLeft(skmMenu.Menu menu)
        {
            SetStyleMnu(menu, skmMenu.MenuLayout.Vertical);
        }

        private static bool IsUpdateAuthorized(string treatmentCode, string userName, string culture)
        {
            foreach (Objects.Users.TreatmentAuthorization authorization in BLL.UserManager.TreatmentAuthorizationList("UserTreat", userName, treatmentCode, culture))
            {
                if (authorization.AuthorizationCode == "UPDATE")
                    return true;
            }
            return false;
        }

        /// <summary>
        /// Without the UPDATE authorisation on the treatment, the first commandCount commands of
        /// the menu (the ones that change data) are disabled.
        /// </summary>
        public static void AuthorizationMenuContextuel(skmMenu.Menu menu, int commandCount, string treatmentCode, string userName, string culture)
        {
            if (IsUpdateAuthorized(treatmentCode, userName, culture))
                return;
            foreach (skmMenu.MenuItem root in menu.Items)
            {
                for (int i = 0; i < commandCount && i < root.SubItems.Count; i++)
                    root.SubItems[i].Enabled = false;
            }
        }
        #endregion

        #region Projects
        /// <summary>
        /// A project may be changed while it is open (status "1"; "0" is closed).
        /// </summary>
        public static bool IsUpdatedProject(string projectCode)
        {
            if (string.IsNullOrEmpty(projectCode))
                return false;
            Objects.Projects.Project project = BLL.ProjectManager.ProjectsGet("ProjectCode", projectCode, "", Profile.Culture);
            return project.ProjectCode == projectCode && project.StatusCode == "1";
        }

        /// <summary>
        /// The call centre may work on a project that is open and already launched.
        /// </summary>
        public static bool IsUpdatedProjectCallCenter(string projectCode)
        {
            if (!IsUpdatedProject(projectCode))
                return false;
            return BLL.ProjectManager.ProjectsGet("ProjectCode", projectCode, "", Profile.Culture).LaunchDate <= DateTime.Now;
        }

        /// <summary>
        /// Shows the editing parts of a list only when the user is authorised and the project may
        /// be changed: the grid columns given (-1 = none), the menu commands, and the two optional
        /// controls. The menu panel is left visible.
        /// </summary>
        public static void IsUpdatedProject(bool isAuthorized, string projectCode, GridView grid, int column1, int column2, int column3,
                                            System.Web.UI.WebControls.Panel menuPanel, skmMenu.Menu menu, System.Web.UI.Control control1, System.Web.UI.Control control2)
        {
            bool editable = isAuthorized && IsUpdatedProject(projectCode);
            foreach (int column in new int[] { column1, column2, column3 })
            {
                if (grid != null && column >= 0 && column < grid.Columns.Count)
                    grid.Columns[column].Visible = editable;
            }
            if (menu != null)
            {
                foreach (skmMenu.MenuItem root in menu.Items)
                    root.Enabled = editable;
            }
            if (control1 != null)
                control1.Visible = editable;
            if (control2 != null)
                control2.Visible = editable;
        }

        /// <summary>
        /// An undesirable event is linked to an event sheet (FEI) when the dependency "FEI" lists
        /// its code.
        /// </summary>
        public static bool IsLinkedToFEI(string code)
        {
            return DependencyCount("00", "FEI", code) != 0;
        }
        #endregion

        #region Current selections kept in session
        private static void SelectFromSession(ListControl list, string key)
        {
            object value = HttpContext.Current.Session[key];
            if (value != null && list.Items.FindByValue(value.ToString()) != null)
            {
                list.ClearSelection();
                list.Items.FindByValue(value.ToString()).Selected = true;
            }
        }

        public static void SetProjectValue(string value) { HttpContext.Current.Session["CurrentProjectCode"] = value; }
        public static void GetProjectValue(ListControl list) { SelectFromSession(list, "CurrentProjectCode"); }
        public static void SetSourceValue(string value) { HttpContext.Current.Session["CurrentSourceKey"] = value; }
        public static void GetSourceValue(ListControl list) { SelectFromSession(list, "CurrentSourceKey"); }
        public static void SetDestinationValue(string value) { HttpContext.Current.Session["CurrentDestinationKey"] = value; }
        public static void GetDestinationValue(ListControl list) { SelectFromSession(list, "CurrentDestinationKey"); }
        public static void SetPatientValue(string value) { HttpContext.Current.Session["CurrentPatientCode"] = value; }
        public static void GetPatientValue(ListControl list) { SelectFromSession(list, "CurrentPatientCode"); }
        public static void SetFormValue(string value) { HttpContext.Current.Session["CurrentFormCode"] = value; }
        public static void GetFormValue(ListControl list) { SelectFromSession(list, "CurrentFormCode"); }
        #endregion

        #region Lists
        private static void SortItems(ListControl list, bool ascending)
        {
            // The selected item, if any (SelectedValue would pick the first item of a drop-down list).
            string selected = null;
            List<ListItem> items = new List<ListItem>();
            foreach (ListItem item in list.Items)
            {
                if (item.Selected && selected == null)
                    selected = item.Value;
                items.Add(item);
            }
            items.Sort(delegate(ListItem a, ListItem b)
            {
                int result = string.Compare(a.Text, b.Text, true, CultureInfo.CurrentCulture);
                return ascending ? result : -result;
            });
            list.Items.Clear();
            foreach (ListItem item in items)
                list.Items.Add(item);
            if (!string.IsNullOrEmpty(selected) && list.Items.FindByValue(selected) != null)
            {
                list.ClearSelection();
                list.Items.FindByValue(selected).Selected = true;
            }
        }

        /// <summary>Sorts a drop-down list by text, keeping its selection.</summary>
        public static void SortDrp(ListControl list, bool ascending) { SortItems(list, ascending); }

        /// <summary>Sorts a list box by text, keeping its selection.</summary>
        public static void SortLst(ListControl list, bool ascending) { SortItems(list, ascending); }

        /// <summary>
        /// Adds the "new" entry (value "NEW") at the end, worded for a masculine ("M") or feminine
        /// ("F") noun.
        /// </summary>
        public static void AddItemToDrp(ListControl list, string gender)
        {
            if (list.Items.FindByValue("NEW") != null)
                return;
            list.Items.Add(new ListItem(gender == "F" ? Resources.Commun.LblNewF : Resources.Commun.LblNew, "NEW"));
        }

        /// <summary>Shows the "NEW" entry in the theme colour.</summary>
        public static void SetItemColor(ListControl list, string theme)
        {
            ListItem item = list.Items.FindByValue("NEW");
            if (item != null)
                item.Attributes["style"] = "color:" + ThemeColor(theme) + ";font-weight:bold";
        }

        private static void FillFromReferences(ListControl list, string keyWord, string culture)
        {
            list.Items.Clear();
            foreach (Reference reference in BLL.CommunManager.ReferencesList("AllKey", culture, "", keyWord))
                list.Items.Add(new ListItem(reference.Label, reference.Code));
        }

        private static void FillFromReferenciels(ListControl list, string keyWord)
        {
            list.Items.Clear();
            foreach (Referenciel referenciel in BLL.CommunManager.ReferencielsList("AllKey", "", keyWord))
                list.Items.Add(new ListItem(referenciel.Label, referenciel.Code));
        }

        /// <summary>Fills a drop-down list with the fixed references of a keyword.</summary>
        public static void FillDrp(string keyWord, ListControl list, string culture) { FillFromReferences(list, keyWord, culture); }

        /// <summary>Fills a list box with the fixed references of a keyword.</summary>
        public static void FillLst(string keyWord, ListControl list, string culture) { FillFromReferences(list, keyWord, culture); }

        /// <summary>Fills a drop-down list with the user-maintained referenciel of a keyword.</summary>
        public static void FillDrpReferenciel(string keyWord, ListControl list) { FillFromReferenciels(list, keyWord); }

        /// <summary>Fills a list box with the user-maintained referenciel of a keyword.</summary>
        public static void FillLstReferenciel(string keyWord, ListControl list) { FillFromReferenciels(list, keyWord); }

        /// <summary>Fills a check box list with the user-maintained referenciel of a keyword.</summary>
        public static void FillChkReferenciel(string keyWord, ListControl list) { FillFromReferenciels(list, keyWord); }

        /// <summary>
        /// Fills a radio button list from the references ("REFERENCE") or the referenciel.
        /// </summary>
        public static void FillRbt(string keyWord, string source, ListControl list, string culture)
        {
            if (source == "REFERENCE")
                FillFromReferences(list, keyWord, culture);
            else
                FillFromReferenciels(list, keyWord);
        }
        #endregion

        #region Grids
        /// <summary>Position in the whole list of a row of the grid's current page.</summary>
        public static int GetIndex(GridView grid, int rowIndex)
        {
            return GetIndex(grid.PageIndex, grid.PageSize, rowIndex);
        }

        /// <summary>Position in the whole list of a row of the given page.</summary>
        public static int GetIndex(int pageIndex, int pageSize, int rowIndex)
        {
            return pageIndex * pageSize + rowIndex;
        }

        /// <summary>
        /// A grid longer than the given number of rows gets a vertical scroll bar: the grid, its
        /// filter panel and the last filter box are narrowed by the bar's width.
        /// </summary>
        public static void ShowScroll(GridView grid, Unit width, System.Web.UI.WebControls.Panel filterPanel, TextBox lastFilter, Unit lastFilterWidth, int rows)
        {
            int bar = grid.Rows.Count > rows ? 17 : 0;
            grid.Width = Unit.Pixel((int)width.Value - bar);
            filterPanel.Width = grid.Width;
            lastFilter.Width = Unit.Pixel((int)lastFilterWidth.Value - bar);
        }

        /// <summary>
        /// Same for a grid without filter row: the last visible column is narrowed.
        /// </summary>
        public static void ShowScroll(GridView grid, Unit width, Unit lastColumnWidth, int rows)
        {
            int bar = grid.Rows.Count > rows ? 17 : 0;
            grid.Width = Unit.Pixel((int)width.Value - bar);
            for (int i = grid.Columns.Count - 1; i >= 0; i--)
            {
                if (grid.Columns[i].Visible)
                {
                    grid.Columns[i].ItemStyle.Width = Unit.Pixel((int)lastColumnWidth.Value - bar);
                    grid.Columns[i].HeaderStyle.Width = grid.Columns[i].ItemStyle.Width;
                    break;
                }
            }
        }

        private static void AddRowHover(GridViewRowEventArgs e, string theme)
        {
            e.Row.Attributes["onmouseover"] = "this.originalColor=this.style.backgroundColor;this.style.backgroundColor='" + ThemeColor(theme) + "';";
            e.Row.Attributes["onmouseout"] = "this.style.backgroundColor=this.originalColor;";
        }

        /// <summary>
        /// Data rows are highlighted in the theme colour under the mouse and show a hand cursor,
        /// the grid selecting the row on click.
        /// </summary>
        public static void RowAddAttributes(GridViewRowEventArgs e, System.Web.UI.Control control, Page page, string theme)
        {
            if (e.Row.RowType != DataControlRowType.DataRow)
                return;
            AddRowHover(e, theme);
            e.Row.Style["cursor"] = "pointer";
        }

        /// <summary>Data rows are highlighted in the theme colour under the mouse.</summary>
        public static void RowAddAttributesSurvole(GridViewRowEventArgs e, System.Web.UI.Control control, Page page, string theme)
        {
            if (e.Row.RowType != DataControlRowType.DataRow)
                return;
            AddRowHover(e, theme);
        }

        private static void SetCellToolTip(GridViewRow row, int cellIndex, string toolTip)
        {
            if (string.IsNullOrEmpty(toolTip) || cellIndex < 0 || cellIndex >= row.Cells.Count)
                return;
            row.Cells[cellIndex].ToolTip = toolTip;
            foreach (System.Web.UI.Control control in row.Cells[cellIndex].Controls)
            {
                if (control is WebControl)
                    ((WebControl)control).ToolTip = toolTip;
            }
        }

        /// <summary>
        /// Gives the controls of two cells of a data row their tool tip (an empty text leaves the
        /// cell as it is).
        /// </summary>
        public static void AddToolTipToRow(GridViewRowEventArgs e, int cellIndex1, int cellIndex2, string toolTip1, string toolTip2)
        {
            if (e.Row.RowType != DataControlRowType.DataRow)
                return;
            SetCellToolTip(e.Row, cellIndex1, toolTip1);
            SetCellToolTip(e.Row, cellIndex2, toolTip2);
        }

        /// <summary>
        /// The buttons of a data row carry the row index as CommandArgument.
        /// </summary>
        public static void AddImagesArguments(GridViewRowEventArgs e)
        {
            if (e.Row.RowType != DataControlRowType.DataRow)
                return;
            foreach (TableCell cell in e.Row.Cells)
            {
                foreach (System.Web.UI.Control control in cell.Controls)
                {
                    if (control is IButtonControl)
                        ((IButtonControl)control).CommandArgument = e.Row.RowIndex.ToString();
                }
            }
        }
        #endregion

        #region Filters
        // A filter text matches a value that starts with it, case ignored; '*' stands for any
        // text. An empty filter matches everything.
        private static bool Matches(string filterText, string value)
        {
            string pattern = "^" + Regex.Escape(filterText.Trim()).Replace("\\*", ".*");
            return Regex.IsMatch(value ?? "", pattern, RegexOptions.IgnoreCase);
        }

        /// <summary>True when the filter box is filled and the value does not match it.</summary>
        public static bool IsEquals(TextBox filter, string value)
        {
            if (string.IsNullOrEmpty(filter.Text.Trim()))
                return false;
            return !Matches(filter.Text, value);
        }

        /// <summary>
        /// True when the filter box is filled and the value is not that date (values that are no
        /// date are compared as text).
        /// </summary>
        public static bool IsEqualsDate(TextBox filter, string value)
        {
            if (string.IsNullOrEmpty(filter.Text.Trim()))
                return false;
            DateTime filterDate, valueDate;
            if (DateTime.TryParse(filter.Text.Trim(), out filterDate) && DateTime.TryParse(value, out valueDate))
                return filterDate.Date != valueDate.Date;
            return !Matches(filter.Text, value);
        }

        /// <summary>
        /// True when the filter box is filled and the value is not that number (values that are no
        /// number are compared as text).
        /// </summary>
        public static bool IsEqualsNumber(TextBox filter, string value)
        {
            if (string.IsNullOrEmpty(filter.Text.Trim()))
                return false;
            decimal filterNumber, valueNumber;
            if (decimal.TryParse(filter.Text.Trim(), out filterNumber) && decimal.TryParse(value, out valueNumber))
                return filterNumber != valueNumber;
            return !Matches(filter.Text, value);
        }

        private static string LikeText(string text)
        {
            StringBuilder result = new StringBuilder();
            foreach (char c in text)
            {
                if (c == '[' || c == ']' || c == '%')
                    result.Append('[').Append(c).Append(']');
                else if (c == '\'')
                    result.Append("''");
                else
                    result.Append(c);
            }
            return result.ToString();
        }

        private static string AddLike(string expression, string column, string filterText)
        {
            string text = filterText.Trim();
            string[] parts = text.Split('*');
            for (int i = 0; i < parts.Length; i++)
            {
                if (parts[i] == "")
                    continue;
                // A DataView LIKE takes wildcards only at the ends, so each part is a condition.
                string like = (i == 0 ? "" : "%") + LikeText(parts[i]) + "%";
                expression += " AND CONVERT([" + column + "], 'System.String') LIKE '" + like + "'";
            }
            return expression;
        }

        /// <summary>
        /// Adds to a DataView row filter the condition of a filter box on a column (empty box:
        /// expression unchanged).
        /// </summary>
        public static string IsEquals(TextBox filter, string column, string expression)
        {
            if (string.IsNullOrEmpty(filter.Text.Trim()))
                return expression;
            return AddLike(expression, column, filter.Text);
        }

        /// <summary>Adds to a row filter the date condition of a filter box on a column.</summary>
        public static string IsEqualsDate(TextBox filter, string column, string expression)
        {
            if (string.IsNullOrEmpty(filter.Text.Trim()))
                return expression;
            DateTime date;
            if (DateTime.TryParse(filter.Text.Trim(), out date))
                return AddLike(expression, column, date.ToShortDateString());
            return AddLike(expression, column, filter.Text);
        }

        /// <summary>Adds to a row filter the number condition of a filter box on a column.</summary>
        public static string IsEqualsNumber(TextBox filter, string column, string expression)
        {
            if (string.IsNullOrEmpty(filter.Text.Trim()))
                return expression;
            decimal number;
            if (decimal.TryParse(filter.Text.Trim(), out number))
                return expression + " AND CONVERT([" + column + "], 'System.Decimal') = " + number.ToString(CultureInfo.InvariantCulture);
            return AddLike(expression, column, filter.Text);
        }

        /// <summary>A date filter box takes digits and '/' only, ten characters at most.</summary>
        public static void TextBoxFilterDate(TextBox textBox)
        {
            textBox.MaxLength = 10;
            textBox.Attributes["onkeypress"] = "var k=event.keyCode||event.which;return (k<32)||(k>=48&&k<=57)||k==47;";
        }

        /// <summary>A numeric box takes digits only.</summary>
        public static void TextBoxNumerique(TextBox textBox)
        {
            textBox.Attributes["onkeypress"] = "var k=event.keyCode||event.which;return (k<32)||(k>=48&&k<=57);";
        }
        #endregion

        #region Checks and text
        public static bool IsDate(string text)
        {
            DateTime date;
            return DateTime.TryParse(text, out date);
        }

        /// <summary>Whole number: digits only.</summary>
        public static bool IsNumeric(string text)
        {
            return !string.IsNullOrEmpty(text) && Regex.IsMatch(text.Trim(), "^[0-9]+$");
        }

        public static bool IsFloat(string text)
        {
            double number;
            return double.TryParse(text, NumberStyles.Float, CultureInfo.CurrentCulture, out number);
        }

        public static bool ValidMail(string mail)
        {
            return string.IsNullOrEmpty(mail) || Regex.IsMatch(mail.Trim(), @"^[^@\s;]+@[^@\s;]+\.[^@\s;]+$");
        }

        /// <summary>Accepts an image file extension (".gif", "jpg"...) or an image content type.</summary>
        public static bool ValidateImage(string type)
        {
            string value = (type ?? "").Trim().ToLower();
            if (value.Contains("/"))
                return value.StartsWith("image/");
            switch (value.TrimStart('.'))
            {
                case "gif":
                case "jpg":
                case "jpeg":
                case "png":
                case "bmp":
                    return true;
                default:
                    return false;
            }
        }

        /// <summary>Left-pads a code with zeros to the given length.</summary>
        public static string FillWithZero(string value, int length)
        {
            return (value ?? "").PadLeft(length, '0');
        }

        /// <summary>Encodes a text for a mailto link.</summary>
        public static string FormatString(string text)
        {
            return Uri.EscapeDataString(text ?? "");
        }

        /// <summary>
        /// Makes a file name safe for Upload/Temp: characters not allowed in a file name become
        /// "_".
        /// </summary>
        public static string CreateNameFile(string name)
        {
            StringBuilder result = new StringBuilder();
            foreach (char c in name)
            {
                if (Array.IndexOf(Path.GetInvalidFileNameChars(), c) >= 0 || c == ' ' || c == '#' || c == '&' || c == '%')
                    result.Append('_');
                else
                    result.Append(c);
            }
            return result.ToString();
        }

        /// <summary>Identifier of a cell: its name and index.</summary>
        public static string ConstituerSection(string cell, int index)
        {
            return cell + "_" + index.ToString();
        }

        /// <summary>
        /// Deletes the user's files (named "user_...") from ~/Upload/Temp.
        /// </summary>
        public static void ClearTemp(string userName)
        {
            string folder = HttpContext.Current.Server.MapPath("~/Upload/Temp");
            if (string.IsNullOrEmpty(userName) || !Directory.Exists(folder))
                return;
            foreach (string file in Directory.GetFiles(folder, userName + "_*"))
            {
                try
                {
                    File.Delete(file);
                }
                catch (IOException)
                {
                    // A file still open (being downloaded) stays until the next clearing.
                }
                catch (UnauthorizedAccessException)
                {
                }
            }
        }
        #endregion

        #region Data
        /// <summary>
        /// Number of places where a value is used: the rows of every table of the dependency
        /// procedure.
        /// </summary>
        public static int DependencyCount(string mode, string keyWord, string value)
        {
            int count = 0;
            DataSet ds = BLL.CommunManager.DependencyList(mode, keyWord, value, "");
            foreach (DataTable table in ds.Tables)
                count += table.Rows.Count;
            return count;
        }

        /// <summary>
        /// Treatments where a value is used: one per non-empty table of the dependency procedure
        /// (the table is named after the treatment code), with its level in OrderDep.
        /// </summary>
        public static List<Treatment> DependencyList(string mode, string keyWord, string value, string culture)
        {
            List<Treatment> treatments = new List<Treatment>();
            DataSet ds = BLL.CommunManager.DependencyList(mode, keyWord, value, "");
            foreach (DataTable table in ds.Tables)
            {
                if (table.Rows.Count == 0)
                    continue;
                DataRow row = table.Rows[0];
                Treatment treatment = BLL.CommunManager.TreatmentsGet("TreatmentCode", table.TableName, Profile.Theme, culture);
                treatment.TreatmentCode = table.TableName;
                if (table.Columns.Contains("TreatMode"))
                    treatment.TreatMode = row["TreatMode"].ToString();
                if (table.Columns.Contains("NumDep"))
                    treatment.NumDep = row["NumDep"].ToString();
                if (table.Columns.Contains("OrderDep") && row["OrderDep"] != DBNull.Value)
                    treatment.Orderdep = Convert.ToInt32(row["OrderDep"]);
                treatments.Add(treatment);
            }
            return treatments;
        }

        /// <summary>
        /// Records a trace of the signed-in user.
        /// </summary>
        public static void CreateTrace(string traceNatureCode, string traceTypeCode, string traceValue,
                                       string projectCode, string patientCode, string formCode, string actionCode)
        {
            BLL.CommunManager.CreateTrace(traceNatureCode, traceTypeCode, traceValue, projectCode, patientCode, formCode, actionCode, UserName);
        }

        /// <summary>
        /// Gives a new profile a DESABLED authorisation row for every treatment of every module.
        /// </summary>
        public static void InsertTreatmentAuthorisations(string profileCode)
        {
            string culture = Profile.Culture;
            foreach (Reference module in BLL.CommunManager.ReferencesList("AllKey", culture, "", "MNUMODULE"))
            {
                foreach (Treatment treatment in BLL.CommunManager.TreatmentsList("TreatDistinctTheme", module.Code, culture))
                {
                    Objects.Users.TreatmentAuthorization authorization = new Objects.Users.TreatmentAuthorization();
                    authorization.ProfileCode = profileCode;
                    authorization.ModuleCode = treatment.ModuleCode;
                    authorization.TreatmentCode = treatment.TreatmentCode;
                    authorization.AuthorizationCode = "DESABLED";
                    authorization.CreatedDate = DateTime.Now;
                    authorization.CreatedBy = UserName;
                    authorization.ModifiedDate = DateTime.Now;
                    authorization.ModifiedBy = UserName;
                    authorization.LastUpdate = DateTime.Now;
                    BLL.UserManager.TreatmentAuthorizationsInsert("Insert", authorization);
                }
            }
        }

        /// <summary>
        /// Plans a task of the interfaces batch for the signed-in user.
        /// </summary>
        public static void TasksInsert(string projectCode, string lunchCode, string taskCode, string otherCode)
        {
            Objects.Interfaces.Task task = new Objects.Interfaces.Task();
            task.LunchCode = lunchCode;
            task.LunchLabel = BLL.CommunManager.ReferencesGetLabel("KeyCode", lunchCode, "LUNCHMODE", Profile.Culture);
            task.TaskCode = taskCode;
            task.TaskLabel = BLL.CommunManager.ReferencesGetLabel("KeyCode", taskCode, "TASKTYPE", Profile.Culture);
            task.ProjectCode = projectCode;
            task.OtherCode = otherCode;
            task.OriginalLastUpdate = DateTime.Now;
            task.CreatedDate = DateTime.Now;
            task.CreatedBy = UserName;
            task.ModifiedDate = DateTime.Now;
            task.ModifiedBy = UserName;
            task.LastUpdate = DateTime.Now;
            BLL.InterfaceManager.TaskInsert(task);
        }

        /// <summary>
        /// Sends a mail from the application address (parameter "02") with a file attached.
        /// Returns "OK" or the error message.
        /// </summary>
        public static string SendMailAuto(string subject, string to, string body, string attachFilePath)
        {
            List<ListItem> files = new List<ListItem>();
            if (!string.IsNullOrEmpty(attachFilePath))
            {
                ListItem file = new ListItem(Path.GetFileName(attachFilePath), attachFilePath);
                file.Selected = true;
                files.Add(file);
            }
            return BLL.MessageManager.SendMail(BLL.CommunManager.ParametersGet("Code", "02").Value, to, body, subject, files);
        }

        private static void AddChoice(Objects.Projects.Question question, string code, string label, bool retained,
                                      DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            Objects.Projects.FormDataChoice choice = new Objects.Projects.FormDataChoice();
            choice.QuestionCode = question.QuestionCode;
            choice.SequenceChoice = question.Count;
            choice.ChoiceCode = code;
            choice.ChoiceLabel = label;
            choice.PrecisionFlagCode = "false";
            choice.PrecisionLabel = "";
            choice.PrecisionValue = "";
            choice.DefaultValue = retained ? "1" : "";
            choice.DefaultPrecisionValue = "";
            choice.AnalysisLinksCode = "";
            choice.UserAnalysisCode = "";
            choice.CreatedDate = createdDate;
            choice.CreatedBy = createdBy;
            choice.ModifiedDate = modifiedDate;
            choice.ModifiedBy = modifiedBy;
            choice.LastUpdate = lastUpdate;
            question.Add(choice);
        }

        /// <summary>Adds the search results to the question as its choices.</summary>
        public static void DataTransforme(List<Objects.Projects.MulticriteriaSearchResult> results, Objects.Projects.Question question)
        {
            if (results == null)
                return;
            foreach (Objects.Projects.MulticriteriaSearchResult result in results)
                AddChoice(question, result.ResultCode, result.ResultLabel, result.RetainedFlagCode == "1",
                          result.CreatedDate, result.CreatedBy, result.ModifiedDate, result.ModifiedBy, result.LastUpdate);
        }

        /// <summary>Adds the rows of a referenciel table (Code, Label) to the question as its choices.</summary>
        public static void DataTransforme(DataTable referenciels, Objects.Projects.Question question)
        {
            if (referenciels == null)
                return;
            foreach (DataRow row in referenciels.Rows)
                AddChoice(question, row["Code"].ToString(), row["Label"].ToString(), false,
                          DateTime.Now, UserName, DateTime.Now, UserName, DateTime.Now);
        }

        /// <summary>
        /// Table with one column per public property of the list's items (only the given ones when
        /// a list of names is passed) and one row per item.
        /// </summary>
        public static DataTable ConvertListToTable(IList list, string[] propertyNames)
        {
            DataTable table = new DataTable();
            if (list == null || list.Count == 0)
                return table;
            List<PropertyInfo> properties = new List<PropertyInfo>();
            foreach (PropertyInfo property in list[0].GetType().GetProperties(BindingFlags.Public | BindingFlags.Instance))
            {
                if (property.GetIndexParameters().Length > 0)
                    continue;
                if (propertyNames != null && Array.IndexOf(propertyNames, property.Name) < 0)
                    continue;
                Type type = Nullable.GetUnderlyingType(property.PropertyType) ?? property.PropertyType;
                table.Columns.Add(property.Name, type);
                properties.Add(property);
            }
            foreach (object item in list)
            {
                DataRow row = table.NewRow();
                foreach (PropertyInfo property in properties)
                    row[property.Name] = property.GetValue(item, null) ?? DBNull.Value;
                table.Rows.Add(row);
            }
            return table;
        }
        #endregion

        #region Controls of other libraries
        /// <summary>
        /// Gives a date picker the site's calendar images and the theme colours.
        /// </summary>
        public static void ApplySkinToCalendar(Privetec.Web.Controls.DatePicker datePicker, string theme, string culture)
        {
            datePicker.ExpandButtonURL = "/" + SitePath + "/Images/select.gif";
            datePicker.CollapseButtonURL = "/" + SitePath + "/Images/close.gif";
            datePicker.CalendarImgPrevURL = "/" + SitePath + "/Images/prec.gif";
            datePicker.CalendarImgNextURL = "/" + SitePath + "/Images/succ.gif";
            datePicker.TitleStyleBackColor = ThemeColor(theme);
            datePicker.DayHeaderStyleBackColor = ThemeColor(theme);
            datePicker.TodayDayStyleBackColor = ThemeColor(theme);
        }

        /// <summary>Gives the docking manager the skin of the theme.</summary>
        public static void SetSginToRDM(Telerik.WebControls.RadDockingManager manager, string theme)
        {
            manager.Skin = theme;
        }
        #endregion

        #region Tool box
        private static void RunScript(string script)
        {
            Page page = HttpContext.Current.Handler as Page;
            if (page != null)
                page.ClientScript.RegisterStartupScript(typeof(Commun), "BoiteOutils", script, true);
        }

        private static void OpenWindow(string url, string name, string features)
        {
            RunScript("window.open('" + url + "','" + name + "','" + features + "');");
        }

        private static void OpenApplication(string uri)
        {
            RunScript("window.location.href='" + uri + "';");
        }

        /// <summary>
        /// Runs a tool of the header tool box: Theme, Mail, LogOut, Home, Calendrier, Calculatrice,
        /// Outlook, Evenement, Document.
        /// </summary>
        public static void BoiteOutils(string tool)
        {
            HttpContext context = HttpContext.Current;
            string root = "/" + SitePath;
            const string popup = "left=200,top=150,width=700,height=500,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=1,resizable=1";
            switch (tool)
            {
                case "Theme":
                    OpenWindow(root + "/Modules/Users/WebUI/UserTheme.aspx", "Option", "left=300,top=250,width=347,height=176,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0");
                    break;
                case "Mail":
                    OpenApplication("mailto:" + BLL.CommunManager.ParametersGet("Code", "02").Value);
                    break;
                case "LogOut":
                    Objects.Users.User user = BLL.UserManager.UsersGet("UserName", UserName, Profile.Culture);
                    if (user.IsConnected)
                    {
                        user.LastLogoutDate = DateTime.Now;
                        user.IsConnected = false;
                        BLL.UserManager.UsersConnectionUpdate(user);
                    }
                    FormsAuthentication.SignOut();
                    context.Session.Abandon();
                    context.Response.Redirect(root + "/Modules/Users/WebUI/Login.aspx");
                    break;
                case "Home":
                    context.Response.Redirect(root + "/Default.aspx");
                    break;
                case "Calendrier":
                    OpenApplication("outlookcal:");
                    break;
                case "Calculatrice":
                    OpenApplication("ms-calculator:");
                    break;
                case "Outlook":
                    OpenApplication("mailto:");
                    break;
                case "Evenement":
                    OpenWindow(root + "/Modules/Projects/WebUI/ToolBoxEventManagement.aspx", "Evenement", popup);
                    break;
                case "Document":
                    OpenWindow(root + "/Modules/Projects/WebUI/Modules_Projects_WebUI_ToolBoxDocumentManagenet.aspx", "Document", popup);
                    break;
            }
        }
        #endregion
    }
}
