/*
 * Orders Referenciel items by one column in one direction, both named by strings fixed at
 * construction, so an instance can be handed to a sort as its IComparer. Compare first tests the
 * direction text, then switches on the column name, returning the sign of a case-insensitive
 * invariant string comparison or of a DateTime comparison. The descending branch holds the same
 * cases with the two arguments swapped, which negates each result.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Objects
{
    namespace Commun
    {
        public class ReferencielCollection : System.Collections.Generic.IComparer<Referenciel>
        {
            private string _sortColumn;
            private string _sortDirection;

            /// <summary>
            /// Direction comes first and column second, the reverse of the field order; passing
            /// them swapped means the direction never equals "Ascending" and the column matches no
            /// case, so items sort by Label descending.
            /// </summary>
            public ReferencielCollection(string sortDirection, string sortColumn)
            {
                _sortColumn = sortColumn;
                _sortDirection = sortDirection;
            }

            public int Compare(Referenciel x, Referenciel y)
            {
                int functionReturnValue = 0;
                // Only the exact, case-sensitive text "Ascending" enters this branch; "ascending",
                // "Descending", null or any other value takes the reversed branch.
                if (_sortDirection == System.Web.UI.WebControls.SortDirection.Ascending.ToString())
                {
                    switch (_sortColumn)
                    {
                        // Case and culture are ignored, so "abc" and "ABC" compare as 0, and a
                        // null value sorts before any string.
                        case "KeyWord":
                            functionReturnValue = string.Compare(x.KeyWord, y.KeyWord, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "Code":
                            functionReturnValue = string.Compare(x.Code, y.Code, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "Label":
                            functionReturnValue = string.Compare(x.Label, y.Label, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        // Dates compare by ticks, so a date never set (DateTime.MinValue) comes
                        // first in this branch and last in the other.
                        case "CreatedDate":
                            DateTime vCreatedDate = x.CreatedDate;
                            functionReturnValue = vCreatedDate.CompareTo(y.CreatedDate);
                            break;
                        // An unknown or null column name still gives a definite order, by Label,
                        // rather than treating every pair as equal.
                        default:
                            functionReturnValue = string.Compare(x.Label, y.Label, StringComparison.InvariantCultureIgnoreCase);
                            break;
                    }
                }
                else
                {
                    switch (_sortColumn)
                    {
                        case "KeyWord":
                            functionReturnValue = string.Compare(y.KeyWord, x.KeyWord, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "Code":
                            functionReturnValue = string.Compare(y.Code, x.Code, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "Label":
                            functionReturnValue = string.Compare(y.Label, x.Label, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "CreatedDate":
                            DateTime vCreatedDate = y.CreatedDate;
                            functionReturnValue = vCreatedDate.CompareTo(x.CreatedDate);
                            break;
                        default:
                            functionReturnValue = string.Compare(y.Label, x.Label, StringComparison.InvariantCultureIgnoreCase);
                            break;
                    }
                }
                return functionReturnValue;
            }
        }
    }
}
