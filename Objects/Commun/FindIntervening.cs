/*
 * Runs a caller-supplied SQL text against the BELVONIA connection string and turns each row of the
 * first result table into a FindIntervening. The resulting list is stored in
 * PrivetecSession.FindInterveningList. The last query text, the filter box texts and the current
 * and next row keys are kept in HttpContext session entries, so they carry over between requests
 * of the same session. FilterData reruns the query and narrows the session list. FillAcceptedData
 * copies rows flagged Accepted into FindInterveningAcceptedList. The navigation methods then move
 * the current key through that accepted list only, so it has to be filled before they are used.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Configuration;
using System.Collections.Generic;
using Objects.Users;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Objects.Commun
{
    public class FindIntervening
    {
        /// <summary>
        /// Unlike FindValue and FilterValue, these are plain static fields, so one value is shared
        /// by every user of the application rather than kept per session.
        /// </summary>
        public struct SortValue
        {
            public static string _sortdirection;
            public static string _sortcolumn;
        }
        public struct FindValue
        {
            /// <summary>
            /// Holds the last SQL text given to FindData so RefreshData can run it again. It reads
            /// as null until first set.
            /// </summary>
            public static string Request
            {
                get { return SessionValue("FindIntervening.Request", null); }
                set { HttpContext.Current.Session["FindIntervening.Request"] = value; }
            }
        }
        /// <summary>
        /// Holds the filter texts that FilterData last applied, so PositionnerFilter can put them
        /// back into the boxes. Each reads as null until set.
        /// </summary>
        public struct FilterValue
        {
            public static string Name
            {
                get { return SessionValue("FindIntervening.FilterName", null); }
                set { HttpContext.Current.Session["FindIntervening.FilterName"] = value; }
            }
            public static string FirstName
            {
                get { return SessionValue("FindIntervening.FilterFirstName", null); }
                set { HttpContext.Current.Session["FindIntervening.FilterFirstName"] = value; }
            }
            public static string Comment
            {
                get { return SessionValue("FindIntervening.FilterComment", null); }
                set { HttpContext.Current.Session["FindIntervening.FilterComment"] = value; }
            }
        }



        /// <summary>
        /// FilterData uses this as a per-row marker; true means the row passed every non-empty
        /// filter.
        /// </summary>
        private bool _flag;
        public bool Flag
        {
            get { return _flag; }
            set { _flag = value; }
        }
        public static bool Exists(string productkey)
        {
            return false;
        }
        /// <summary>
        /// A missing session entry yields defaultValue; a stored value is cast to string, so a
        /// non-string under the key would throw InvalidCastException.
        /// </summary>
        private static string SessionValue(string key, string defaultValue)
        {
            object value = HttpContext.Current.Session[key];
            return value == null ? defaultValue : (string)value;
        }
        /// <summary>
        /// The key of the row navigation points at, kept in session and "" when unset. Every
        /// instance in the same session reads and writes this one value through CurrentElement.
        /// </summary>
        private static string _currentelement
        {
            get { return SessionValue("FindIntervening.CurrentElement", ""); }
            set { HttpContext.Current.Session["FindIntervening.CurrentElement"] = value; }
        }
        public string CurrentElement
        {
            get { return _currentelement; }
            set { _currentelement = value; }
        }
    /// <summary>
    /// The key of the row after the current one. FindData, GetCurrentElement and SetNextElement set
    /// it, and GetNextOnLoad returns it.
    /// </summary>
    private static string _nextelement
    {
        get { return SessionValue("FindIntervening.NextElement", ""); }
        set { HttpContext.Current.Session["FindIntervening.NextElement"] = value; }
    }
    /// <summary>
    /// FillAcceptedData keeps only rows where this is true. FindData never sets it, so new rows
    /// start as false.
    /// </summary>
    private bool _accepted;
    private string _comment;
    private string _interveningkey;
    private string _name;
    private string _firstname;
    private string _fullname;
    private string _functioncode;
    private string _functionlabel;

    public string Comment
    {
        get { return _comment; }
        set { _comment = value; }
    }

    public bool Accepted
    {
        get { return _accepted; }
        set { _accepted = value; }
    }

    public string InterveningKey
    {
        get { return _interveningkey; }
        set { _interveningkey = value; }
    }

    public string Name
    {
        get { return _name; }
        set { _name = value; }
    }

    public string FirstName
    {
        get { return _firstname; }
        set { _firstname = value; }
    }

    public string FullName
    {
        get { return _fullname; }
        set { _fullname = value; }
    }

    public string FunctionCode
    {
        get { return _functioncode; }
        set { _functioncode = value; }
    }

    public string FunctionLabel
    {
        get { return _functionlabel; }
        set { _functionlabel = value; }
    }




    public FindIntervening()
    {
    }
    /// <summary>
    /// An empty or null request skips the query but still replaces the session list with an empty
    /// list. Each row must have InterveningKey, Name, Comment and FirstName columns, or the indexer
    /// throws.
    /// </summary>
    public static List<FindIntervening> FindData(string mode, string request, string culture)
    {
        List<FindIntervening> myFindInterveningList = new List<FindIntervening>();
        string strSQLConnection = ConfigurationManager.ConnectionStrings["BELVONIAConnection"].ToString();
        DataSet dsResults = new DataSet();

        myFindInterveningList.Clear();

        if (!string.IsNullOrEmpty(request))
        {
            dsResults = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(strSQLConnection, CommandType.Text, request);

            // Only the first result table is read; any further tables are ignored.
            if (dsResults.Tables.Count > 0)
            {
                foreach (DataRow rFindIntervening in dsResults.Tables[0].Rows)
                {
                    FindIntervening NewFindIntervening = new FindIntervening();
                    NewFindIntervening.InterveningKey = rFindIntervening["InterveningKey"].ToString();
                    NewFindIntervening.Name = rFindIntervening["Name"].ToString();
                    NewFindIntervening.Comment = rFindIntervening["Comment"].ToString();
                    NewFindIntervening.FirstName = rFindIntervening["FirstName"].ToString();
                    // string plus char plus string concatenates, e.g. "Anne" + ' ' + "Durand"
                    // gives "Anne Durand"; a DBNull FirstName turns into "", giving " Durand".
                    NewFindIntervening.FullName = NewFindIntervening.FirstName + ' ' + NewFindIntervening.Name; 
                    myFindInterveningList.Add(NewFindIntervening);
                }
            }
        }
        dsResults.Clear();
        dsResults.Dispose();

        PrivetecSession.FindInterveningList.Clear();
        PrivetecSession.FindInterveningList = myFindInterveningList;

        // These keys are taken in query order, before the sort below, so they name the first two
        // rows the SQL returned, which need not be first after sorting. With no rows, both keys
        // keep their earlier values.
        if (PrivetecSession.FindInterveningList.Count != 0)
            _currentelement = PrivetecSession.FindInterveningList[0].InterveningKey;
        if (PrivetecSession.FindInterveningList.Count > 1)
            _nextelement = PrivetecSession.FindInterveningList[1].InterveningKey;
        // Saved so RefreshData can rerun the same query.
        FindValue.Request = request;
        PrivetecSession.FindInterveningList.Sort(new FindInterveningCollection("asc", "Name"));
        return PrivetecSession.FindInterveningList;
    }
    /// <summary>
    /// With no stored request the getter yields null, so the session list is replaced by an empty
    /// one.
    /// </summary>
    public static void RefreshData(string culture)
    {
        FindData("", FindValue.Request, culture);
    }
    /// <summary>
    /// Reorders the session list in place. The accepted list is unaffected until FillAcceptedData
    /// rebuilds it.
    /// </summary>
    public static void SortData(string sortDirection, string sortColumn)
    {
        PrivetecSession.FindInterveningList.Sort(new FindInterveningCollection(sortDirection, sortColumn));
    }
    /// <summary>
    /// This reruns FindData, which also resets the session list and the current and next keys, and
    /// then keeps the rows that match. Kept rows stay in FindData's order by Name. Matching is a
    /// case-insensitive substring test through ToLower; e.g. a Name box of "dur" keeps "Durand".
    /// </summary>
    public static List<FindIntervening> FilterData(string request, TextBox txtName, TextBox txtFirstName, TextBox TxtFilterComment, string culture)
    {
        List<FindIntervening> myFindInterveningList = new List<FindIntervening>();
        List<FindIntervening> myFilteredInterveningList = new List<FindIntervening>();

        myFindInterveningList = FindData("", request, culture);
        foreach (FindIntervening rFindIntervening in myFindInterveningList)
        {
            // Flag starts true and any failing filter clears it, so a row must match every
            // non-empty box; an empty box filters nothing.
            rFindIntervening.Flag = true;
            if (txtName.Text.Length != 0 && !rFindIntervening.Name.ToLower().Contains(txtName.Text.ToLower()))
            {
                rFindIntervening.Flag = false;
            }
            if (txtFirstName.Text.Length != 0 && !rFindIntervening.FirstName.ToLower().Contains(txtFirstName.Text.ToLower()))
            {
                rFindIntervening.Flag = false;
            }
            if (TxtFilterComment.Text.Length != 0 && !rFindIntervening.Comment.ToLower().Contains(TxtFilterComment.Text.ToLower()))
            {
                rFindIntervening.Flag = false;
            }
            if (rFindIntervening.Flag)
                myFilteredInterveningList.Add(rFindIntervening);
        }
        // Saved even when empty, so PositionnerFilter restores exactly what was last applied.
        FilterValue.Name = txtName.Text;
        FilterValue.FirstName = txtFirstName.Text;
        FilterValue.Comment = TxtFilterComment.Text;
        PrivetecSession.FindInterveningList = myFilteredInterveningList;
        return PrivetecSession.FindInterveningList;
    }
    public static void PositionnerFilter(TextBox txtName, TextBox txtFirstName, TextBox TxtFilterComment)
    {
        txtName.Text = FilterValue.Name;
        txtFirstName.Text = FilterValue.FirstName;
        TxtFilterComment.Text = FilterValue.Comment;
    }
    /// <summary>
    /// Rebuilds the accepted list from the current session list, keeping its order. Call it after
    /// sorting or filtering, or navigation follows the old order.
    /// </summary>
    public static void FillAcceptedData()
    {
        PrivetecSession.FindInterveningAcceptedList.Clear();
        foreach (FindIntervening rFindIntervening in PrivetecSession.FindInterveningList)
        {
            if (rFindIntervening.Accepted)
            {
                PrivetecSession.FindInterveningAcceptedList.Add(rFindIntervening);
            }
        }
    }
    /// <summary>
    /// Returns the current key unchanged and refreshes _nextelement when that key is found and is
    /// not the last. E.g. with accepted keys A,B,C and current B, next becomes C; with current C,
    /// next keeps its old value.
    /// </summary>
    public static string GetCurrentElement()
    {
        int iIndex = 0;
        foreach (FindIntervening rFindIntervening in PrivetecSession.FindInterveningAcceptedList)
        {
            if ((rFindIntervening.InterveningKey == _currentelement) && (rFindIntervening.Accepted))
            {
                if (PrivetecSession.FindInterveningAcceptedList.Count - 1 > iIndex)
                    _nextelement = PrivetecSession.FindInterveningAcceptedList[iIndex + 1].InterveningKey;
                return _currentelement;
            }
            iIndex += 1;
        }
        return _currentelement;
    }
    /// <summary>
    /// Returns "" if no next key has been stored in this session.
    /// </summary>
    public static string GetNextOnLoad()
    {
        return _nextelement;
    }
        /// <summary>
        /// Only a key present in the accepted list is taken; any other value leaves the current key
        /// unchanged.
        /// </summary>
        public static void SetCurrentElement(string element)
        {

            foreach (FindIntervening rFindIntervening in PrivetecSession.FindInterveningAcceptedList)
            {
                if (rFindIntervening.InterveningKey == element)
                {
                    _currentelement = element;
                }
            }
        }


        /// <summary>
        /// Steps forward one row. With accepted keys A,B,C, current B becomes C. At C, or when the
        /// current key is not in the list, it stays put.
        /// </summary>
        public static string GetNextElement()
        {
            int iIndex = 0;
            foreach (FindIntervening rFindIntervening in PrivetecSession.FindInterveningAcceptedList)
            {
                if (rFindIntervening.InterveningKey == _currentelement)
                {
                    if (PrivetecSession.FindInterveningAcceptedList.Count - 1 > iIndex)
                        _currentelement = PrivetecSession.FindInterveningAcceptedList[iIndex + 1].InterveningKey;
                    return _currentelement;
                }
                iIndex += 1;
            }
            return _currentelement;
        }

        /// <summary>
        /// Sets only _nextelement, leaving the current key alone; e.g. with A,B,C and element A,
        /// next becomes B. iIndex advances only on non-matching rows, so it holds the matched
        /// position.
        /// </summary>
        public static void SetNextElement(string element)
        {
            int iIndex = 0;
            foreach (FindIntervening rFindIntervening in PrivetecSession.FindInterveningAcceptedList)
            {
                if (rFindIntervening.InterveningKey == element)
                {
                    if (PrivetecSession.FindInterveningAcceptedList.Count - 1 > iIndex)
                        _nextelement = PrivetecSession.FindInterveningAcceptedList[iIndex + 1].InterveningKey;
                }
                else
                    iIndex++;
            }
        }

        /// <summary>
        /// Steps back one row. With A,B,C and current C, iIndex reaches 2 at the match and current
        /// becomes B.
        /// </summary>
        public static string GetPreviousElement()
        {
            int iIndex = 0;
            foreach (FindIntervening rFindIntervening in PrivetecSession.FindInterveningAcceptedList)
            {
                if (rFindIntervening.InterveningKey == _currentelement)
                {
                    if (PrivetecSession.FindInterveningAcceptedList.Count - 1 >= iIndex && iIndex > 0)
                    {
                        _currentelement = PrivetecSession.FindInterveningAcceptedList[iIndex - 1].InterveningKey;
                        return _currentelement;
                    }
                    // Reached when the match is at index 0: continue skips the increment, no later
                    // row matches a unique key, and the current key is returned unchanged.
                    continue;
                }
                iIndex += 1;
            }
            return _currentelement;
        }

        /// <summary>
        /// Jumps to the last accepted key; an empty list leaves the current key as it was.
        /// </summary>
        public static string GetLastElement()
        {
            if (PrivetecSession.FindInterveningAcceptedList.Count != 0)
                _currentelement = PrivetecSession.FindInterveningAcceptedList[PrivetecSession.FindInterveningAcceptedList.Count - 1].InterveningKey;
            return _currentelement;
        }
        /// <summary>
        /// Jumps to the first accepted key; an empty list leaves the current key as it was.
        /// </summary>
        public static string GetFirstElement()
        {
            if (PrivetecSession.FindInterveningAcceptedList.Count != 0)
                _currentelement = PrivetecSession.FindInterveningAcceptedList[0].InterveningKey;
            return _currentelement;
        }
    }
}
