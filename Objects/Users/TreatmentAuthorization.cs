/*
 * Plain data holder for one authorization. It links a profile and a user name to an authorization,
 * a module and a treatment, each held as a code with its display label. It also carries a flag,
 * audit stamps and list sort settings. Properties store and return values with no checks or
 * lookups, and the sort defaults to ModuleLabel, ascending.
 */
using System;

namespace Objects.Users
{
    /// <summary>
    /// Summary description for TreatmentAuthorization
    /// </summary>
    public class TreatmentAuthorization
    {
        /// <summary>
        /// Text fields start null and dates start at DateTime.MinValue until they are set.
        /// </summary>
        private bool _flag;
        /// <summary>
        /// Profile, authorization, module and treatment each keep a code and a label in separate
        /// fields; setting a code does not fill its label.
        /// </summary>
        private string _profileCode;
        private string _profileLabel;
        private string _userName;
        private string _authorizationCode;
        private string _authorizationLabel;
        private string _moduleCode;
        private string _moduleLabel;
        private string _treatmentCode;
        private string _treatmentLabel;
        private DateTime _createdDate;
        private string _createdBy;
        private DateTime _modifiedDate;
        private string _modifiedBy;
        private DateTime _lastUpdate;
        /// <summary>
        /// Public field with no property behind it. It starts false, and nothing in this class sets
        /// it.
        /// </summary>
        public bool IsLoaded;

        /// <summary>
        /// Public like IsLoaded, so it can be changed directly as well as through SortDirection.
        /// </summary>
        public string _sortDirection = "Ascending"; //<-- propriété qui va servir pour le tri
        /// <summary>
        /// The default column is the name of the ModuleLabel property.
        /// </summary>
        private string _sortColumn = "ModuleLabel"; //<-- propriété qui va servir pour le tri

        public TreatmentAuthorization()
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

        public string UserName
        {
            get { return _userName; }
            set { _userName = value; }
        }

        public string AuthorizationCode
        {
            get { return _authorizationCode; }
            set { _authorizationCode = value; }
        }
        public string AuthorizationLabel
        {
            get { return _authorizationLabel; }
            set { _authorizationLabel = value; }
        }

        public string TreatmentCode
        {
            get { return _treatmentCode; }
            set { _treatmentCode = value; }
        }

        public string TreatmentLabel
        {
            get { return _treatmentLabel; }
            set { _treatmentLabel = value; }
        }

        public string ModuleCode
        {
            get { return _moduleCode; }
            set { _moduleCode = value; }
        }

        public string ModuleLabel
        {
            get { return _moduleLabel; }
            set { _moduleLabel = value; }
        }

        public string ProfileCode
        {
            get { return _profileCode; }
            set { _profileCode = value; }
        }

        public string ProfileLabel
        {
            get { return _profileLabel; }
            set { _profileLabel = value; }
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
