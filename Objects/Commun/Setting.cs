/*
 * Holds one configuration parameter: its code, value and comment, a flag, audit stamps, and the
 * column and direction that a list of settings is sorted by. FormDataChoice reads one of these
 * through ParametersGet and splits its Value into a list of choice codes.
 */
using System;
using System.Configuration;

namespace Objects.Commun
{
    /// <summary>
    /// Summary description for Setting
    /// </summary>
    public class Setting
    {
        /// <summary>
        /// The copy constructor does not copy Flag, so a copy starts with false.
        /// </summary>
        private bool _flag;
        private string _code;
        private string _value;
        private string _comment;
        private DateTime _createddate;
        private DateTime _modifieddate;
        private string _createdby;
        private string _modifiedby;
        private DateTime _lastupdate;

        /// <summary>
        /// Unlike _sortColumn, this field is public, so it can be changed directly or through
        /// SortDirection.
        /// </summary>
        public string _sortDirection = "Ascending"; //<-- propriété qui va servir pour le tri
        private string _sortColumn = "Code"; //<-- propriété qui va servir pour le tri

        public Setting()
        {
        }

        /// <summary>
        /// Copies the code, value and comment plus the five audit members from objparam. Flag and
        /// the two sort fields keep this object's defaults (false, "Ascending", "Code"). A null
        /// objparam throws NullReferenceException.
        /// </summary>
        public Setting(Setting objparam)
        {
            _code = objparam.Code;
            _value = objparam.Value;
            _comment = objparam.Comment;
            _createddate = objparam.CreatedDate;
            _modifieddate = objparam.ModifiedDate;
            _createdby = objparam.CreatedBy;
            _modifiedby = objparam.ModifiedBy;
            _lastupdate = objparam.LastUpdate;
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

        public string Code
        {
            get { return _code; }
            set { _code = value; }
        }
        public string Value
        {
            get { return _value; }
            set { _value = value; }
        }
        public string Comment
        {
            get { return _comment; }
            set { _comment = value; }
        }
        public string CreatedBy
        {
            get { return _createdby; }
            set { _createdby = value; }
        }
        public string ModifiedBy
        {
            get { return _modifiedby; }
            set { _modifiedby = value; }
        }
        /// <summary>
        /// DateTime members stay at DateTime.MinValue until they are set.
        /// </summary>
        public DateTime CreatedDate
        {
            get { return _createddate; }
            set { _createddate = value; }
        }
        public DateTime ModifiedDate
        {
            get { return _modifieddate; }
            set { _modifieddate = value; }
        }
        public DateTime LastUpdate
        {
            get { return _lastupdate; }
            set { _lastupdate = value; }
        }
    }
}
