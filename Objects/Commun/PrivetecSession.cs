/*
 * Stores per-user state in the ASP.NET session of the current request through static properties:
 * two lists of FindIntervening items and two boolean flags. Each property reads or writes one
 * fixed session key, so a value set during one request is seen by later requests in the same
 * session. They work only while HttpContext.Current has a session.
 */
using System.Web;
using System.Collections.Generic;

namespace Objects.Commun
{
    /// <summary>
    /// Summary description for PrivetecSession
    /// </summary>
    public class PrivetecSession
    {
        public PrivetecSession()
        {

        }

        #region FindInterveningList

        /// <summary>
        /// FindInterveningList
        /// </summary>
        public static List<FindIntervening> FindInterveningList
        {
            // Returns null until a list has been stored under this key, because a missing session
            // entry is null and casts to a null list.
            get { return (List<FindIntervening>)HttpContext.Current.Session["InterveningFindList"]; }
            set { HttpContext.Current.Session["InterveningFindList"] = value; }
        }
        #endregion

        #region FindInterveningAcceptedList

        /// <summary>
        /// FindInterveningAcceptedList
        /// </summary>
        public static List<FindIntervening> FindInterveningAcceptedList
        {
            get { return (List<FindIntervening>)HttpContext.Current.Session["InterveningFindAcceptedList"]; }
            set { HttpContext.Current.Session["InterveningFindAcceptedList"] = value; }
        }
        #endregion

        #region IsInterveningCheckAll

        /// <summary>
        /// IsInterveningCheckAll
        /// </summary>
        public static bool IsInterveningCheckAll
        {
            // A bool must have been stored first, because unboxing the null of a missing entry
            // throws.
            get { return (bool)HttpContext.Current.Session["IsInterveningCheckAll"]; }
            set { HttpContext.Current.Session["IsInterveningCheckAll"] = value; }
        }
        #endregion

        #region IsCopy

        /// <summary>
        /// IsCopy
        /// </summary>
        public static bool IsCopy
        {
            // Same rule as IsInterveningCheckAll: set it before the first read in a session.
            get { return (bool)HttpContext.Current.Session["IsCopy"]; }
            set { HttpContext.Current.Session["IsCopy"] = value; }
        }
        #endregion
    }
}
