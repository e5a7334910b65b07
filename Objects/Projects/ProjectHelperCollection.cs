/*
 * Sorts ProjectHelper items by one column named in a string, in the direction named in another,
 * both fixed when the comparer is built. Compare tests for descending first and otherwise compares
 * in natural order, switching on the column: names, codes and user names through a
 * case-insensitive invariant string comparison, dates through DateTime.CompareTo. Each descending
 * case reads y before x, which flips the sign of the result relative to the matching case in the
 * other branch.
 */
using System;
using System.Collections.Generic;

namespace Objects
{
    namespace Projects
    {
        public class ProjectHelperCollection : System.Collections.Generic.IComparer<ProjectHelper>
        {
            private string _sortColumn;
            private string _sortDirection;

            /// <summary>
            /// Direction is the first argument and column the second; passing them swapped means
            /// the direction test fails and the column matches no case, so every pair compares as
            /// 0.
            /// </summary>
            public ProjectHelperCollection(string sortDirection, string sortColumn)
            {
                _sortColumn = sortColumn;
                _sortDirection = sortDirection;
            }

            public int Compare(ProjectHelper x, ProjectHelper y)
            {
                int functionReturnValue = 0;
                // Exact, case-sensitive match on "Descending". Any other value, null included, uses
                // the second branch.
                if (_sortDirection == System.Web.UI.WebControls.SortDirection.Descending.ToString())
                {
                    // No default case, so an unknown or null column name returns 0 for every pair
                    // and the sort imposes no order.
                    switch (_sortColumn)
                    {
                        case "ProjectCode":
                            // Reading y first reverses the order: with x = "A" and y = "B" the
                            // result is positive, so x lands after y.
                            functionReturnValue = string.Compare(y.ProjectCode, x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "InterveningName":
                            functionReturnValue = string.Compare(y.InterveningName, x.InterveningName, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "HelperName":
                            functionReturnValue = string.Compare(y.HelperName, x.HelperName, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        // DateTime compares by ticks; a date never set is DateTime.MinValue, so in
                        // this branch it sorts last.
                        case "CreatedDate":
                            DateTime vCreatedDate1 = y.CreatedDate;
                            functionReturnValue = vCreatedDate1.CompareTo(x.CreatedDate);
                            break;
                        case "CreatedBy":
                            functionReturnValue = string.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "ModifiedDate":
                            DateTime vModifiedDate1 = y.ModifiedDate;
                            functionReturnValue = vModifiedDate1.CompareTo(x.ModifiedDate);
                            break;
                        case "ModifiedBy":
                            functionReturnValue = string.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "LastUpdate":
                            DateTime vLastUpdate1 = y.LastUpdate;
                            functionReturnValue = vLastUpdate1.CompareTo(x.LastUpdate);
                            break;
                    }
                }
                else
                {
                    // Reached for "Ascending" and for any other direction text, so "descending" in
                    // lower case still sorts in natural order.
                    switch (_sortColumn)
                    {
                        case "ProjectCode":
                            functionReturnValue = string.Compare(x.ProjectCode, y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "InterveningName":
                            functionReturnValue = string.Compare(x.InterveningName, y.InterveningName, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "HelperName":
                            functionReturnValue = string.Compare(x.HelperName, y.HelperName, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        // Here a date never set, DateTime.MinValue, sorts first.
                        case "CreatedDate":
                            DateTime vCreatedDate2 = x.CreatedDate;
                            functionReturnValue = vCreatedDate2.CompareTo(y.CreatedDate);
                            break;
                        case "CreatedBy":
                            functionReturnValue = string.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "ModifiedDate":
                            DateTime vModifiedDate2 = x.ModifiedDate;
                            functionReturnValue = vModifiedDate2.CompareTo(y.ModifiedDate);
                            break;
                        case "ModifiedBy":
                            // Case and culture are ignored, so "admin" and "Admin" compare as 0,
                            // and a null user name sorts before any string.
                            functionReturnValue = string.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "LastUpdate":
                            DateTime vLastUpdate2 = x.LastUpdate;
                            functionReturnValue = vLastUpdate2.CompareTo(y.LastUpdate);
                            break;
                    }
                }
                // Following the IComparer contract, a negative value places x before y, a positive
                // one after, and 0 marks them equal.
                return functionReturnValue;
            }
        }
    }
}
