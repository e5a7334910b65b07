/*
 * Orders follow-up records by one field, picked by a column name string, in ascending or
 * descending order, for any sort that accepts an IComparer. The constructor stores the direction
 * and column name, and each call to Compare reads both and switches on the column name to compare
 * that field of the two records. Text fields are compared ignoring case under the invariant
 * culture, date fields by DateTime value, and FormCode and RetardNumber as integers. Descending
 * order comes from swapping the two records in each comparison rather than from negating a result.
 * A column name that matches no case gives 0 for every pair, so such a sort leaves the list in no
 * defined order.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Objects.Projects
{
    #region FollowUpCollection
    /// <summary>
    /// Compares two follow-ups on one column chosen by name, for use with List&lt;FollowUp&gt;.Sort
    /// or any sort that takes an IComparer. Column names must match the case labels exactly, since
    /// the switch is case-sensitive.
    /// </summary>
    public class FollowUpCollection : IComparer<FollowUp>
    {
        /// <summary>
        /// Matched case-sensitively against the case labels in both switches of Compare. A null
        /// value matches no label and reaches the default case, so every comparison returns 0.
        /// </summary>
        string _sortColumn;
        /// <summary>
        /// Read on every Compare call. No member shown changes either field after construction, so
        /// one instance keeps one fixed order, and a different column or direction needs a new
        /// instance.
        /// </summary>
        string _sortDirection;

        /// <summary>
        /// Constructor
        /// </summary>
        public FollowUpCollection(string sortDirection, string sortColumn)
        {
            // The parameters come direction first, then column, and swapping them at a call site
            // still compiles. For example, passing ("ProjectCode", "Descending") stores
            // "Descending" as the column, which matches no case, and "ProjectCode" as the
            // direction, which is not "Descending". Every pair then compares as 0.
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }

        /// <summary>
        /// A method that implement the IComparer Compare Method
        /// </summary>
        /// <param name="x">Element 1</param>
        /// <param name="y">Element 2</param>
        /// <returns></returns>
        public int Compare(FollowUp x, FollowUp y)
        {
            // A negative result puts x before y and a positive one puts x after y. result is
            // changed only by a matched case, so its starting 0 is what unknown columns return.
            int result = 0;

            // Only the exact string "Descending" (SortDirection.Descending.ToString()) takes this
            // branch. Any other value, including null, "desc" or "descending", takes the else
            // branch.
            if (_sortDirection == SortDirection.Descending.ToString())
            {
                // Every matched case reads a property from both x and y, so neither record may be
                // null here. With a null record, a matched column throws, and only the default
                // case returns without touching x or y.
                switch (_sortColumn)
                {
                    // Tracing one pair: with x.ProjectCode "abc" and y.ProjectCode "ABD",
                    // comparing y against x ignores case and returns a positive number. x
                    // therefore sorts after y, and "ABD" comes first, as descending order
                    // requires.
                    case "ProjectCode":
                        // String.Compare treats null as less than any string, including the empty
                        // string. The comparison ignores case and uses the invariant culture, so
                        // results do not depend on the server's culture.
                        result = String.Compare(y.ProjectCode, x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // This column sorts by FormCode as text, while the "FormCode" case below
                    // compares it as a number. As text in this descending branch, "9" comes before
                    // "10", because the character 9 sorts after the character 1.
                    case "FollowupLabel":
                        result = String.Compare(y.FormCode, x.FormCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ActionCode":
                        result = String.Compare(y.ActionCode, x.ActionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // The _FR and _EN columns are separate fields, and each sorts on its own. A
                    // null or empty value in one language is not replaced by the other.
                    case "SourceRoleCode":
                        result = String.Compare(y.SourceRoleCode, x.SourceRoleCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SourceRole_FR":
                        result = String.Compare(y.SourceRole_FR, x.SourceRole_FR, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SourceRole_EN":
                        result = String.Compare(y.SourceRole_EN, x.SourceRole_EN, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SourceKey":
                        result = String.Compare(y.SourceKey, x.SourceKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SourceInformation":
                        result = String.Compare(y.SourceInformation, x.SourceInformation, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // The Initial* columns read their own fields, separate from the Source* fields
                    // above, so sorting on one group ignores the other.
                    case "InitialSourceRoleCode":
                        result = String.Compare(y.InitialSourceRoleCode, x.InitialSourceRoleCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "InitialSourceRole_FR":
                        result = String.Compare(y.InitialSourceRole_FR, x.InitialSourceRole_FR, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "InitialSourceRole_EN":
                        result = String.Compare(y.InitialSourceRole_EN, x.InitialSourceRole_EN, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "InitialSourceKey":
                        result = String.Compare(y.InitialSourceKey, x.InitialSourceKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "InitialSourceInformation":
                        result = String.Compare(y.InitialSourceInformation, x.InitialSourceInformation, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "DestinationRoleCode":
                        result = String.Compare(y.DestinationRoleCode, x.DestinationRoleCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "DestinationRole_FR":
                        result = String.Compare(y.DestinationRole_FR, x.DestinationRole_FR, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "DestinationRole_EN":
                        result = String.Compare(y.DestinationRole_EN, x.DestinationRole_EN, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "DestinationKey":
                        result = String.Compare(y.DestinationKey, x.DestinationKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "DestinationInformation":
                        result = String.Compare(y.DestinationInformation, x.DestinationInformation, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // These text cases, like the others in this switch, differ only in the
                    // property read. For each one, a null value goes after all text values,
                    // because y is the first argument here.
                    case "PatientCode":
                        result = String.Compare(y.PatientCode, x.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PatientInformation":
                        result = String.Compare(y.PatientInformation, x.PatientInformation, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "GeographicalSectorCode":
                        result = String.Compare(y.GeographicalSectorCode, x.GeographicalSectorCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "GeographicalSector":
                        result = String.Compare(y.GeographicalSector, x.GeographicalSector, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // DateTime fields are value types, so an unset date is DateTime.MinValue and
                    // sorts before every real date.
                    case "FollowupDate":
                        // y is read first so that a later date on y gives a positive result. x
                        // then sorts after y, and the latest record comes first.
                        System.DateTime dateFollowupDate1 = y.FollowupDate;
                        // Dates are compared as values, so sub-second parts are kept on both sides.
                        DateTime parsedDateFollowupDate1 = dateFollowupDate1;
                        // DateTime.CompareTo compares ticks only and ignores Kind, so a local and
                        // a UTC value holding the same ticks compare as equal.
                        result = parsedDateFollowupDate1.CompareTo(x.FollowupDate);
                        break;
                    case "InitialFollowupDate":
                        // Same pattern as FollowupDate. A record whose date was never set holds
                        // DateTime.MinValue and goes last in this descending order.
                        System.DateTime dateInitialFollowupDate1 = y.InitialFollowupDate;
                        DateTime parsedDateInitialFollowupDate1 = dateInitialFollowupDate1;
                        result = parsedDateInitialFollowupDate1.CompareTo(x.InitialFollowupDate);
                        break;
                    case "FollowupDeadLine":
                        // Deadlines follow the same order: the latest first, and unset ones,
                        // holding DateTime.MinValue, last.
                        System.DateTime dateFollowupDeadLine1 = y.FollowupDeadLine;
                        DateTime parsedDateFollowupDeadLine1 = dateFollowupDeadLine1;
                        result = parsedDateFollowupDeadLine1.CompareTo(x.FollowupDeadLine);
                        break;
                    case "FollowupTypeCode":
                        result = String.Compare(y.FollowupTypeCode, x.FollowupTypeCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FollowupType_FR":
                        result = String.Compare(y.FollowupType_FR, x.FollowupType_FR, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FollowupType_EN":
                        result = String.Compare(y.FollowupType_EN, x.FollowupType_EN, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FollowupStatusCode":
                        result = String.Compare(y.FollowupStatusCode, x.FollowupStatusCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FollowupStatus_FR":
                        result = String.Compare(y.FollowupStatus_FR, x.FollowupStatus_FR, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FollowupStatus_EN":
                        result = String.Compare(y.FollowupStatus_EN, x.FollowupStatus_EN, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FormCode":
                        // FormCode must be text holding a whole number within int range in this
                        // case. Otherwise int.Parse throws, for example on "A12" or on null, and
                        // the whole sort fails. Compared as numbers, "9" sorts before "10", which
                        // plain string ordering would put the other way round.
                        int intFormCode1 = int.Parse(y.FormCode.ToString());
                        // Convert.ToInt32 turns a null FormCode on x into 0 instead of throwing,
                        // so only y's value is strictly required to parse here.
                        result = intFormCode1.CompareTo(Convert.ToInt32(x.FormCode));
                        break;
                    case "QuestionCode":
                        result = String.Compare(y.QuestionCode, x.QuestionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ChoiceCode":
                        result = String.Compare(y.ChoiceCode, x.ChoiceCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // FollowupStatus is a text field distinct from FollowupStatusCode and from the
                    // _FR and _EN labels, so each of these column names gives its own order.
                    case "FollowupStatus":
                        result = String.Compare(y.FollowupStatus, x.FollowupStatus, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "EchantillonFlagCode":
                        result = String.Compare(y.EchantillonFlagCode, x.EchantillonFlagCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "RetardNumber":
                        int RetardBefore1 = y.RetardNumber;
                        // RetardNumber is already an int, so the text round trip yields the same
                        // number. For example, 7 becomes "7" and then 7 again.
                        int intRetardAfter1 = int.Parse(RetardBefore1.ToString());
                        // int.CompareTo returns a sign without subtracting, so extreme values such
                        // as int.MinValue against 1 cannot overflow into the wrong sign.
                        result = intRetardAfter1.CompareTo(x.RetardNumber);
                        break;
                    case "AssociateTreatmentCode":
                        result = String.Compare(y.AssociateTreatmentCode, x.AssociateTreatmentCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedBy":
                        result = String.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        // CreatedDate, ModifiedDate and LastUpdate below all use the same
                        // descending date comparison, with y read first.
                        System.DateTime dateCreatedDate1 = y.CreatedDate;
                        DateTime parsedDateCreatedDate1 = dateCreatedDate1;
                        result = parsedDateCreatedDate1.CompareTo(x.CreatedDate);
                        break;
                    case "ModifiedBy":
                        result = String.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        System.DateTime dateModifiedDate1 = y.ModifiedDate;
                        DateTime parsedDateModifiedDate1 = dateModifiedDate1;
                        result = parsedDateModifiedDate1.CompareTo(x.ModifiedDate);
                        break;
                    case "LastUpdate":
                        // The last date case in this branch. Equal timestamps return 0 and leave
                        // the pair's order to the sort.
                        System.DateTime dateLastUpdate1 = y.LastUpdate;
                        DateTime parsedDateLastUpdate1 = dateLastUpdate1;
                        result = parsedDateLastUpdate1.CompareTo(x.LastUpdate);
                        break;
                    // Unknown column names leave result at 0. Add a case here when a new grid
                    // column becomes sortable, or that column silently stops ordering.
                    default:
                        // No exception is thrown for an unknown name, so a mistyped column shows
                        // up only as an unsorted list.
                        break;
                }
            }
            else
            {
                // Same columns as the branch above with x and y swapped, so for each column the
                // two branches give opposite orders. A new column must be added to both switches.
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        // In this ascending branch, x comes first in the call. A null value sorts
                        // before "" and before all text, so records missing the field appear at
                        // the top, where the descending branch puts them at the bottom.
                        result = String.Compare(x.ProjectCode, y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FollowupLabel":
                        // As in the descending branch, this compares FormCode as text. In
                        // ascending order, "10" comes before "9".
                        result = String.Compare(x.FormCode, y.FormCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ActionCode":
                        result = String.Compare(x.ActionCode, y.ActionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SourceRoleCode":
                        result = String.Compare(x.SourceRoleCode, y.SourceRoleCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SourceRole_FR":
                        result = String.Compare(x.SourceRole_FR, y.SourceRole_FR, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SourceRole_EN":
                        result = String.Compare(x.SourceRole_EN, y.SourceRole_EN, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SourceKey":
                        result = String.Compare(x.SourceKey, y.SourceKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SourceInformation":
                        result = String.Compare(x.SourceInformation, y.SourceInformation, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "InitialSourceRoleCode":
                        result = String.Compare(x.InitialSourceRoleCode, y.InitialSourceRoleCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "InitialSourceRole_FR":
                        result = String.Compare(x.InitialSourceRole_FR, y.InitialSourceRole_FR, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "InitialSourceRole_EN":
                        result = String.Compare(x.InitialSourceRole_EN, y.InitialSourceRole_EN, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "InitialSourceKey":
                        result = String.Compare(x.InitialSourceKey, y.InitialSourceKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "InitialSourceInformation":
                        result = String.Compare(x.InitialSourceInformation, y.InitialSourceInformation, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "DestinationRoleCode":
                        // The Destination* columns follow the same x-then-y order as the Source*
                        // and Initial* columns above.
                        result = String.Compare(x.DestinationRoleCode, y.DestinationRoleCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "DestinationRole_FR":
                        result = String.Compare(x.DestinationRole_FR, y.DestinationRole_FR, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "DestinationRole_EN":
                        result = String.Compare(x.DestinationRole_EN, y.DestinationRole_EN, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "DestinationKey":
                        result = String.Compare(x.DestinationKey, y.DestinationKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "DestinationInformation":
                        result = String.Compare(x.DestinationInformation, y.DestinationInformation, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PatientCode":
                        // Case is ignored, so "p01" and "P01" compare as equal and keep no defined
                        // order between them.
                        result = String.Compare(x.PatientCode, y.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PatientInformation":
                        result = String.Compare(x.PatientInformation, y.PatientInformation, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "GeographicalSectorCode":
                        result = String.Compare(x.GeographicalSectorCode, y.GeographicalSectorCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "GeographicalSector":
                        result = String.Compare(x.GeographicalSector, y.GeographicalSector, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FollowupDate":
                        // x is read first, so the earliest date comes first, and records holding
                        // DateTime.MinValue lead the list.
                        System.DateTime dateFollowupDate2 = x.FollowupDate;
                        DateTime parsedDateFollowupDate2 = dateFollowupDate2;
                        result = parsedDateFollowupDate2.CompareTo(y.FollowupDate);
                        break;
                    case "InitialFollowupDate":
                        System.DateTime dateInitialFollowupDate2 = x.InitialFollowupDate;
                        DateTime parsedDateInitialFollowupDate2 = dateInitialFollowupDate2;
                        result = parsedDateInitialFollowupDate2.CompareTo(y.InitialFollowupDate);
                        break;
                    case "FollowupDeadLine":
                        System.DateTime dateFollowupDeadLine2 = x.FollowupDeadLine;
                        DateTime parsedDateFollowupDeadLine2 = dateFollowupDeadLine2;
                        result = parsedDateFollowupDeadLine2.CompareTo(y.FollowupDeadLine);
                        break;
                    case "FollowupTypeCode":
                        // Type codes and their _FR and _EN labels each sort on their own field, so
                        // the code order and the label order can differ.
                        result = String.Compare(x.FollowupTypeCode, y.FollowupTypeCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FollowupType_FR":
                        result = String.Compare(x.FollowupType_FR, y.FollowupType_FR, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FollowupType_EN":
                        result = String.Compare(x.FollowupType_EN, y.FollowupType_EN, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FollowupStatusCode":
                        result = String.Compare(x.FollowupStatusCode, y.FollowupStatusCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FollowupStatus_FR":
                        result = String.Compare(x.FollowupStatus_FR, y.FollowupStatus_FR, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FollowupStatus_EN":
                        result = String.Compare(x.FollowupStatus_EN, y.FollowupStatus_EN, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FormCode":
                        // FormCode must parse as an int here too, or the sort throws.
                        int intFormCode2 = int.Parse(x.FormCode.ToString());
                        // Only x must parse here, because Convert.ToInt32 gives 0 for a null y.
                        // For example, x "12" against a null y compares 12 with 0, so the result
                        // is positive and x sorts after y.
                        result = intFormCode2.CompareTo(Convert.ToInt32(y.FormCode));
                        break;
                    case "QuestionCode":
                        result = String.Compare(x.QuestionCode, y.QuestionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ChoiceCode":
                        result = String.Compare(x.ChoiceCode, y.ChoiceCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FollowupStatus":
                        result = String.Compare(x.FollowupStatus, y.FollowupStatus, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "EchantillonFlagCode":
                        result = String.Compare(x.EchantillonFlagCode, y.EchantillonFlagCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "RetardNumber":
                        int RetardBefore2 = x.RetardNumber;
                        // The text round trip returns the same int, as in the descending branch,
                        // so this is a plain ascending integer comparison.
                        int intRetardAfter2 = int.Parse(RetardBefore2.ToString());
                        result = intRetardAfter2.CompareTo(y.RetardNumber);
                        break;
                    case "AssociateTreatmentCode":
                        result = String.Compare(x.AssociateTreatmentCode, y.AssociateTreatmentCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedBy":
                        result = String.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        System.DateTime dateCreatedDate2 = x.CreatedDate;
                        DateTime parsedDateCreatedDate2 = dateCreatedDate2;
                        // The ascending date cases mirror the descending ones, with x and y
                        // swapped.
                        result = parsedDateCreatedDate2.CompareTo(y.CreatedDate);
                        break;
                    case "ModifiedBy":
                        result = String.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        System.DateTime dateModifiedDate2 = x.ModifiedDate;
                        DateTime parsedDateModifiedDate2 = dateModifiedDate2;
                        result = parsedDateModifiedDate2.CompareTo(y.ModifiedDate);
                        break;
                    case "LastUpdate":
                        System.DateTime dateLastUpdate2 = x.LastUpdate;
                        DateTime parsedDateLastUpdate2 = dateLastUpdate2;
                        // Last date column. Records holding DateTime.MinValue sort first here.
                        result = parsedDateLastUpdate2.CompareTo(y.LastUpdate);
                        break;
                    // As above, unknown column names give 0 for every pair.
                    default:
                        // Same fallback as the descending branch: result stays 0.
                        break;
                }
            }

            // List<T>.Sort is not stable, so records that compare as 0, whether tied on the column
            // or compared under an unknown column name, may come out in any relative order.
            return result;
        }
    }

    #endregion
}
