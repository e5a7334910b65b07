/*
 * Orders EditSelectionDetail items by one named column for a sortable list. The constructor stores
 * the direction text and the column name once, and every Compare call reads them. Compare picks a
 * branch from the direction, then a case from the column, and returns the sign of one field
 * comparison. In the descending branch x and y are swapped, which reverses the order. Text columns
 * compare case-insensitively under the invariant culture, date columns go through a
 * print-and-parse step, and a column name that matches no case leaves the result at 0, so every
 * pair counts as equal.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Objects.Editions
{
    /// <summary>
    /// Classe de tri d’un IList d'objet EditSelectionDetail 
    /// </summary>
    public class EditSelectionDetailCollection : IComparer<EditSelectionDetail>
    {
        /// <summary>
        /// Matched case-sensitively against the case labels in Compare, so "editioncode" in lower
        /// case matches nothing and gives 0 for every pair.
        /// </summary>
        private string _sortColumn;
        /// <summary>
        /// Only the exact text "Descending" selects the first branch. Null and every other value
        /// select the second.
        /// </summary>
        private string _sortDirection;

        /// <summary>
        /// Constructeur
        /// </summary>
        /// <param name="sortDirection">Direction de tri</param>
        /// <param name="sortColumn">Colonne sur laquelle s'effectue le tri </param>
        public EditSelectionDetailCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        /// <summary>
        /// Returns a negative number when x goes first, a positive one when y does, and 0 on a tie.
        /// Reading a field of a null x or y throws, but with an unknown column no field is read, so
        /// nulls pass through as a tie.
        /// </summary>
        public int Compare(EditSelectionDetail x, EditSelectionDetail y)
        {

            int k = 0;
            // SortDirection.Descending.ToString() yields the enum member name "Descending", so the
            // stored text must match it exactly, case included.
            if (_sortDirection == SortDirection.Descending.ToString())
            {
                switch (_sortColumn)
                {
                    case "EditionCode":
                        // The order reverses because the arguments are swapped, not because the
                        // result is negated. Example: x "abc" and y "ABD" give Compare("ABD",
                        // "abc") > 0, so x is placed after y. A null string compares lower than
                        // any text, so in this branch null codes end up last.
                        k = string.Compare(y.EditionCode, x.EditionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SelectionCode":
                        k = string.Compare(y.SelectionCode, x.SelectionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SelectionListTypeCode":
                        k = string.Compare(y.SelectionListTypeCode, x.SelectionListTypeCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Code":
                        k = string.Compare(y.Code, x.Code, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Label":
                        k = string.Compare(y.Label, x.Label, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        // The date is printed and then parsed back with the current culture. Any
                        // precision the default format leaves out is lost on both sides,
                        // and a value that does not parse throws.
                        k = System.DateTime.Parse(y.CreatedDate.ToString()).CompareTo(System.DateTime.Parse(x.CreatedDate.ToString()));
                        break;
                    case "CreatedBy":
                        k = string.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        // Same print-and-parse step as the CreatedDate case above, applied to both
                        // sides.
                        k = System.DateTime.Parse(y.ModifiedDate.ToString()).CompareTo(System.DateTime.Parse(x.ModifiedDate.ToString()));
                        break;
                    case "ModifiedBy":
                        k = string.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        k = System.DateTime.Parse(y.LastUpdate.ToString()).CompareTo(System.DateTime.Parse(x.LastUpdate.ToString()));
                        break;
                }
            }
            else
            {
                // Same columns as the descending switch, with x as the first argument in each
                // case. A column added to one switch needs a matching case here, or it sorts in
                // one direction only.
                switch (_sortColumn)
                {
                    case "EditionCode":
                        k = string.Compare(x.EditionCode, y.EditionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SelectionCode":
                        k = string.Compare(x.SelectionCode, y.SelectionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SelectionListTypeCode":
                        k = string.Compare(x.SelectionListTypeCode, y.SelectionListTypeCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Code":
                        k = string.Compare(x.Code, y.Code, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Label":
                        k = string.Compare(x.Label, y.Label, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        k = System.DateTime.Parse(x.CreatedDate.ToString()).CompareTo(System.DateTime.Parse(y.CreatedDate.ToString()));
                        break;
                    case "CreatedBy":
                        k = string.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        k = System.DateTime.Parse(x.ModifiedDate.ToString()).CompareTo(System.DateTime.Parse(y.ModifiedDate.ToString()));
                        break;
                    case "ModifiedBy":
                        k = string.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        k = System.DateTime.Parse(x.LastUpdate.ToString()).CompareTo(System.DateTime.Parse(y.LastUpdate.ToString()));
                        break;
                }
            }
            // k stays 0 when no case matched, and a sort using this comparer then sees all items
            // as equal.
            return k;
        }
    }
}
