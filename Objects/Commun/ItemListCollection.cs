/*
 * Orders ListItem entries using a direction text and a column name fixed at construction. "Code"
 * compares the items' Value, while "Label" or any other column compares their Text, always
 * case-insensitively under the invariant culture.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI.WebControls;

namespace Objects.Commun
{
    public class ItemListCollection : IComparer<ListItem>
    {
        private string _sortColumn;
        private string _sortDirection;

        public ItemListCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }

        public int Compare(ListItem x, ListItem y)
        {
            int result = 0;

            // Only the exact text "Ascending" gives ascending order; null, "ascending" or any
            // other text falls to the descending branch.
            if (_sortDirection == System.Web.UI.WebControls.SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    case "Code":
                        result = string.Compare(x.Value, y.Value, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Label":
                        result = string.Compare(x.Text, y.Text, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    default:
                        result = string.Compare(x.Text, y.Text, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            else
            {
                // Descending order comes from swapping the operands. For x.Text "b" and y.Text
                // "A", the ascending branch returns a positive value ("A" first) and this branch
                // returns a negative value ("b" first).
                switch (_sortColumn)
                {
                    case "Code":
                        result = string.Compare(y.Value, x.Value, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Label":
                        result = string.Compare(y.Text, x.Text, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    default:
                        result = string.Compare(y.Text, x.Text, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            return result;
        }
    }
}
