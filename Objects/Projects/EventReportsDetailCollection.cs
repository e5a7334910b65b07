/*
 * Orders EventReportsDetail items by one column and one direction, both fixed when the comparer is
 * built, for sorts that take an IComparer such as List.Sort. The column text picks a property.
 * Codes, keyword, label and user names compare as text with the invariant culture ignoring case,
 * and the five date columns use their own CompareTo. The descending branch swaps the operands
 * rather than negating the result. A column name that matches no case makes every pair compare
 * equal, so the sort gives no defined order.
 */
#region

using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;
using static System.StringComparison;

#endregion

namespace Objects.Projects
{
    public class EventReportsDetailCollection : IComparer<EventReportsDetail>
    {
        /// <summary>
        /// Matched case-sensitively against the property names in the switches, so "projectcode" or
        /// a null value matches nothing and Compare returns 0.
        /// </summary>
        private string _sortColumn;

        private string _sortDirection;

        /// <summary>
        /// Takes the direction first and the column second. Passing them the other way round leaves
        /// the column unmatched and every comparison at 0.
        /// </summary>
        public EventReportsDetailCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }

        /// <summary>
        /// Returns below zero when x goes first. Example: column "ProjectCode", direction
        /// "Ascending", x "abc", y "ABD". Ignoring case, "abc" is before "abd", so the result is
        /// negative and x sorts first. With "Descending" the call becomes Compare("ABD", "abc"),
        /// which is positive, so y sorts first. Both items are dereferenced, so neither may be
        /// null.
        /// </summary>
        public int Compare(EventReportsDetail x, EventReportsDetail y)
        {
            // Left at 0 when no case matches, which a sort reads as equal items.
            int iReturnValue = 0;

            // Only the exact text "Descending" takes this branch. Null or any other value goes to
            // the else branch.
            if (_sortDirection == SortDirection.Descending.ToString())
            {
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        // With the operands swapped, a null code, which String.Compare puts before
                        // any text, ends up after the others.
                        iReturnValue = string.Compare(y.ProjectCode, x.ProjectCode, InvariantCultureIgnoreCase);
                        break;
                    case "ReportCode":
                        iReturnValue = string.Compare(y.ReportCode, x.ReportCode, InvariantCultureIgnoreCase);
                        break;
                    case "PatientCode":
                        iReturnValue = string.Compare(y.PatientCode, x.PatientCode, InvariantCultureIgnoreCase);
                        break;
                    case "KeyWord":
                        iReturnValue = string.Compare(y.KeyWord, x.KeyWord, InvariantCultureIgnoreCase);
                        break;
                    case "FieldLabel":
                        iReturnValue = string.Compare(y.FieldLabel, x.FieldLabel, InvariantCultureIgnoreCase);
                        break;
                    case "BeginDate":
                        // Dates are compared directly, so sub-second parts are kept.
                        iReturnValue = y.BeginDate.CompareTo(x.BeginDate);
                        break;
                    case "EndDate":
                        iReturnValue = y.EndDate.CompareTo(x.EndDate);
                        break;
                    case "CreatedDate":
                        iReturnValue = y.CreatedDate.CompareTo(x.CreatedDate);
                        break;
                    case "CreatedBy":
                        iReturnValue = string.Compare(y.CreatedBy, x.CreatedBy, InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        iReturnValue = y.ModifiedDate.CompareTo(x.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        iReturnValue = string.Compare(y.ModifiedBy, x.ModifiedBy, InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        iReturnValue = y.LastUpdate.CompareTo(x.LastUpdate);
                        break;
                }
            }
            else
            {
                // The operands are x then y, the reverse of the "Descending" branch.
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        // Text equal apart from letter case, such as "P1" and "p1", gives 0.
                        iReturnValue = string.Compare(x.ProjectCode, y.ProjectCode, InvariantCultureIgnoreCase);
                        break;
                    case "ReportCode":
                        iReturnValue = string.Compare(x.ReportCode, y.ReportCode, InvariantCultureIgnoreCase);
                        break;
                    case "PatientCode":
                        iReturnValue = string.Compare(x.PatientCode, y.PatientCode, InvariantCultureIgnoreCase);
                        break;
                    case "KeyWord":
                        iReturnValue = string.Compare(x.KeyWord, y.KeyWord, InvariantCultureIgnoreCase);
                        break;
                    case "FieldLabel":
                        iReturnValue = string.Compare(x.FieldLabel, y.FieldLabel, InvariantCultureIgnoreCase);
                        break;
                    case "BeginDate":
                        iReturnValue = x.BeginDate.CompareTo(y.BeginDate);
                        break;
                    case "EndDate":
                        iReturnValue = x.EndDate.CompareTo(y.EndDate);
                        break;
                    case "CreatedDate":
                        iReturnValue = x.CreatedDate.CompareTo(y.CreatedDate);
                        break;
                    case "CreatedBy":
                        iReturnValue = string.Compare(x.CreatedBy, y.CreatedBy, InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        iReturnValue = x.ModifiedDate.CompareTo(y.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        iReturnValue = string.Compare(x.ModifiedBy, y.ModifiedBy, InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        iReturnValue = x.LastUpdate.CompareTo(y.LastUpdate);
                        break;
                }
            }

            // Only the sign matters to a sort; the magnitude from String.Compare or CompareTo is
            // passed through unchanged.
            return iReturnValue;
        }
    }
}
