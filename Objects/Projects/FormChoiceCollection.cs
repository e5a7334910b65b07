/*
 * Orders FormChoice items by one column named at construction, in the direction given with it.
 * Unlike the comparers that test for "Ascending", Compare checks for the text "Descending" and
 * swaps x and y in that branch, so everything else sorts ascending. A switch on the column name
 * then compares one field. Text compares case-insensitively under the invariant culture,
 * SequenceChoice compares as an int, CreatedDate goes through a print-and-parse step, and
 * ModifiedDate and LastUpdate compare directly with CompareTo. An unmatched column returns 0.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;
namespace Objects.Projects
{
    public class FormChoiceCollection : IComparer<FormChoice>
    {
        /// <summary>
        /// Matched case-sensitively against the labels in Compare, so an unknown name makes every
        /// pair tie.
        /// </summary>
        private string _sortColumn;
        /// <summary>
        /// Only the exact text "Descending" takes the first branch. Every other value, null
        /// included, takes the second.
        /// </summary>
        private string _sortDirection;

        /// <summary>
        /// Constructeur
        /// </summary>
        /// <param name="sortDirection">Direction de tri</param>
        /// <param name="sortColumn">Colonne sur laquelle s'effectue le tri </param>
        public FormChoiceCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        /// <summary>
        /// A negative result puts x first, a positive one puts y first, and 0 is a tie. A null item
        /// throws as soon as one of its fields is read.
        /// </summary>
        public int Compare(FormChoice x, FormChoice y)
        {
            int k = 0;
            // The test uses the enum member name, so "descending" in lower case sorts ascending.
            if (_sortDirection == SortDirection.Descending.ToString())
            {
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        // The swapped arguments reverse the order. Example: x "B" and y "a" give
                        // Compare("a", "B") < 0, so x goes first.
                        k = string.Compare(y.ProjectCode, x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PlanCode":
                        k = string.Compare(y.PlanCode, x.PlanCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FormCode":
                        k = string.Compare(y.FormCode, x.FormCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "QuestionCode":
                        k = string.Compare(y.QuestionCode, x.QuestionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ChoiceCode":
                        k = string.Compare(y.ChoiceCode, x.ChoiceCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ChoiceLabel":
                        k = string.Compare(y.ChoiceLabel, x.ChoiceLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PrecisionFlagCode":
                        k = string.Compare(y.PrecisionFlagCode, x.PrecisionFlagCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PrecisionFlagLabel":
                        k = string.Compare(y.PrecisionFlagLabel, x.PrecisionFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PrecisionLabel":
                        k = string.Compare(y.PrecisionLabel, x.PrecisionLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "IgnoreNexQuestionCode":
                        // Both the column name and the field name read IgnoreNexQuestion, so a
                        // caller must pass that exact text.
                        k = string.Compare(y.IgnoreNexQuestionCode, x.IgnoreNexQuestionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "IgnoreNexQuestionLabel":
                        k = string.Compare(y.IgnoreNexQuestionLabel, x.IgnoreNexQuestionLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SequenceChoice":
                        // y's value is printed and parsed with int.Parse, which throws on text
                        // that is not a whole number in int range, then compared with x's value as
                        // it is. Example: y 2 and x 5 give a negative result, so x, the larger
                        // value, goes first.
                        k = int.Parse(y.SequenceChoice.ToString()).CompareTo(x.SequenceChoice);
                        break;
                    case "CreatedBy":
                        k = string.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        // The date is printed and re-parsed with the current culture. Any part the
                        // default format does not print, such as milliseconds, is dropped from
                        // both sides.
                        k = System.DateTime.Parse(y.CreatedDate.ToString()).CompareTo(System.DateTime.Parse(x.CreatedDate.ToString()));
                        break;
                    case "ModifiedBy":
                        k = string.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        // Compared directly, without the print-and-parse step used for
                        // CreatedDate, so parts that the default format would drop still count
                        // here.
                        k = y.ModifiedDate.CompareTo(x.ModifiedDate);
                        break;
                    case "LastUpdate":
                        k = y.LastUpdate.CompareTo(x.LastUpdate);
                        break;
                }
            }
            else
            {
                // Same columns as the descending switch, with x first. A new column needs a case
                // in both switches.
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        k = string.Compare(x.ProjectCode, y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PlanCode":
                        k = string.Compare(x.PlanCode, y.PlanCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FormCode":
                        k = string.Compare(x.FormCode, y.FormCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "QuestionCode":
                        k = string.Compare(x.QuestionCode, y.QuestionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ChoiceCode":
                        // Codes compare as text, so in this branch "10" comes before "9" because
                        // '1' is lower than '9'.
                        k = string.Compare(x.ChoiceCode, y.ChoiceCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ChoiceLabel":
                        k = string.Compare(x.ChoiceLabel, y.ChoiceLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PrecisionFlagCode":
                        k = string.Compare(x.PrecisionFlagCode, y.PrecisionFlagCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PrecisionFlagLabel":
                        k = string.Compare(x.PrecisionFlagLabel, y.PrecisionFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PrecisionLabel":
                        k = string.Compare(x.PrecisionLabel, y.PrecisionLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "IgnoreNexQuestionCode":
                        k = string.Compare(x.IgnoreNexQuestionCode, y.IgnoreNexQuestionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "IgnoreNexQuestionLabel":
                        k = string.Compare(x.IgnoreNexQuestionLabel, y.IgnoreNexQuestionLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SequenceChoice":
                        // Example: x 10 and y 9 compare by value and give a positive result, so 9
                        // goes first, where text order would put "10" first.
                        k = int.Parse(x.SequenceChoice.ToString()).CompareTo(y.SequenceChoice);
                        break;
                    case "CreatedBy":
                        k = string.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        // Both sides go through the same culture-dependent print and parse.
                        k = System.DateTime.Parse(x.CreatedDate.ToString()).CompareTo(System.DateTime.Parse(y.CreatedDate.ToString()));
                        break;
                    case "ModifiedBy":
                        k = string.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        // The earliest ModifiedDate comes first, compared at full precision.
                        k = x.ModifiedDate.CompareTo(y.ModifiedDate);
                        break;
                    case "LastUpdate":
                        // The earliest LastUpdate comes first in this branch.
                        k = x.LastUpdate.CompareTo(y.LastUpdate);
                        break;

                }
            }
            // A result of 0 comes from a tie or from an unmatched column, and the two look the
            // same to a caller.
            return k;
        }
    }
}
