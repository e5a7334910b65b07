// Stand-in for the AnthemExtensions filter helper (assembly AnthemExtensions), written from its
// caller, which sets the result as a DataView.RowFilter and appends further "and ..." terms.

namespace AnthemExtensions
{
    public static class Filter
    {
        /// <summary>
        /// A row filter matching the rows whose column is like the pattern (wildcards as the
        /// caller gives them, e.g. "*text*"), followed by a blank so that terms can be appended.
        /// </summary>
        public static string anIndexOf(string columnName, string pattern)
        {
            return "[" + columnName + "] LIKE '" + (pattern ?? string.Empty).Replace("'", "''") + "' ";
        }
    }
}
