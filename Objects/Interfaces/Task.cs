/*
 * Holds one record of paired code and label strings for lunch, task, project and an other
 * category, along with a flag, creation and modification stamps, two last-update values and a sort
 * column and direction. Every member is a plain getter and setter over its own field, with no
 * checks, conversions or calls between members.
 */
namespace Objects.Interfaces
{
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Data.SqlClient;


    /// <summary>
    /// No member reads or writes more than one field, so any values, including null strings, can be
    /// set in any order.
    /// </summary>
    public class Task
    {
        private bool _flag;

        private string _lunchCode;

        private string _lunchLabel;

        private string _taskCode;

        private string _taskLabel;

        private string _projectCode;

        private string _projectLabel;

        private string _otherCode;

        private string _otherLabel;

        /// <summary>
        /// OriginalLastUpdate and LastUpdate are kept separately, and the class never compares them
        /// or copies one into the other. OriginalLastUpdateLabel is a string stored beside it, not
        /// derived from it.
        /// </summary>
        private DateTime _originalLastUpdate;

        private string _originalLastUpdateLabel;

        private DateTime _createdDate;

        private string _createdBy;

        private DateTime _modifiedDate;

        private string _modifiedBy;

        private DateTime _lastUpdate;

        /// <summary>
        /// This public field also backs SortDirection, so callers can change it without going
        /// through the property. It starts as "Ascending".
        /// </summary>
        public string _sortDirection = "Ascending";

        /// <summary>
        /// The sort column starts as "LunchLabel" until a caller sets SortColumn.
        /// </summary>
        private string _sortColumn = "LunchLabel";

        /// <summary>
        /// Every other field keeps its default: strings are null, DateTime fields are
        /// DateTime.MinValue and Flag is false.
        /// </summary>
        public Task()
        {
        }

        public string SortDirection
        {
            get { return _sortDirection; }
            set { _sortDirection = value; }
        }

        public string SortColumn
        {
            get { return _sortColumn; }
            set { _sortColumn = value; }
        }

        public bool Flag
        {
            get { return _flag; }
            set { _flag = value; }
        }

        public string LunchCode
        {
            get { return _lunchCode; }
            set { _lunchCode = value; }
        }

        public string LunchLabel
        {
            get { return _lunchLabel; }
            set { _lunchLabel = value; }
        }

        public string TaskCode
        {
            get { return _taskCode; }
            set { _taskCode = value; }
        }

        public string TaskLabel
        {
            get { return _taskLabel; }
            set { _taskLabel = value; }
        }

        public string ProjectCode
        {
            get { return _projectCode; }
            set { _projectCode = value; }
        }

        public string ProjectLabel
        {
            get { return _projectLabel; }
            set { _projectLabel = value; }
        }

        public string OtherCode
        {
            get { return _otherCode; }
            set { _otherCode = value; }
        }

        public string OtherLabel
        {
            get { return _otherLabel; }
            set { _otherLabel = value; }
        }

        public DateTime OriginalLastUpdate
        {
            get { return _originalLastUpdate; }
            set { _originalLastUpdate = value; }
        }

        public string OriginalLastUpdateLabel
        {
            get { return _originalLastUpdateLabel; }
            set { _originalLastUpdateLabel = value; }
        }

        public DateTime CreatedDate
        {
            get { return _createdDate; }
            set { _createdDate = value; }
        }

        public string CreatedBy
        {
            get { return _createdBy; }
            set { _createdBy = value; }
        }


        public DateTime ModifiedDate
        {
            get { return _modifiedDate; }
            set { _modifiedDate = value; }
        }

        public string ModifiedBy
        {
            get { return _modifiedBy; }
            set { _modifiedBy = value; }
        }

        public DateTime LastUpdate
        {
            get { return _lastUpdate; }
            set { _lastUpdate = value; }
        }
    }
}
