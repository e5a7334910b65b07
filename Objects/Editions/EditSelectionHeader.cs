/*
 * Holds one edition selection header with its detail lists for projects, coordinators, educators,
 * events, refused events and users, and moves them between the data layer and callers. The
 * five-argument constructor reads the header row through the provider, empties the lists, then
 * calls FillLists, whose switch on SelectionTypeCode decides which list is read as stored and
 * which lists are derived from that type. Callers change the lists in memory through the AddIn
 * methods, which stamp each new detail with the header's codes and creation data. SaveLists then
 * rewrites the header and inserts the list that matches the type, plus the user rows.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Web;

namespace Objects.Editions
{
    /// <summary>
    /// Description résumée de EditSelectionHeader
    /// </summary>
    public class EditSelectionHeader
    {
        #region Declarations

        private bool _flag;
        private string _editionCode = "";
        private string _selectionCode = "";
        private string _selectionTypeCode = "";
        private string _selectionLabel = "";
        /// <summary>
        /// Start and end dates stay as the text read from the row and are never parsed here.
        /// </summary>
        private string _startDate = string.Empty;
        private string _endDate = string.Empty;
        private DateTime _createdDate;
        private string _createdBy = "";
        private DateTime _modifiedDate;
        private string _modifiedBy = "";
        private DateTime _lastUpdate;
        private string _culture = "";

        /// <summary>
        /// These lists are null until the five-argument constructor creates them or a caller
        /// assigns them through the list properties.
        /// </summary>
        private List<EditSelectionDetail> _projects;
        private List<EditSelectionDetail> _coordinators;
        private List<EditSelectionDetail> _educators;
        private List<EditSelectionDetail> _events;
        private List<EditSelectionDetail> _eventsRefused;
        private List<EditSelectionDetail> _users;
        #endregion

        /// <summary>
        /// Leaves every list null, so ClearLists, FillLists, SaveLists and the AddIn methods throw
        /// NullReferenceException until the list properties are set.
        /// </summary>
        public EditSelectionHeader()
		{
		}
        public EditSelectionHeader(string mode, string editionCode, string selectionCode, string createdBy, string culture)
        {
            _projects = new List<EditSelectionDetail>();
            _coordinators = new List<EditSelectionDetail>();
            _educators = new List<EditSelectionDetail>();
            _events = new List<EditSelectionDetail>();
            _eventsRefused = new List<EditSelectionDetail>();
            _users = new List<EditSelectionDetail>();

            _culture = culture;
            DataSet ds = new DataSet();
            // The provider receives the empty DataSet plus the mode, edition, selection and
            // creator arguments unchanged, and returns the filled set.
            ds = Privetec.Providers.EditionsProvider.Instance.EditSelectionHeadersGet(ds, mode, editionCode, selectionCode, createdBy);
            if (ds.Tables.Count > 0)
            {
                // Each row overwrites the fields, so the last row wins if several come back. With
                // no rows, the fields keep their defaults and SelectionTypeCode stays empty, so
                // FillLists loads only users and events.
                foreach(DataRow dr in ds.Tables[0].Rows)
                {
				    _editionCode = dr["EditionCode"].ToString();
				    _selectionCode = dr["SelectionCode"].ToString();
				    _selectionTypeCode = dr["SelectionTypeCode"].ToString();
				    _selectionLabel = dr["SelectionLabel"].ToString();
				    _startDate = dr["StartDate"].ToString();
				    _endDate = dr["EndDate"].ToString();
				    // A null date column becomes an empty string here, and Convert.ToDateTime
				    // rejects that with a FormatException, so all three date columns must hold
				    // values.
				    _createdDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
				    _createdBy = dr["CreatedBy"].ToString();
				    _modifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
				    _modifiedBy = dr["ModifiedBy"].ToString();
				    _lastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());
                }
            }
            ds.Clear();
            ds.Dispose();
            // Events must be empty when FillLists runs, because FillEvents loads the default event
            // set only into an empty list.
            ClearLists();
            FillLists();
        }

        public bool Flag { get { return _flag; } set { _flag = value; } }
        public string EditionCode { get { return _editionCode; } set { _editionCode = value; } }
        public string SelectionCode { get { return _selectionCode; } set { _selectionCode = value; } }
        /// <summary>
        /// Joins the code and the creator with " / ", for example code "12" and creator "user1"
        /// give "12 / user1".
        /// </summary>
        public string SelectionCodeExtend { get { return _selectionCode + " / " + _createdBy; } }
        public string SelectionTypeCode { get { return _selectionTypeCode; } set { _selectionTypeCode = value; } }
        public string SelectionLabel { get { return _selectionLabel; } set { _selectionLabel = value; } }
        public string SelectionLabelExtend
        {
            get
            {
                // Selection "0" shows only its label. Any other code appends the creator, for
                // example "Label / user1".
                if (SelectionCode == "0")
                    return _selectionLabel;
                else
                    return _selectionLabel + " / " + _createdBy; 
            }
        }
        public string StartDate { get { return _startDate; } set { _startDate = value; } }
        public string EndDate { get { return _endDate; } set { _endDate = value; } }
        public DateTime CreatedDate { get { return _createdDate; } set { _createdDate = value; } }
        public string CreatedBy { get { return _createdBy; } set { _createdBy = value; } }
        public DateTime ModifiedDate { get { return _modifiedDate; } set { _modifiedDate = value; } }
        public string ModifiedBy { get { return _modifiedBy; } set { _modifiedBy = value; } }
        public DateTime LastUpdate { get { return _lastUpdate; } set { _lastUpdate = value; } }
        public string Culture { get { return _culture; } set { _culture = value; } }

        public List<EditSelectionDetail> Projects { get { return _projects; } set { _projects = value; } }
        public List<EditSelectionDetail> Coordinators { get { return _coordinators; } set { _coordinators = value; } }
        public List<EditSelectionDetail> Educators { get { return _educators; } set { _educators = value; } }
        public List<EditSelectionDetail> Events { get { return _events; } set { _events = value; } }
        public List<EditSelectionDetail> EventsRefused { get { return _eventsRefused; } set { _eventsRefused = value; } }
        public List<EditSelectionDetail> Users { get { return _users; } set { _users = value; } }

        /// <summary>
        /// The list named by the type is read as stored for this selection ("01" projects, "02"
        /// coordinators, "03" educators). The other two lists are fetched by that type and
        /// relabelled by lookup. For "06", all three lists are fetched by type. For any other type,
        /// including empty, those three lists are left as they are. Users and events are handled
        /// after the switch in every case.
        /// </summary>
        public void FillLists()
        {
            switch (SelectionTypeCode)
            {
                case "01":
                    FillProjects();
                    FillCoordinators(SelectionTypeCode);
                    FillEducators(SelectionTypeCode);
                    break;
                case "02":
                    FillCoordinators();
                    FillProjects(SelectionTypeCode);
                    FillEducators(SelectionTypeCode);
                    break;
                case "03":
                    FillEducators();
                    FillProjects(SelectionTypeCode);
                    FillCoordinators(SelectionTypeCode);
                    break;
                case "06":
                    FillProjects("06");
                    FillCoordinators(SelectionTypeCode);
                    FillEducators(SelectionTypeCode);
                    break;
            }
            FillUsers();
            FillEvents();
        }
        /// <summary>
        /// Same dispatch, but driven by the argument instead of SelectionTypeCode, so it can load
        /// the lists of another type without changing the header. For "06" it reads projects stored
        /// under list type "01" instead of fetching them by type.
        /// </summary>
        public void FillLists(string selectionTypeCode)
        {
            switch (selectionTypeCode)
            {
                case "01":
                    FillProjects();
                    FillCoordinators(selectionTypeCode);
                    FillEducators(selectionTypeCode);
                    break;
                case "02":
                    FillCoordinators();
                    FillProjects(selectionTypeCode);
                    FillEducators(selectionTypeCode);
                    break;
                case "03":
                    FillEducators();
                    FillProjects(selectionTypeCode);
                    FillCoordinators(selectionTypeCode);
                    break;
                case "06":
                    FillProjects();
                    FillCoordinators(selectionTypeCode);
                    FillEducators(selectionTypeCode);
                    break;
            }
            FillUsers();
            FillEvents();
        }

        /// <summary>
        /// Replaces the contents of Projects with the stored detail rows of list type "01", keeping
        /// their stored labels. The same list instance is reused, so callers holding a reference to
        /// it see the new contents.
        /// </summary>
        private void FillProjects()
        {
            List<EditSelectionDetail> l;
            l = BLL.EditionManager.EditSelectionDetailList("SelectionListTypeCode", EditionCode, SelectionCode, "01", CreatedBy, Culture);
            _projects.Clear();
            foreach (EditSelectionDetail esd in l)
            {
                _projects.Add(esd);
            }
        }
        /// <summary>
        /// Fetches the project rows that belong to the given type, then overwrites each Label with
        /// the project's label from ProjectManager, making one lookup per row.
        /// </summary>
        private void FillProjects(string selectionTypeCode)
        {
            List<EditSelectionDetail> l;
            l = BLL.EditionManager.EditSelectionDetailList("ProjectListBySelectionListTypeCode", EditionCode, SelectionCode, selectionTypeCode, CreatedBy, Culture);
            _projects.Clear();
            foreach (EditSelectionDetail esd in l)
            {
                esd.Label = BLL.ProjectManager.ProjectsGet("ProjectCode", esd.Code, "", Culture).ProjectLabel;
                _projects.Add(esd);
            }
        }
        /// <summary>
        /// Replaces Coordinators with the stored rows of list type "02", keeping their stored
        /// labels.
        /// </summary>
        private void FillCoordinators()
        {
            List<EditSelectionDetail> l;
            l = BLL.EditionManager.EditSelectionDetailList("SelectionListTypeCode", EditionCode, SelectionCode, "02", CreatedBy, Culture);
            _coordinators.Clear();
            foreach (EditSelectionDetail esd in l)
            {
                _coordinators.Add(esd);
            }
        }
        /// <summary>
        /// Fetches coordinator rows for the given type and sets each Label to the FullName returned
        /// by InterveningGet for that code, making one lookup per row.
        /// </summary>
        private void FillCoordinators(string selectionTypeCode)
        {
            List<EditSelectionDetail> l;
            l = BLL.EditionManager.EditSelectionDetailList("CoordinatorListBySelectionListTypeCode", EditionCode, SelectionCode, selectionTypeCode, CreatedBy, Culture);
            _coordinators.Clear();
            foreach (EditSelectionDetail esd in l)
            {
                esd.Label = BLL.CommunManager.InterveningGet("Code", esd.Code, Culture).FullName;
                _coordinators.Add(esd);
            }
        }
        /// <summary>
        /// Replaces Educators with the stored rows of list type "03".
        /// </summary>
        private void FillEducators()
        {
            List<EditSelectionDetail> l;
            l = BLL.EditionManager.EditSelectionDetailList("SelectionListTypeCode", EditionCode, SelectionCode, "03", CreatedBy, Culture);
            _educators.Clear();
            foreach (EditSelectionDetail esd in l)
            {
                _educators.Add(esd);
            }
        }
        /// <summary>
        /// Same pattern as the coordinator lookup, but it uses the educator query for the given
        /// type.
        /// </summary>
        private void FillEducators(string selectionTypeCode)
        {
            List<EditSelectionDetail> l;
            l = BLL.EditionManager.EditSelectionDetailList("EducatorListBySelectionListTypeCode", EditionCode, SelectionCode, selectionTypeCode, CreatedBy, Culture);
            _educators.Clear();
            foreach (EditSelectionDetail esd in l)
            {
                esd.Label = BLL.CommunManager.InterveningGet("Code", esd.Code, Culture).FullName;
                _educators.Add(esd);
            }
        }
        /// <summary>
        /// Loads events only when the list is empty, so events a caller has already added survive a
        /// later FillLists. When it does load, it also stores "02" in the session under EventType,
        /// which needs an active HttpContext with session state.
        /// </summary>
        private void FillEvents()
        {
            if (Events.Count == 0)
            {
                HttpContext.Current.Session["EventType"] = "02";
                InitEvents("02");
            }
        }
        /// <summary>
        /// Replaces Users with the stored rows of list type "05".
        /// </summary>
        private void FillUsers()
        {
            List<EditSelectionDetail> l;
            l = BLL.EditionManager.EditSelectionDetailList("SelectionListTypeCode", EditionCode, SelectionCode, "05", CreatedBy, Culture);
            _users.Clear();
            foreach (EditSelectionDetail esd in l)
            {
                _users.Add(esd);
            }
        }
        /// <summary>
        /// Empties each list in place instead of replacing it, so references held elsewhere stay
        /// valid.
        /// </summary>
        public void ClearLists()
        {
            _projects.Clear();
            _coordinators.Clear();
            _educators.Clear();
            _events.Clear();
            _eventsRefused.Clear();
            _users.Clear();
        }
        /// <summary>
        /// Persists the header and its details. It reads the current user from HttpContext, so it
        /// needs an active request.
        /// </summary>
        public void SaveLists()
        {
            // The stamps are set before the header insert so that the stored row carries them.
            ModifiedDate = DateTime.Now;
            ModifiedBy = HttpContext.Current.User.Identity.Name;
            LastUpdate = DateTime.Now;

            // The header is deleted and then inserted again, so saving replaces the stored header
            // rather than updating it.
            BLL.EditionManager.EditSelectionHeaderDelete("SelectionCode", this);
            BLL.EditionManager.EditSelectionHeaderInsert("Insert", this);
            // Only the list that matches the type is written, and types "01" and "06" both write
            // Projects. Any other type writes no list rows here. Events and EventsRefused are not
            // written by this method.
            switch (SelectionTypeCode)
            {
                case "01":
                    foreach (EditSelectionDetail esd in Projects)
                    {
                        BLL.EditionManager.EditSelectionDetailInsert("Insert", esd);
                    }
                    break;
                case "02":
                    foreach (EditSelectionDetail esd in Coordinators)
                    {
                        BLL.EditionManager.EditSelectionDetailInsert("Insert", esd);
                    }
                    break;
                case "03":
                    foreach (EditSelectionDetail esd in Educators)
                    {
                        BLL.EditionManager.EditSelectionDetailInsert("Insert", esd);
                    }
                    break;
                case "06":
                    foreach (EditSelectionDetail esd in Projects)
                    {
                        BLL.EditionManager.EditSelectionDetailInsert("Insert", esd);
                    }
                    break;
            }
            // For any selection except "0", the current user is stored as a type "05" user row
            // before the others. That user's row in Users, if any, is skipped.
            if (SelectionCode != "0")
            {
                Objects.Users.User u = BLL.UserManager.UsersGet("Username", HttpContext.Current.User.Identity.Name, Culture);
                EditSelectionDetail esd = new EditSelectionDetail();
                esd.EditionCode = EditionCode;
                esd.SelectionCode = SelectionCode;
                esd.SelectionListTypeCode = "05";
                esd.Code = u.UserName;
                esd.Label = u.InterveningName;
                // Same creation-stamp rule as the AddIn methods: a header with a creator passes
                // its own stamp on, and otherwise the current time and user are used.
                if (!String.IsNullOrEmpty(CreatedBy))
                {
                    esd.CreatedDate = this.CreatedDate;
                    esd.CreatedBy = this.CreatedBy;
                }
                else
                {
                    esd.CreatedDate = DateTime.Now;
                    esd.CreatedBy = HttpContext.Current.User.Identity.Name;
                }
                esd.ModifiedDate = DateTime.Now;
                esd.ModifiedBy = HttpContext.Current.User.Identity.Name;
                esd.LastUpdate = DateTime.Now;
                BLL.EditionManager.EditSelectionDetailInsert("Insert", esd);
                foreach (EditSelectionDetail _esd in Users)
                {
                    // The match ignores case, so "User1" and "user1" count as the same user and
                    // only the freshly built row is stored.
                    if (String.Equals(_esd.Code, u.UserName, StringComparison.OrdinalIgnoreCase))
                        continue;
                    BLL.EditionManager.EditSelectionDetailInsert("Insert", _esd);
                }
            }
        }
        /// <summary>
        /// Appends to Projects in memory only; nothing is stored until SaveLists. Unlike the other
        /// AddIn methods, the caller supplies the list type.
        /// </summary>
        public void AddInProjects(string code, string label, string selectionListTypeCode)
        {
            EditSelectionDetail esd = new EditSelectionDetail();
            esd.EditionCode = EditionCode;
            esd.SelectionCode = SelectionCode;
            esd.SelectionListTypeCode = selectionListTypeCode;
            esd.Code = code;
            esd.Label = label;
            // A header that already has a creator passes its creation stamp to the new detail, so
            // re-saved details keep their original creation data. A header with an empty CreatedBy
            // stamps the current time and the current user instead.
            if (!String.IsNullOrEmpty(CreatedBy))
            {
                esd.CreatedDate = this.CreatedDate;
                esd.CreatedBy = this.CreatedBy;
            }
            else
            {
                esd.CreatedDate = DateTime.Now;
                esd.CreatedBy = HttpContext.Current.User.Identity.Name;
            }
            esd.ModifiedDate = DateTime.Now;
            esd.ModifiedBy = HttpContext.Current.User.Identity.Name;
            esd.LastUpdate = DateTime.Now;
            Projects.Add(esd);
        }
        /// <summary>
        /// Builds a detail of list type "02" with the same stamping rules and appends it to
        /// Coordinators in memory.
        /// </summary>
        public void AddInCoordinators(string code, string label)
        {
            EditSelectionDetail esd = new EditSelectionDetail();
            esd.EditionCode = EditionCode;
            esd.SelectionCode = SelectionCode;
            esd.SelectionListTypeCode = "02";
            esd.Code = code;
            esd.Label = label;
            if (!String.IsNullOrEmpty(CreatedBy))
            {
                esd.CreatedDate = this.CreatedDate;
                esd.CreatedBy = this.CreatedBy;
            }
            else
            {
                esd.CreatedDate = DateTime.Now;
                esd.CreatedBy = HttpContext.Current.User.Identity.Name;
            }
            esd.ModifiedDate = DateTime.Now;
            esd.ModifiedBy = HttpContext.Current.User.Identity.Name;
            esd.LastUpdate = DateTime.Now;
            Coordinators.Add(esd);
        }
        /// <summary>
        /// Builds a detail of list type "03" and appends it to Educators in memory.
        /// </summary>
        public void AddInEducators(string code, string label)
        {
            EditSelectionDetail esd = new EditSelectionDetail();
            esd.EditionCode = EditionCode;
            esd.SelectionCode = SelectionCode;
            esd.SelectionListTypeCode = "03";
            esd.Code = code;
            esd.Label = label;
            if (!String.IsNullOrEmpty(CreatedBy))
            {
                esd.CreatedDate = this.CreatedDate;
                esd.CreatedBy = this.CreatedBy;
            }
            else
            {
                esd.CreatedDate = DateTime.Now;
                esd.CreatedBy = HttpContext.Current.User.Identity.Name;
            }
            esd.ModifiedDate = DateTime.Now;
            esd.ModifiedBy = HttpContext.Current.User.Identity.Name;
            esd.LastUpdate = DateTime.Now;
            Educators.Add(esd);
        }
        /// <summary>
        /// Builds a detail of list type "04" and appends it to Events in memory.
        /// </summary>
        public void AddInEvents(string code, string label)
        {
            EditSelectionDetail esd = new EditSelectionDetail();
            esd.EditionCode = EditionCode;
            esd.SelectionCode = SelectionCode;
            esd.SelectionListTypeCode = "04";
            esd.Code = code;
            esd.Label = label;
            if (!String.IsNullOrEmpty(CreatedBy))
            {
                esd.CreatedDate = this.CreatedDate;
                esd.CreatedBy = this.CreatedBy;
            }
            else
            {
                esd.CreatedDate = DateTime.Now;
                esd.CreatedBy = HttpContext.Current.User.Identity.Name;
            }
            esd.ModifiedDate = DateTime.Now;
            esd.ModifiedBy = HttpContext.Current.User.Identity.Name;
            esd.LastUpdate = DateTime.Now;
            Events.Add(esd);
        }
        /// <summary>
        /// Uses the same list type "04" as AddInEvents; only the target list differs.
        /// </summary>
        public void AddInEventsRefused(string code, string label)
        {
            EditSelectionDetail esd = new EditSelectionDetail();
            esd.EditionCode = EditionCode;
            esd.SelectionCode = SelectionCode;
            esd.SelectionListTypeCode = "04";
            esd.Code = code;
            esd.Label = label;
            if (!String.IsNullOrEmpty(CreatedBy))
            {
                esd.CreatedDate = this.CreatedDate;
                esd.CreatedBy = this.CreatedBy;
            }
            else
            {
                esd.CreatedDate = DateTime.Now;
                esd.CreatedBy = HttpContext.Current.User.Identity.Name;
            }
            esd.ModifiedDate = DateTime.Now;
            esd.ModifiedBy = HttpContext.Current.User.Identity.Name;
            esd.LastUpdate = DateTime.Now;
            EventsRefused.Add(esd);
        }
        /// <summary>
        /// Builds a detail of list type "05" and appends it to Users. SaveLists writes these rows
        /// only when SelectionCode is not "0".
        /// </summary>
        public void AddInUsers(string code, string label)
        {
            EditSelectionDetail esd = new EditSelectionDetail();
            esd.EditionCode = EditionCode;
            esd.SelectionCode = SelectionCode;
            esd.SelectionListTypeCode = "05";
            esd.Code = code;
            esd.Label = label;
            if (!String.IsNullOrEmpty(CreatedBy))
            {
                esd.CreatedDate = this.CreatedDate;
                esd.CreatedBy = this.CreatedBy;
            }
            else
            {
                esd.CreatedDate = DateTime.Now;
                esd.CreatedBy = HttpContext.Current.User.Identity.Name;
            }
            esd.ModifiedDate = DateTime.Now;
            esd.ModifiedBy = HttpContext.Current.User.Identity.Name;
            esd.LastUpdate = DateTime.Now;
            Users.Add(esd);
        }
        /// <summary>
        /// Check Edition events
        /// </summary>
        /// <param name="eventType"></param>
        public void InitEvents(string eventType)
        {
            // Both lists are emptied before loading, so repeated calls replace the events instead
            // of duplicating them.
            EventsRefused.Clear();
            List<Commun.Reference> l;
            Events.Clear();
            // Get Events List in ref_referntial
            l = BLL.CommunManager.ReferencesList("AllKey", Culture, "", "EVENT");
            // Each remaining reference entry becomes an event through AddInEvents, so it gets the
            // header's codes and the creation-stamp rule.
            foreach (Commun.Reference r in l)
            {
                //78368 Exclude r.Code != "10"
                if (r.Code != "10")
                {
                    AddInEvents(r.Code, r.Label);
                }
            }
        }
        /// <summary>
        /// Get Request events()
        /// </summary>
        /// <returns></returns>
        public string GetRequestEvents()
        {
            // Builds a comma-separated list of quoted event codes. For example, codes A and O'B
            // give 'A', 'O''B'.
            string s = "";
            foreach (EditSelectionDetail esd in Events)
            {
                // A single quote inside a code is doubled, as in SQL string literals, and a null
                // code becomes an empty pair of quotes.
                s += "'" + (esd.Code ?? "").Replace("'", "''") + "', ";
            }
            // With no events the result is a single empty quoted string '' rather than empty text,
            // so the list always holds at least one item.
            if (s != "")
                // Remove the 2 last characters ", "
                s = s.Remove(s.Length - 2);
            else
                s = "''";
            return s;
        }
    }
}
