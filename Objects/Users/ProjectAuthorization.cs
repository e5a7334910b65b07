/*
 * Holds one authorization of an intervening party on a project: the party's key and full name, an
 * authorization code and label, a project code and label, and audit fields. Every property reads
 * and writes only its own field, with no checks or derived values, so a code and its label can
 * disagree unless the caller sets both.
 */
using System;

namespace Objects.Users

{
    public class ProjectAuthorization
    {
        #region Enclosed variables

        /// <summary>
        /// False until set.
        /// </summary>
        private bool _flag;
        /// <summary>
        /// The string fields stay null until assigned.
        /// </summary>
        private string _interveningKey;
        private string _fullName;

         private string _authorizationCode;
         private string _authorizationLabel;
        private string _projectCode;
         private string _projectLabel;
         /// <summary>
         /// The three DateTime fields hold DateTime.MinValue until assigned, since DateTime cannot
         /// be null.
         /// </summary>
         private DateTime _createdDate;
        private string _createdBy;
        private DateTime _modifiedDate;
        private string _modifiedBy;
        private DateTime _lastUpdate;



        #endregion Enclosed variables

        #region Properties

        public bool Flag
        {
            get { return _flag; }
            set { _flag = value; }
        }
         /// <summary>
         /// Setting the code leaves AuthorizationLabel unchanged; the two are filled independently.
         /// </summary>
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
        /// <summary>
        /// ProjectLabel is likewise not derived from this code.
        /// </summary>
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

        public string InterveningKey
        {
            get { return _interveningKey; }
            set { _interveningKey = value; }
        }

        public string FullName
        {
            get { return _fullName; }
            set { _fullName = value; }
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

        #endregion Properties

    }
}
