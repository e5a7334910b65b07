/*
 * Describes one stored file for display in a list: its name, owning patient, path, extension,
 * size, access code and label, and timestamps, plus a selection flag and sort settings that
 * default to ascending by Name. Every member except Icon only stores a value. Icon works out, on
 * each read, which image the current web request's theme and culture should show for the file's
 * extension.
 */
using System;
using System.Web;

namespace Objects.Projects
{
    public class Document
    {
        #region SortOrder
        public string SortDirection
        {
            get { return _sortDirection; }
            set { _sortDirection = value; }
        }
        #endregion

        #region SortExpression
        public string SortColumn
        {
            get { return _sortColumn; }
            set { _sortColumn = value; }
        }
        #endregion

        /// <summary>
        /// The two sort fields start as ascending by Name; _sortDirection is public, so it can be
        /// changed directly as well as through SortDirection.
        /// </summary>
        public string _sortDirection = "Ascending";
        private string _sortColumn = "Name";


        public Document()
        { }

        private bool _flag;
        public bool Flag
        {
            get { return _flag; }
            set { _flag = value; }
        }
        private string _name;
        public string Name
        {
            get { return _name; }
            set { _name = value; }
        }
        private string _completedName;
        public string CompletedName
        {
            get { return _completedName; }
            set { _completedName = value; }
        }

        private string _patientCode;
        public string PatientCode
        {
            get { return _patientCode; }
            set { _patientCode = value; }
        }
        private string _patientName;
        public string PatientName
        {
            get { return _patientName; }
            set { _patientName = value; }
        }
        private string _path;
        public string Path
        {
            get { return _path; }
            set { _path = value; }
        }

        /// <summary>
        /// Builds two virtual paths under the site folder from the session's SitePath and the
        /// profile's Theme and Culture: one for the extension's own image and one fallback. It then
        /// checks the disk through Server.MapPath and File.Exists on every read. The extension is
        /// upper-cased with every dot removed, so ".pdf" gives PDF.GIF and ".tar.gz" gives
        /// TARGZ.GIF. It needs a live HttpContext with those session and profile values and a
        /// non-null Extension, or the string calls throw.
        /// </summary>
        public string Icon
        {
            get
            {
                string strVoid = "/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + System.Web.HttpContext.Current.Profile["Theme"].ToString() + "_" + System.Web.HttpContext.Current.Profile["Culture"].ToString() + "/Images/ImgCommun/Icon/AMPTY.GIF";
                string strIcon = "/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + System.Web.HttpContext.Current.Profile["Theme"].ToString() + "_" + System.Web.HttpContext.Current.Profile["Culture"].ToString() + "/Images/ImgCommun/Icon/" + _extension.Replace(".", "").ToUpper() + ".GIF";
                // When no image file exists for the extension, the fallback AMPTY.GIF path is
                // returned without being checked.
                if (System.IO.File.Exists(System.Web.HttpContext.Current.Server.MapPath(strIcon)))
                    return strIcon;
                else
                    return strVoid;
            }
        }

        private string _extension;
        public string Extension
        {
            get { return _extension; }
            set { _extension = value; }
        }
        private long _length;
        public long Length
        {
            get { return _length; }
            set { _length = value; }
        }
        private bool _isReadOnly;
        public bool IsReadOnly
        {
            get { return _isReadOnly; }
            set { _isReadOnly = value; }
        }
        private string _accesCode;
        public string AccesCode
        {
            get { return _accesCode; }
            set { _accesCode = value; }
        }

        private string _accesLabel;
        public string AccesLabel
        {
            get { return _accesLabel; }
            set { _accesLabel = value; }
        }

        private DateTime _createdDate;
        public DateTime CreatedDate
        {
            get { return _createdDate; }
            set { _createdDate = value; }
        }
        private DateTime _modifiedDate;
        public DateTime ModifiedDate
        {
            get { return _modifiedDate; }
            set { _modifiedDate = value; }
        }
        private DateTime _lastAccessDate;
        public DateTime LastAccessDate
        {
            get { return _lastAccessDate; }
            set { _lastAccessDate = value; }
        }
    }
}
