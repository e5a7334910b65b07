/*
 * Holds one intervening party's record as plain get/set properties over private fields. The record
 * covers an identity key and names, function, speciality and type each kept as a code beside its
 * label, contact details, confidential text, an image as raw bytes, geographic and referencing
 * labels, and audit fields. It also carries its own sort state, a direction and a column, so a
 * caller can keep list-ordering choices with the object. None of the properties validate, trim or
 * derive anything, and each returns exactly what was last stored.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Objects.Commun
{
    public class Intervening
    {
        /// <summary>
        /// Starts as "Ascending", the exact text that the comparers shown here test with == to
        /// choose ascending order. Those comparers read any other text as descending, including the
        /// same word in a different letter case. The field is public, so it can be written directly
        /// as well as through SortDirection.
        /// </summary>
        public string _sortDirection = "Ascending";
        /// <summary>
        /// Sorting defaults to the "Name" column until SortColumn is set.
        /// </summary>
        private string _sortColumn = "Name";

        private bool _flag;
        private string _interveningKey;
        private string _name;
        private string _fullName;
        private string _firstName;
        private string _functionCode;
        private string _functionLabel;
        private string _specialityCode;
        private string _specialityLabel;
        private string _interveningTypeCode;
        private string _interveningTypeLabel;
        private string _confidentialInformation;
        /// <summary>
        /// Image bytes are kept by reference: the getter hands back the same array that was set, so
        /// changes a caller makes to that array show up in this object.
        /// </summary>
        private byte[] _image;
        private string _phone;
        private string _email;
        private string _comment;
        private string _address;
        private string _geographicalSectorLabel;
        private string _referencementFlagLabel;
        /// <summary>
        /// The three DateTime fields are value types, so before they are set they read as
        /// DateTime.MinValue rather than null.
        /// </summary>
        private DateTime _createdDate;
        private DateTime _modifiedDate;
        private string _createdBy;
        private string _modifiedBy;
        private DateTime _lastUpdate;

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

        /// <summary>
        /// Leaves every field at its default (strings null, Flag false, dates DateTime.MinValue),
        /// except the two sort fields initialised above.
        /// </summary>
        public Intervening()
        {
            
        }

        public bool Flag
        {
            get { return _flag; }
            set { _flag = value; }
        }

        public string InterveningKey
        {
            get { return _interveningKey; }
            set { _interveningKey = value; }
        }
        public string Name
        {
            get { return _name; }
            set { _name = value; }
        }
        public string FullName
        {
            get { return _fullName; }
            set { _fullName = value; }
        }
        public string FirstName
        {
            get { return _firstName; }
            set { _firstName = value; }
        }
        public string FunctionCode
        {
            get { return _functionCode; }
            set { _functionCode = value; }
        }

        public string FunctionLabel
        {
            get { return _functionLabel; }
            set { _functionLabel = value; }
        }

        public string SpecialityCode
        {
            get { return _specialityCode; }
            set { _specialityCode = value; }
        }

        public string SpecialityLabel
        {
            get { return _specialityLabel; }
            set { _specialityLabel = value; }
        }
        public string InterveningTypeCode
        {
            get { return _interveningTypeCode; }
            set { _interveningTypeCode = value; }
        }

        public string InterveningTypeLabel
        {
            get { return _interveningTypeLabel; }
            set { _interveningTypeLabel = value; }
        }

        public string ConfidentialInformation
        {
            get { return _confidentialInformation; }
            set { _confidentialInformation = value; }
        }

        public string Phone
        {
            get { return _phone; }
            set { _phone = value; }
        }

        public byte[] Image
        {
            get { return _image; }
            set { _image = value; }
        }
        public string Email
        {
            get { return _email; }
            set { _email = value; }
        }

        public string Comment
        {
            get { return _comment; }
            set { _comment = value; }
        }
        public string Address
        {
            get { return _address; }
            set { _address = value; }
        }

        public string GeographicalSectorLabel
        {
            get { return _geographicalSectorLabel; }
            set { _geographicalSectorLabel = value; }
        }

        public string ReferencementFlagLabel
        {
            get { return _referencementFlagLabel; }
            set { _referencementFlagLabel = value; }
        }
        public string CreatedBy
        {
            get { return _createdBy; }
            set { _createdBy = value; }
        }

        public string ModifiedBy
        {
            get { return _modifiedBy; }
            set { _modifiedBy = value; }
        }
        public DateTime CreatedDate
        {
            get { return _createdDate; }
            set { _createdDate = value; }
        }

        public DateTime ModifiedDate
        {
            get { return _modifiedDate; }
            set { _modifiedDate = value; }
        }

        public DateTime LastUpdate
        {
            get { return _lastUpdate; }
            set { _lastUpdate = value; }
        }
    }
}
