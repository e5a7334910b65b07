using System.Collections.Generic;

namespace Objects.Projects
{
    //Begin
	///<summary>
	///Paver Class : Management of data for Paver
	///
	///</summary>
    public class Paver
    {
        #region Members
        private List<FormDetail> _lstQuestions;
        private int _sequenceArea;
        #endregion

        /// <summary>
        /// The list is created up front so LstQuestions is never null unless a caller assigns null.
        /// </summary>
        public Paver()
        {
            _lstQuestions = new List<FormDetail>();
            
        }

        public List<FormDetail> LstQuestions
        {
            get { return _lstQuestions; }
            set { _lstQuestions = value; }
        }

        /// <summary>
        /// Holds whatever sequence value callers assign; it starts at zero.
        /// </summary>
        public int SequenceArea { get { return _sequenceArea; } set { _sequenceArea = value; } }
    }//End of class Paver
}//End of namespace Objects.Projects
