/*
 * Carries one selection detail row for an edition: the edition, selection and list-type codes that
 * place it, its own code and label, a flag, and audit dates with user names. Every string field
 * starts as the empty string rather than null, the three dates start at DateTime.MinValue and the
 * flag at false, and each property stores and returns its value unchanged.
 */
using System;
using System.Data.SqlClient;

namespace Objects
{
    namespace Editions
    {
        public class EditSelectionDetail
        {
            private bool _flag;
            /// <summary>
            /// Because of these initialisers, a string never assigned reads as "" and can be
            /// compared or concatenated without a null check; a caller who assigns null explicitly
            /// still gets null back.
            /// </summary>
            private string _editionCode = "";
            private string _selectionCode = "";
            private string _selectionListTypeCode = "";
            private string _code = "";
            private string _label = "";
            /// <summary>
            /// Date fields get no initialiser, so an unset date reads as DateTime.MinValue, not as
            /// the current time.
            /// </summary>
            private DateTime _createdDate;
            private string _createdBy = "";
            private DateTime _modifiedDate;
            private string _modifiedBy = "";
            private DateTime _lastUpdate;

            public EditSelectionDetail()
            {
            }

            public bool Flag
            {
                set { _flag = value; }
                get { return _flag; }
            }

            public string EditionCode
            {
                set { _editionCode = value; }
                get { return _editionCode; }
            }

            public string SelectionCode
            {
                set { _selectionCode = value; }
                get { return _selectionCode; }
            }

            public string SelectionListTypeCode
            {
                set { _selectionListTypeCode = value; }
                get { return _selectionListTypeCode; }
            }

            public string Code
            {
                set { _code = value; }
                get { return _code; }
            }

            public string Label
            {
                set { _label = value; }
                get { return _label; }
            }

            public DateTime CreatedDate
            {
                set { _createdDate = value; }
                get { return _createdDate; }
            }

            public string CreatedBy
            {
                set { _createdBy = value; }
                get { return _createdBy; }
            }

            public DateTime ModifiedDate
            {
                set { _modifiedDate = value; }
                get { return _modifiedDate; }
            }

            public string ModifiedBy
            {
                set { _modifiedBy = value; }
                get { return _modifiedBy; }
            }

            public DateTime LastUpdate
            {
                set { _lastUpdate = value; }
                get { return _lastUpdate; }
            }
        }
    }
}
