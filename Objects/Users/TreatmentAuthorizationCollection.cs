/*
 * Orders TreatmentAuthorization objects by one chosen text column, in ascending or descending
 * order, for use with the generic sort methods that take an IComparer. The constructor fixes the
 * direction and column, and every Compare call reads them. Descending order is produced by
 * swapping the arguments instead of negating the result.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Objects.Users
{
    #region TreatmentAuthorizationCollection
    public class TreatmentAuthorizationCollection : IComparer<TreatmentAuthorization>
    {
        string _sortColumn;
        string _sortDirection;

        /// <summary>
        /// Constructor
        /// </summary>
        public TreatmentAuthorizationCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }

        /// <summary>
        /// A method that implement the IComparer Compare Method
        /// </summary>
        /// <param name="x">Element 1</param>
        /// <param name="y">Element 2</param>
        /// <returns></returns>
        public int Compare(TreatmentAuthorization x, TreatmentAuthorization y)
        {
            int result = 0;

            // The test is an exact, case-sensitive string match against "Ascending"; any other
            // value, including null or "ascending", takes the descending branch.
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                // Every comparison ignores case and uses the invariant culture, so "apple" vs
                // "Banana" gives a negative result here. String.Compare sorts null before any
                // non-null text.
                switch (_sortColumn)
                {
                    case "ProfileLabel":
                        result = String.Compare(x.ProfileLabel, y.ProfileLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "UserName":
                        result = String.Compare(x.UserName, y.UserName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModuleLabel":
                        result = String.Compare(x.ModuleLabel, y.ModuleLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TreatmentLabel":
                        result = String.Compare(x.TreatmentLabel, y.TreatmentLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "AuthorizationLabel":
                        result = String.Compare(x.AuthorizationLabel, y.AuthorizationLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    
                    // An unknown or null column name falls back to ProfileLabel rather than
                    // failing.
                    default:
                        result = String.Compare(x.ProfileLabel, y.ProfileLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            else
            {
                // Each branch mirrors the ascending one with x and y swapped, so "apple" vs
                // "Banana" now gives a positive result and "Banana" sorts first.
                switch (_sortColumn)
                {
                    case "ProfileLabel":
                        result = String.Compare(y.ProfileLabel, x.ProfileLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "UserName":
                        result = String.Compare(y.UserName, x.UserName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModuleLabel":
                        result = String.Compare(y.ModuleLabel, x.ModuleLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TreatmentLabel":
                        result = String.Compare(y.TreatmentLabel, x.TreatmentLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "AuthorizationLabel":
                        result = String.Compare(y.AuthorizationLabel, x.AuthorizationLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    
                    default:
                        result = String.Compare(y.ProfileLabel, x.ProfileLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }

            // Returns zero when both values are equal ignoring case, so equal rows keep whatever
            // order the sort algorithm gives them.
            return result;
        }
    }

    #endregion
}
