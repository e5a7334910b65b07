/*
 * Orders QuotasPatient records by a column name and direction text given at construction, serving
 * as an IComparer<QuotasPatient>. Only the exact text "Ascending" runs the x-before-y switch; any
 * other direction, null included, runs the second switch with the operands swapped. Text fields
 * compare ignoring case under the invariant culture, dates with DateTime.Compare at tick
 * precision, and OfferedQuantity as a double. A column with no matching case in the branch taken
 * returns 0.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Objects.Projects
{
  public class QuotasPatientCollection : IComparer<QuotasPatient>
  {
    private string _sortColumn;
    private string _sortDirection;

    /// <summary>
    /// Direction first, column second, the opposite of the field declaration order.
    /// </summary>
    public QuotasPatientCollection(string sortDirection, string sortColumn)
    {
      _sortColumn = sortColumn;
      _sortDirection = sortDirection;
    }

    public int Compare(QuotasPatient x, QuotasPatient y)
    {
      // Starting at 0 leaves every pair equal for unmatched columns, so the sort imposes no order
      // on them.
      int result = 0;
      if (_sortDirection == SortDirection.Ascending.ToString())
      {
        switch (_sortColumn)
        {
          case "ProjectCode":
            result = string.Compare(x.ProjectCode, y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "PatientCode":
            result = string.Compare(x.PatientCode, y.PatientCode, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "DoctorName":
            result = string.Compare(x.DoctorName, y.DoctorName, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "FormLabel":
            result = string.Compare(x.FormLabel, y.FormLabel, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "OfferedQuantity":
            double offeredQuantity = x.OfferedQuantity;
            // The value passes through text and back before double.CompareTo, which places NaN
            // before every number; with x at 2.5 and y at 10 the result is negative, so 2.5 sorts
            // first.
            result = double.Parse(offeredQuantity.ToString()).CompareTo(y.OfferedQuantity);
            break;
          case "QuotasDate":
            // DateTime.Compare uses ticks only and ignores Kind, so a local and a UTC value with
            // the same ticks tie.
            result = DateTime.Compare(x.QuotasDate, y.QuotasDate);
            break;
          case "Comment":
            // Comment text compares ignoring case, so "ok" and "OK" tie.
            result = string.Compare(x.Comment, y.Comment, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "CreatedDate":
            result = DateTime.Compare(x.CreatedDate, y.CreatedDate);
            break;
          case "CreatedBy":
            result = string.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "ModifiedDate":
            result = DateTime.Compare(x.ModifiedDate, y.ModifiedDate);
            break;
          case "ModifiedBy":
            result = string.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "LastUpdate":
            result = DateTime.Compare(x.LastUpdate, y.LastUpdate);
            break;
        }
      }
      else
      {
        // Descending switch: each case swaps x and y so larger or later values come first.
        switch (_sortColumn)
        {
          case "ProjectCode":
            result = string.Compare(y.ProjectCode, x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "PatientCode":
            result = string.Compare(y.PatientCode, x.PatientCode, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "DoctorKey":
            result = string.Compare(y.DoctorKey, x.DoctorKey, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "DoctorName":
            result = string.Compare(y.DoctorName, x.DoctorName, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "FormCode":
            result = string.Compare(y.FormCode, x.FormCode, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "FormLabel":
            result = string.Compare(y.FormLabel, x.FormLabel, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "OfferedQuantity":
            double offeredQuantity = y.OfferedQuantity;
            // With y at 10 and x at 2.5, 10.CompareTo(2.5) is positive, so x sorts after y and 10
            // leads.
            result = double.Parse(offeredQuantity.ToString()).CompareTo(x.OfferedQuantity);
            break;
          case "QuotasDate":
            result = DateTime.Compare(y.QuotasDate, x.QuotasDate);
            break;
          case "Comment":
            result = string.Compare(y.Comment, x.Comment, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "CreatedDate":
            result = DateTime.Compare(y.CreatedDate, x.CreatedDate);
            break;
          case "CreatedBy":
            result = string.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "ModifiedDate":
            result = DateTime.Compare(y.ModifiedDate, x.ModifiedDate);
            break;
          case "ModifiedBy":
            result = string.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "LastUpdate":
            result = DateTime.Compare(y.LastUpdate, x.LastUpdate);
            break;
        }
      }
      // Ties on the chosen field return 0 with no secondary key.
      return result;
    }
  }
}
