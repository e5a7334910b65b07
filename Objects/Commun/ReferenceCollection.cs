/*
 * Orders Reference items by a column name and direction text given at construction. Compare
 * chooses a property on each call: KeyWord and the three label properties compare as text,
 * case-insensitively with invariant culture, while Code compares as a number. Descending order
 * swaps the arguments, and any direction text other than exactly "Ascending" counts as descending.
 * Any unmatched column falls back to LabelFr.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Objects.Commun
{
    public class ReferenceCollection : IComparer<Reference>
    {
        private string _sortColumn;
        private string _sortDirection;

        /// <summary>
        /// Direction is the first argument and column the second, though the fields are declared
        /// the other way round.
        /// </summary>
        public ReferenceCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        public int Compare(Reference x, Reference y)
        {
            int ret = 0;

            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    case "KeyWord":
                        ret = string.Compare(x.KeyWord, y.KeyWord, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Code":
                          // Both codes are turned into integers so the order is numeric: codes 9
                          // and 10 put 9 first in ascending order, where text order would put 10
                          // first. x's code goes through int.Parse, which throws a FormatException
                          // on text that is not a whole number and so stops the sort.
                          int i = int.Parse(x.Code.ToString());
                          ret = i.CompareTo(System.Convert.ToInt32(y.Code));
                        break;
                    case "LabelFr":
                        ret = string.Compare(x.LabelFr, y.LabelFr, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Label":
                        ret = string.Compare(x.Label, y.Label, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LabelEn":
                        ret = string.Compare(x.LabelEn, y.LabelEn, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    default:
                        ret = string.Compare(x.LabelFr, y.LabelFr, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            else
            {
                switch (_sortColumn)
                {
                    case "KeyWord":
                        ret = string.Compare(y.KeyWord, x.KeyWord, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Code":
                          // Same numeric test with the operands swapped, so 10 sorts before 9
                          // here.
                          ret = int.Parse(y.Code.ToString()).CompareTo(System.Convert.ToInt32(x.Code));
                         break;
                    case "LabelFr":
                        ret = string.Compare(y.LabelFr, x.LabelFr, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LabelEn":
                        ret = string.Compare(y.LabelEn, x.LabelEn, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Label":
                        ret = string.Compare(y.Label, x.Label, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    default:
                        // The cases in this switch come in a different order from the ascending
                        // one, but each column maps to the same property.
                        ret = string.Compare(y.LabelFr, x.LabelFr, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }

            return ret;
        }
    }

}
