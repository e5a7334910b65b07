/*
 * Orders QuotasHeader records for a list sort by a column name and direction text fixed at
 * construction. Text columns compare case-insensitively under the invariant culture, quantity
 * columns compare as integers, and date columns compare chronologically. No case covers an unknown
 * column, so every pair then compares equal, and List.Sort, which is not stable, may leave the
 * records in any order.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Objects.Projects
{
    public class QuotasHeaderCollection : IComparer<QuotasHeader>
    {
        private string _sortColumn;
        private string _sortDirection;

        public QuotasHeaderCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }

        public int Compare(QuotasHeader x, QuotasHeader y)
        {
            // Stays 0 when _sortColumn matches no case, which tells the sort that the two records
            // are equal.
            int result = 0;

            // Only the exact text "Ascending" chooses this branch; any other value, null included,
            // sorts descending.
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        result = string.Compare(x.ProjectCode, y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "InterveningName":
                        result = string.Compare(x.InterveningName, y.InterveningName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LivredQuantity":
                        // x's quantity is written as text and parsed back to an int, then compared
                        // numerically with y's, so 9 sorts before 10 rather than after it as text
                        // would. int.Parse throws FormatException if that text is not an integer.
                        result = int.Parse(x.LivredQuantity.ToString()).CompareTo(y.LivredQuantity);
                        break;
                    case "OfferedQuantity":
                        result = int.Parse(x.OfferedQuantity.ToString()).CompareTo(y.OfferedQuantity);
                        break;
                    case "NeededQuantity":
                        result = int.Parse(x.NeededQuantity.ToString()).CompareTo(y.NeededQuantity);
                        break;
                    case "NeededNearQuantity":
                        result = int.Parse(x.NeededNearQuantity.ToString()).CompareTo(y.NeededNearQuantity);
                        break;
                    case "DisponibleQuantity":
                        result = int.Parse(x.DisponibleQuantity.ToString()).CompareTo(y.DisponibleQuantity);
                        break;
                    case "CreatedDate":
                        // Dates compare chronologically, earliest first in this branch.
                        result = DateTime.Compare(x.CreatedDate, y.CreatedDate);
                        break;
                    case "CreatedBy":
                        // Null user names sort before any name, since string.Compare treats null
                        // as less than any string.
                        result = string.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        result = DateTime.Compare(x.ModifiedDate, y.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        result = string.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                     case "LastUpdate":
                        result = DateTime.Compare(x.LastUpdate, y.LastUpdate);
                        break;
                }

            }
            else
            {

                // Every case repeats the ascending one with x and y swapped, which reverses the
                // order; the same quantity parsing is applied to y here.
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        result = string.Compare(y.ProjectCode, x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "InterveningName":
                        result = string.Compare(y.InterveningName, x.InterveningName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LivredQuantity":
                        // For x = 9 and y = 10 this returns a positive value, so 10 comes first.
                        result = int.Parse(y.LivredQuantity.ToString()).CompareTo(x.LivredQuantity);
                        break;
                    case "OfferedQuantity":
                        result = int.Parse(y.OfferedQuantity.ToString()).CompareTo(x.OfferedQuantity);
                        break;
                    case "NeededQuantity":
                        result = int.Parse(y.NeededQuantity.ToString()).CompareTo(x.NeededQuantity);
                        break;
                    case "NeededNearQuantity":
                        result = int.Parse(y.NeededNearQuantity.ToString()).CompareTo(x.NeededNearQuantity);
                        break;
                    case "DisponibleQuantity":
                        result = int.Parse(y.DisponibleQuantity.ToString()).CompareTo(x.DisponibleQuantity);
                        break;
                    case "CreatedDate":
                        result = DateTime.Compare(y.CreatedDate, x.CreatedDate);
                        break;
                    case "CreatedBy":
                        result = string.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        result = DateTime.Compare(y.ModifiedDate, x.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        result = string.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        result = DateTime.Compare(y.LastUpdate, x.LastUpdate);
                        break;
                }
            }
            return result;
        }
    }
}
