/*
 * Holds one data-error record as plain get/set properties, plus a sort column and direction that
 * default to ErrorFlag and Descending. No property validates or derives anything; dates left unset
 * stay at DateTime.MinValue and strings stay null.
 */
using System;

namespace Objects.Interfaces
{
  public class DataError
  {
    private bool _flag;
    private string _errorLabel;
    private string _request;
    /// <summary>
    /// An int, separate from the bool Flag; setting one does not change the other.
    /// </summary>
    private int _errorFlag;
    private string _errorImageURL;
    /// <summary>
    /// Stored separately from ErrorCountLabel; setting the count does not update the label.
    /// </summary>
    private int _errorCount;
    private string _errorCountLabel;
    private DateTime _createdDate;
    private string _createdBy;
    private DateTime _modifiedDate;
    private string _modifiedBy;
    private DateTime _lastUpdate;
    /// <summary>
    /// Public and also wrapped by the SortDirection property, so it can be changed either way; its
    /// default text equals SortDirection.Descending.ToString(), the kind of text the comparer
    /// classes here check against.
    /// </summary>
    public string _sortDirection = "Descending";
    /// <summary>
    /// Default sort column; the value is a property name, matching how the comparer classes select
    /// fields by name text.
    /// </summary>
    private string _sortColumn = "ErrorFlag";

    public string SortDirection
    {
      get
      {
        return _sortDirection;
      }
      set
      {
        _sortDirection = value;
      }
    }

    public string SortColumn
    {
      get
      {
        return _sortColumn;
      }
      set
      {
        _sortColumn = value;
      }
    }

    public bool Flag
    {
      get
      {
        return _flag;
      }
      set
      {
        _flag = value;
      }
    }

    public string ErrorLabel
    {
      get
      {
        return _errorLabel;
      }
      set
      {
        _errorLabel = value;
      }
    }

    public string Request
    {
      get
      {
        return _request;
      }
      set
      {
        _request = value;
      }
    }

    public int ErrorFlag
    {
      get
      {
        return _errorFlag;
      }
      set
      {
        _errorFlag = value;
      }
    }

    public string ErrorImageURL
    {
      get
      {
        return _errorImageURL;
      }
      set
      {
        _errorImageURL = value;
      }
    }

    public int ErrorCount
    {
      get
      {
        return _errorCount;
      }
      set
      {
        _errorCount = value;
      }
    }

    public string ErrorCountLabel
    {
      get
      {
        return _errorCountLabel;
      }
      set
      {
        _errorCountLabel = value;
      }
    }

    public DateTime CreatedDate
    {
      get
      {
        return _createdDate;
      }
      set
      {
        _createdDate = value;
      }
    }

    public string CreatedBy
    {
      get
      {
        return _createdBy;
      }
      set
      {
        _createdBy = value;
      }
    }

    public DateTime ModifiedDate
    {
      get
      {
        return _modifiedDate;
      }
      set
      {
        _modifiedDate = value;
      }
    }

    public string ModifiedBy
    {
      get
      {
        return _modifiedBy;
      }
      set
      {
        _modifiedBy = value;
      }
    }

    public DateTime LastUpdate
    {
      get
      {
        return _lastUpdate;
      }
      set
      {
        _lastUpdate = value;
      }
    }
  }
}
