/*
 * Describes one batch job and its last run: a launch code and label, an activity flag code and
 * label, the last execution time, a task count, a return code and label, and audit fields. Two
 * read-only properties derive values from stored fields, ActivityFlag turning the flag code into a
 * bool and LastExecutionLabel turning the execution time into text; every other member stores and
 * returns its value as given.
 */
using System;
using System.Data.SqlClient;
using System.Web;

namespace Objects
{
    namespace Interfaces
    {
        public class Batch
        {
            private bool _flag;
            private string _lunchCode;
            private string _lunchLabel;
            private string _activityFlagCode;
            private string _activityFlagLabel;
            private DateTime _lastExecution;
            /// <summary>
            /// A plain int with no range check; TaskNumber reads 0 until assigned.
            /// </summary>
            private int _taskNumber;
            private string _returnCode;
            private string _returnLabel;
            private DateTime _createdDate;
            private string _createdBy;
            private DateTime _modifiedDate;
            private string _modifiedBy;
            private DateTime _lastUpdate;

            public Batch()
            {
            }

            public bool Flag
            {
                get { return _flag; }
                set { _flag = value; }
            }
            public string LunchCode
            {
                get { return _lunchCode; }
                set { _lunchCode = value; }
            }
            public string LunchLabel
            {
                get { return _lunchLabel; }
                set { _lunchLabel = value; }
            }
            public string ActivityFlagCode
            {
                get { return _activityFlagCode; }
                set { _activityFlagCode = value; }
            }
            public string ActivityFlagLabel
            {
                get { return _activityFlagLabel; }
                set { _activityFlagLabel = value; }
            }
            /// <summary>
            /// Read-only and derived on every get from ActivityFlagCode, so setting the code
            /// changes this value at once.
            /// </summary>
            public bool ActivityFlag
            {
                get
                {
                    // Only the exact string "1" counts as active; "0", " 1", "true", an empty
                    // string or null all return false.
                    if (_activityFlagCode == "1")
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
            }
            public DateTime LastExecution
            {
                set { _lastExecution = value; }
                get { return _lastExecution; }
            }
            public string LastExecutionLabel
            {
                // Formatted with the current thread culture's default date and time pattern, so
                // the same value can read differently per culture; an execution time never set
                // prints DateTime.MinValue, for example 01/01/0001 00:00:00 under the invariant
                // culture.
                get { return _lastExecution.ToString(); }
            }
            public int TaskNumber
            {
                get { return _taskNumber; }
                set { _taskNumber = value; }
            }
            public string ReturnCode
            {
                get { return _returnCode; }
                set { _returnCode = value; }
            }
            public string ReturnLabel
            {
                get { return _returnLabel; }
                set { _returnLabel = value; }
            }
            public DateTime CreatedDate
            {
                get { return _createdDate; }
                set { _createdDate = value; }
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
        }
    }
}
