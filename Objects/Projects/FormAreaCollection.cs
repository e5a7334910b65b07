/*
 * Orders FormArea records by a column name and direction text set at construction, for use as an
 * IComparer<FormArea>. Here the explicit branch tests for descending, so the swapped y-then-x
 * switch comes first and x-then-y is the default. Text columns compare ignoring case under the
 * invariant culture, the two numeric columns with CompareTo, and date columns after a round trip
 * through text. An unmatched column name yields 0 for every pair.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Objects.Projects
{
  public class FormAreaCollection : IComparer<FormArea>
  {
    private string _sortColumn;
    private string _sortDirection;

    /// <summary>
    /// Direction first, column second; a null or unrecognized direction gives ascending order.
    /// </summary>
    public FormAreaCollection(string sortDirection, string sortColumn)
    {
      _sortColumn = sortColumn;
      _sortDirection = sortDirection;
    }

    public int Compare(FormArea x, FormArea y)
    {
      int result = 0;
      // Only the exact text "Descending" selects this branch. Any other value, including null, runs
      // the else block.
      if (_sortDirection == SortDirection.Descending.ToString())
      {
        switch (_sortColumn)
        {
          case "ProjectCode":
            result = string.Compare(y.ProjectCode, x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "FormCode":
            result = string.Compare(y.FormCode, x.FormCode, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "AreaLabel":
            result = string.Compare(y.AreaLabel, x.AreaLabel, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "SequenceArea":
            int sequenceArea = y.SequenceArea;
            // SequenceArea compares numerically, not as text: with x at 3 and y at 12,
            // 12.CompareTo(3) is positive, so x sorts after y and 12 comes first.
            result = int.Parse(sequenceArea.ToString()).CompareTo(x.SequenceArea);
            break;
          case "AreaRank":
            // AreaRank uses its own type's CompareTo, with the operands swapped for descending
            // order.
            result = y.AreaRank.CompareTo(x.AreaRank);
            break;
          case "CreatedBy":
            result = string.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "CreatedDate":
            DateTime createdDate1 = y.CreatedDate;
            // The ToString and Parse round trip drops fractional seconds, so dates within the same
            // second tie; it depends on the current culture reading back its own format.
            DateTime parsedCreatedDate = DateTime.Parse(createdDate1.ToString());
            result = parsedCreatedDate.CompareTo(DateTime.Parse(x.CreatedDate.ToString()));
            break;
          case "ModifiedBy":
            result = string.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "ModifiedDate":
            DateTime modifiedDate1 = y.ModifiedDate;
            DateTime parsedModifiedDate = DateTime.Parse(modifiedDate1.ToString());
            result = parsedModifiedDate.CompareTo(DateTime.Parse(x.ModifiedDate.ToString()));
            break;
          case "LastUpdate":
            DateTime lastUpdate1 = y.LastUpdate;
            DateTime parsedLastUpdate = DateTime.Parse(lastUpdate1.ToString());
            result = parsedLastUpdate.CompareTo(DateTime.Parse(x.LastUpdate.ToString()));
            break;
        }
      }
      else
      {
        // Ascending mirror of the descending switch, covering the same ten columns with x before
        // y.
        switch (_sortColumn)
        {
          case "ProjectCode":
            // Example: ProjectCode "p2" against "P10" is positive, since '2' follows '1' once case
            // is ignored; codes sort as text, not numbers.
            result = string.Compare(x.ProjectCode, y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "FormCode":
            result = string.Compare(x.FormCode, y.FormCode, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "AreaLabel":
            result = string.Compare(x.AreaLabel, y.AreaLabel, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "SequenceArea":
            int sequenceArea = x.SequenceArea;
            result = int.Parse(sequenceArea.ToString()).CompareTo(y.SequenceArea);
            break;
          case "AreaRank":
            result = x.AreaRank.CompareTo(y.AreaRank);
            break;
          case "CreatedBy":
            result = string.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "CreatedDate":
            DateTime createdDate1 = x.CreatedDate;
            DateTime parsedCreatedDate = DateTime.Parse(createdDate1.ToString());
            result = parsedCreatedDate.CompareTo(DateTime.Parse(y.CreatedDate.ToString()));
            break;
          case "ModifiedBy":
            result = string.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
            break;
          case "ModifiedDate":
            DateTime modifiedDate1 = x.ModifiedDate;
            DateTime parsedModifiedDate = DateTime.Parse(modifiedDate1.ToString());
            result = parsedModifiedDate.CompareTo(DateTime.Parse(y.ModifiedDate.ToString()));
            break;
          case "LastUpdate":
            DateTime lastUpdate1 = x.LastUpdate;
            result = DateTime.Parse(lastUpdate1.ToString()).CompareTo(DateTime.Parse(y.LastUpdate.ToString()));
            break;
        }
      }
      // Returns 0 when the column is unmatched or the chosen fields tie; no secondary key applies.
      return result;
    }
  }
}
