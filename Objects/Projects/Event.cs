/*
 * Holds one project event as a plain data object, with no validation or behaviour beyond storing
 * values. Most data comes in pairs: a code (for example EventModeCode) next to its display label
 * (EventModeLabel), and a key next to a name for the calling and the concerning party. Each pair
 * is stored separately and never kept in step by the class. The one derived value is
 * EventDateLabel, which formats EventDate on read. SortDirection and SortColumn carry sort
 * settings beside the record data.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Objects.Projects
{
    /// <summary>
    /// Summary description for Event
    /// </summary>
    public class Event
    {
        #region Declarations private
        private bool _flag; // For visualisation of Event
        private string _eventKey;
        private string _projectCode;
        private string _eventCode;
        private string _eventLabel;
        private string _eventModeCode;
        private string _eventModeLabel ;
        private string _callingRoleCode     ;
        private string _callingRoleLabel    ;
        private string _callingKey          ;
        private string _callingName         ;
        private string _concerningRoleCode  ;
        private string _concerningRoleLabel ;
        private string _concerningKey       ;
        private string _concerningName      ;
        private DateTime _eventDate         ;
        private string _eventDateLabel      ;
        private string _categoryCode        ;
        private string _categoryLabel       ;
        private string _comment             ;
        private string _dataLink            ;
        private string _keyWord             ;
        private string _statusCode          ;
        private string _statusLabel         ;
        private DateTime _createdDate       ;
        private string _createdBy           ;
        private DateTime _modifiedDate      ;
        private string _modifiedBy          ;
        private DateTime _lastUpdate        ;

        /// <summary>
        /// The default "Ascending" matches SortDirection.Ascending.ToString(), the exact string
        /// TreatmentAuthorizationCollection tests for; any other spelling would be read there as
        /// descending.
        /// </summary>
        public string _sortDirection = "Ascending";
        /// <summary>
        /// The default sort column is the name of a property of this class, StatusLabel, so a
        /// caller that never sets SortColumn sorts by status label.
        /// </summary>
        private string _sortColumn = "StatusLabel";
        #endregion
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
        /// Sets nothing, so a new Event has null strings, a false Flag and DateTime.MinValue in
        /// every DateTime property until the caller fills them.
        /// </summary>
        public Event()
        {
        }
        #region public properties
        public bool Flag
        {
            get { return _flag; }
            set { _flag = value; }
        }
        
        
        
        public string EventKey
        {
            get
            {
                return _eventKey;
            }
            set
            {
                _eventKey = value;
            }
        }
         
        /// <summary>
        /// The project this event belongs to; it is a plain string, and the class does not check it
        /// against anything.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                return _projectCode;
            }
            set
            {
                _projectCode = value;
            }
        }
         
        public string EventCode
        {
            get
            {
                return _eventCode;
            }
            set
            {
                _eventCode = value;
            }
        }
         
        public string EventLabel
        {
            get
            {
                return _eventLabel;
            }
            set
            {
                _eventLabel = value;
            }
        }
         
        /// <summary>
        /// The mode code and its label are stored separately, so setting one does not update the
        /// other.
        /// </summary>
        public string EventModeCode
        {
            get
            {
                return _eventModeCode;
            }
            set
            {
                _eventModeCode = value;
            }
        }
         
        public string EventModeLabel
        {
            get
            {
                return _eventModeLabel;
            }
            set
            {
                _eventModeLabel = value;
            }
        }
         
        /// <summary>
        /// The calling side is described by a role (code and label) plus a key and a name; the
        /// class does not check that they belong together.
        /// </summary>
        public string CallingRoleCode
        {
            get
            {
                return _callingRoleCode;
            }
            set
            {
                _callingRoleCode = value;
            }
        }
         
        public string CallingRoleLabel
        {
            get
            {
                return _callingRoleLabel;
            }
            set
            {
                _callingRoleLabel = value;
            }
        }
         
        public string CallingKey
        {
            get
            {
                return _callingKey;
            }
            set
            {
                _callingKey = value;
            }
        }
         
        public string CallingName
        {
            get
            {
                return _callingName;
            }
            set
            {
                _callingName = value;
            }
        }
         
        /// <summary>
        /// The concerning side mirrors the calling side with its own role, key and name fields.
        /// </summary>
        public string ConcerningRoleCode
        {
            get
            {
                return _concerningRoleCode;
            }
            set
            {
                _concerningRoleCode = value;
            }
        }
         
        public string ConcerningRoleLabel
        {
            get
            {
                return _concerningRoleLabel;
            }
            set
            {
                _concerningRoleLabel = value;
            }
        }
         
        public string ConcerningKey
        {
            get
            {
                return _concerningKey;
            }
            set
            {
                _concerningKey = value;
            }
        }
         
        public string ConcerningName
        {
            get
            {
                return _concerningName;
            }
            set
            {
                _concerningName = value;
            }
        }
         
        /// <summary>
        /// This field is the source for EventDateLabel, so changing EventDate also changes what
        /// EventDateLabel returns.
        /// </summary>
        public DateTime EventDate
        {
            get
            {
                return _eventDate;
            }
            set
            {
                _eventDate = value;
            }
        }

        /// <summary>
        /// Reads and writes the same backing field that the EventDateLabel setter writes, so a
        /// label assigned through EventDateLabel can only be read back here.
        /// </summary>
        public string TmpEventDateLabel
        {
            get
            {
                return _eventDateLabel;
            }
            set
            {
                _eventDateLabel = value;
            }
        }
         
        /// <summary>
        /// The getter ignores _eventDateLabel and formats _eventDate with ToShortDateString in the
        /// current thread culture, so an unset EventDate yields the short form of
        /// DateTime.MinValue. The setter only stores into _eventDateLabel and does not change the
        /// value this getter returns.
        /// </summary>
        public string EventDateLabel
        {
            get
            {
                return _eventDate.ToShortDateString();
            }
            set
            {
                _eventDateLabel = value;
            }
        }
         
        /// <summary>
        /// The category, like mode and status, is stored as a separate code and label.
        /// </summary>
        public string CategoryCode
        {
            get
            {
                return _categoryCode;
            }
            set
            {
                _categoryCode = value;
            }
        }
         
        public string CategoryLabel
        {
            get
            {
                return _categoryLabel;
            }
            set
            {
                _categoryLabel = value;
            }
        }
         
        public string Comment
        {
            get
            {
                return _comment;
            }
            set
            {
                _comment = value;
            }
        }
         
        /// <summary>
        /// Stored as given; the class does not parse or check the link text.
        /// </summary>
        public string DataLink
        {
            get
            {
                return _dataLink;
            }
            set
            {
                _dataLink = value;
            }
        }
         
        public string KeyWord
        {
            get
            {
                return _keyWord;
            }
            set
            {
                _keyWord = value;
            }
        }
         
        /// <summary>
        /// The status code and StatusLabel are kept separately; StatusLabel is the one named as the
        /// default SortColumn.
        /// </summary>
        public string StatusCode
        {
            get
            {
                return _statusCode;
            }
            set
            {
                _statusCode = value;
            }
        }
         
        public string StatusLabel
        {
            get
            {
                return _statusLabel;
            }
            set
            {
                _statusLabel = value;
            }
        }
         
        /// <summary>
        /// CreatedDate/CreatedBy and ModifiedDate/ModifiedBy are plain audit values that the caller
        /// must fill; nothing here stamps them.
        /// </summary>
        public DateTime CreatedDate
        {
            get
            {
                return _createdDate;
            }
            set
            {
                _createdDate = value;
            }
        }
         
        public string CreatedBy
        {
            get
            {
                return _createdBy;
            }
            set
            {
                _createdBy = value;
            }
        }
         
        public DateTime ModifiedDate
        {
            get
            {
                return _modifiedDate;
            }
            set
            {
                _modifiedDate = value;
            }
        }
         
        public string ModifiedBy
        {
            get
            {
                return _modifiedBy;
            }
            set
            {
                _modifiedBy = value;
            }
        }
         
        /// <summary>
        /// Kept separate from ModifiedDate; the class never sets either of them.
        /// </summary>
        public DateTime LastUpdate
        {
            get
            {

                return _lastUpdate;
            }
            set
            {
                _lastUpdate = value;
            }
        }
        #endregion
    }
}
