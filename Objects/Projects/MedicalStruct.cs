/*
 * Carries one medical structure's data as plain properties over private fields. These cover its
 * code and corporate name, its type as a code/label pair, contact details, an address code with
 * full address text, its geographical sector as a label and a code, a referencement flag label and
 * audit fields. Setters store values as given, with no trimming, validation or cross-checks, so a
 * code and its label can disagree. The object also carries its own sort settings, which default to
 * column "CorporateName" and direction "Ascending".
 */
using System;

namespace Objects.Projects
{
    /// <summary>
    /// Created with the parameterless constructor and filled through setters. Until set, strings
    /// are null, Flag is false and dates are DateTime.MinValue.
    /// </summary>
    public class MedicalStruct
    {
        #region Constructeur

        /// <summary>
        /// Constructeur par défaut
        /// </summary>
        public MedicalStruct()
        { }
        #endregion

        #region Propriétés
        /// <summary>
        /// Boolean marker with no logic attached in this class.
        /// </summary>
        private bool _flag;
        private string _structCode;
        private string _corporateName;
        /// <summary>
        /// Type code and type label are stored apart; setting StructTypeCode does not change
        /// StructTypeLabel.
        /// </summary>
        private string _structTypeCode;
        private string _structTypeLabel;
        /// <summary>
        /// Held as ordinary text; the class adds no masking or access rules of its own.
        /// </summary>
        private string _confidentialInformation;
        private string _phone;
        private string _email;
        private string _comment;
        /// <summary>
        /// AdrCode and AddressComplete are separate fields; the full address text is not built from
        /// the code here.
        /// </summary>
        private string _adrCode;
        private string _addressComplete;
        /// <summary>
        /// The sector is kept as a copied label and code, not as a GeographicalSector object, so
        /// changes to a sector object do not reach it.
        /// </summary>
        private string _geographicalSectorLabel;
        private string _geographicalSectorCode;
        private string _referencementFlagLabel;

        private DateTime _createdDate;
        private string _createdBy;
        private DateTime _modifiedDate;
        private string _modifiedBy;
        private DateTime _lastUpdate;

        /// <summary>
        /// This public field is shared with the SortDirection property, so writing either changes
        /// both. "Ascending" matches the text that SortDirection.Ascending.ToString() produces in
        /// this namespace's comparers.
        /// </summary>
        public string _sortDirection = "Ascending";
        /// <summary>
        /// Default sort column; it names the CorporateName property.
        /// </summary>
        private string _sortColumn = "CorporateName";

        #region Properties
        public string SortDirection
        {
            set
            {
                _sortDirection = value;
            }
            get
            {
                return _sortDirection;
            }
        }
        public string SortColumn
        {
            set
            {
                _sortColumn = value;
            }
            get
            {
                return _sortColumn;
            }
        }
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
        public string StructCode
        {
            set
            {
                _structCode = value;
            }
            get
            {
                return _structCode;
            }
        }
        public string CorporateName
        {
            set
            {
                _corporateName = value;
            }
            get
            {
                return _corporateName;
            }
        }
        public string StructTypeCode
        {
            set
            {
                _structTypeCode = value;
            }
            get
            {
                return _structTypeCode;
            }
        }
        /// <summary>
        /// Stored as given; no format check is made.
        /// </summary>
        public string Email
        {
            set
            {
                _email = value;
            }

            get
            {
                return _email;
            }
        }
        public string StructTypeLabel
        {
            set
            {
                _structTypeLabel = value;
            }
            get
            {
                return _structTypeLabel;
            }
        }
        public string ConfidentialInformation
        {
            set
            {
                _confidentialInformation = value;
            }
            get
            {
                return _confidentialInformation;
            }
        }
        public string Phone
        {
            set
            {
                _phone = value;
            }
            get
            {
                return _phone;
            }
        }
        public string Comment
        {
            set
            {
                _comment = value;
            }
            get
            {
                return _comment;
            }
        }
        public string AddressComplete
        {
            set
            {
                _addressComplete = value;
            }
            get
            {
                return _addressComplete;
            }
        }
        public string AdrCode
        {
            set
            {
                _adrCode = value;
            }

            get
            {
                return _adrCode;
            }
        }
        public string GeographicalSectorLabel
        {
            set
            {
                _geographicalSectorLabel = value;
            }
            get
            {
                return _geographicalSectorLabel;
            }
        }
        public string GeographicalSectorCode
        {
            set
            {
                _geographicalSectorCode = value;
            }

            get
            {
                return _geographicalSectorCode;
            }
        }
        public string ReferencementFlagLabel
        {
            set
            {
                _referencementFlagLabel = value;
            }
            get
            {
                return _referencementFlagLabel;
            }
        }
        /// <summary>
        /// CreatedDate, ModifiedDate and LastUpdate are independent, and none is set automatically
        /// when another property changes.
        /// </summary>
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
        /// Stays DateTime.MinValue until a caller assigns it.
        /// </summary>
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
        #endregion
    }
}
