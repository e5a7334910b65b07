/*
 * Supplies a comparer that orders FormDataChoice items by one named column in one direction, both
 * fixed when it is constructed. Compare first picks a branch by whether the direction text equals
 * "Ascending", then picks a case by column name and compares that one property of the two items.
 * Text properties are compared ignoring case under the invariant culture, the sequence goes
 * through Int32.Parse, and dates go through DateTime.Parse of their own text. The two branches
 * differ only in argument order, so for the same pair they return opposite signs. An instance
 * holds no items and can be passed to a sort such as List.Sort, which calls Compare on pairs.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI.WebControls;

namespace Objects.Projects
{
    /// <summary>
    /// Classe regroupant les régles de tri d'une liste de formdatachoices
    /// </summary>
    public class FormDataChoiceCollection : IComparer<FormDataChoice>
    {
        #region Variables
        /// <summary>
        /// Column name, matched case-sensitively against the case labels in Compare; "projectcode"
        /// matches nothing.
        /// </summary>
        string _sortColumn;
        /// <summary>
        /// Direction text, compared with the text of SortDirection.Ascending; any other value
        /// selects the second branch.
        /// </summary>
        string _sortDirection;
        #endregion

        #region Constructeurs
        // Comparaison des éléments de la liste
        public FormDataChoiceCollection(string sortDirection, string sortColumn)
        {
            // The constructor takes direction before column, the reverse of the field order here,
            // so swapped arguments still compile but then match no column and every pair ties.
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        #endregion

        #region Méthodes
        // Gestion du tri dans la liste
        public int Compare(FormDataChoice x, FormDataChoice y)
        {
            int comparaison;
            // SortDirection.Ascending.ToString() yields "Ascending", and the test is exact
            // equality, so null, "ascending" or "Descending" all take the else branch. Any matched
            // column reads a property of both x and y, so a null item then throws.
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                // Tri Ascending
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        // In this branch y is passed first. With x.ProjectCode "A" and
                        // y.ProjectCode "B", string.Compare("B", "A") is positive, so a sort
                        // places x after y. A null value counts as less than any text.
                        comparaison = string.Compare(y.ProjectCode, x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FormCode":
                        comparaison = string.Compare(y.FormCode, x.FormCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PatientCode":
                        comparaison = string.Compare(y.PatientCode, x.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "QuestionCode":
                        comparaison = string.Compare(y.QuestionCode, x.QuestionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ChoiceCode":
                        comparaison = string.Compare(y.ChoiceCode, x.ChoiceCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ChoiceLabel":
                        comparaison = string.Compare(y.ChoiceLabel, x.ChoiceLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PrecisionValue":
                        comparaison = string.Compare(y.PrecisionValue, x.PrecisionValue, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SequenceChoice":
                        // The value is turned into text and read back with Int32.Parse, which
                        // throws if that text is not a valid int.
                        comparaison = Int32.Parse(y.SequenceChoice.ToString()).CompareTo(x.SequenceChoice);
                        break;
                    case "PrecisionLabel":
                        comparaison = string.Compare(y.PrecisionLabel, x.PrecisionLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedBy":
                        comparaison = string.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        // Both dates are formatted and parsed again under the current culture, so
                        // only what ToString writes takes part. Two values that differ only in
                        // fractions of a second compare as equal.
                        comparaison = DateTime.Parse(y.CreatedDate.ToString()).CompareTo(DateTime.Parse(x.CreatedDate.ToString()));
                        break;
                    case "ModifiedBy":
                        comparaison = string.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        comparaison = DateTime.Parse(y.ModifiedDate.ToString()).CompareTo(DateTime.Parse(x.ModifiedDate.ToString()));
                        break;
                    case "LastUpdate":
                        comparaison = DateTime.Parse(y.LastUpdate.ToString()).CompareTo(DateTime.Parse(x.LastUpdate.ToString()));
                        break;
                    default:
                        // An unrecognised or null column name gives 0 for every pair. List.Sort is
                        // not stable, so the resulting order is then unspecified.
                        comparaison = 0;
                        break;
                }
            }
            else
            {
                // Tri Descending
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        // Here x is passed first. With x.ProjectCode "A" and y.ProjectCode "B" the
                        // result is negative, so x sorts before y, the opposite of the first
                        // branch.
                        comparaison = string.Compare(x.ProjectCode, y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FormCode":
                        comparaison = string.Compare(x.FormCode, y.FormCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PatientCode":
                        comparaison = string.Compare(x.PatientCode, y.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "QuestionCode":
                        comparaison = string.Compare(x.QuestionCode, y.QuestionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ChoiceCode":
                        comparaison = string.Compare(x.ChoiceCode, y.ChoiceCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ChoiceLabel":
                        comparaison = string.Compare(x.ChoiceLabel, y.ChoiceLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PrecisionValue":
                        comparaison = string.Compare(x.PrecisionValue, y.PrecisionValue, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SequenceChoice":
                        // Same parse rule as the first branch, with x and y swapped.
                        comparaison = Int32.Parse(x.SequenceChoice.ToString()).CompareTo(y.SequenceChoice);
                        break;
                    case "PrecisionLabel":
                        comparaison = string.Compare(x.PrecisionLabel, y.PrecisionLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedBy":
                        comparaison = string.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        comparaison = DateTime.Parse(x.CreatedDate.ToString()).CompareTo(DateTime.Parse(y.CreatedDate.ToString()));
                        break;
                    case "ModifiedBy":
                        comparaison = string.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        comparaison = DateTime.Parse(x.ModifiedDate.ToString()).CompareTo(DateTime.Parse(y.ModifiedDate.ToString()));
                        break;
                    case "LastUpdate":
                        comparaison = DateTime.Parse(x.LastUpdate.ToString()).CompareTo(DateTime.Parse(y.LastUpdate.ToString()));
                        break;
                    default:
                        // Same as the first branch: an unmatched column makes every pair equal.
                        comparaison = 0;
                        break;
                }
            }
            // Zero means either equal values or no matching column; a caller cannot tell these
            // apart from the result.
            return comparaison;
        }
        #endregion
    }
}
