/*
 * Turns DataSets returned by the project provider into question, answer-choice, form-header and
 * form-area objects, and passes those objects' fields back to the provider for inserts, updates
 * and deletes. Each read method follows one pattern: create an empty DataSet, let
 * ProjectProvider.Instance fill it for a mode string, read the first table row by row, turn coded
 * fields into labels through CommunManager for a language or culture name, then clear and dispose
 * the DataSet. The count methods read a single Count column and map the text "0" to false. The two
 * free-list methods skip the provider: they run a caller-supplied SQL text through SqlHelper and
 * reshape the first one or two columns of its result into a choice-shaped DataTable. QuestionsList
 * is the only method that nests data, linking choices to their questions through a DataRelation
 * when the provider returns two tables.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using Objects;
using Objects.Projects;
using Privetec.Providers;
using System.Data;
using System.Web;
using System.Data.SqlClient;
using System.Configuration;
using System.Data.Sql;
using System.Web.Security;

namespace BLL
{
    /// <summary>
    /// Summary description for ProjectManager
    /// </summary>
    public partial class ProjectManager
    {
        #region Question

        /// <summary>
        /// Liste des question d'un projet d'étude
        /// </summary>
        /// <param name="mode">SEARCH</param>
        /// <param name="projectCode">Code du projet</param>
        /// <param name="langue">Nom du profil Culture</param>
        public static List<Question> QuestionsList(string mode, string projectCode, string langue)
        {
            // Builds one Question per row of the first table, attaches that question's answer
            // choices when a second table is present, and returns the list sorted through a
            // QuestionCollection comparer. When the provider returns no table the loop is skipped
            // and an empty list is returned.
            List<Question> QuestionsList = new List<Question>();

            // Set only when the provider returns exactly two tables. It guards every later
            // GetChildRows call, because that call needs the "Choice" relation to exist.
            bool has_choice = false;
            DataSet MyList = new DataSet();
            DataRow[] RowsList;

            // The DataSet returned by the provider, which need not be the one passed in, is the
            // one read from here on.
            MyList = ProjectProvider.Instance.QuestionsList(mode, MyList, projectCode);

            // définition de la relation
            if (MyList.Tables.Count == 2)
            {
                has_choice = true;
                // Links each question row in table 0 to its choice rows in table 1 by
                // QuestionCode. The final false means no unique or foreign-key constraints are
                // created, so duplicate question codes or choices with no matching question do not
                // raise; orphan choices are simply never reached. With three or more tables no
                // relation is added and no choices are read at all.
                MyList.Relations.Add("Choice", MyList.Tables[0].Columns["QuestionCode"], MyList.Tables[1].Columns["QuestionCode"], false);
            }

            if (MyList.Tables.Count > 0)
            {
                // Every column name read below must exist in table 0, since the DataRow string
                // indexer throws ArgumentException for an unknown column.
                foreach (DataRow dr in MyList.Tables[0].Rows)
                {
                    // A fresh Question per row, so no value carries over from the previous row;
                    // any field not set below keeps the initial value of a new Question.
                    Question objQuestion = new Question();

                    // ToString on a DBNull cell gives an empty string, so absent codes become ""
                    // rather than null, and the label lookups below receive "".
                    objQuestion.ProjectCode = dr["ProjectCode"].ToString();
                    objQuestion.QuestionCode = dr["QuestionCode"].ToString();
                    objQuestion.QuestionLabel = dr["QuestionLabel"].ToString();
                    objQuestion.QuestionRequest = dr["QuestionRequest"].ToString();
                    objQuestion.ResponseTypeCode = dr["ResponseTypeCode"].ToString();
                    objQuestion.QuestionNatureCode = dr["QuestionNatureCode"].ToString();
                    objQuestion.SelectedCode = dr["SelectedCode"].ToString();
                    objQuestion.DefaultSelectedCode = dr["DefaultSelectedCode"].ToString();
                    objQuestion.QuestionDispositionCode = dr["QuestionDispositionCode"].ToString();
                    objQuestion.QuestionTypeCode = dr["QuestionTypeCode"].ToString();
                    objQuestion.AssociatedTreatmentCode = dr["AssociatedTreatmentCode"].ToString();
                    objQuestion.RequiredResponseCode = dr["RequiredResponseCode"].ToString();
                    // Only the exact string "1" counts as a required response; "0", "", "true" or
                    // anything else takes the false label. Unlike the other labels, this one is
                    // looked up with the culture stored in the current user's profile, not the
                    // langue argument, so the method needs HttpContext.Current and its Profile to
                    // be available.
                    if (objQuestion.RequiredResponseCode == "1")
                    {
                        objQuestion.RequiredResponseLabel = CommunManager.ReferencesGet("KeyCode", "true", "ACTIFINACTIF", HttpContext.Current.Profile["Culture"].ToString()).Label;
                    }
                    else
                    {
                        objQuestion.RequiredResponseLabel = CommunManager.ReferencesGet("KeyCode", "false", "ACTIFINACTIF", HttpContext.Current.Profile["Culture"].ToString()).Label;
                    }

                    // A DBNull or empty value leaves DisplayedResponseNumber as a new Question has
                    // it. A non-numeric value such as "3a" makes Convert.ToInt32 throw
                    // FormatException and stops the whole list.
                    if (!string.IsNullOrEmpty(dr["DisplayedResponseNumber"].ToString()))
                    {
                        objQuestion.DisplayedResponseNumber = Convert.ToInt32(dr["DisplayedResponseNumber"].ToString());
                    }
                    // Project code "00" gets an empty label; any other code, for example "P12", is
                    // shown as its own label "P12".
                    if (objQuestion.ProjectCode != "00")
                    {
                        objQuestion.ProjectLabel = objQuestion.ProjectCode;
                    }
                    else
                    {
                        objQuestion.ProjectLabel = "";
                    }
                    // Each coded field is turned into a display label by looking up its code in a
                    // named reference category (RESPONSETYPE, QUESTIONNATURE, QUESTIONDISPOSITION,
                    // QUESTIONTYPE, ASSOCIATEDTREAT) for the langue passed in.
                    objQuestion.ResponseTypeLabel = CommunManager.ReferencesGetLabel("KeyCode", objQuestion.ResponseTypeCode, "RESPONSETYPE", langue);
                    objQuestion.QuestionNatureLabel = CommunManager.ReferencesGetLabel("KeyCode", objQuestion.QuestionNatureCode, "QUESTIONNATURE", langue);
                    objQuestion.QuestionDispositionLabel = CommunManager.ReferencesGetLabel("KeyCode", objQuestion.QuestionDispositionCode, "QUESTIONDISPOSITION", langue);
                    objQuestion.QuestionTypeLabel = CommunManager.ReferencesGetLabel("KeyCode", objQuestion.QuestionTypeCode, "QUESTIONTYPE", langue);
                    objQuestion.AssociatedTreatmentLabel = CommunManager.ReferencesGetLabel("KeyCode", objQuestion.AssociatedTreatmentCode, "ASSOCIATEDTREAT", langue);

                    // A null creation date is replaced with the current server time, so the
                    // returned object always carries a date and a missing value reads as the
                    // moment of the query.
                    if (dr["CreatedDate"] != System.DBNull.Value)
                    {
                        objQuestion.CreatedDate = System.Convert.ToDateTime(dr["CreatedDate"]);
                    }
                    else
                    {
                        objQuestion.CreatedDate = System.DateTime.Now;
                    }
                    objQuestion.CreatedBy = dr["CreatedBy"].ToString();

                    // Same rule as CreatedDate: a DBNull modification date becomes DateTime.Now.
                    if (dr["ModifiedDate"] != System.DBNull.Value)
                    {
                        objQuestion.ModifiedDate = System.Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    else
                    {
                        objQuestion.ModifiedDate = System.DateTime.Now;
                    }
                    objQuestion.ModifiedBy = dr["ModifiedBy"].ToString();

                    // For questions LastUpdate is checked only against DBNull; the choice rows
                    // below also treat an empty string as missing.
                    if (dr["LastUpdate"] != System.DBNull.Value)
                    {
                        objQuestion.LastUpdate = System.Convert.ToDateTime(dr["LastUpdate"]);
                    }
                    else
                    {
                        objQuestion.LastUpdate = System.DateTime.Now;
                    }

                    // récupère les modalité de reponse
                    if (has_choice)
                    {
                        // Returns the rows of table 1 whose QuestionCode equals this row's; a
                        // question with no choices gets an empty array and nothing is added to it.
                        RowsList = dr.GetChildRows("Choice");
                        foreach (DataRow ChoiceRow in RowsList)
                        {
                            // A new choice per child row, filled with the same column names as
                            // QuestionChoicesGet reads.
                            FormDataChoice objFormDataChoice = new FormDataChoice();
                            objFormDataChoice.QuestionCode = ChoiceRow["QuestionCode"].ToString();
                            // A null or empty sequence leaves SequenceChoice at its initial value;
                            // a non-numeric one throws FormatException.
                            if (!string.IsNullOrEmpty(ChoiceRow["SequenceChoice"].ToString()))
                            {
                                objFormDataChoice.SequenceChoice = Convert.ToInt32(ChoiceRow["SequenceChoice"].ToString());
                            }
                            objFormDataChoice.ChoiceCode = ChoiceRow["ChoiceCode"].ToString();
                            objFormDataChoice.PrecisionFlagCode = ChoiceRow["PrecisionFlagCode"].ToString();
                            objFormDataChoice.PrecisionLabel = ChoiceRow["PrecisionLabel"].ToString();
                            objFormDataChoice.ChoiceLabel = ChoiceRow["ChoiceLabel"].ToString();
                            objFormDataChoice.AnalysisLinksCode = ChoiceRow["AnalysisLinksCode"].ToString();
                            objFormDataChoice.UserAnalysisCode = ChoiceRow["UserAnalysisCode"].ToString();
                            objFormDataChoice.DefaultPrecisionValue = ChoiceRow["DefaultPrecisionValue"].ToString();
                            objFormDataChoice.DefaultValue = ChoiceRow["DefaultValue"].ToString();
                            // Choice labels come from the OUINON, ANALYSISLINK and
                            // USERANALYSISLINK reference categories in the langue passed in.
                            objFormDataChoice.PrecisionFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objFormDataChoice.PrecisionFlagCode, "OUINON", langue);
                            objFormDataChoice.AnalysisLinksLabel = CommunManager.ReferencesGetLabel("KeyCode", objFormDataChoice.AnalysisLinksCode, "ANALYSISLINK", langue);
                            objFormDataChoice.UserAnalysisLabel = CommunManager.ReferencesGetLabel("KeyCode", objFormDataChoice.UserAnalysisCode, "USERANALYSISLINK", langue);

                            // Missing choice dates fall back to DateTime.Now, as for the question
                            // itself.
                            if (ChoiceRow["CreatedDate"] != System.DBNull.Value)
                            {
                                objFormDataChoice.CreatedDate = System.Convert.ToDateTime(ChoiceRow["CreatedDate"]);
                            }
                            else
                            {
                                objFormDataChoice.CreatedDate = System.DateTime.Now;
                            }
                            objFormDataChoice.CreatedBy = ChoiceRow["CreatedBy"].ToString();

                            if (ChoiceRow["ModifiedDate"] != System.DBNull.Value)
                            {
                                objFormDataChoice.ModifiedDate = System.Convert.ToDateTime(ChoiceRow["ModifiedDate"]);
                            }
                            else
                            {
                                objFormDataChoice.ModifiedDate = System.DateTime.Now;
                            }
                            objFormDataChoice.ModifiedBy = ChoiceRow["ModifiedBy"].ToString();

                            // Besides DBNull, an empty string also falls back to DateTime.Now
                            // here; a value that is neither empty nor a parsable date makes
                            // Convert.ToDateTime throw FormatException.
                            if (ChoiceRow["LastUpdate"] != System.DBNull.Value && !string.IsNullOrEmpty(ChoiceRow["LastUpdate"].ToString()))
                            {
                                objFormDataChoice.LastUpdate = System.Convert.ToDateTime(ChoiceRow["LastUpdate"]);
                            }
                            else
                            {
                                objFormDataChoice.LastUpdate = System.DateTime.Now;
                            }
                            // The choice is appended to the question object itself, which holds
                            // the question's choices.
                            objQuestion.Add(objFormDataChoice);
                        }
                    }

                    // Nature code "2" triggers ExecuteFreeRequest only after the question's fields
                    // and choices are filled, so that call sees the fully populated object.
                    if (objQuestion.QuestionNatureCode == "2")
                    {
                        objQuestion.ExecuteFreeRequest();
                    }

                    QuestionsList.Add(objQuestion);
                }
            }
            // All values have already been copied into Question objects, so the DataSet is cleared
            // and disposed before sorting; nothing below reads from it.
            MyList.Clear();
            MyList.Dispose();

            // The finished list is sorted with a QuestionCollection comparer given "desc" and
            // "QuestionCode". List.Sort is not stable, so questions that compare equal may come
            // back in any relative order.
            QuestionsList.Sort(new QuestionCollection("desc", "QuestionCode"));

            return QuestionsList;
        }

        /// <summary>
        /// Contrôle l'existance d'une question
        /// </summary>
        /// <param name="mode">VALID</param>
        /// <param name="questionCode">Code de la question</param>
        /// <param name="questionLabel">Label de la question</param>
        public static bool QuestionsCount(string mode, string questionCode, string questionLabel)
        {
            // Returns true when the provider's first table reports a non-zero Count, and false
            // when it reports "0" or when no table comes back.
            DataSet MyList = new DataSet();
            bool Exists = false;

            MyList = Privetec.Providers.ProjectProvider.Instance.QuestionsCount(mode, MyList, questionCode, questionLabel);

            // When a table is present it must hold at least one row, because Rows[0] on an empty
            // table throws IndexOutOfRangeException.
            if (MyList.Tables.Count != 0)
            {
                DataRow dr = MyList.Tables[0].Rows[0];
                // The test is on text, so only the exact string "0" means absent. A count of "3"
                // gives true, and so does a DBNull count, whose ToString is "".
                if (dr["Count"].ToString() == "0")
                {
                    Exists = false;
                }
                else
                {
                    Exists = true;
                }
            }

            return Exists;

        }

        #endregion

        #region QuestionChoice

        /// <summary>
        /// Supprime un modalité d'une question
        /// </summary>
        /// <param name="mode">DELETE</param>
        /// <param name="objQuestionChoice">Objet QuestionChoice</param>
        public static void QuestionChoicesDelete(string mode, QuestionChoice objQuestionChoice)
        {
            // Only QuestionCode and ChoiceCode reach the provider; every other field of the
            // QuestionChoice is ignored for a delete.
            ProjectProvider.Instance.QuestionChoicesDelete(mode, objQuestionChoice.QuestionCode, objQuestionChoice.ChoiceCode);
        }

        /// <summary>
        /// Enregistre une modalité pour une question
        /// </summary>
        /// <param name="mode">INSERT</param>
        /// <param name="objQuestionChoice">Objet QuestionChoice</param>
        public static void QuestionChoicesInsert(string mode, QuestionChoice objQuestionChoice)
        {
            // Passes every field, creation date and author included, in the provider's parameter
            // order. Values are sent exactly as set on the object; no defaults or timestamps are
            // filled in here.
            Privetec.Providers.ProjectProvider.Instance.QuestionChoicesInsert(mode,
                objQuestionChoice.QuestionCode,
                objQuestionChoice.SequenceChoice,
                objQuestionChoice.ChoiceCode,
                objQuestionChoice.ChoiceLabel,
                objQuestionChoice.PrecisionFlagCode,
                objQuestionChoice.PrecisionLabel,
                objQuestionChoice.DefaultValue,
                objQuestionChoice.DefaultPrecisionValue,
                objQuestionChoice.AnalysisLinksCode,
                objQuestionChoice.UserAnalysisCode,
                objQuestionChoice.CreatedDate,
                objQuestionChoice.CreatedBy,
                objQuestionChoice.ModifiedDate,
                objQuestionChoice.ModifiedBy,
                objQuestionChoice.LastUpdate);
        }

        /// <summary>
        /// Mettre à jour une modalité
        /// </summary>
        /// <param name="mode">UPDATE</param>
        /// <param name="objQuestionChoice">Objet QuestionChoice</param>
        public static void QuestionChoicesUpadte(string mode, QuestionChoice objQuestionChoice)
        {
            // Same field order as the insert but without CreatedDate and CreatedBy, so an update
            // cannot change who created the choice or when.
            ProjectProvider.Instance.QuestionChoicesUpdate(mode,
                objQuestionChoice.QuestionCode,
                objQuestionChoice.SequenceChoice,
                objQuestionChoice.ChoiceCode,
                objQuestionChoice.ChoiceLabel,
                objQuestionChoice.PrecisionFlagCode,
                objQuestionChoice.PrecisionLabel,
                objQuestionChoice.DefaultValue,
                objQuestionChoice.DefaultPrecisionValue,
                objQuestionChoice.AnalysisLinksCode,
                objQuestionChoice.UserAnalysisCode,
                objQuestionChoice.ModifiedDate,
                objQuestionChoice.ModifiedBy,
                objQuestionChoice.LastUpdate);
        }

        /// <summary>
        /// Retourne les données caractérisant une modalité de réponse
        /// </summary>
        /// <param name="mode">HEADER</param>
        /// <param name="questionCode">Code de la question</param>
        /// <param name="choiceCode">Code la modalité de reponse</param>
        /// <param name="langue">Nom du profil culture de l'utilisateur</param>
        public static QuestionChoice QuestionChoicesGet(string mode, string questionCode, string choiceCode, string langue)
        {
            //Création de l'objet de retour
            QuestionChoice MyObjQuestionChoice = new QuestionChoice();
            // The QuestionChoice above is returned unchanged, with only its initial values, when
            // the provider gives no table or no rows.
            DataSet MyList = new DataSet();

            MyList = ProjectProvider.Instance.QuestionChoicesGet(mode, MyList, questionCode, choiceCode);

            if (MyList.Tables.Count > 0)
            {
                // Each row overwrites the same object, so when several rows come back the last one
                // wins; for example two rows with ChoiceLabel "Yes" then "No" return "No".
                foreach (DataRow dr in MyList.Tables[0].Rows)
                {
                    MyObjQuestionChoice.QuestionCode = dr["QuestionCode"].ToString();
                    if (!string.IsNullOrEmpty(dr["SequenceChoice"].ToString()))
                    {
                        MyObjQuestionChoice.SequenceChoice = Convert.ToInt32(dr["SequenceChoice"].ToString());
                    }
                    MyObjQuestionChoice.ChoiceCode = dr["ChoiceCode"].ToString();
                    MyObjQuestionChoice.PrecisionFlagCode = dr["PrecisionFlagCode"].ToString();
                    MyObjQuestionChoice.PrecisionLabel = dr["PrecisionLabel"].ToString();
                    MyObjQuestionChoice.ChoiceLabel = dr["ChoiceLabel"].ToString();
                    MyObjQuestionChoice.AnalysisLinksCode = dr["AnalysisLinksCode"].ToString();
                    MyObjQuestionChoice.UserAnalysisCode = dr["UserAnalysisCode"].ToString();
                    MyObjQuestionChoice.DefaultPrecisionValue = dr["DefaultPrecisionValue"].ToString();
                    MyObjQuestionChoice.DefaultValue = dr["DefaultValue"].ToString();
                    MyObjQuestionChoice.PrecisionFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", MyObjQuestionChoice.PrecisionFlagCode, "OUINON", langue);
                    MyObjQuestionChoice.AnalysisLinksLabel = CommunManager.ReferencesGetLabel("KeyCode", MyObjQuestionChoice.AnalysisLinksCode, "ANALYSISLINK", langue);
                    MyObjQuestionChoice.UserAnalysisLabel = CommunManager.ReferencesGetLabel("KeyCode", MyObjQuestionChoice.UserAnalysisCode, "USERANALYSISLINK", langue);

                    // Missing dates fall back to DateTime.Now, matching the choice handling in
                    // QuestionsList.
                    if (dr["CreatedDate"] != System.DBNull.Value)
                    {
                        MyObjQuestionChoice.CreatedDate = System.Convert.ToDateTime(dr["CreatedDate"]);
                    }
                    else
                    {
                        MyObjQuestionChoice.CreatedDate = System.DateTime.Now;
                    }
                    MyObjQuestionChoice.CreatedBy = dr["CreatedBy"].ToString();

                    if (dr["ModifiedDate"] != System.DBNull.Value)
                    {
                        MyObjQuestionChoice.ModifiedDate = System.Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    else
                    {
                        MyObjQuestionChoice.ModifiedDate = System.DateTime.Now;
                    }
                    MyObjQuestionChoice.ModifiedBy = dr["ModifiedBy"].ToString();

                    // LastUpdate also treats an empty string as missing before converting.
                    if (dr["LastUpdate"] != System.DBNull.Value && !string.IsNullOrEmpty(dr["LastUpdate"].ToString()))
                    {
                        MyObjQuestionChoice.LastUpdate = System.Convert.ToDateTime(dr["LastUpdate"]);
                    }
                    else
                    {
                        MyObjQuestionChoice.LastUpdate = System.DateTime.Now;
                    }

                }
            }



            // The returned object holds copied values only, so the DataSet is released before
            // returning.
            MyList.Clear();
            MyList.Dispose();

            return MyObjQuestionChoice;
        }

        /// <summary>
        /// Retourne toutes les modalité d'une question
        /// </summary>
        /// <param name="mode">SEARCH</param>
        /// <param name="questionCode">Code de la question</param>
        /// <param name="langue">Nom du profil culture de l'utilisateur</param>
        public static List<QuestionChoice> QuestionChoicesList(string mode, string questionCode, string langue)
        {
            //Liste de gestion des questions des projets d'étude
            List<QuestionChoice> MyQuestionChoicesList = new List<QuestionChoice>();
            //Array de gestion des données
            DataSet MyList = new DataSet();

            // Same provider call as the DataTable overload below, but each row becomes a
            // QuestionChoice with labels resolved in the langue given and missing dates filled in.
            MyList = ProjectProvider.Instance.QuestionChoicesList(mode, MyList, questionCode);

            if (MyList.Tables.Count > 0)
            {
                // Rows keep the order the provider returns them in; unlike QuestionsList, no sort
                // is applied.
                foreach (DataRow dr in MyList.Tables[0].Rows)
                {
                    QuestionChoice MyQuestionChoice = new QuestionChoice();

                    MyQuestionChoice.QuestionCode = dr["QuestionCode"].ToString();
                    // A null or empty sequence leaves SequenceChoice unset; a non-numeric one
                    // throws FormatException.
                    if (!string.IsNullOrEmpty(dr["SequenceChoice"].ToString()))
                    {
                        MyQuestionChoice.SequenceChoice = Convert.ToInt32(dr["SequenceChoice"].ToString());
                    }
                    MyQuestionChoice.ChoiceCode = dr["ChoiceCode"].ToString();
                    MyQuestionChoice.PrecisionFlagCode = dr["PrecisionFlagCode"].ToString();
                    MyQuestionChoice.PrecisionLabel = dr["PrecisionLabel"].ToString();
                    MyQuestionChoice.ChoiceLabel = dr["ChoiceLabel"].ToString();
                    MyQuestionChoice.AnalysisLinksCode = dr["AnalysisLinksCode"].ToString();
                    MyQuestionChoice.UserAnalysisCode = dr["UserAnalysisCode"].ToString();
                    MyQuestionChoice.DefaultPrecisionValue = dr["DefaultPrecisionValue"].ToString();
                    MyQuestionChoice.DefaultValue = dr["DefaultValue"].ToString();
                    MyQuestionChoice.PrecisionFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", MyQuestionChoice.PrecisionFlagCode, "OUINON", langue);
                    MyQuestionChoice.AnalysisLinksLabel = CommunManager.ReferencesGetLabel("KeyCode", MyQuestionChoice.AnalysisLinksCode, "ANALYSISLINK", langue);
                    MyQuestionChoice.UserAnalysisLabel = CommunManager.ReferencesGetLabel("KeyCode", MyQuestionChoice.UserAnalysisCode, "USERANALYSISLINK", langue);

                    // Date rules match QuestionChoicesGet: DBNull becomes DateTime.Now, and
                    // LastUpdate also treats "" as missing.
                    if (dr["CreatedDate"] != System.DBNull.Value)
                    {
                        MyQuestionChoice.CreatedDate = System.Convert.ToDateTime(dr["CreatedDate"]);
                    }
                    else
                    {
                        MyQuestionChoice.CreatedDate = System.DateTime.Now;
                    }
                    MyQuestionChoice.CreatedBy = dr["CreatedBy"].ToString();

                    if (dr["ModifiedDate"] != System.DBNull.Value)
                    {
                        MyQuestionChoice.ModifiedDate = System.Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    else
                    {
                        MyQuestionChoice.ModifiedDate = System.DateTime.Now;
                    }
                    MyQuestionChoice.ModifiedBy = dr["ModifiedBy"].ToString();

                    if (dr["LastUpdate"] != System.DBNull.Value && !string.IsNullOrEmpty(dr["LastUpdate"].ToString()))
                    {
                        MyQuestionChoice.LastUpdate = System.Convert.ToDateTime(dr["LastUpdate"]);
                    }
                    else
                    {
                        MyQuestionChoice.LastUpdate = System.DateTime.Now;
                    }

                    MyQuestionChoicesList.Add(MyQuestionChoice);
                }
            }

            // Every row has been copied into a QuestionChoice, so the DataSet is released before
            // the list is returned.
            MyList.Clear();
            MyList.Dispose();

            return MyQuestionChoicesList;
        }

        /// <summary>
        /// Returns the raw first table with the provider's own column names and types, without
        /// label lookups or date defaults; an empty table with no columns comes back when the
        /// provider returns no table.
        /// </summary>
        public static DataTable QuestionChoicesList(string mode, string questionCode)
        {
            DataSet ds = new DataSet();
            DataTable dt = new DataTable();

            ds = ProjectProvider.Instance.QuestionChoicesList(mode, ds, questionCode);

            if (ds.Tables.Count > 0)
            {
                // Merging into the empty table copies both schema and rows, so the returned table
                // keeps its data after the DataSet goes out of scope.
                dt.Merge(ds.Tables[0]); // Copies the info one is the first table of the dataset
            }

            return dt;
        }

        /// <summary>
        /// Retourne une liste de modalités pour un questionnaire libre
        /// </summary>
        /// <param name="request">Résquête SQL à exécuter</param>
        /// <param name="questionCode">Code de la question</param>
        /// <param name="langue">Nom du profil culture de l'utilisateur</param>
        public static DataTable QuestionChoicesFreeList(string request, string questionCode, string langue)
        {

            //Create Data Table
            DataTable dtFreeResponseList = new DataTable();
            // Fixed column set matching the choice fields. Columns added without a type hold
            // strings; only the three date columns are typed DateTime.
            dtFreeResponseList.Columns.Add("ChoiceCode");
            dtFreeResponseList.Columns.Add("ChoiceLabel");
            dtFreeResponseList.Columns.Add("QuestionCode");
            dtFreeResponseList.Columns.Add("SequenceChoice");
            dtFreeResponseList.Columns.Add("PrecisionFlagCode");
            dtFreeResponseList.Columns.Add("Precision");
            dtFreeResponseList.Columns.Add("PrecisionValue");
            dtFreeResponseList.Columns.Add("PrecisionLabel");
            dtFreeResponseList.Columns.Add("AnalysisLinksCode");
            dtFreeResponseList.Columns.Add("UserAnalysisCode");
            dtFreeResponseList.Columns.Add("DefaultValue");
            dtFreeResponseList.Columns.Add("DefaultPrecisionValue");
            dtFreeResponseList.Columns.Add("CreatedDate", typeof(DateTime));
            dtFreeResponseList.Columns.Add("ModifiedDate", typeof(DateTime));
            dtFreeResponseList.Columns.Add("LastUpdate", typeof(DateTime));
            dtFreeResponseList.Columns.Add("CreatedBy");
            dtFreeResponseList.Columns.Add("ModifiedBy");

            // The connection string is read from configuration by name; if that entry is absent
            // the indexer returns null and ToString throws NullReferenceException.
            string DBConnectionString = ConfigurationManager.ConnectionStrings["BELVONIAConnection"].ToString();
            // The request text is executed unchanged as CommandType.Text. Only the first result
            // table is read, so the query must return at least one table or Tables[0] throws.
            DataSet MyDataSet = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(DBConnectionString, CommandType.Text, request);

            DataRow drFreeResponse;
            foreach (DataRow dr in MyDataSet.Tables[0].Rows)
            {
                drFreeResponse = dtFreeResponseList.NewRow();
                // Every row carries the questionCode argument; the remaining choice fields get
                // empty strings and the three dates the current time.
                drFreeResponse["QuestionCode"] = questionCode;
                drFreeResponse["SequenceChoice"] = "";
                drFreeResponse["PrecisionLabel"] = "";
                drFreeResponse["PrecisionFlagCode"] = "";
                drFreeResponse["AnalysisLinksCode"] = "";
                drFreeResponse["UserAnalysisCode"] = "";
                drFreeResponse["DefaultValue"] = "";
                drFreeResponse["DefaultPrecisionValue"] = "";
                // Precision is a text column, so it holds the string "False".
                drFreeResponse["Precision"] = false.ToString();
                drFreeResponse["PrecisionValue"] = "";
                drFreeResponse["CreatedDate"] = DateTime.Now;
                drFreeResponse["ModifiedDate"] = DateTime.Now;
                drFreeResponse["LastUpdate"] = DateTime.Now;
                drFreeResponse["CreatedBy"] = "";
                drFreeResponse["ModifiedBy"] = "";

                // Only column position matters, not column names: one column gives the code with
                // an empty label, two or more give the code from column 0 and the label from
                // column 1, and further columns are ignored. For example a query returning (Id,
                // Name, Extra) yields ChoiceCode = Id and ChoiceLabel = Name.
                if (dr.Table.Columns.Count == 1)
                {
                    drFreeResponse["ChoiceCode"] = dr[0];
                    drFreeResponse["ChoiceLabel"] = "";
                }
                else if (dr.Table.Columns.Count >= 2)
                {
                    drFreeResponse["ChoiceCode"] = dr[0];
                    drFreeResponse["ChoiceLabel"] = dr[1];
                }
                else
                {
                    // Reached only for a result table with no columns; each row then gets an empty
                    // code and label.
                    drFreeResponse["ChoiceCode"] = "";
                    drFreeResponse["ChoiceLabel"] = "";
                }

                dtFreeResponseList.Rows.Add(drFreeResponse);
            }



            return dtFreeResponseList;

        }

        /// <summary>
        /// Retourne une liste de modalités pour un questionnaire libre
        /// </summary>
        /// <param name="request">Résquête SQL</param>
        /// <param name="langue">Nom du profil culture de l'utilisateur</param>
        public static DataTable QuestionChoicesFreeList(string request, string langue)
        {

            //Create Data Table
            DataTable dtFreeResponseList = new DataTable();

            // Builds nearly the same table as the three-argument overload but with no
            // PrecisionFlagCode column, and sets QuestionCode to "" because no question is given.
            // The table is newly created, so each Contains check finds its column absent and every
            // listed column is added.
            if (!dtFreeResponseList.Columns.Contains("ChoiceCode"))
            {
                dtFreeResponseList.Columns.Add("ChoiceCode");
            }

            if (!dtFreeResponseList.Columns.Contains("ChoiceLabel"))
            {
                dtFreeResponseList.Columns.Add("ChoiceLabel");
            }

            if (!dtFreeResponseList.Columns.Contains("QuestionCode"))
            {
                dtFreeResponseList.Columns.Add("QuestionCode");
            }

            if (!dtFreeResponseList.Columns.Contains("SequenceChoice"))
            {
                dtFreeResponseList.Columns.Add("SequenceChoice");
            }

            if (!dtFreeResponseList.Columns.Contains("Precision"))
            {
                dtFreeResponseList.Columns.Add("Precision");
            }

            if (!dtFreeResponseList.Columns.Contains("PrecisionValue"))
            {
                dtFreeResponseList.Columns.Add("PrecisionValue");
            }

            if (!dtFreeResponseList.Columns.Contains("PrecisionLabel"))
            {
                dtFreeResponseList.Columns.Add("PrecisionLabel");
            }

            if (!dtFreeResponseList.Columns.Contains("AnalysisLinksCode"))
            {
                dtFreeResponseList.Columns.Add("AnalysisLinksCode");
            }

            if (!dtFreeResponseList.Columns.Contains("UserAnalysisCode"))
            {
                dtFreeResponseList.Columns.Add("UserAnalysisCode");
            }

            if (!dtFreeResponseList.Columns.Contains("DefaultValue"))
            {
                dtFreeResponseList.Columns.Add("DefaultValue");
            }

            if (!dtFreeResponseList.Columns.Contains("DefaultPrecisionValue"))
            {
                dtFreeResponseList.Columns.Add("DefaultPrecisionValue");
            }

            if (!dtFreeResponseList.Columns.Contains("CreatedDate"))
            {
                // As in the other overload, only the three date columns are typed DateTime; the
                // rest hold strings.
                dtFreeResponseList.Columns.Add("CreatedDate", typeof(DateTime));
            }

            if (!dtFreeResponseList.Columns.Contains("ModifiedDate"))
            {
                dtFreeResponseList.Columns.Add("ModifiedDate", typeof(DateTime));
            }

            if (!dtFreeResponseList.Columns.Contains("LastUpdate"))
            {
                dtFreeResponseList.Columns.Add("LastUpdate", typeof(DateTime));
            }

            if (!dtFreeResponseList.Columns.Contains("CreatedBy"))
            {
                dtFreeResponseList.Columns.Add("CreatedBy");
            }

            if (!dtFreeResponseList.Columns.Contains("ModifiedBy"))
            {
                dtFreeResponseList.Columns.Add("ModifiedBy");
            }

            // Same configuration lookup and raw execution as the other overload: the SQL text runs
            // unchanged and only Tables[0] is read.
            string DBConnectionString = ConfigurationManager.ConnectionStrings["BELVONIAConnection"].ToString();
            DataSet MyDataSet = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(DBConnectionString, CommandType.Text, request);

            DataRow drFreeResponse;
            foreach (DataRow dr in MyDataSet.Tables[0].Rows)
            {
                drFreeResponse = dtFreeResponseList.NewRow();

                // Defaults match the other overload except QuestionCode, which stays empty here.
                if (dtFreeResponseList.Columns.Contains("QuestionCode"))
                {
                    drFreeResponse["QuestionCode"] = "";
                }

                if (dtFreeResponseList.Columns.Contains("SequenceChoice"))
                {
                    drFreeResponse["SequenceChoice"] = "";
                }

                if (dtFreeResponseList.Columns.Contains("PrecisionLabel"))
                {
                    drFreeResponse["PrecisionLabel"] = "";
                }

                if (dtFreeResponseList.Columns.Contains("AnalysisLinksCode"))
                {
                    drFreeResponse["AnalysisLinksCode"] = "";
                }

                if (dtFreeResponseList.Columns.Contains("UserAnalysisCode"))
                {
                    drFreeResponse["UserAnalysisCode"] = "";
                }

                if (dtFreeResponseList.Columns.Contains("DefaultValue"))
                {
                    drFreeResponse["DefaultValue"] = "";
                }

                if (dtFreeResponseList.Columns.Contains("DefaultPrecisionValue"))
                {
                    drFreeResponse["DefaultPrecisionValue"] = "";
                }

                if (dtFreeResponseList.Columns.Contains("Precision"))
                {
                    // Precision again holds the text "False" rather than a boolean.
                    drFreeResponse["Precision"] = false.ToString();
                }

                if (dtFreeResponseList.Columns.Contains("PrecisionValue"))
                {
                    drFreeResponse["PrecisionValue"] = "";
                }

                if (dtFreeResponseList.Columns.Contains("CreatedDate"))
                {
                    // The three date columns are stamped with the current time for every row.
                    drFreeResponse["CreatedDate"] = DateTime.Now;
                }

                if (dtFreeResponseList.Columns.Contains("ModifiedDate"))
                {
                    drFreeResponse["ModifiedDate"] = DateTime.Now;
                }

                if (dtFreeResponseList.Columns.Contains("LastUpdate"))
                {
                    drFreeResponse["LastUpdate"] = DateTime.Now;
                }
                if (dtFreeResponseList.Columns.Contains("CreatedBy"))
                {
                    drFreeResponse["CreatedBy"] = "";
                }

                if (dtFreeResponseList.Columns.Contains("ModifiedBy"))
                {
                    drFreeResponse["ModifiedBy"] = "";
                }

                // Same positional mapping as the other overload: column 0 goes to ChoiceCode,
                // column 1 to ChoiceLabel when present, and a one-column result leaves the label
                // empty.
                if (dr.Table.Columns.Count == 1)
                {
                    if (dtFreeResponseList.Columns.Contains("ChoiceCode"))
                    {
                        drFreeResponse["ChoiceCode"] = dr[0];
                    }

                    if (dtFreeResponseList.Columns.Contains("ChoiceLabel"))
                    {
                        drFreeResponse["ChoiceLabel"] = "";
                    }
                }
                else if (dr.Table.Columns.Count >= 2)
                {
                    if (dtFreeResponseList.Columns.Contains("ChoiceCode"))
                    {
                        drFreeResponse["ChoiceCode"] = dr[0];
                    }

                    if (dtFreeResponseList.Columns.Contains("ChoiceLabel"))
                    {
                        drFreeResponse["ChoiceLabel"] = dr[1];
                    }
                }
                else
                {
                    if (dtFreeResponseList.Columns.Contains("ChoiceCode"))
                    {
                        drFreeResponse["ChoiceCode"] = "";
                    }

                    if (dtFreeResponseList.Columns.Contains("ChoiceLabel"))
                    {
                        drFreeResponse["ChoiceLabel"] = "";
                    }
                }

                // One output row per result row, in the order the query returns them.
                dtFreeResponseList.Rows.Add(drFreeResponse);
            }



            return dtFreeResponseList;

        }

        /// <summary>
        /// Contrôle l'existance d'une modalité en fonction d'une question et d'une modalité
        /// </summary>
        /// <param name="mode">COUNT</param>
        /// <param name="questionCode">Code de la question</param>
        /// <param name="choiceCode">Code la modalité de reponse</param>
        public static Boolean QuestionChoicesCount(string mode, string questionCode, string choiceCode)
        {
            // Same rule as QuestionsCount: "0" gives false, any other text (including DBNull as
            // "") gives true, no table gives false, and a first table with no rows throws on
            // Rows[0].
            DataSet MyList = new DataSet();
            Boolean Exists = false;

            MyList = ProjectProvider.Instance.QuestionChoicesCount(mode, MyList, questionCode, choiceCode);

            if (MyList.Tables.Count != 0)
            {
                DataRow dr = MyList.Tables[0].Rows[0];
                if (dr["Count"].ToString() == "0")
                {
                    Exists = false;
                }
                else
                {
                    Exists = true;
                }
            }

            return Exists;

        }

        #endregion

        #region FormHeader

        /// <summary>
        /// Retourne les données caractérisant un formulaire sommaire
        /// </summary>
        /// <param name="mode">HEADER</param>
        /// <param name="projectCode">Code du projet</param>
        /// <param name="formCode">Code du formulaire</param>
        public static FormHeader FormHeadersGet(string mode, string projectCode, string formCode, string culture)
        {
            //Création de l'objet de retour
            FormHeader MyObjFormHeader = new FormHeader();
            // An empty FormHeader is returned unchanged when the provider gives no table or no
            // rows.
            DataSet MyList = new DataSet();

            MyList = ProjectProvider.Instance.FormHeadersGet(mode, MyList, projectCode, formCode);

            if (MyList.Tables.Count > 0)
            {
                // Each row overwrites the same object, so with several rows the values of the last
                // one are returned.
                foreach (DataRow dr in MyList.Tables[0].Rows)
                {
                    MyObjFormHeader.ProjectCode = dr["ProjectCode"].ToString();
                    MyObjFormHeader.FormCode = dr["FormCode"].ToString();
                    MyObjFormHeader.FormLabel = dr["FormLabel"].ToString();
                    MyObjFormHeader.ReducedLabel = dr["ReducedLabel"].ToString();

                    // Unlike the choice methods, a DBNull date is not replaced: that field keeps
                    // whatever a new FormHeader holds. Each of the three dates is checked on its
                    // own.
                    if (dr["CreatedDate"] != System.DBNull.Value)
                    {
                        MyObjFormHeader.CreatedDate = System.Convert.ToDateTime(dr["CreatedDate"]);
                    }
                    if (dr["ModifiedDate"] != System.DBNull.Value)
                    {
                        MyObjFormHeader.ModifiedDate = System.Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    if (dr["LastUpdate"] != System.DBNull.Value)
                    {
                        MyObjFormHeader.LastUpdate = System.Convert.ToDateTime(dr["LastUpdate"]);
                    }

                    MyObjFormHeader.CreatedBy = dr["CreatedBy"].ToString();
                    MyObjFormHeader.ModifiedBy = dr["ModifiedBy"].ToString();
                }
            }

            // The header holds copied values only, so the DataSet is released before returning.
            MyList.Clear();
            MyList.Dispose();

            return MyObjFormHeader;
        }

        /// <summary>
        /// Retourne la liste des formulaires pour un projet
        /// </summary>
        /// <param name="mode">LIST</param>
        /// <param name="projectCode">Code du projet</param>
        /// <param name="formCode">Code du formulaire</param>
        public static List<FormHeader> FormHeadersList(string mode, string projectCode, string formCode, string culture)
        {
            DataSet MyList = new DataSet();

            // Any filtering by projectCode or formCode happens in the provider call; this method
            // keeps every row it receives, in the order received.
            MyList = ProjectProvider.Instance.FormHeadersList(mode, MyList, projectCode, formCode);

            List<FormHeader> MyList2 = new List<FormHeader>();

            if (MyList.Tables.Count > 0)
            {
                foreach (DataRow dr in MyList.Tables[0].Rows)
                {
                    FormHeader MyObjFormHeader = new FormHeader();
                    MyObjFormHeader.ProjectCode = dr["ProjectCode"].ToString();
                    MyObjFormHeader.FormCode = dr["FormCode"].ToString();
                    MyObjFormHeader.FormLabel = dr["FormLabel"].ToString();
                    MyObjFormHeader.ReducedLabel = dr["ReducedLabel"].ToString();

                    // Same DBNull rule as FormHeadersGet: null dates are left at the FormHeader's
                    // initial values, not set to the current time.
                    if (dr["CreatedDate"] != System.DBNull.Value)
                    {
                        MyObjFormHeader.CreatedDate = System.Convert.ToDateTime(dr["CreatedDate"]);
                    }
                    if (dr["ModifiedDate"] != System.DBNull.Value)
                    {
                        MyObjFormHeader.ModifiedDate = System.Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    if (dr["LastUpdate"] != System.DBNull.Value)
                    {
                        MyObjFormHeader.LastUpdate = System.Convert.ToDateTime(dr["LastUpdate"]);
                    }

                    MyObjFormHeader.CreatedBy = dr["CreatedBy"].ToString();
                    MyObjFormHeader.ModifiedBy = dr["ModifiedBy"].ToString();

                    MyList2.Add(MyObjFormHeader);
                }
            }

            // Every row has been copied into a FormHeader, so the DataSet is released before the
            // list is returned.
            MyList.Clear();
            MyList.Dispose();

            return MyList2;
        }

        /// <summary>
        /// Enregistre une donnée Formulaire
        /// </summary>
        /// <param name="mode">INSERT</param>
        /// <param name="objFormHeader">Objet FormHeader</param>
        public static void FormHeadersInsert(string mode, FormHeader objFormHeader)
        {
            // Sends creation and modification stamps exactly as set on the object; this method
            // fills in no timestamps itself.
            Privetec.Providers.ProjectProvider.Instance.FormHeadersInsert(mode,
                objFormHeader.ProjectCode,
                objFormHeader.FormCode,
                objFormHeader.FormLabel,
                objFormHeader.ReducedLabel,
                objFormHeader.CreatedDate,
                objFormHeader.CreatedBy,
                objFormHeader.ModifiedDate,
                objFormHeader.ModifiedBy,
                objFormHeader.LastUpdate);
        }

        /// <summary>
        /// mettre à jour les données Formulaire
        /// </summary>
        /// <param name="objFormHeader">Objet FormHeader</param>
        /// <param name="mode">UPDATE</param>
        public static void FormHeadersUpdate(string mode, FormHeader objFormHeader)
        {
            // Update omits CreatedDate and CreatedBy, so only the labels and modification stamps
            // are sent for the form identified by ProjectCode and FormCode.
            ProjectProvider.Instance.FormHeadersUpdate(mode,
                objFormHeader.ProjectCode,
                objFormHeader.FormCode,
                objFormHeader.FormLabel,
                objFormHeader.ReducedLabel,
                objFormHeader.ModifiedDate,
                objFormHeader.ModifiedBy,
                objFormHeader.LastUpdate);
        }

        /// <summary>
        /// Only the key fields ProjectCode and FormCode are taken from the object; the call is the
        /// same one the overload below makes.
        /// </summary>
        public static void FormHeadersDelete(string mode, FormHeader objFormHeader)
        {
            Privetec.Providers.ProjectProvider.Instance.FormHeadersDelete(mode,
                objFormHeader.ProjectCode,
                objFormHeader.FormCode);
        }

        /// <summary>
        /// Same delete for callers that hold just the two codes rather than a FormHeader.
        /// </summary>
        public static void FormHeadersDelete(string mode, string projectCode, string formCode)
        {
            Privetec.Providers.ProjectProvider.Instance.FormHeadersDelete(mode, projectCode, formCode);
        }

        /// <summary>
        /// Contrôle l'existance d'un formulaire
        /// </summary>
        /// <param name="mode">VALID</param>
        /// <param name="projectCode">Code du projet</param>
        /// <param name="formCode">Code du formulaire</param>
        public static Boolean FormHeadersCount(string mode, string projectCode, string formCode)
        {
            // Same rule as the other count methods: "0" gives false, any other text gives true, no
            // table gives false, and an empty first table throws on Rows[0].
            DataSet MyList = new DataSet();
            Boolean Exists = false;

            MyList = Privetec.Providers.ProjectProvider.Instance.FormHeadersCount(mode, MyList, projectCode, formCode);

            if (MyList.Tables.Count != 0)
            {
                DataRow dr = MyList.Tables[0].Rows[0];
                if (dr["Count"].ToString() == "0")
                {
                    Exists = false;
                }
                else
                {
                    Exists = true;
                }
            }

            return Exists;

        }
        #endregion

        #region FormArea

        /// <summary>
        /// Retourne les données caractérisant une zone de formulaire sommaire
        /// </summary>
        /// <param name="mode">HEADER</param>
        /// <param name="projectCode">Code du projet d'étude</param>
        /// <param name="formCode">Code du formulaire sommaire</param>
        /// <param name="sequenceArea">Code de la zone du formulaire sommaire</param>
        public static FormArea FormAreasGet(string mode, string projectCode, string formCode, int sequenceArea, string culture)
        {
            //Création de l'objet de retour
            FormArea MyObjFormArea = new FormArea();
            // An empty FormArea is returned unchanged when no rows come back; with several rows
            // the last one wins.
            DataSet MyList = new DataSet();

            // sequenceArea goes to the provider as an int, while the value read back is converted
            // to a 16-bit integer.
            MyList = ProjectProvider.Instance.FormAreasGet(mode, MyList, projectCode, formCode, sequenceArea);


            if (MyList.Tables.Count > 0)
            {
                foreach (DataRow dr in MyList.Tables[0].Rows)
                {
                    MyObjFormArea.ProjectCode = dr["ProjectCode"].ToString();
                    MyObjFormArea.FormCode = dr["FormCode"].ToString();
                    MyObjFormArea.AreaLabel = dr["AreaLabel"].ToString();
                    if (!string.IsNullOrEmpty(dr["SequenceArea"].ToString()))
                    {
                        // Convert.ToInt16 accepts only -32768 to 32767, so a SequenceArea or
                        // AreaRank such as "40000" throws OverflowException, while a null value
                        // leaves the field unset.
                        MyObjFormArea.SequenceArea = Convert.ToInt16(dr["SequenceArea"].ToString());
                    }
                    if (!string.IsNullOrEmpty(dr["AreaRank"].ToString()))
                    {
                        MyObjFormArea.AreaRank = Convert.ToInt16(dr["AreaRank"].ToString());
                    }
                    MyObjFormArea.RoleCode = dr["RoleCode"].ToString();
                    MyObjFormArea.CategoryCode = dr["CategoryCode"].ToString();
                    // Category and role codes are resolved in the CATEGORY and ROLE reference
                    // categories using the culture argument.
                    MyObjFormArea.CategoryLabel = CommunManager.ReferencesGetLabel("KeyCode", MyObjFormArea.CategoryCode, "CATEGORY", culture);
                    MyObjFormArea.RoleLabel = CommunManager.ReferencesGetLabel("KeyCode", MyObjFormArea.RoleCode, "ROLE", culture);

                    // As in FormHeadersGet, DBNull dates keep the new FormArea's initial values
                    // instead of the current time.
                    if (dr["CreatedDate"] != System.DBNull.Value)
                    {
                        MyObjFormArea.CreatedDate = System.Convert.ToDateTime(dr["CreatedDate"]);
                    }
                    if (dr["ModifiedDate"] != System.DBNull.Value)
                    {
                        MyObjFormArea.ModifiedDate = System.Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    if (dr["LastUpdate"] != System.DBNull.Value)
                    {
                        MyObjFormArea.LastUpdate = System.Convert.ToDateTime(dr["LastUpdate"]);
                    }
                    MyObjFormArea.CreatedBy = dr["CreatedBy"].ToString();
                    MyObjFormArea.ModifiedBy = dr["ModifiedBy"].ToString();


                }
            }

            // The area holds copied values only, so the DataSet is released before returning.
            MyList.Clear();
            MyList.Dispose();

            return MyObjFormArea;
        }
        #endregion
    }
}
