/*
 * Orders MedicalStruct items for a sort by one named column in one direction, both fixed when the
 * comparer is built. Compare reads the two stored strings on every call: the direction picks one
 * of two switches, and the column picks the property. The descending switch is the ascending one
 * with x and y swapped. Text columns compare without regard to case under the invariant culture,
 * date columns compare by DateTime value, and a column name that matches no case makes every pair
 * compare equal.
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
    /// Implements IComparer&lt;MedicalStruct&gt;, so an instance can be passed to a sort such as
    /// List&lt;T&gt;.Sort; it keeps only the two sort settings and holds no items.
    /// </summary>
    public class MedicalStructCollection : IComparer<MedicalStruct>
    {
        /// <summary>
        /// Matched exactly and case-sensitively against the case labels in Compare: "CorporateName"
        /// selects a column, while "corporatename" matches nothing and falls to default.
        /// </summary>
        private string _sortColumn;
        /// <summary>
        /// Only the exact text "Ascending", which SortDirection.Ascending.ToString() yields,
        /// selects ascending order; "Descending", "asc", null or any other value selects
        /// descending.
        /// </summary>
        private string _sortDirection;

        /// <summary>
        /// Takes the direction first and the column second, the reverse of the field order. Passing
        /// ("CorporateName", "Ascending") stores "Ascending" as the column, which matches no case,
        /// so every comparison returns 0 and the sort imposes no order.
        /// </summary>
        public MedicalStructCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }

        /// <summary>
        /// Returns a negative number when x goes before y, zero on a tie and a positive number when
        /// x goes after; the result comes from the single chosen column, with no second key to
        /// break ties.
        /// </summary>
        public int Compare(MedicalStruct x, MedicalStruct y)
        {
            // Stays 0 when the column matches no case, so all items then compare equal; a sort
            // that is not stable, such as List<T>.Sort, may still reorder them.
            int returnValue = 0;

            if (_sortDirection == SortDirection.Ascending.ToString())
            {

                // String columns use string.Compare with InvariantCultureIgnoreCase: "smith" and
                // "SMITH" tie, and a null value sorts before any non-null text, including an empty
                // string.
                switch (_sortColumn)
                {
                    case "StructCode":
                        returnValue = string.Compare(x.StructCode,
                                    y.StructCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CorporateName":
                        returnValue = string.Compare(x.CorporateName,
                                    y.CorporateName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "StructTypeLabel":
                        returnValue = string.Compare(x.StructTypeLabel,
                                    y.StructTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ConfidentialInformation":
                        returnValue = string.Compare(x.ConfidentialInformation,
                                    y.ConfidentialInformation, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Phone":
                        returnValue = string.Compare(x.Phone,
                                    y.Phone, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Comment":
                        returnValue = string.Compare(x.Comment,
                                    y.Comment, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "GeographicalSectorLabel":
                         returnValue = string.Compare(x.GeographicalSectorLabel,
                                    y.GeographicalSectorLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "AddressComplete":
                        returnValue = string.Compare(x.AddressComplete,
                                    y.AddressComplete, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ReferencementFlagLabel":
                        returnValue = string.Compare(x.ReferencementFlagLabel,
                                    y.ReferencementFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // Date columns compare the DateTime values by their ticks, so the time of day
                    // counts and the Kind of each value is not considered.
                    case "CreatedDate":
                        returnValue = DateTime.Compare(x.CreatedDate,
                                    y.CreatedDate);
                        break;
                    case "CreatedBy":
                        returnValue = string.Compare(x.CreatedBy,
                                    y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        returnValue = DateTime.Compare(x.ModifiedDate,
                                   y.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        returnValue = string.Compare(x.ModifiedBy,
                                    y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        returnValue = DateTime.Compare(x.LastUpdate,
                                   y.LastUpdate);
                        break;
                    default:
                        break;
                }
            }
            else
            {
                // Descending order passes y first and x second to the same comparisons, which
                // flips the sign. For StructCode "A1" and "B2", ascending gives a negative result
                // and "A1" comes first, while this branch gives a positive one and "B2" comes
                // first. Each case here has a twin in the ascending switch, and a new column needs
                // both or it sorts in only one direction.
                switch (_sortColumn)
                {
                    case "StructCode":
                        returnValue = string.Compare(y.StructCode,
                                x.StructCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CorporateName":
                        returnValue = string.Compare(y.CorporateName,
                                x.CorporateName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "StructTypeLabel":
                        returnValue = string.Compare(y.StructTypeLabel,
                                x.StructTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ConfidentialInformation":
                        returnValue = string.Compare(y.ConfidentialInformation,
                                x.ConfidentialInformation, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Phone":
                        returnValue = string.Compare(y.Phone,
                                x.Phone, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Comment":
                        returnValue = string.Compare(y.Comment,
                                x.Comment, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "GeographicalSectorLabel":
                        returnValue = string.Compare(y.GeographicalSectorLabel,
                                x.GeographicalSectorLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "AddressComplete":
                        returnValue = string.Compare(y.AddressComplete,
                                x.AddressComplete, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ReferencementFlagLabel":
                        returnValue = string.Compare(y.ReferencementFlagLabel,
                                x.ReferencementFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        returnValue = DateTime.Compare(y.CreatedDate,
                                    x.CreatedDate);
                        break;
                    case "CreatedBy":
                        returnValue = string.Compare(y.CreatedBy,
                                    x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        returnValue = DateTime.Compare(y.ModifiedDate,
                                   x.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        returnValue = string.Compare(y.ModifiedBy,
                                    x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        returnValue = DateTime.Compare(y.LastUpdate,
                                   x.LastUpdate);
                        break;
                    default:
                        break;
                }
            }

            return returnValue;
        }
    }
}
