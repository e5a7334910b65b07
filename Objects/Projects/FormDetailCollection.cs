/*
 * Orders FormDetail items by one column and one direction set at construction, for sorts that take
 * an IComparer. Codes, labels, user names and QuestionVisibilityDate compare as text with the
 * invariant culture ignoring case. The two sequence columns go through int.Parse of their text.
 * The created, modified and last-update columns go through DateTime.Parse of their text on both
 * sides. The descending branch reverses the operands of the same calls, and a column that matches
 * no case leaves the result at 0.
 */
#region

using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;
using static System.StringComparison;

#endregion

namespace Objects.Projects
{
    public class FormDetailCollection : IComparer<FormDetail>
    {
        /// <summary>
        /// Must equal a property name exactly, with the same letter case; null or an unknown name
        /// leaves every comparison at 0.
        /// </summary>
        private string _sortColumn;

        private string _sortDirection;

        /// <summary>
        /// Direction comes first and column second, the reverse of the field assignments below.
        /// </summary>
        public FormDetailCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }

        /// <summary>
        /// Returns below zero when x sorts first. Example: column "SequenceArea", direction
        /// "Ascending", x holding 2 and y holding 10. The values compare as numbers, so the result
        /// is negative and x goes first. With "Descending", 10 is compared to 2 and y goes first.
        /// Neither item may be null.
        /// </summary>
        public int Compare(FormDetail x, FormDetail y)
        {
            int iReturnValue = 0;

            // Only the exact text "Descending" picks this branch. "Ascending", null or any other
            // text falls to the else branch.
            if (_sortDirection == SortDirection.Descending.ToString())
            {
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        iReturnValue = string.Compare(y.ProjectCode, x.ProjectCode, InvariantCultureIgnoreCase);
                        break;
                    case "FormCode":
                        iReturnValue = string.Compare(y.FormCode, x.FormCode, InvariantCultureIgnoreCase);
                        break;
                    case "SequenceArea":
                        // Only the left value is turned into text and parsed, in the current
                        // culture. Text that is not a whole number throws FormatException, and a
                        // value outside the int range throws OverflowException.
                        iReturnValue = int.Parse(y.SequenceArea.ToString()).CompareTo(x.SequenceArea);
                        break;
                    case "QuestionCode":
                        iReturnValue = string.Compare(y.QuestionCode, x.QuestionCode, InvariantCultureIgnoreCase);
                        break;
                    case "SequenceQuestion":
                        iReturnValue = int.Parse(y.SequenceQuestion.ToString()).CompareTo(x.SequenceQuestion);
                        break;
                    case "OrientationCode":
                        iReturnValue = string.Compare(y.OrientationCode, x.OrientationCode, InvariantCultureIgnoreCase);
                        break;
                    case "OrientationLabel":
                        iReturnValue = string.Compare(y.OrientationLabel, x.OrientationLabel, InvariantCultureIgnoreCase);
                        break;
                    case "QuestionVisibilityCode":
                        iReturnValue = string.Compare(y.QuestionVisibilityCode, x.QuestionVisibilityCode, InvariantCultureIgnoreCase);
                        break;
                    case "QuestionVisibilityLabel":
                        iReturnValue = string.Compare(y.QuestionVisibilityLabel, x.QuestionVisibilityLabel, InvariantCultureIgnoreCase);
                        break;
                    case "QuestionVisibilityDate":
                        // Compared as text, not as dates, so the order follows characters:
                        // "10/02/2021" sorts before "9/01/2020" because '1' comes before '9'.
                        iReturnValue = string.Compare(y.QuestionVisibilityDate, x.QuestionVisibilityDate, InvariantCultureIgnoreCase);
                        break;
                    case "CreatedBy":
                        iReturnValue = string.Compare(y.CreatedBy, x.CreatedBy, InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        // Both values make a round trip through ToString and DateTime.Parse in the
                        // current culture. Only what the text keeps is compared, and text that
                        // cannot be parsed back throws FormatException.
                        iReturnValue = DateTime.Parse(y.CreatedDate.ToString()).CompareTo(DateTime.Parse(x.CreatedDate.ToString()));
                        break;
                    case "ModifiedBy":
                        iReturnValue = string.Compare(y.ModifiedBy, x.ModifiedBy, InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        iReturnValue = DateTime.Parse(y.ModifiedDate.ToString()).CompareTo(DateTime.Parse(x.ModifiedDate.ToString()));
                        break;
                    case "LastUpdate":
                        iReturnValue = DateTime.Parse(y.LastUpdate.ToString()).CompareTo(DateTime.Parse(x.LastUpdate.ToString()));
                        break;
                }
            }
            else
            {
                // The operands are x then y, the reverse of the "Descending" branch.
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        iReturnValue = string.Compare(x.ProjectCode, y.ProjectCode, InvariantCultureIgnoreCase);
                        break;
                    case "FormCode":
                        iReturnValue = string.Compare(x.FormCode, y.FormCode, InvariantCultureIgnoreCase);
                        break;
                    case "SequenceArea":
                        // Same parse as the descending branch, now applied to x; the operand order
                        // alone sets the direction.
                        iReturnValue = int.Parse(x.SequenceArea.ToString()).CompareTo(y.SequenceArea);
                        break;
                    case "QuestionCode":
                        iReturnValue = string.Compare(x.QuestionCode, y.QuestionCode, InvariantCultureIgnoreCase);
                        break;
                    case "SequenceQuestion":
                        iReturnValue = int.Parse(x.SequenceQuestion.ToString()).CompareTo(y.SequenceQuestion);
                        break;
                    case "OrientationCode":
                        iReturnValue = string.Compare(x.OrientationCode, y.OrientationCode, InvariantCultureIgnoreCase);
                        break;
                    case "OrientationLabel":
                        iReturnValue = string.Compare(x.OrientationLabel, y.OrientationLabel, InvariantCultureIgnoreCase);
                        break;
                    case "QuestionVisibilityCode":
                        iReturnValue = string.Compare(x.QuestionVisibilityCode, y.QuestionVisibilityCode, InvariantCultureIgnoreCase);
                        break;
                    case "QuestionVisibilityLabel":
                        iReturnValue = string.Compare(x.QuestionVisibilityLabel, y.QuestionVisibilityLabel, InvariantCultureIgnoreCase);
                        break;
                    case "QuestionVisibilityDate":
                        // Values equal apart from letter case compare as 0.
                        iReturnValue = string.Compare(x.QuestionVisibilityDate, y.QuestionVisibilityDate, InvariantCultureIgnoreCase);
                        break;
                    case "CreatedBy":
                        iReturnValue = string.Compare(x.CreatedBy, y.CreatedBy, InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        iReturnValue = DateTime.Parse(x.CreatedDate.ToString()).CompareTo(DateTime.Parse(y.CreatedDate.ToString()));
                        break;
                    case "ModifiedBy":
                        iReturnValue = string.Compare(x.ModifiedBy, y.ModifiedBy, InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        iReturnValue = DateTime.Parse(x.ModifiedDate.ToString()).CompareTo(DateTime.Parse(y.ModifiedDate.ToString()));
                        break;
                    case "LastUpdate":
                        // Two values whose text is the same compare as 0, even if they differ
                        // beyond what the text shows.
                        iReturnValue = DateTime.Parse(x.LastUpdate.ToString()).CompareTo(DateTime.Parse(y.LastUpdate.ToString()));
                        break;
                }
            }

            // Passes on whatever magnitude the compare call gave; callers should rely only on its
            // sign.
            return iReturnValue;
        }
    }
}
