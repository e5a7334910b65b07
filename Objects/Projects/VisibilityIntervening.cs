/*
 * Holds one visibility entry that ties an intervening key and role to a project, a sector code and
 * a structure code. Each property reads and writes only its own field. Flag is a bool that starts
 * false, while ReferencementFlag is kept as text and never interpreted here.
 */
namespace Objects.Projects
{
    public  class VisibilityIntervening
    {

        #region Enclosed variables

        private bool _flag;
        /// <summary>
        /// No conversion to bool happens, so any text, null included, is kept as given.
        /// </summary>
        private string _referencementFlag;
        private string _projectCode;
        /// <summary>
        /// Like the other string fields, null until set.
        /// </summary>
        private string _interveningKey;
        private string _interveningRole;
        private string _sectorCode;
        private string _structCode;

        #endregion Enclosed variables

        #region Properties

        public bool Flag
        {
            get { return _flag; }
            set { _flag = value; }
        }
        public string ReferencementFlag
        {
            get { return _referencementFlag; }
            set { _referencementFlag = value; }
        }
        public string ProjectCode
        {
            get { return _projectCode; }
            set { _projectCode = value; }
        }

        public string InterveningKey
        {
            get { return _interveningKey; }
            set { _interveningKey = value; }
        }
        public string InterveningRole
        {
            get { return _interveningRole; }
            set { _interveningRole = value; }
        }
        public string SectorCode
        {
            get { return _sectorCode; }
            set { _sectorCode = value; }
        }
        public string StructCode
        {
            get { return _structCode; }
            set { _structCode = value; }
        }

        #endregion Properties

     }
}
