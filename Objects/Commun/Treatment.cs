/*
 * Holds one treatment record: module, theme, treatment and view codes with their labels, a link
 * and a menu image address, raw image bytes, ordering values, audit names and dates, and the
 * column and direction preferred when treatments are listed. Each property reads and writes its
 * own backing field without checks, so any value, null included, is kept as given. Three
 * constructors build it: an empty one, one that fills only the treatment code, mode, NumDep and
 * Orderdep, and one that copies another Treatment through its public properties.
 */
using System;

namespace Objects.Commun
{
    public class Treatment
    {
        #region Members
        private bool _flag;
        private string _modulecode;
        private string _treatmentcode;
        private string _themecode;
        private string _themelabel;
        private string _url;
        private string _imageMnuUrl = null;
        /// <summary>
        /// The Image getter hands out this same array, so a caller that changes its bytes changes
        /// them for this record and for every clone made by the copy constructor.
        /// </summary>
        private byte[] _image;
        private string _modulelabel;
        private string _treatmentlabel;
        /// <summary>
        /// The Int32 fields start at 0 and the DateTime fields at DateTime.MinValue; a record built
        /// by the empty or the four-argument constructor keeps those values until they are set.
        /// </summary>
        private Int32 _defaultviewcode;
        private string _defaultviewlabel;
        private string _treatmode;
        private string _numdep;
        private Int32 _orderdep;
        private string _pusdep;
        private Int32 _sequencetreatment;
        private string _barrecode;
        private string _barrelabel;
        private string _treatmenttype;
        private DateTime _createddate;
        private DateTime _modifieddate;
        private string _createdby;
        private string _modifiedby;
        private DateTime _lastupdate;

        /// <summary>
        /// This field is public, so it can be written directly as well as through SortDirection;
        /// both reach the same storage. Its default text "Ascending" equals
        /// SortDirection.Ascending.ToString(), and the comparers in ProjectManagement.cs treat only
        /// that exact text as ascending.
        /// </summary>
        public string _sortDirection = "Ascending";
        /// <summary>
        /// Sorting defaults to the TreatmentLabel column until SortColumn is set.
        /// </summary>
        private string _sortColumn = "TreatmentLabel";
        #endregion

        /// <summary>
        /// Only the treatment code, mode, NumDep and Orderdep are set here; field initialisers run
        /// first, so the sort defaults still apply, while every other string stays null.
        /// </summary>
        public Treatment(string treatmentCode, string treatmode, string numdep, Int32 orderdep)
        {
            _treatmentcode = treatmentCode;
            _treatmode = treatmode;
            _numdep = numdep;
            _orderdep = orderdep;
        }

        #region Constructor
        /// <summary>
        /// Leaves every field at its default apart from the two sort fields, which keep their
        /// initial values.
        /// </summary>
        public Treatment()
        {
        }

        /// <summary>
        /// Publique constructor used when it is necessary to clone the Treatment's object (for exampl in the cache) 
        /// </summary>
        public Treatment(Treatment objtreat)
        {
            // Each value is read through the source's public property, so a null objtreat throws
            // NullReferenceException at this first read. SortDirection and SortColumn are not
            // copied: the clone always starts with "Ascending" and "TreatmentLabel" whatever the
            // source holds. A property added to the class stays at its default in clones until it
            // is copied here too.
            _modulecode = objtreat.ModuleCode;
            _treatmentcode = objtreat.TreatmentCode;
            _modulelabel = objtreat.ModuleLabel;
            _treatmentlabel = objtreat.TreatmentLabel;
            _createddate = objtreat.CreatedDate;
            _createdby = objtreat.CreatedBy;
            _modifieddate = objtreat.ModifiedDate;
            _modifiedby = objtreat.ModifiedBy;
            _flag = objtreat.Flag;
            _themecode = objtreat.ThemeCode;
            _themelabel = objtreat.ThemeLabel;
            _url = objtreat.Url;
            _imageMnuUrl = objtreat.ImageMnuUrl;
            _image = objtreat.Image;
            _defaultviewcode = objtreat.DefaultViewCode;
            _defaultviewlabel = objtreat.DefaultViewLabel;
            _treatmode = objtreat.TreatMode;
            _numdep = objtreat.NumDep;
            _orderdep = objtreat.Orderdep;
            _pusdep = objtreat.PusDep;
            _sequencetreatment = objtreat.SequenceTreatment;
            _barrecode = objtreat.BarreCode;
            _barrelabel = objtreat.BarreLabel;
            _treatmenttype = objtreat.TreatmentType;
            // The copied values are assigned directly, so strings are shared and date values
            // copied; the Image byte array reference is shared as well, not copied.
            _lastupdate = objtreat.LastUpdate;
        }
        #endregion

        #region Properties


        public string SortDirection
        {
            get { return _sortDirection; }
            set { _sortDirection = value; }
        }

        public string SortColumn
        {
            get { return _sortColumn; }
            set { _sortColumn = value; }
        }

        public bool Flag
        {
            get { return _flag; }
            set { _flag = value; }
        }

        public string TreatMode
        {
            get { return _treatmode; }
            set { _treatmode = value; }
        }

        public string NumDep
        {
            get { return _numdep; }
            set { _numdep = value; }
        }

        public Int32 Orderdep
        {
            get { return _orderdep; }
            set { _orderdep = value; }
        }

        public string PusDep
        {
            get { return _pusdep; }
            set { _pusdep = value; }
        }

        public string ModuleCode
        {
            get { return _modulecode; }
            set { _modulecode = value; }
        }

        public Int32 DefaultViewCode
        {
            get { return _defaultviewcode; }
            set { _defaultviewcode = value; }
        }

        public string DefaultViewLabel
        {
            get { return _defaultviewlabel; }
            set { _defaultviewlabel = value; }
        }

        public string Url
        {
            get { return _url; }
            set { _url = value; }
        }

        public string ImageMnuUrl
        {
            get { return _imageMnuUrl; }
            set { _imageMnuUrl = value; }
        }

        public string ThemeCode
        {
            get { return _themecode; }
            set { _themecode = value; }
        }

        public string ThemeLabel
        {
            get { return _themelabel; }
            set { _themelabel = value; }
        }

        public string TreatmentCode
        {
            get { return _treatmentcode; }
            set { _treatmentcode = value; }
        }

        public byte[] Image
        {
            get { return _image; }
            set { _image = value; }
        }

        public string ModuleLabel
        {
            get { return _modulelabel; }
            set { _modulelabel = value; }
        }

        public string TreatmentLabel
        {
            get { return _treatmentlabel; }
            set { _treatmentlabel = value; }
        }

        public string BarreCode
        {
            get { return _barrecode; }
            set { _barrecode = value; }
        }

        public string BarreLabel
        {
            get { return _barrelabel; }
            set { _barrelabel = value; }
        }

        public Int32 SequenceTreatment
        {
            get { return _sequencetreatment; }
            set { _sequencetreatment = value; }
        }

        public string TreatmentType
        {
            get { return _treatmenttype; }
            set { _treatmenttype = value; }
        }

        public string CreatedBy
        {
            get { return _createdby; }
            set { _createdby = value; }
        }

        public string ModifiedBy
        {
            get { return _modifiedby; }
            set { _modifiedby = value; }
        }

        public DateTime CreatedDate
        {
            get { return _createddate; }
            set { _createddate = value; }
        }

        public DateTime ModifiedDate
        {
            get { return _modifieddate; }
            set { _modifieddate = value; }
        }

        public DateTime LastUpdate
        {
            get { return _lastupdate; }
            set { _lastupdate = value; }
        }
        #endregion
    }//End of class Treatment
}//End of namespace Objects.Commun
