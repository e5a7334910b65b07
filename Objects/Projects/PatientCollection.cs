/*
 * Orders Patient items by one named column in one direction, chosen at construction: text is
 * compared case-insensitively under the invariant culture, dates by DateTime value and quantities
 * as integers. Before choosing a branch, Compare writes the placeholder "01/01/2040" into any
 * blank NextFollowUpDate on both items. After comparing, it writes blank back wherever that exact
 * text is found. This happens for every column, not only NextFollowUpDate, so each call changes
 * and then restores the objects it is given, and a column name that matches no case leaves the
 * result at 0.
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
    /// Comparer over Patient for sorts such as List&lt;T&gt;.Sort; it holds only the column and
    /// direction strings, not the patients.
    /// </summary>
    public class PatientCollection : IComparer<Patient>
    {
        /// <summary>
        /// Matched exactly and case-sensitively against the case labels; both switches list the
        /// same 33 column names, in a different order.
        /// </summary>
        private string _sortColumn;
        /// <summary>
        /// Means descending for anything other than the exact text "Ascending", including null and
        /// "Descending".
        /// </summary>
        private string _sortDirection;

        /// <summary>
        /// Direction comes first and column second; with the two swapped, the column becomes
        /// "Ascending", which no case matches, so every pair ties.
        /// </summary>
        public PatientCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }

        /// <summary>
        /// Reads only one property per call, chosen by the column, with no tie-breaker, so patients
        /// equal on that column stay in whatever order the sort leaves them.
        /// </summary>
        public int Compare(Patient x, Patient y)
        {
            int returnValue = 0;

            // A null or empty follow-up date is given the placeholder so that Convert.ToDateTime
            // has text to parse, since parsing an empty string throws FormatException. A blank
            // then sorts as that date: after any earlier date in ascending order and before it in
            // descending order.
            if (string.IsNullOrEmpty(x.NextFollowUpDate))
            {
                x.NextFollowUpDate = "01/01/2040";
            }

            // Same substitution for y, needed because either argument may be the blank one.
            if (string.IsNullOrEmpty(y.NextFollowUpDate))
            {
                y.NextFollowUpDate = "01/01/2040";
            }

            // Ordinal test against the enum member name, decided again on every call from the
            // stored string.
            if (_sortDirection == SortDirection.Ascending.ToString())
            {

                switch (_sortColumn)
                {
                    case "ProjectCode":
                        returnValue = string.Compare(x.ProjectCode,
                                    y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PatientCode":
                        returnValue = string.Compare(x.PatientCode,
                                    y.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Name":
                        returnValue = string.Compare(x.Name,
                                    y.Name, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FirstName":
                        returnValue = string.Compare(x.FirstName,
                                    y.FirstName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // BirthDate and the other DateTime columns use DateTime.Compare, so the
                    // earlier value sorts first here and last in the descending switch.
                    case "BirthDate":
                        returnValue = DateTime.Compare(x.BirthDate,
                                   y.BirthDate);
                        break;
                    case "FamilySituationLabel":
                        returnValue = string.Compare(x.FamilySituationLabel,
                                    y.FamilySituationLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // Both SexCode and SexLabel are accepted in either direction.
                    case "SexCode":
                        returnValue = string.Compare(x.SexCode,
                                    y.SexCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SexLabel":
                        returnValue = string.Compare(x.SexLabel,
                                    y.SexLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "HospitalizationDate":
                        returnValue = DateTime.Compare(x.HospitalizationDate,
                                    y.HospitalizationDate);
                        break;
                    case "DeseaseDate":
                        returnValue = DateTime.Compare(x.DeseaseDate,
                                    y.DeseaseDate);
                        break;
                    case "ActivityFlagLabel":
                        returnValue = string.Compare(x.ActivityFlagLabel,
                                    y.ActivityFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "EndOfProgrammFlagLabel":
                        returnValue = string.Compare(x.EndOfProgrammFlagLabel,
                                    y.EndOfProgrammFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ConfidentialData":
                        returnValue = string.Compare(x.ConfidentialData,
                                    y.ConfidentialData, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "InscriptionDate":
                        returnValue = DateTime.Compare(x.InscriptionDate,
                                    y.InscriptionDate);
                        break;
                    // The follow-up date is text, so both sides are parsed with Convert.ToDateTime
                    // under the current culture. The placeholder reads the same day-first or
                    // month-first, but stored text the culture cannot parse throws
                    // FormatException. With x holding a parsable date earlier than the placeholder
                    // and y blank, the result is negative and x comes first.
                    case "NextFollowUpDate":
                        returnValue = DateTime.Compare(Convert.ToDateTime(x.NextFollowUpDate),
                                    Convert.ToDateTime(y.NextFollowUpDate));
                        break;
                    case "SignFlagLabel":
                        returnValue = string.Compare(x.SignFlagLabel,
                                    y.SignFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "BreakFlagLabel":
                        returnValue = string.Compare(x.BreakFlagLabel,
                                    y.BreakFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "BreakDate":
                        returnValue = DateTime.Compare(x.BreakDate,
                                   y.BreakDate);
                        break;
                    case "StopDate":
                        returnValue = DateTime.Compare(x.StopDate,
                                    y.StopDate);
                        break;
                    case "BreakSubject":
                        returnValue = string.Compare(x.BreakSubject,
                                    y.BreakSubject, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "StopLabel":
                        returnValue = string.Compare(x.StopLabel,
                                    y.StopLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        returnValue = DateTime.Compare(x.CreatedDate,
                                    y.CreatedDate);
                        break;
                    case "StatusLabel":
                        returnValue = string.Compare(x.StatusLabel,
                                    y.StatusLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "DateEndOfProgramm":
                        returnValue = DateTime.Compare(x.DateEndOfProgramm,
                                    y.DateEndOfProgramm);
                        break;
                    // x's quantity goes through its string form and Int32.Parse, which throws
                    // FormatException for text that is not a whole number and OverflowException
                    // beyond the Int32 range. The parsed int is then compared with y's value
                    // through Int32.CompareTo.
                    case "BayedQuantity":
                        returnValue = Int32.Parse(x.BayedQuantity.ToString()).CompareTo(y.BayedQuantity);
                        break;
                    case "NeededOfferedQuantity":
                        returnValue = Int32.Parse(x.NeededOfferedQuantity.ToString()).CompareTo(y.NeededOfferedQuantity);
                        break;
                    case "NextOfferedQuantity":
                        returnValue = Int32.Parse(x.NextOfferedQuantity.ToString()).CompareTo(y.NextOfferedQuantity);
                        break;
                    case "LastPrescriptionQuantity":
                        returnValue = Int32.Parse(x.LastPrescriptionQuantity.ToString()).CompareTo(y.LastPrescriptionQuantity);
                        break;
                    case "TotalOfferedQuantity":
                        returnValue = Int32.Parse(x.TotalOfferedQuantity.ToString()).CompareTo(y.TotalOfferedQuantity);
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
                    // An unrecognised column leaves the result at 0, but the placeholder steps
                    // around the switch still run.
                    default:
                        break;
                }
            }
            else
            {
                // Descending reuses each comparison with y passed first, flipping the sign: for
                // PatientCode "P1" and "P2", ascending yields a negative result and this branch a
                // positive one, so "P2" comes first. The cases appear in another order than above,
                // but case order in a C# switch does not affect which one runs.
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        returnValue = string.Compare(y.ProjectCode,
                                x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PatientCode":
                        returnValue = string.Compare(y.PatientCode,
                                x.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Name":
                        returnValue = string.Compare(y.Name,
                                x.Name, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FirstName":
                        returnValue = string.Compare(y.FirstName,
                                x.FirstName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "BirthDate":
                        returnValue = DateTime.Compare(y.BirthDate,
                                x.BirthDate);
                        break;
                    case "FamilySituationLabel":
                        returnValue = string.Compare(y.FamilySituationLabel,
                                x.FamilySituationLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SexLabel":
                        returnValue = string.Compare(y.SexLabel,
                                x.SexLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SexCode":
                        returnValue = string.Compare(y.SexCode,
                                x.SexCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "HospitalizationDate":
                        returnValue = DateTime.Compare(y.HospitalizationDate,
                                 x.HospitalizationDate);
                        break;
                    case "DeseaseDate":
                        returnValue = DateTime.Compare(y.DeseaseDate,
                                 x.DeseaseDate);
                        break;
                    case "ActivityFlagLabel":
                        returnValue = string.Compare(y.ActivityFlagLabel,
                                x.ActivityFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "EndOfProgrammFlagLabel":
                        returnValue = string.Compare(y.EndOfProgrammFlagLabel,
                                x.EndOfProgrammFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ConfidentialData":
                        returnValue = string.Compare(y.ConfidentialData,
                                    x.ConfidentialData, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "InscriptionDate":
                        returnValue = DateTime.Compare(y.InscriptionDate,
                                    x.InscriptionDate);
                        break;
                    // Same parsing as the ascending case with y first, so a blank follow-up date,
                    // held as the placeholder at this point, sorts ahead of earlier dates here.
                    case "NextFollowUpDate":
                        returnValue = DateTime.Compare(Convert.ToDateTime(y.NextFollowUpDate),
                                    Convert.ToDateTime(x.NextFollowUpDate));
                        break;
                    case "SignFlagLabel":
                        returnValue = string.Compare(y.SignFlagLabel,
                                    x.SignFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "BreakFlagLabel":
                        returnValue = string.Compare(y.BreakFlagLabel,
                                    x.BreakFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "BreakDate":
                        returnValue = DateTime.Compare(y.BreakDate,
                                    x.BreakDate);
                        break;
                    case "StopDate":
                        returnValue = DateTime.Compare(y.StopDate,
                                    x.StopDate);
                        break;
                    case "BreakSubject":
                        returnValue = string.Compare(y.BreakSubject,
                                    x.BreakSubject, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "StopLabel":
                        returnValue = string.Compare(y.StopLabel,
                                    x.StopLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // x and y are swapped here too, so y's quantity is the one that goes through
                    // Int32.Parse and must read as a whole number within the Int32 range.
                    case "BayedQuantity":
                        returnValue = Int32.Parse(y.BayedQuantity.ToString()).CompareTo(x.BayedQuantity);
                        break;
                    case "NeededOfferedQuantity":
                        returnValue = Int32.Parse(y.NeededOfferedQuantity.ToString()).CompareTo(x.NeededOfferedQuantity);
                        break;
                    case "NextOfferedQuantity":
                        returnValue = Int32.Parse(y.NextOfferedQuantity.ToString()).CompareTo(x.NextOfferedQuantity);
                        break;
                    case "LastPrescriptionQuantity":
                        returnValue = Int32.Parse(y.LastPrescriptionQuantity.ToString()).CompareTo(x.LastPrescriptionQuantity);
                        break;
                    case "TotalOfferedQuantity":
                        returnValue = Int32.Parse(y.TotalOfferedQuantity.ToString()).CompareTo(x.TotalOfferedQuantity);
                        break;
                    case "StatusLabel":
                        returnValue = string.Compare(y.StatusLabel,
                                    x.StatusLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "DateEndOfProgramm":
                        returnValue = DateTime.Compare(y.DateEndOfProgramm,
                           x.DateEndOfProgramm);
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


            // Undoes the substitution so the caller's objects show a blank follow-up date again.
            // The test is on the exact placeholder text, so it pairs with the writes at the top,
            // and changing the placeholder means changing all four literals.
            if (x.NextFollowUpDate == "01/01/2040")
            {
                x.NextFollowUpDate = "";
            }

            // Same restore for y; both restores run after the switch for every column, whether or
            // not the column was NextFollowUpDate.
            if (y.NextFollowUpDate == "01/01/2040")
            {
                y.NextFollowUpDate = "";
            }


            return returnValue;
        }
    }
}
