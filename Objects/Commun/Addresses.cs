/*
 * Holds one address and its audit stamps as plain settable properties with no logic linking them.
 * Each property reads and writes only its own private field, so nothing is computed, checked or
 * kept in step when a value changes, and a caller must set related values together itself.
 */
using System;

namespace Objects.Commun
{
    /// <summary>
    /// One address row, attached to its owner by FieldName (PATIENT, INTERVENING, MEDICALSTRUCT)
    /// and FieldCode (the owner's key). AddressComplete and GeographicalSectorLabel are read-only
    /// results filled by CommunManager; they are never written back.
    /// </summary>
    public class Addresses
    {
        /// <summary>
        /// Every string field is null until its property is assigned, since the class gives none of
        /// them a starting value.
        /// </summary>
        private string _fieldCode;
        private string _fieldName;
        private string _adrCode;
        private string _corporateName;
        private string _address;
        private string _country;
        private string _governorship;
        private string _city;
        private string _geographicalSectorCode;
        private string _geographicalSectorLabel;
        private string _postalCode;
        private string _phone;
        private string _fax;
        private string _email;
        private string _webSite;
        private string _addressComplete;
        /// <summary>
        /// DateTime fields start at DateTime.MinValue rather than null, so an unset CreatedDate,
        /// ModifiedDate or LastUpdate cannot be told apart from one that holds that value.
        /// </summary>
        private DateTime _createdDate;
        private string _createdBy;
        private DateTime _modifiedDate;
        private string _modifiedBy;
        private DateTime _lastUpdate;

        /// <summary>
        /// Leaves every field at its default. Declaring it keeps parameterless construction
        /// available even if a constructor with parameters is added later.
        /// </summary>
        public Addresses()
        {
        }

        /// <summary>
        /// No setter in the class checks its input, so null, empty or overlong strings are stored
        /// as given.
        /// </summary>
        public string FieldCode
        {
            get { return _fieldCode; }
            set { _fieldCode = value; }
        }
        public string FieldName
        {
            get { return _fieldName; }
            set { _fieldName = value; }
        }
        public string AdrCode
        {
            get { return _adrCode; }
            set { _adrCode = value; }
        }
        public string CorporateName
        {
            get { return _corporateName; }
            set { _corporateName = value; }
        }
        public string Address
        {
            get { return _address; }
            set { _address = value; }
        }
        public string Country
        {
            get { return _country; }
            set { _country = value; }
        }
        public string Governorship
        {
            get { return _governorship; }
            set { _governorship = value; }
        }
        public string City
        {
            get { return _city; }
            set { _city = value; }
        }
        /// <summary>
        /// Assigning a new code leaves GeographicalSectorLabel unchanged, so the two can disagree
        /// until the label is assigned too.
        /// </summary>
        public string GeographicalSectorCode
        {
            get { return _geographicalSectorCode; }
            set { _geographicalSectorCode = value; }
        }
        public string GeographicalSectorLabel
        {
            get { return _geographicalSectorLabel; }
            set { _geographicalSectorLabel = value; }
        }
        public string PostalCode
        {
            get { return _postalCode; }
            set { _postalCode = value; }
        }
        public string Phone
        {
            get { return _phone; }
            set { _phone = value; }
        }
        public string Fax
        {
            get { return _fax; }
            set { _fax = value; }
        }
        public string Email
        {
            get { return _email; }
            set { _email = value; }
        }
        public string WebSite
        {
            get { return _webSite; }
            set { _webSite = value; }
        }
        /// <summary>
        /// Changing Address, City, PostalCode or the other parts does not refresh this value; it
        /// keeps whatever was last assigned.
        /// </summary>
        public string AddressComplete
        {
            get { return _addressComplete; }
            set { _addressComplete = value; }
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
        /// <summary>
        /// No setter in the class stamps this or ModifiedBy, so editing any property leaves both as
        /// they were.
        /// </summary>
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
        /// <summary>
        /// Kept apart from ModifiedDate; neither one is copied into the other.
        /// </summary>
        public DateTime LastUpdate
        {
            get { return _lastUpdate; }
            set { _lastUpdate = value; }
        }
    }
}
