/*
 * Holds one row of a multicriteria search result as plain properties over private fields. These
 * cover the project, patient and question codes, a result code and label, a retained flag code and
 * label, a boolean marker and audit fields. Every setter stores its value unchanged and every
 * getter returns it, with no validation. Unlike the other entity classes in this namespace, it
 * carries no sort column or sort direction.
 */
using System;

namespace Objects.Projects
{
    /// <summary>
    /// Built empty and filled through setters. Unset strings are null, Flag is false and dates are
    /// DateTime.MinValue.
    /// </summary>
    public class MulticriteriaSearchResult
    {

        #region Constructeur

        /// <summary>
        /// Constructeur par défaut
        /// </summary>
        public MulticriteriaSearchResult()
        { }
        #endregion

        #region Propriétés

        /// <summary>
        /// With no access modifier the field is private, so Flag is the only way to reach it.
        /// </summary>
        bool _flag;
        public bool Flag
        {
            set
            {
                _flag = value;
            }
            get
            {
                return _flag;
            }
        }
        /// <summary>
        /// Codes are kept as strings, so "007" and "7" remain different values.
        /// </summary>
        private string _projectCode;

        /// <summary>
        /// Propriétés ProjectCode de l'objet MulticriteriaSearchResult
        /// </summary>
        public string ProjectCode
        {

            set
            {
                _projectCode = value;
            }
            get
            {
                return _projectCode;
            }
        }

        /// <summary>
        /// PatientCode and QuestionCode are stored independently of ProjectCode; nothing checks
        /// that they belong together.
        /// </summary>
        private string _patientCode;

        /// <summary>
        /// Propriétés PatientCode de l'objet MulticriteriaSearchResult
        /// </summary>
        public string PatientCode
        {

            set
            {
                _patientCode = value;
            }
            get
            {
                return _patientCode;
            }
        }

        private string _questionCode;

        /// <summary>
        /// Propriétés QuestionCode de l'objet MulticriteriaSearchResult
        /// </summary>
        public string QuestionCode
        {

            set
            {
                _questionCode = value;
            }
            get
            {
                return _questionCode;
            }
        }

        /// <summary>
        /// ResultCode and ResultLabel are set separately, and nothing keeps them consistent.
        /// </summary>
        private string _resultCode;

        /// <summary>
        /// Propriétés ResultCode de l'objet MulticriteriaSearchResult
        /// </summary>
        public string ResultCode
        {

            set
            {
                _resultCode = value;
            }
            get
            {
                return _resultCode;
            }
        }

        private string _resultLabel;

        /// <summary>
        /// Propriétés ResultLabel de l'objet MulticriteriaSearchResult
        /// </summary>
        public string ResultLabel
        {

            set
            {
                _resultLabel = value;
            }
            get
            {
                return _resultLabel;
            }
        }

        /// <summary>
        /// The retained flag is a code/label pair of strings, not a bool, and is unrelated to Flag
        /// above.
        /// </summary>
        private string _retainedFlagCode;

        /// <summary>
        /// Propriétés RetainedFlagCode de l'objet MulticriteriaSearchResult
        /// </summary>
        public string RetainedFlagCode
        {

            set
            {
                _retainedFlagCode = value;
            }
            get
            {
                return _retainedFlagCode;
            }
        }

        private string _retainedFlagLabel;

        /// <summary>
        /// Propriétés RetainedFlagLabel de l'objet MulticriteriaSearchResult
        /// </summary>
        public string RetainedFlagLabel
        {

            set
            {
                _retainedFlagLabel = value;
            }
            get
            {
                return _retainedFlagLabel;
            }
        }

        /// <summary>
        /// Stored and returned unchanged; it is DateTime.MinValue until set.
        /// </summary>
        private DateTime _createdDate;     
        public DateTime CreatedDate
        {

            set
            {
                _createdDate = value;
            }
            get
            {
                return _createdDate;
            }
        }

        private string _createdBy;
        /// <summary>
        /// Propriétés CreatedBy de l'objet MulticriteriaSearchResult
        /// </summary>
        public string CreatedBy
        {

            set
            {
                _createdBy = value;
            }

            get
            {
                return _createdBy;
            }
        }

        /// <summary>
        /// Setting ModifiedDate leaves CreatedDate and LastUpdate as they were.
        /// </summary>
        private DateTime _modifiedDate;

        public DateTime ModifiedDate
        {

            set
            {
                _modifiedDate = value;
            }
            get
            {
                return _modifiedDate;
            }
        }

        private string _modifiedBy;
        public string ModifiedBy
        {

            set
            {
                _modifiedBy = value;
            }

            get
            {
                return _modifiedBy;
            }
        }
        /// <summary>
        /// Independent of ModifiedDate; each has to be assigned on its own.
        /// </summary>
        private DateTime _lastUpdate;

        public DateTime LastUpdate
        {

            set
            {
                _lastUpdate = value;
            }
            get
            {
                return _lastUpdate;
            }
        }

        #endregion
    }
}
