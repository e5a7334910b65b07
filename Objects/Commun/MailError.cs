/*
 * Holds one mail error record as plain settable properties: an error code with its description, a
 * flag, and creation, modification and last-update stamps with the user names that go with them.
 * No property checks, converts or derives anything, so each getter returns exactly what was last
 * assigned.
 */
using System;
using System.Data.SqlClient;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Objects
{
    namespace Commun
    {
        public class MailError
        {
            /// <summary>
            /// new bool() yields false, so Flag starts false, the same as an uninitialised bool
            /// field would.
            /// </summary>
            private bool _flag = new bool();
            private string _errorcode;
            private string _description;
            private DateTime _createddate;
            private DateTime _modifieddate;
            private string _createdby;
            private string _modifiedby;
            private DateTime _lastupdate;

            /// <summary>
            /// The constructor assigns nothing: every string member reads null and every DateTime
            /// member reads DateTime.MinValue until a caller sets it.
            /// </summary>
            public MailError()
            {
            }
            public bool Flag
            {
                set { _flag = value; }
                get { return _flag; }
            }
            public string ErrorCode
            {
                set { _errorcode = value; }
                get { return _errorcode; }
            }
            public string Description
            {
                set { _description = value; }
                get { return _description; }
            }
            public string CreatedBy
            {
                set { _createdby = value; }
                get { return _createdby; }
            }
            public string ModifiedBy
            {
                set { _modifiedby = value; }
                get { return _modifiedby; }
            }
            public DateTime CreatedDate
            {
                set { _createddate = value; }
                get { return _createddate; }
            }
            public DateTime ModifiedDate
            {
                set { _modifieddate = value; }
                get { return _modifieddate; }
            }
            public DateTime LastUpdate
            {
                set { _lastupdate = value; }
                get { return _lastupdate; }
            }
        }
    }
}
