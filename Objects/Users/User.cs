/*
 * Represents one application user: login name and password, contact details, language, theme and
 * profile codes with their labels, access and activity codes, connection state and addresses,
 * login and logout times, and audit fields. Most members store and return their value unchanged;
 * the exceptions are a copy constructor that carries over a subset of the fields, and
 * Timeofconnection, which derives the time elapsed since the last login from the system clock on
 * each read. A sort direction and column pair defaults to ascending by UserName and is only stored
 * here.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Objects
{
    namespace Users
    {
        public class User
        {
            /// <summary>
            /// new bool() is false, so Flag and IsConnected both start false.
            /// </summary>
            private bool _flag = new bool();
            private string _userName;
            private string _password;
            private string _interveningKey;
            private string _interveningName;
            private string _languageCode;
            private string _languageLabel;
            private string _lastTreatmentURL;
            private string _email;
            /// <summary>
            /// Arrays are reference types, so the Image getter returns the very array that was
            /// assigned, and changes made through either reference are shared.
            /// </summary>
            private byte[] _image;
            private string _comment;
            private string _timeofconnection;
            private string _themeCode;
            private string _phone;
            private string _themeLabel;
            private string _lasttreatmentcode;
            private string _lasttreatmentlabel;
            private string _profileCode;
            private string _profileLabel;
            private bool _isconnected = new bool();
            private string _lastip;
            private string _accescode;
            private string _acceslabel;
            private DateTime _createdDate;
            private string _ip;
            private string _isactif;
            private string _isactiflabel;
            private string _followUpFlagCode;
            private string _followUpFlagLabel;
            private string _createdBy;
            private DateTime _modifiedDate;
            private string _modifiedBy;
            private DateTime _lastUpdate;
            private DateTime _lastlogindate;
            private DateTime _lastlogoutdate;

            /// <summary>
            /// A public field with no property wrapper; it starts false, and nothing in this class
            /// sets it.
            /// </summary>
            public bool IsLoaded;
            /// <summary>
            /// Starts as the text "Ascending", the enum member name; being public, it can be
            /// changed directly as well as through SortDirection.
            /// </summary>
            public string _sortDirection = System.Web.UI.WebControls.SortDirection.Ascending.ToString();
            private string _sortColumn = "UserName";

            public User()
            {
            }
            /// <summary>
            /// Copies only the user name, the language, theme and profile codes and labels, the
            /// audit fields and the password; email, phone, image, connection data, login and
            /// logout dates, IP, access and flag fields keep their defaults. A null objuser throws
            /// NullReferenceException at the first read.
            /// </summary>
            public User(User objuser)
            {
                _userName = objuser.UserName;
                _languageCode = objuser.LanguageCode;
                _themeCode = objuser.ThemeCode;
                _profileCode = objuser.ProfileCode;
                _languageLabel = objuser.LanguageLabel;
                _themeLabel = objuser.ThemeLabel;
                _profileLabel = objuser.ProfileLabel;
                _createdDate = objuser.CreatedDate;
                _createdBy = objuser.CreatedBy;
                _modifiedDate = objuser.ModifiedDate;
                _modifiedBy = objuser.ModifiedBy;
                _lastUpdate = objuser.LastUpdate;
                _password = objuser.Password;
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
                set { _flag = value; }
                get { return _flag; }
            }
            public string UserName
            {
                set { _userName = value; }
                get { return _userName; }
            }
            public string LastTreatmentURL
            {
                set { _lastTreatmentURL = value; }
                get { return _lastTreatmentURL; }
            }
            public string Email { 
                 get{ return _email  ; }
                 set{ _email =value  ;}
            } 
            public string Timeofconnection
            {
                get
                {
                    string functionReturnValue = null;
                    // Elapsed time is DateTime.Now minus LastLoginDate, computed afresh on every
                    // get, so two reads differ; Convert.ToString on a TimeSpan gives the
                    // [-][d.]hh:mm:ss[.fffffff] form, e.g. 1.02:03:04.5000000 for one day, two
                    // hours, three minutes and 4.5 seconds.
                    functionReturnValue = System.Convert.ToString(System.DateTime.Now.Subtract(_lastlogindate));
                    // Cutting at the last '.' drops the fractional seconds: 1.02:03:04.5000000
                    // becomes 1.02:03:04, and 00:45:10.1234567 becomes 00:45:10.
                    if (functionReturnValue.LastIndexOf('.') != -1)
                    {
                        functionReturnValue = functionReturnValue.Remove(functionReturnValue.LastIndexOf('.'));
                    }
                    return functionReturnValue;
                }
                set { _timeofconnection = value; }
            }
            public string Phone { get { return _phone; } set { _phone = value; } }
            public byte[] Image { get { return _image; } set { _image = value; } }
            public string InterveningKey { get { return _interveningKey; } set { _interveningKey = value; } }
            public string AccesLabel { get { return _acceslabel; } set { _acceslabel = value; } }
            public string InterveningName
            {
                get { return _interveningName; }
                set { _interveningName = value; }
            }
            public bool IsConnected { get { return _isconnected; } set { _isconnected = value; } }
            public string Comment { get { return _comment; } set { _comment = value; } }
            public string LastTreatmentCode { get { return _lasttreatmentcode; } set { _lasttreatmentcode = value; } }
            public string LastTreatmentLabel { get { return _lasttreatmentlabel; } set { _lasttreatmentlabel = value; } }
            public string LastIP { get { return _lastip; } set { _lastip = value; } }
            public string AccesCode { get { return _accescode; } set { _accescode = value; } }
            public string LanguageCode
            {
                get { return _languageCode; }
                set { _languageCode = value; }
            }
            public string ThemeCode
            {
                get { return _themeCode; }
                set { _themeCode = value; }
            }
            public string LanguageLabel
            {
                set { _languageLabel = value; }
                get { return _languageLabel; }
            }
            public string ThemeLabel
            {
                set { _themeLabel = value; }
                get { return _themeLabel; }
            }
            public string ProfileCode
            {
                get { return _profileCode; }
                set { _profileCode = value; }
            }
            public string ProfileLabel
            {
                set { _profileLabel = value; }
                get { return _profileLabel; }
            }
            public string IP
            {
                set { _ip = value; }
                get { return _ip; }
            }
            public string IsActif
            {
                set { _isactif = value; }
                get { return _isactif; }
            }
            public string IsActifLabel
            {
                set { _isactiflabel = value; }
                get { return _isactiflabel; }
            }
            public string FollowUpFlagCode
            {
                set { _followUpFlagCode = value; }
                get { return _followUpFlagCode; }
            }
            public string FollowUpFlagLabel
            {
                set { _followUpFlagLabel = value; }
                get { return _followUpFlagLabel; }
            }
            public DateTime CreatedDate
            {
                get { return _createdDate; }
                set { _createdDate = value; }
            }
            /// <summary>
            /// LastLoginDate is the start point for Timeofconnection; until it is set it reads
            /// DateTime.MinValue, so the elapsed time then runs from year 1 to now.
            /// </summary>
            public DateTime LastLoginDate
            {
                get { return _lastlogindate; }
                set { _lastlogindate = value; }
            }
            public DateTime LastLogoutDate
            {
                get { return _lastlogoutdate; }
                set { _lastlogoutdate = value; }
            }
            public string CreatedBy
            {
                set { _createdBy = value; }
                get { return _createdBy; }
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
            public string Password
            {
                set { _password = value; }
                get { return _password; }
            }

        }
    }
}
