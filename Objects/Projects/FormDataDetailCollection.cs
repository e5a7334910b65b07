/*
 * Compares two FormDataDetail items for sorting by one named column in one direction, both given
 * to the constructor as strings. Compare first tests the direction text, then switches on the
 * column name: code, label and user-name columns go through a case-insensitive invariant string
 * comparison, integer sequence columns and date columns through CompareTo. The two branches list
 * the same columns and differ only in which argument is read first, so each case returns the
 * negated sign of its twin in the other branch.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace Objects
{
    namespace Projects
    {
        public class FormDataDetailCollection : System.Collections.Generic.IComparer<FormDataDetail>
        {
            private string _sortColumn;
            private string _sortDirection;

            /// <summary>
            /// Direction comes first and column second; both are read on every Compare call and
            /// never changed, so one instance stands for a single sort order.
            /// </summary>
            public FormDataDetailCollection(string sortDirection, string sortColumn)
            {
                _sortColumn = sortColumn;
                _sortDirection = sortDirection;
            }

            public int Compare(FormDataDetail x, FormDataDetail y)
            {
                int functionReturnValue = 0;
                // Only the exact, case-sensitive text "Ascending" enters this branch, where each
                // case reads y first; any other text, null included, goes to the second branch,
                // where each case reads x first.
                if (_sortDirection == System.Web.UI.WebControls.SortDirection.Ascending.ToString())
                {
                    // No default case: a column name not listed here, null included, leaves the
                    // result at 0, so every pair compares as equal.
                    switch (_sortColumn)
                    {
                        // Case and culture are ignored, so codes "p01" and "P01" compare as 0, and
                        // a null code sorts before any string.
                        case "ProjectCode":
                            functionReturnValue = string.Compare(y.ProjectCode, x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "PatientCode":
                            functionReturnValue = string.Compare(y.PatientCode, x.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "FormCode":
                            functionReturnValue = string.Compare(y.FormCode, x.FormCode, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        // The sequence is turned into text and parsed back to the same int before
                        // CompareTo; with y = 3 and x = 5 this gives 3.CompareTo(5), a negative
                        // result.
                        case "SequenceArea":
                            int vSequenceArea1 = y.SequenceArea;
                            functionReturnValue = int.Parse(vSequenceArea1.ToString()).CompareTo(x.SequenceArea);
                            break;
                        case "SequenceQuestion":
                            int vSequenceQuestion1 = y.SequenceQuestion;
                            functionReturnValue = int.Parse(vSequenceQuestion1.ToString()).CompareTo(x.SequenceQuestion);
                            break;
                        case "AreaRank":
                            // A detail has no area rank of its own: its rank in the area is its question sequence.
                            int vAreaRank1 = y.SequenceQuestion;
                            functionReturnValue = int.Parse(vAreaRank1.ToString()).CompareTo(x.SequenceQuestion);
                            break;
                        case "QuestionCode":
                            functionReturnValue = string.Compare(y.QuestionCode, x.QuestionCode, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "QuestionLabel":
                            functionReturnValue = string.Compare(y.QuestionLabel, x.QuestionLabel, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        // Orders by the label string itself, so two labels that differ only in
                        // letter case compare as equal.
                        case "EvolutionFlagLabel":
                            functionReturnValue = string.Compare(y.EvolutionFlagLabel, x.EvolutionFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "CreatedBy":
                            functionReturnValue = string.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        // y's date goes through ToString and DateTime.Parse under the current
                        // culture, and the parsed value is then compared with x's date as stored.
                        case "CreatedDate":
                            DateTime vCreatedDate1 = y.CreatedDate;
                            functionReturnValue = System.DateTime.Parse(vCreatedDate1.ToString()).CompareTo(x.CreatedDate);
                            break;
                        case "ModifiedBy":
                            functionReturnValue = string.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "ModifiedDate":
                            DateTime vModifiedDate1 = y.ModifiedDate;
                            functionReturnValue = System.DateTime.Parse(vModifiedDate1.ToString()).CompareTo(x.ModifiedDate);
                            break;
                        case "LastUpdate":
                            DateTime vLastUpdate1 = y.LastUpdate;
                            functionReturnValue = System.DateTime.Parse(vLastUpdate1.ToString()).CompareTo(x.LastUpdate);
                            break;
                    }
                }
                else
                {
                    // Same columns as the first branch with x read first; for example ProjectCode
                    // "A" against "B" gives a negative result, placing x ahead of y.
                    switch (_sortColumn)
                    {
                        case "ProjectCode":
                            functionReturnValue = string.Compare(x.ProjectCode, y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "PatientCode":
                            functionReturnValue = string.Compare(x.PatientCode, y.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "FormCode":
                            functionReturnValue = string.Compare(x.FormCode, y.FormCode, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        // With x.SequenceArea = 2 and y.SequenceArea = 10 the result is
                        // 2.CompareTo(10), negative, so numeric order holds where comparing the
                        // numbers as text would put "10" before "2".
                        case "SequenceArea":
                            int vSequenceArea2 = x.SequenceArea;
                            functionReturnValue = int.Parse(vSequenceArea2.ToString()).CompareTo(y.SequenceArea);
                            break;
                        case "SequenceQuestion":
                            int vSequenceQuestion2 = x.SequenceQuestion;
                            functionReturnValue = int.Parse(vSequenceQuestion2.ToString()).CompareTo(y.SequenceQuestion);
                            break;
                        // AreaRank reads SequenceQuestion in this branch too, so it orders exactly
                        // like the SequenceQuestion case.
                        case "AreaRank":
                            int vAreaRank2 = x.SequenceQuestion;
                            functionReturnValue = int.Parse(vAreaRank2.ToString()).CompareTo(y.SequenceQuestion);
                            break;
                        case "QuestionCode":
                            functionReturnValue = string.Compare(x.QuestionCode, y.QuestionCode, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "QuestionLabel":
                            functionReturnValue = string.Compare(x.QuestionLabel, y.QuestionLabel, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "EvolutionFlagLabel":
                            functionReturnValue = string.Compare(x.EvolutionFlagLabel, y.EvolutionFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "CreatedBy":
                            functionReturnValue = string.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        // Equal dates return 0, and an unstable sort such as List<T>.Sort may then
                        // reorder the tied items.
                        case "CreatedDate":
                            DateTime vCreatedDate2 = x.CreatedDate;
                            functionReturnValue = System.DateTime.Parse(vCreatedDate2.ToString()).CompareTo(y.CreatedDate);
                            break;
                        case "ModifiedBy":
                            functionReturnValue = string.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                            break;
                        case "ModifiedDate":
                            DateTime vModifiedDate2 = x.ModifiedDate;
                            functionReturnValue = System.DateTime.Parse(vModifiedDate2.ToString()).CompareTo(y.ModifiedDate);
                            break;
                        case "LastUpdate":
                            DateTime vLastUpdate2 = x.LastUpdate;
                            functionReturnValue = System.DateTime.Parse(vLastUpdate2.ToString()).CompareTo(y.LastUpdate);
                            break;
                    }
                }
                // Following the IComparer contract, a negative value places x before y, a positive
                // one after, and 0 marks them equal.
                return functionReturnValue;
            }
        }
    }
}
