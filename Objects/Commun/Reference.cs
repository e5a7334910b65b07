/*
 * Holds one coded reference entry: a code, a keyword, French and English labels, a separate Label,
 * an authorization code, audit names and dates, a Flag, and sort settings that default to
 * ascending on LabelFr. The three constructors fill different subsets of the fields. The copy
 * constructor leaves out Flag, Label, AuthorizationCode and the sort settings. A static Instance
 * property hands out one shared object, created on first read.
 */
#region

using System;

#endregion

namespace Objects.Commun
{
    public class Reference
    {
        private bool _flag;
        private string _keyword;
        private string _code;
        private string _labelfr;
        private string _labelen;
        private string _label;
        private string _authorizationcode;
        private DateTime _createddate;
        private DateTime _modifieddate;
        private string _createdby;
        private string _modifiedby;
        private DateTime _lastupdate;
        /// <summary>
        /// Public and writable, so code outside the class can replace or clear the shared object;
        /// once it is null again, the next read of Instance creates a new empty one.
        /// </summary>
        public static Reference instance;
        /// <summary>
        /// Public field behind SortDirection; it holds direction text such as "Ascending" rather
        /// than an enum value.
        /// </summary>
        public string _sortDirection = "Ascending";
        /// <summary>
        /// Defaults to "LabelFr", the name of the French label property.
        /// </summary>
        private string _sortColumn = "LabelFr";

        /// <summary>
        /// Reads properties of objref, so a null argument throws NullReferenceException. The new
        /// object keeps a false Flag, a null Label and AuthorizationCode, and the default sort
        /// settings, whatever objref holds.
        /// </summary>
        public Reference(Reference objref)
        {
            _keyword = objref.KeyWord;
            _code = objref.Code;
            _labelfr = objref.LabelFr;
            _labelen = objref.LabelEn;
            _createddate = objref.CreatedDate;
            _createdby = objref.CreatedBy;
            _modifieddate = objref.ModifiedDate;
            _modifiedby = objref.ModifiedBy;
            _lastupdate = objref.LastUpdate;
        }

        public Reference()
        {
        }

        /// <summary>
        /// The order is code before keyWord. Audit dates stay at DateTime.MinValue and audit names
        /// at null.
        /// </summary>
        public Reference(string code, string keyWord, string labelFr, string labelEn)
        {
            _code = code;
            _keyword = keyWord;
            _labelfr = labelFr;
            _labelen = labelEn;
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

        public string LabelFr
        {
            get { return _labelfr; }
            set { _labelfr = value; }
        }

        public string LabelEn
        {
            get { return _labelen; }
            set { _labelen = value; }
        }

        /// <summary>
        /// Separate from LabelFr and LabelEn; no constructor sets it and the copy constructor does
        /// not carry it over.
        /// </summary>
        public string Label
        {
            get { return _label; }
            set { _label = value; }
        }

        public string AuthorizationCode
        {
            get { return _authorizationcode; }
            set { _authorizationcode = value; }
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

        public static Reference Instance
        {
            get
            {
                if (instance == null)
                {
                    instance = new Reference();
                }
                return instance;
            }
        }
    }
}
