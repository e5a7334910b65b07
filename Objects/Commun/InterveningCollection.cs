/*
 * Orders Intervening records by a column name and a direction text given once at construction, for
 * use as an IComparer<Intervening> in a sort. Compare tests the direction first: only the exact
 * text "Ascending", as produced by SortDirection.Ascending.ToString(), compares x against y; any
 * other value, including null or lower-case "ascending", swaps the operands so the order reverses.
 * A switch on the column name then picks the field. Text fields compare ignoring case under the
 * invariant culture, and the two date fields compare as DateTime. An unknown or null column falls
 * back to Name.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Objects.Commun
{
  /// <summary>
  /// Holds no items; it only stores the two sort settings used by every Compare call.
  /// </summary>
  public class InterveningCollection : IComparer<Intervening>
  {
    private string _sortColumn;
    private string _sortDirection;

    /// <summary>
    /// Takes the direction first and the column second, the reverse of the field order; swapping
    /// the arguments quietly yields a descending sort by Name, because the column text is never
    /// "Ascending" and the direction text falls to the default case.
    /// </summary>
    public InterveningCollection(string sortDirection, string sortColumn)
    {
      _sortColumn = sortColumn;
      _sortDirection = sortDirection;
    }

    public int Compare(Intervening x, Intervening y)
    {
      int result = 0;
      // Example: direction "Ascending", column "Name", x.Name "dupont", y.Name "Martin": "d"
      // precedes "m" once case is ignored, so the result is negative and x sorts first; with
      // "Descending" the operands swap and the result is positive.
      if (_sortDirection == SortDirection.Ascending.ToString())
      {
        switch (_sortColumn)
        {
          case "InterveningKey":
            // A null string sorts before any non-null one, and two nulls compare equal.
            result = string.Compare(x.InterveningKey, y.InterveningKey, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "Name":
            result = string.Compare(x.Name, y.Name, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "FirstName":
            result = string.Compare(x.FirstName, y.FirstName, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "FunctionLabel":
            result = string.Compare(x.FunctionLabel, y.FunctionLabel, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "SpecialityLabel":
            result = string.Compare(x.SpecialityLabel, y.SpecialityLabel, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "InterveningTypeLabel":
            result = string.Compare(x.InterveningTypeLabel, y.InterveningTypeLabel, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "ConfidentialInformation":
            result = string.Compare(x.ConfidentialInformation, y.ConfidentialInformation, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "Phone":
            result = string.Compare(x.Phone, y.Phone, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "GeographicalSectorLabel":
            result = string.Compare(x.GeographicalSectorLabel, y.GeographicalSectorLabel, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "Address":
            result = string.Compare(x.Address, y.Address, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "Email":
            result = string.Compare(x.Email, y.Email, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "ReferencementFlagLabel":
            result = string.Compare(x.ReferencementFlagLabel, y.ReferencementFlagLabel, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "CreatedDate":
            // The round trip through ToString and Parse drops fractional seconds, so two dates
            // within the same second compare equal; it relies on the current culture parsing back
            // what it formatted.
            DateTime createdDate1 = x.CreatedDate;
            DateTime parsedCreatedDate = DateTime.Parse(createdDate1.ToString());
            result = parsedCreatedDate.CompareTo(DateTime.Parse(y.CreatedDate.ToString()));
            break;
          case "LastUpdate":
            DateTime lastUpdate1 = x.LastUpdate;
            DateTime parsedLastUpdate = DateTime.Parse(lastUpdate1.ToString());
            result = parsedLastUpdate.CompareTo(DateTime.Parse(y.LastUpdate.ToString()));
            break;
          // Unknown or null column names sort by Name rather than leaving items unordered.
          default:
            result = string.Compare(x.Name, y.Name, StringComparison.InvariantCultureIgnoreCase);
            break;
        }
      }
      else
      {
        // Same columns as the ascending switch, with x and y swapped in every case to give the
        // reverse order; only the order of the case labels differs.
        switch (_sortColumn)
        {
          case "InterveningKey":
            result = string.Compare(y.InterveningKey, x.InterveningKey, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "Name":
            result = string.Compare(y.Name, x.Name, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "FirstName":
            result = string.Compare(y.FirstName, x.FirstName, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "FunctionLabel":
            result = string.Compare(y.FunctionLabel, x.FunctionLabel, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "SpecialityLabel":
            result = string.Compare(y.SpecialityLabel, x.SpecialityLabel, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "InterveningTypeLabel":
            result = string.Compare(y.InterveningTypeLabel, x.InterveningTypeLabel, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "ConfidentialInformation":
            result = string.Compare(y.ConfidentialInformation, x.ConfidentialInformation, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "Phone":
            result = string.Compare(y.Phone, x.Phone, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "Email":
            result = string.Compare(y.Email, x.Email, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "GeographicalSectorLabel":
            result = string.Compare(y.GeographicalSectorLabel, x.GeographicalSectorLabel, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "Address":
            result = string.Compare(y.Address, x.Address, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "ReferencementFlagLabel":
            result = string.Compare(y.ReferencementFlagLabel, x.ReferencementFlagLabel, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "CreatedDate":
            DateTime createdDate1 = y.CreatedDate;
            DateTime parsedCreatedDate = DateTime.Parse(createdDate1.ToString());
            result = parsedCreatedDate.CompareTo(DateTime.Parse(x.CreatedDate.ToString()));
            break;
          case "LastUpdate":
            DateTime lastUpdate1 = y.LastUpdate;
            // Same second-resolution comparison as above, written without the intermediate
            // variable.
            result = DateTime.Parse(lastUpdate1.ToString()).CompareTo(DateTime.Parse(x.LastUpdate.ToString()));
            break;
          default:
            result = string.Compare(y.Name, x.Name, StringComparison.InvariantCultureIgnoreCase);
            break;
        }
      }
      // Zero means equal on the chosen column only; no secondary field breaks ties.
      return result;
    }
  }
}
