/*
 * Sorts FormDataHeader items by one property chosen by name, in a direction given as text, both
 * fixed when the comparer is built. Compare first picks the direction, and each branch has its own
 * switch on the column name. The descending branch passes y then x to each comparison, and the
 * other branch passes x then y, so every column appears twice. Text properties compare ignoring
 * case under the invariant culture, FormCode compares as an integer, and the date properties
 * compare as DateTime values. The instance holds no other state, so it can be reused for any
 * number of sorts.
 */
using System;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using System.Collections;
using System.Collections.Generic;
using Objects.Commun;


namespace Objects.Projects
{
    /// <summary>
    /// Comparer for sorting visit forms by a column named at run time. An unknown column name
    /// returns 0 for every pair, which leaves the order up to the sort algorithm.
    /// </summary>
    public class FormDataHeaderCollection : IComparer<FormDataHeader>
    {
        /// <summary>
        /// Matched case-sensitively against the case labels in Compare, so "formcode" or a name
        /// with spaces matches no case and gives 0 for every pair.
        /// </summary>
        private string _sortColumn;
        /// <summary>
        /// Compared only with the text of SortDirection.Descending and never checked against
        /// anything else.
        /// </summary>
        private string _sortDirection;

        /// <summary>
        /// The direction comes first and the column second. Passing them the other way round makes
        /// every comparison return 0, since neither direction text is a column name.
        /// </summary>
        public FormDataHeaderCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }


        /// <summary>
        /// When the column matches a case, both x and y are read, so a null item throws. When no
        /// case matches, neither is touched and 0 is returned. For example, sorting descending on
        /// ProjectCode with x = "abc" and y = "ABD": string.Compare("ABD", "abc") is positive, so x
        /// sorts after y and "ABD" comes first.
        /// </summary>
        public int Compare(FormDataHeader x, FormDataHeader y)
        {
            // Stays 0 when no case matches; every matched case overwrites it.
            int returnValue = 0;

            // Only the exact text "Descending" takes this branch, and it compares y with x, so it
            // sorts in descending order. Any other text, including null, takes the
            // x-with-y branch, which sorts in ascending order.
            if (_sortDirection == SortDirection.Descending.ToString())
            {

                switch (_sortColumn)
                {
                    case "ProjectCode":
                        // Case is ignored, so "p01" and "P01" compare as 0. A null code compares
                        // below any non-null code, so nulls come last in this branch and first in
                        // the ascending one.
                        returnValue = string.Compare(y.ProjectCode, x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PatientCode":
                        returnValue = string.Compare(y.PatientCode, x.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                        break; 
                    case "FormCode":
                        // FormCode is compared as a number, so "10" sorts after "9". A non-numeric
                        // or null code throws when the sort runs.
                        int m = int.Parse(y.FormCode.ToString());
                        // With x = "9" and y = "10", m is 10 and 10.CompareTo(9) is positive, so
                        // 10 comes before 9 in this descending order.
                        returnValue = m.CompareTo(Convert.ToInt32(x.FormCode));
                        break;
                    case "FormLabel":
                        returnValue = string.Compare(y.FormLabel, x.FormLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ReducedLabel":
                        returnValue = string.Compare(y.ReducedLabel, x.ReducedLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "StatusLabel":
                        returnValue = string.Compare(y.StatusLabel, x.StatusLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "VisiteTypeLabel":
                        returnValue = string.Compare(y.VisiteTypeLabel, x.VisiteTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break; 
                    case "InitialFormDate":
                        DateTime objInitialFormDate_Y = y.InitialFormDate;
                        // The date is formatted and parsed again in the current culture, which
                        // drops the fractional seconds. Both sides are rounded the same way, so
                        // dates that differ only below one second compare as equal.
                        DateTime objInitialFormDate_X = DateTime.Parse(objInitialFormDate_Y.ToString());
                        returnValue = objInitialFormDate_X.CompareTo(DateTime.Parse(x.InitialFormDate.ToString()));
                        break;
                    case "FormDate":
                        DateTime objFormDate_Y = y.FormDate;
                        DateTime objFormDate_X = objFormDate_Y;
                        // DateTime.CompareTo looks only at the tick count, so values with the same
                        // ticks but a different DateTimeKind compare as equal. The local copy
                        // above does not change the value compared.
                        returnValue = objFormDate_X.CompareTo(x.FormDate);
                        break;
                    case "CreatedBy":
                        returnValue = string.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        DateTime objCreatedDate_Y = y.CreatedDate;
                        DateTime objCreatedDate_X = objCreatedDate_Y;
                        returnValue = objCreatedDate_X.CompareTo(x.CreatedDate);
                        break;
                    case "ModifiedBy":
                        returnValue = string.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        DateTime objModifiedDate_Y = y.ModifiedDate;
                        DateTime objModifiedDate_X = objModifiedDate_Y;
                        returnValue = objModifiedDate_X.CompareTo(x.ModifiedDate);
                        break;
                    case "LastUpdate":
                        DateTime objLastUpdate_Y = y.LastUpdate;
                        DateTime objLastUpdate_X = objLastUpdate_Y;
                        returnValue = objLastUpdate_X.CompareTo(x.LastUpdate);
                        break; 
                }

            }
            else
            {

                // Every comparison here keeps the x-with-y order. Swapping the operands would
                // reverse the visible sort order.
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        returnValue = string.Compare(x.ProjectCode, y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PatientCode": 
                        returnValue = string.Compare(x.PatientCode, y.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FormCode":
                        // Here x goes through int.Parse and y through Convert.ToInt32, the reverse
                        // of the descending branch. The x-with-y order gives ascending numbers, so
                        // 9 comes before 10.
                        returnValue = int.Parse(x.FormCode.ToString()).CompareTo(Convert.ToInt32(y.FormCode));
                        break;
                    case "FormLabel":
                        returnValue = string.Compare(x.FormLabel, y.FormLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ReducedLabel":
                        returnValue = string.Compare(x.ReducedLabel, y.ReducedLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "StatusLabel":
                        returnValue = string.Compare(x.StatusLabel, y.StatusLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "VisiteTypeLabel":
                        returnValue = string.Compare(x.VisiteTypeLabel, y.VisiteTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break; 
                    case "InitialFormDate":
                        DateTime objInitialFormDate_X = x.InitialFormDate;
                        // This is the same format-and-parse round trip as in the descending
                        // branch, so the ascending order also ignores fractions of a second.
                        DateTime objInitialFormDate_Y = DateTime.Parse(objInitialFormDate_X.ToString());
                        returnValue = objInitialFormDate_Y.CompareTo(DateTime.Parse(y.InitialFormDate.ToString()));
                        break;
                    case "FormDate":
                        DateTime objFormDate_X = x.FormDate;
                        DateTime objFormDate_Y = objFormDate_X;
                        returnValue = objFormDate_Y.CompareTo(y.FormDate);
                        break;
                    case "CreatedBy":
                        returnValue = string.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        DateTime objCreatedDate_X = x.CreatedDate;
                        DateTime objCreatedDate_Y = objCreatedDate_X;
                        returnValue = objCreatedDate_Y.CompareTo(y.CreatedDate);
                        break;
                    case "ModifiedBy":
                        returnValue = string.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        DateTime objModifiedDate_X = x.ModifiedDate;
                        DateTime objModifiedDate_Y = objModifiedDate_X;
                        returnValue = objModifiedDate_Y.CompareTo(y.ModifiedDate);
                        break;
                    case "LastUpdate":
                        DateTime objLastUpdate_X = x.LastUpdate;
                        // Unlike the other date cases, there is no second local copy, but the
                        // result is the same tick comparison.
                        returnValue = objLastUpdate_X.CompareTo(y.LastUpdate);
                        break;
                }
            }

            // A negative result places x before y, a positive one places it after, and 0 leaves
            // the pair to the sort, which may not keep their input order.
            return returnValue;
        }


    }
}
