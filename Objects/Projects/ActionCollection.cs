/*
 * Orders ActionBelvonia items by one grid column, named by the text handed to the constructor
 * along with a direction. Compare tests the direction first: only the exact text "Ascending"
 * compares x against y, and any other text, null included, swaps them and so sorts descending.
 * Inside that branch, a switch on the column name picks one field. Text fields compare
 * case-insensitively under the invariant culture, date fields through DateTime.Compare, and two
 * numeric fields through a conversion to int. A column name that matches no case returns 0 for
 * every pair.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;
namespace Objects.Projects
{
    /// <summary>
    /// Sorts ActionBelvonia lists for a grid by one column. The column and direction are fixed at
    /// construction, so one instance can serve several sorts with the same settings.
    /// </summary>
    public class ActionCollection : IComparer<ActionBelvonia>
    {
        /// <summary>
        /// Compared with case-sensitive case labels, so a name that matches none makes every pair
        /// tie.
        /// </summary>
        private string _sortColumn;
        /// <summary>
        /// Read on every Compare call and compared with the text of SortDirection.Ascending, so
        /// "ascending" in lower case takes the descending branch.
        /// </summary>
        private string _sortDirection;

        /// <summary>
        /// Constructeur
        /// </summary>
        /// <param name="sortDirection">Direction de tri</param>
        /// <param name="sortColumn">Colonne sur laquelle s'effectue le tri </param>
        public ActionCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        /// <summary>
        /// A negative result puts x first, a positive one puts y first, and 0 is a tie. A null x or
        /// y throws as soon as one of its fields is read.
        /// </summary>
        public int Compare(ActionBelvonia x, ActionBelvonia y)
        {
            int k = 0;
            // The direction is tested before the column, so the column list appears twice: once
            // with x first and once with y first.
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        // Null text sorts before any non-null text, so null codes lead in
                        // ascending order. Example: "a10" and "A2" compare as text, so "a10" goes
                        // first because '1' is lower than '2'.
                        k = string.Compare(x.ProjectCode, y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ActionCode":
                        k = string.Compare(x.ActionCode, y.ActionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ActionLabel":
                        k = string.Compare(x.ActionLabel, y.ActionLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SequenceAction":
                        // x's value is printed and read back with int.Parse, which throws if the
                        // text is not a whole number in int range, while y's value goes to
                        // CompareTo as it is. Example: x 3 and y 10 give a negative result, so x
                        // comes first.
                        k = int.Parse(x.SequenceAction.ToString()).CompareTo(y.SequenceAction);
                        break;
                    case "Comment":
                        k = string.Compare(x.Comment, y.Comment, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FormCode":
                        k = string.Compare(x.FormCode, y.FormCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FormLabel":
                        k = string.Compare(x.FormLabel, y.FormLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TimingModeCode":
                        // x's value takes the int.Parse route and y's value goes through
                        // Convert.ToInt32. Each side is converted separately, and a value its
                        // route cannot turn into an int throws. The numbers then compare by value,
                        // so 9 sorts before 10, which text order would reverse.
                        k = int.Parse(x.TimingModeCode.ToString()).CompareTo(Convert.ToInt32(y.TimingModeCode));
                        break;
                    case "RoleSourceCode":
                        k = string.Compare(x.RoleSourceCode, y.RoleSourceCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "RoleDestinationCode":
                        k = string.Compare(x.RoleDestinationCode, y.RoleDestinationCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ActivityFlagLabel":
                        k = string.Compare(x.ActivityFlagLabel, y.ActivityFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "EchantillonFlagLabel":
                        k = string.Compare(x.EchantillonFlagLabel, y.EchantillonFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedBy":
                        k = string.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        // DateTime.Compare orders by tick count alone and ignores DateTimeKind, so
                        // a UTC value and a local value with the same ticks tie.
                        k = DateTime.Compare(x.CreatedDate, y.CreatedDate);
                        break;
                    case "ModifiedBy":
                        k = string.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        k = DateTime.Compare(x.ModifiedDate, y.ModifiedDate);
                        break;
                    case "LastUpdate":
                        k = DateTime.Compare(x.LastUpdate, y.LastUpdate);
                        break;
                    case "TimingModeLabel":
                        k = string.Compare(x.TimingModeLabel, y.TimingModeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "RoleSourceLabel":
                        k = string.Compare(x.RoleSourceLabel, y.RoleSourceLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "RoleDestinationLabel":
                        k = string.Compare(x.RoleDestinationLabel, y.RoleDestinationLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            else
            {
                // Each column here mirrors the ascending switch with x and y swapped. Both
                // switches list the same columns in a different order, which does not change the
                // result, and a new column needs a case in both.
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        k = string.Compare(y.ProjectCode, x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ActionCode":
                        k = string.Compare(y.ActionCode, x.ActionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ActionLabel":
                        k = string.Compare(y.ActionLabel, x.ActionLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SequenceAction":
                        // Same conversion as in the ascending case, but here y's value is the
                        // parsed one, so the side that can throw follows the argument order.
                        k = int.Parse(y.SequenceAction.ToString()).CompareTo(x.SequenceAction);
                        break;
                    case "Comment":
                        k = string.Compare(y.Comment, x.Comment, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FormCode":
                        k = string.Compare(y.FormCode, x.FormCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FormLabel":
                        k = string.Compare(y.FormLabel, x.FormLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ActivityFlagLabel":
                        k = string.Compare(y.ActivityFlagLabel, x.ActivityFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "EchantillonFlagLabel":
                        k = string.Compare(y.EchantillonFlagLabel, x.EchantillonFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TimingModeCode":
                        // Swapped like the other cases: y goes through int.Parse and x through
                        // Convert.ToInt32.
                        k = int.Parse(y.TimingModeCode.ToString()).CompareTo(Convert.ToInt32(x.TimingModeCode));
                        break;
                    case "RoleSourceCode":
                        k = string.Compare(y.RoleSourceCode, x.RoleSourceCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "RoleDestinationCode":
                        k = string.Compare(y.RoleDestinationCode, x.RoleDestinationCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedBy":
                        k = string.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        k = DateTime.Compare(y.CreatedDate, x.CreatedDate);
                        break;
                    case "ModifiedBy":
                        k = string.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        k = DateTime.Compare(y.ModifiedDate, x.ModifiedDate);
                        break;
                    case "LastUpdate":
                        // In this branch the later LastUpdate values come first.
                        k = DateTime.Compare(y.LastUpdate, x.LastUpdate);
                        break;
                    case "TimingModeLabel":
                        k = string.Compare(y.TimingModeLabel, x.TimingModeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "RoleSourceLabel":
                        k = string.Compare(y.RoleSourceLabel, x.RoleSourceLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "RoleDestinationLabel":
                        k = string.Compare(y.RoleDestinationLabel, x.RoleDestinationLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            // Stays 0 when the column name matched no case.
            return k;
        }
    }
}
