/*
 * Orders QuestionChoice rows for a grid sort, using a column name and a direction text that the
 * constructor stores. Compare reads both fields on every call, picks a branch by direction and
 * then a case by column. The descending branch swaps x and y in each case, so it mirrors the other
 * branch. Text columns compare with the invariant culture and ignore case, and the other columns
 * use their own CompareTo.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Objects.Projects
{
    /// <summary>
    /// Compares QuestionChoice rows for a grid sort. An unknown column leaves every pair equal, so
    /// no column order applies.
    /// </summary>
    public class QuestionChoiceCollection: IComparer<QuestionChoice>
    {
        /// <summary>
        /// Matched against the case labels in Compare by exact, case-sensitive text, so
        /// "questioncode" or null matches no case and leaves the result at 0.
        /// </summary>
        private string _sortColumn;
        private string _sortDirection;

        /// <summary>
        /// Takes the direction first and the column second, and stores both without checks. If a
        /// caller swaps them, the direction test fails and the column matches no case, so the sort
        /// silently applies no order.
        /// </summary>
        public QuestionChoiceCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        /// <summary>
        /// Returns a negative, zero or positive value as x sorts before, with or after y, so it can
        /// be passed to List&lt;QuestionChoice&gt;.Sort.
        /// </summary>
        public int Compare(QuestionChoice x, QuestionChoice y)
        {
            int ret = 0;

            // Only the exact text "Descending" takes this branch. Every other value takes the else
            // branch.
            if (_sortDirection == SortDirection.Descending.ToString())
            {
                switch (_sortColumn)
                {
                    case "QuestionCode":
                        // Swapping the operands reverses the order. string.Compare puts null
                        // first, so here null values end up last. For example, "b", "A", "c" sort
                        // as "c", "b", "A".
                        ret = string.Compare(y.QuestionCode, x.QuestionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SequenceChoice":
                    // This formats SequenceChoice to text and parses it back before comparing, so
                    // the values compare as the same numbers they started as.
                    ret = int.Parse(y.SequenceChoice.ToString()).CompareTo((x.SequenceChoice));
                        break;
                    case "ChoiceCode":
                        ret = string.Compare(y.ChoiceCode, x.ChoiceCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                      case "PrecisionLabel":
                        ret = string.Compare(y.PrecisionLabel, x.PrecisionLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                      case "CreatedBy":
                        ret = string.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        // With y first, the largest value sorts to the top.
                        ret = y.CreatedDate.CompareTo(x.CreatedDate);
                        break;
                    case "ModifiedBy":
                        ret = string.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        ret = y.ModifiedDate.CompareTo(x.ModifiedDate);
                        break;
                    case "LastUpdate":
                        ret = y.LastUpdate.CompareTo(x.LastUpdate);
                        break;
                }
            }
            else
            {
                // This branch handles every direction text other than "Descending".
                switch (_sortColumn)
                {
                    case "QuestionCode":
                        // With x first, a null sorts before any string, and "b", "A", "c" come out
                        // as "A", "b", "c" whatever their case.
                        ret = string.Compare(x.QuestionCode, y.QuestionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SequenceChoice":
                        ret = int.Parse(x.SequenceChoice.ToString()).CompareTo((y.SequenceChoice));
                        break;
                    case "ChoiceCode":
                        ret = string.Compare(x.ChoiceCode, y.ChoiceCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PrecisionLabel":
                        ret = string.Compare(x.PrecisionLabel, y.PrecisionLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedBy":
                        ret = string.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        ret = x.CreatedDate.CompareTo(y.CreatedDate);
                        break;
                    case "ModifiedBy":
                        ret = string.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        ret = x.ModifiedDate.CompareTo(y.ModifiedDate);
                        break;
                    case "LastUpdate":
                        ret = x.LastUpdate.CompareTo(y.LastUpdate);
                        break;
                }
            }

            // A zero here also covers an unknown column, so a caller cannot tell equal rows from
            // an unmatched name.
            return ret;
        }
    }

}
