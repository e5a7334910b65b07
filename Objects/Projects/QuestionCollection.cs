/*
 * Orders Question items by one named column in one direction, both set at construction. Compare
 * picks the ascending switch only for the exact direction text "Ascending" and otherwise runs the
 * descending one, which passes y before x. Text columns compare case-insensitively under the
 * invariant culture, QuestionCode compares as an integer, and an unknown column makes every pair
 * tie.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Objects.Projects
{
    /// <summary>
    /// IComparer&lt;Question&gt; for use with a sort; it stores only the two settings.
    /// </summary>
    public class QuestionCollection : IComparer<Question>
    {
        private string _sortColumn;
        private string _sortDirection;

        /// <summary>
        /// Direction first, column second; swapping them stores "Ascending" as the column, which
        /// matches no case, so every comparison returns 0.
        /// </summary>
        public QuestionCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }

        /// <summary>
        /// Column names are matched exactly and case-sensitively, so "questioncode" falls to
        /// default and leaves the result at 0.
        /// </summary>
        public int Compare(Question x, Question y)
        {
            int returnValue = 0;

            if (_sortDirection == SortDirection.Ascending.ToString())
            {

                switch (_sortColumn)
                {
                    case "ProjectLabel":
                        returnValue = string.Compare(x.ProjectLabel,
                                    y.ProjectLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // QuestionCode is turned into an int on both sides, x through its string form
                    // and Int32.Parse and y through Convert.ToInt32, so codes order numerically.
                    // For 9 and 10 the result is negative and 9 comes first, where a text
                    // comparison would put "10" before "9". A code that does not read as a whole
                    // number within the Int32 range throws.
                    case "QuestionCode":
                        returnValue = Int32.Parse(x.QuestionCode.ToString()).CompareTo(Convert.ToInt32(y.QuestionCode));
                        break;
                    case "QuestionLabel":
                        returnValue = string.Compare(x.QuestionLabel,
                                    y.QuestionLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "QuestionTypeLabel":
                        returnValue = string.Compare(x.QuestionTypeLabel,
                                    y.QuestionTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ResponseTypeLabel":
                        returnValue = string.Compare(x.ResponseTypeLabel,
                                    y.ResponseTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "AssociatedTreatmentLabel":
                        returnValue = string.Compare(x.AssociatedTreatmentLabel,
                                    y.AssociatedTreatmentLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "RequiredResponseLabel":
                        returnValue = string.Compare(x.RequiredResponseLabel,
                                    y.RequiredResponseLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    default:
                        break;
                }
            }
            else
            {
                switch (_sortColumn)
                {
                    case "ProjectLabel":
                        returnValue = string.Compare(y.ProjectLabel,
                                x.ProjectLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // Same conversion with y and x swapped, so 10 comes before 9 in descending
                    // order.
                    case "QuestionCode":
                        returnValue = Int32.Parse(y.QuestionCode.ToString()).CompareTo(Convert.ToInt32(x.QuestionCode));
                        break;
                    case "QuestionLabel":
                        returnValue = string.Compare(y.QuestionLabel,
                                x.QuestionLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "QuestionTypeLabel":
                        returnValue = string.Compare(y.QuestionTypeLabel,
                                x.QuestionTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ResponseTypeLabel":
                        returnValue = string.Compare(y.ResponseTypeLabel,
                                x.ResponseTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "AssociatedTreatmentLabel":
                        returnValue = string.Compare(y.AssociatedTreatmentLabel,
                                x.AssociatedTreatmentLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "RequiredResponseLabel":
                        returnValue = string.Compare(y.RequiredResponseLabel,
                                x.RequiredResponseLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    default:
                        break;
                }
            }

            return returnValue;
        }
    }
}
