/*
 * Orders PatientResponsibilitie items by a column name and direction text given at construction.
 * Compare tests for descending first, so an unrecognised or null direction sorts ascending. Each
 * of the twelve matched columns maps to one property: text columns compare case-insensitively with
 * invariant culture, and date columns compare through DateTime.CompareTo. Descending order swaps
 * the arguments. There is no default case.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Objects.Projects
{
    public class PatientResponsibilitieCollection : IComparer<PatientResponsibilitie>
    {
        private string _sortColumn;
        private string _sortDirection;

        /// <summary>
        /// The first argument is the direction text and the second the column name; both are read
        /// on every Compare call.
        /// </summary>
        public PatientResponsibilitieCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        public int Compare(PatientResponsibilitie x, PatientResponsibilitie y)
        {
            // Remains 0 when the column matches no case, e.g. "DoctorName" or null, so all pairs
            // compare equal and the sort gives no useful order.
            int ret = 0;

            // Only the exact text "Descending" picks this branch. Any other value, including null,
            // empty or different casing, takes the else branch.
            if (_sortDirection == SortDirection.Descending.ToString())
            {
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        // With the arguments swapped, string.Compare's null-first rule is
                        // reversed, so a null code sorts after every non-null one here.
                        ret = string.Compare(y.ProjectCode, x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PatientCode":
                        ret = string.Compare(y.PatientCode, x.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ActivityFlagCode":
                        // The flag code is compared as text, not through ActivityFlag, so "1"
                        // comes before "0" in this branch and any other codes also order as text.
                        ret = string.Compare(y.ActivityFlagCode, x.ActivityFlagCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                     case "DoctorKey":
                        ret = string.Compare(y.DoctorKey, x.DoctorKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                     case "StructCode":
                       ret = string.Compare(y.StructCode, x.StructCode, StringComparison.InvariantCultureIgnoreCase);
                       break;
                      case "BeginDate":
                    // Dates compare by their tick value; unset dates hold DateTime.MinValue and so
                    // sort last in this branch.
                    ret = y.BeginDate.CompareTo(x.BeginDate);
                    break;
                case "EndDate":
                    ret = y.EndDate.CompareTo(x.EndDate);
                    break;     
                    case "CreatedDate":
                    ret = y.CreatedDate.CompareTo(x.CreatedDate);
                    break;
                       case "CreatedBy":
                    ret = string.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                    break;
                    case "ModifiedDate":
                    ret = y.ModifiedDate.CompareTo(x.ModifiedDate);
                    break;
                       case "ModifiedBy":
                    ret = string.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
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
                    case "ProjectCode":
                        // Ascending case-insensitive text order, with null codes first.
                        ret = string.Compare(x.ProjectCode, y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PatientCode":
                        ret = string.Compare(x.PatientCode, y.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ActivityFlagCode":
                        ret = string.Compare(x.ActivityFlagCode, y.ActivityFlagCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                     case "DoctorKey":
                        ret = string.Compare(x.DoctorKey, y.DoctorKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                     case "StructCode":
                       ret = string.Compare(x.StructCode, y.StructCode, StringComparison.InvariantCultureIgnoreCase);
                       break;
                     case "BeginDate":
                       // Unset dates, which hold DateTime.MinValue, sort first in ascending order.
                       ret = x.BeginDate.CompareTo(y.BeginDate);
                       break;
                   case "EndDate":
                       ret = x.EndDate.CompareTo(y.EndDate);
                       break;
                    case "CreatedDate":
                       ret = x.CreatedDate.CompareTo(y.CreatedDate);
                       break;
                    case "CreatedBy":
                       ret = string.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                       break;
                    case "ModifiedDate":
                       ret = x.ModifiedDate.CompareTo(y.ModifiedDate);
                       break;
                    case "ModifiedBy":
                       ret = string.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                       break;
                    case "LastUpdate":
                    // Same tick comparison for the last column; any column not listed keeps the
                    // initial 0.
                    ret = x.LastUpdate.CompareTo(y.LastUpdate);
                    
                    
                    break;
                }
            }

            return ret;
        }
    }

}
