/*
 * Represents one form of a project as a list of areas, with header fields such as project and form
 * codes, labels, audit values and edit flags kept beside the list. Lookups walk the nesting: each
 * area holds entries carrying QuestionCode and SequenceQuestion, and each entry holds inner items
 * carrying AnalysisLinksCode. Reordering changes AreaRank on two areas and then re-sorts the list
 * with FormAreaCollection, so list order follows rank. Dependency checks go to
 * Commun.DependencyCount with a key built from ProjectCode and FormCode, and copy and clear go to
 * BLL.ProjectManager, so both codes must be set before those calls.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Xml.Linq;

namespace Objects.Projects
{
    /// <summary>
    /// Because the class derives from List&lt;FormArea&gt;, the areas are the list's own elements,
    /// reached by this[i]; the header fields sit alongside them.
    /// </summary>
    [Serializable()]
    public class FormHeader : List<FormArea> 
    {
        private bool _flag;
        private string _projectCode;
        private string _formCode;
        private string _newFormCode;
        private string _formLabel;
        private string _reducedLabel;
        private DateTime _createdDate;
        private DateTime _modifiedDate;
        private DateTime _lastUpdate;

        private string P_formHeaderCssClass;
        private int P_formHeaderId;
        
        private bool _isFormHeaderModified;
        private bool _isFormHeaderCopy;
        /// <summary>
        /// Unlike the other string fields, which start null, the creator and modifier names start
        /// as empty strings.
        /// </summary>
        private string _createdBy = "";
        private string _modifiedBy = "";

        #region constructor

        public FormHeader() 
        {
           
        }

        #endregion

        #region properties

        public bool Flag
        {
            get { return _flag; }
            set { _flag = value; }
        }

        public string ProjectCode
        {
            get { return _projectCode; }
            set { _projectCode = value; }
        }
        public string FormCode
        {
            get { return _formCode; }
            set { _formCode = value; }
        }

        public string FormLabel
        {
            get { return _formLabel; }
            set { _formLabel = value; }
        }
        public string ReducedLabel
        {
            get { return _reducedLabel; }
            set { _reducedLabel = value; }
        }
        public string NewFormCode
        {
            get { return _newFormCode; }
            set { _newFormCode = value; }
        }

        /// <summary>
        /// Reads and writes the same field as FormCode, so setting OldFormCode replaces FormCode
        /// too; NewFormCode is kept separately.
        /// </summary>
        public string OldFormCode
        {
            get { return _formCode; }
            set { _formCode = value; }
        }

        public DateTime CreatedDate
        {
            get { return _createdDate; }
            set { _createdDate = value; }
        }
        public string CreatedBy
        {
            get { return _createdBy; }
            set { _createdBy = value; }
        }
        public DateTime ModifiedDate
        {
            get { return _modifiedDate; }
            set { _modifiedDate = value; }
        }
        public string ModifiedBy
        {
            get { return _modifiedBy; }
            set { _modifiedBy = value; }
        }
        public DateTime LastUpdate
        {
            get { return _lastUpdate; }
            set { _lastUpdate = value; }
        }

        public string P_FormHeaderCssClass
        {
            get { return this.P_formHeaderCssClass; }
            set { P_formHeaderCssClass = value; }
        }
         public int P_FormHeaderId
        {
            get { return this.P_formHeaderId; }
            set { P_formHeaderId = value; }
        }
        
        public bool IsFormHeaderModified
        {
            get { return _isFormHeaderModified; }
            set { _isFormHeaderModified = value; }
        }

        public bool IsFormHeaderCopy
        {
            get { return _isFormHeaderCopy; }
            set { _isFormHeaderCopy = value; }
        }

        #endregion

        #region methods   

          /// <summary>
          /// Walks areas, then their entries, then each entry's inner items, and returns true at
          /// the first inner item whose AnalysisLinksCode equals "02". An empty header, or one with
          /// no such item, returns false.
          /// </summary>
          public bool ContainsLinkedQuestion()
        {
            for (int i = 0; i < this.Count; i++)
            {
                for (int j = 0; j < this[i].Count; j++)
                {
                    for (int k = 0; k < this[i][j].Count; k++)
                    {
                        if (this[i][j][k].AnalysisLinksCode == "02")
                        {
                            return true;
                        }
                    }
                }
            }
            return false;
        }
 
          public string FormHeaderGetRequestData()
          {
              return System.String.Empty;
          }
         public string FormHeaderGetRequestHeader()
         {
             return System.String.Empty;
         }

         public FormHeader FormHeaderClone()
         {
             return new FormHeader(); 
         }

         public void FormHeaderInsert()
         {
         }

        /// <summary>
        /// Matches QuestionCode with ordinal == across every area's entries and returns at the
        /// first hit; the result depends only on questionCode.
        /// </summary>
        public bool QuestionExist(string mode, string questionCode)
        {
            for (int i = 0; i < this.Count; i++)
            {
                for (int j = 0; j < this[i].Count; j++)
                {
                    if (this[i][j].QuestionCode == questionCode)
                    {
                        return true;
                    }
                }

            }
            return false;
        }

        
        /// <summary>
        /// Only mode "FORMCODE" queries dependencies; any other mode keeps the count at zero and so
        /// returns false. With ProjectCode "P1" and FormCode "F2" the key passed is "P1-F2", and
        /// any non-zero count returns true.
        /// </summary>
        public bool FormHeaderIsUsed(string mode)
        {
            int intDependencies = 0;
            if(mode == "FORMCODE")
            {
                intDependencies = Objects.Commun.Commun.DependencyCount("00", "FORMCODE", this.ProjectCode + "-" + this.FormCode);
            }
          
            if (intDependencies == 0)
            {
                return false;
            }
            else
            {
                return true;
            }
        }

        public bool AreaIsUsed(int sequenceArea)
        {
            int intDependencies = 0; 
            
            // Same lookup as FormHeaderIsUsed with the area's sequence appended, e.g. "P1-F2-3"
            // for sequenceArea 3; it always uses the "FORMCODE" kind.
            intDependencies = Objects.Commun.Commun.DependencyCount("00", "FORMCODE", this.ProjectCode + "-" + this.FormCode + "-" + sequenceArea);

            if (intDependencies == 0)
            {
                return false;
            }
            else
            {
                return true;
            }
        }

        /// <summary>
        /// Removes each entry with the given QuestionCode from its area and lowers the
        /// SequenceQuestion of that area's later entries by one.
        /// </summary>
        public void QuestionDelete(string questionCode)
        {
            for (int i = 0; i < this.Count; i++)
            {
                for (int j = 0; j < this[i].Count; j++)
                {
                    if (this[i][j].QuestionCode == questionCode)
                    {
                        this[i].Remove(this[i][j]);
                        //Ajuster les rangs des questions restantes 
                        for (int k = j; k < this[i].Count; k++)
                        {
                            // The loop starts at j, the index now held by the entry that followed
                            // the removed one, and every later entry loses one: sequences 1, 2, 3,
                            // 4 with the second removed become 1, 2, 3.
                            this[i][k].SequenceQuestion -= 1;
                        }
                    }
                }
            }
        }
    
        public void FormHeaderCopy(string sourceFormCode)
        {
            // Copies the details of sourceFormCode into this header's ProjectCode and FormCode. It
            // passes zeros for the numeric arguments, DateTime.Now for each date and "admin" for
            // each user name.
            BLL.ProjectManager.FormDetailsCopy("FormCopy", this.ProjectCode, this.FormCode, sourceFormCode, 0, 0,0, DateTime.Now, "admin",DateTime.Now, "admin", DateTime.Now);
        }

        public void FormHeaderClear(string mode)
        {
            // Only the stored data is deleted through BLL.ProjectManager; the areas held in this
            // list are left as they are.
            BLL.ProjectManager.FormHeadersDelete(mode, this.ProjectCode, this.FormCode);
        }

        /// <summary>
        /// Returns the list index of the first area whose AreaRank equals areaRank, or -1 when none
        /// does; the index and the rank are separate values.
        /// </summary>
        public int GetAreaIndex(int areaRank)
        {
            for (int i = 0; i < this.Count; i++)
            {
                if (this[i].AreaRank == areaRank)
                {
                    return i;
                }
            }
            return -1;
        }

        public int GetAreaIndexBySequence(int sequenceArea)
        {
            for (int i = 0; i < this.Count; i++)
            {
                if (this[i].SequenceArea == sequenceArea)
                {
                    return i;
                }
            }
            return -1;
        }
        /// <summary>
        /// Only mode "TITLE" can match, comparing AreaLabel with field after ToUpper on both, so
        /// case is ignored. Once mode is "TITLE", a null field or a null AreaLabel on a visited
        /// area throws NullReferenceException.
        /// </summary>
        public bool FormAreaExist(string mode, string field)
        {
            for (int i = 0; i < this.Count; i++)
            {
                if ((mode == "TITLE") && (this[i].AreaLabel.ToUpper() == field.ToUpper()))
                {
                    return true;
                }
            }
            return false;
        }
        /// <summary>
        /// Swaps ranks with the area just above and re-sorts. With ranks 1, 2, 3, MoveUp(3) sets
        /// the third area to 2 and the second to 3, and the sort puts them in that order.
        /// </summary>
        public void MoveUp(int areaRank)
        {
            if (areaRank > 1)
            {
                // Both indexes are found before any rank changes: after the decrement, two areas
                // would share areaRank - 1, and GetAreaIndex would return whichever came first.
                int areaIndex = GetAreaIndex(areaRank);
                int previousAreaIndex = GetAreaIndex(areaRank - 1);
                if (areaIndex != -1)
                {
                    this[areaIndex].AreaRank -= 1;
                }
                if (previousAreaIndex != -1)
                {
                    this[previousAreaIndex].AreaRank += 1;
                }
                this.Sort(new FormAreaCollection(SortDirection.Ascending.ToString(), "AreaRank"));
            }
        }
        public void MoveDown(int areaRank)
        {
            // Moves are only made for areaRank up to 8. If no area holds areaRank + 1, the chosen
            // area still gains one in rank and no area moves back.
            if (areaRank <= 8)
            {
                int areaIndex = GetAreaIndex(areaRank);
                int nextAreaIndex = GetAreaIndex(areaRank + 1);
                if (areaIndex != -1)
                {
                    this[areaIndex].AreaRank += 1;
                }
                if (nextAreaIndex != -1)
                {
                    this[nextAreaIndex].AreaRank -= 1;
                }
                this.Sort(new FormAreaCollection(SortDirection.Ascending.ToString(), "AreaRank"));
            }
        }
        #endregion
        

    }
}
