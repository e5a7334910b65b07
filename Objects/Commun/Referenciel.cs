/*
 * Holds one reference-list entry: a code, a keyword and a label, with creation and modification
 * audit data, a selection flag and the column and direction used when lists of entries are sorted.
 * An entry can be built empty, from its three identifying strings, or as a copy of another entry.
 * The copy takes the identifying and audit values but leaves Flag and the sort settings at their
 * defaults. A single shared Reference object is exposed through the static Instance property and
 * is created on first read.
 */
using System;
using System.Security.Principal;
using System.Xml.Schema;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;

namespace Objects.Commun
{
    public class Referenciel
    {
        #region Constructor

        /// <summary>
        /// Copies through the source's properties, so a null source throws NullReferenceException.
        /// Flag, SortDirection and SortColumn are not copied: the new entry starts with false,
        /// "Ascending" and "Label" whatever the source held.
        /// </summary>
        public Referenciel(Referenciel objref)
        {
            _keyword = objref.KeyWord;
            _code = objref.Code;
            _label = objref.Label;
            _createddate = objref.CreatedDate;
            _createdby = objref.CreatedBy;
            _modifieddate = objref.ModifiedDate;
            _modifiedby = objref.ModifiedBy;
            _lastupdate = objref.LastUpdate;
        }

        public Referenciel()
        {
        }

        /// <summary>
        /// Only the three identifying strings are set; the dates stay at DateTime.MinValue and the
        /// audit names stay null until assigned.
        /// </summary>
        public Referenciel(string code, string keyWord, string label)
        {
            _code = code;
            _keyword = keyWord;
            _label = label;
        }

        #endregion

        #region Accessors

        public bool Flag
        {
            get { return _flag; }
            set { _flag = value; }
        }

        public string KeyWord
        {
            get { return _keyword; }
            set { _keyword = value; }
        }

        public string Code
        {
            get { return _code; }
            set { _code = value; }
        }

        public string Label
        {
            get { return _label; }
            set { _label = value; }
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
        /// <summary>
        /// Creates the shared object lazily on the first read and returns that same object
        /// afterwards. The backing field is public, so setting it to null makes the next read
        /// create a fresh object.
        /// </summary>
        public static Reference Instance
        {
            get
            {
                if (instance == null)
                    instance = new Reference();
                return instance;
            }
        }

        #endregion

        #region Variables

        private bool _flag;
        private string _keyword;
        private string _code;
        private string _label;
        private DateTime _createddate;
        private DateTime _modifieddate;
        private string _createdby;
        private string _modifiedby;
        private DateTime _lastupdate;
        public static Reference instance = null;
        public string _sortDirection = "Ascending";
        private string _sortColumn = "Label";
        #endregion

        #region SortOrder

        public string SortDirection
        {
            get { return _sortDirection; }
            set { _sortDirection = value; }
        }
        #endregion

        #region SortExpression
        public string SortColumn
        {
            get { return _sortColumn; }
            set { _sortColumn = value; }
        }
        #endregion
    }
}
