using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Modules.Projects.Controls.Formulaire
{
    /// <summary>
    /// Classe de gestion des zones d'un formulaire
    /// </summary>
    public class Modules_Projects_Controls_Formulaire_Area : UserControl
    {
#region Properties
        protected Anthem.PlaceHolder PH_Area;

#region Objects
        protected global::ProfileCommon Profile
        {
            get
            {
                return (global::ProfileCommon)this.Context.Profile;
            }
        }
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }
#endregion
#endregion

#region Events
        /// <summary>
        /// Evènement de recherche multicritère
        /// </summary>
        public event CommandEventHandler ExtendMulticriteriaSearchCommand;

        /// <summary>
        /// Evènement de création d'un groupe de valeurs
        /// </summary>
        public event CommandEventHandler ExtendCheckBoxListCommand;
#endregion

#region Accessors
        /// <summary>
        /// Retourner ou définir les données de la zone
        /// </summary>
        public Objects.Projects.FormArea AreaData
        {
            get
            {
                // The getter never returns null. On first access it stores an empty FormArea in
                // ViewState, so Count is 0 and the question loops do nothing. Anything stored here
                // must be serializable for ViewState.
                if (ViewState["FormArea"] != null)
                {
                    return (Objects.Projects.FormArea)ViewState["FormArea"];
                }
                else
                {
                    ViewState["FormArea"] = new Objects.Projects.FormArea();
                    return (Objects.Projects.FormArea)ViewState["FormArea"];
                }
            }
            set
            {
                ViewState["FormArea"] = value;
            }
        }
#endregion

#region Events
        /// <summary>
        /// Chargement
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void Page_Load(object sender, EventArgs e)
        {
        }
#endregion

#region Methods
        /// <summary>
        /// Récupérer les affichages des valeurs
        /// </summary>
        public void GetQuestionList()
        {
            for (Int32 i = 0; i < this.AreaData.Count; i++)
            {
                // Relies on the IDs "Question_0".."Question_n-1" given in SetQuestionList. The
                // question controls are added at run time, so SetQuestionList must have rebuilt
                // them in this request with the same AreaData count. Otherwise FindControl returns
                // null and the call throws.
                ASP.modules_projects_controls_formulaire_question_ascx objQuestion = (ASP.modules_projects_controls_formulaire_question_ascx)this.PH_Area.FindControl("Question_" + i.ToString());
                // Initialiser les affichages des valeurs
                objQuestion.GetChoiceList();
            }
        }
        public List<Anthem.PlaceHolder> GetQuestionList2()
        {
            List<Anthem.PlaceHolder> objPlaceholder = new List<Anthem.PlaceHolder>();
            // Returns one placeholder per question, in question index order.
            for (Int32 i = 0; i < this.AreaData.Count; i++)
            {
                ASP.modules_projects_controls_formulaire_question_ascx objQuestion = (ASP.modules_projects_controls_formulaire_question_ascx)this.PH_Area.FindControl("Question_" + i.ToString());
                objPlaceholder.Add(objQuestion.GetPlaceHolder());
            }
            return objPlaceholder;
        }
        public List<Control> BubbleEvents()
        {
            List<Control> objPlaceholder = new List<Control>();
            // Returns one control per question, in question index order.
            for (Int32 i = 0; i < this.AreaData.Count; i++)
            {
                ASP.modules_projects_controls_formulaire_question_ascx objQuestion = (ASP.modules_projects_controls_formulaire_question_ascx)this.PH_Area.FindControl("Question_" + i.ToString());
                objPlaceholder.Add(objQuestion.BubbleEvents());
            }
            return objPlaceholder;
        }
        /// <summary>
        /// Charger une liste de questions
        /// </summary>
        public void SetQuestionList()
        {
            // Clearing first lets repeated calls rebuild the area without duplicating questions or
            // their IDs.
            this.PH_Area.Controls.Clear();

            // Envoyer les données de la zone à la liste de questions
            for (Int32 i = 0; i < this.AreaData.Count; i++)
            {
                ASP.modules_projects_controls_formulaire_question_ascx objQuestion = (ASP.modules_projects_controls_formulaire_question_ascx)this.LoadControl("~/Modules/Projects/Controls/Formulaire/Question.ascx");
                // This ID must match the lookup pattern used by GetQuestionList, GetQuestionList2
                // and BubbleEvents. Keeping it stable across requests also lets posted values and
                // events reach the same question.
                objQuestion.ID = "Question_" + i.ToString();
                // QuestionData is assigned before SetChoiceList, so the choices are built from
                // this question's data.
                objQuestion.QuestionData = this.AreaData[i];
                objQuestion.SetChoiceList();

                // Recherche multicritère
                objQuestion.ExtendMulticriteriaSearchCommand += new CommandEventHandler(this.ExtendMulticriteriaSearch_ExtendMulticriteriaSearchCommand);

                // Groupe de valeurs
                objQuestion.ExtendCheckBoxListCommand += new CommandEventHandler(this.ExtendCheckBox_ExtendCheckBoxCommand);

                // Ajouter la question dans le placeholder
                this.PH_Area.Controls.Add(objQuestion);

                // Initialiser les paramétres du placeholder
                this.PH_Area.EnableCallBack = true;
                // A line break follows each question, so N questions add 2N controls to the
                // placeholder.
                this.PH_Area.Controls.Add(new LiteralControl("</BR>"));
                this.PH_Area.UpdateAfterCallBack = true;
            }
            // This is set even when the area is empty, so the placeholder is re-rendered on Anthem
            // callbacks.
            this.PH_Area.AutoUpdateAfterCallBack = true;
        }
        /// <summary>
        /// Vider la zone
        /// </summary>
        public void Clear()
        {
            // Vider le placeholder
            this.PH_Area.Controls.Clear();
            // Marks the placeholder for refresh so an Anthem callback sends the emptied area to
            // the browser without a full page reload.
            this.PH_Area.UpdateAfterCallBack = true;
        }
#endregion

#region Event Extend
        /// <summary>
        /// Recherche multicritère
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ExtendMulticriteriaSearch_ExtendMulticriteriaSearchCommand(Object sender, CommandEventArgs e)
        {
            // Forwards a new CommandEventArgs with the same name and argument. The sender stays
            // the question that raised it.
            CommandEventArgs objArgs = new CommandEventArgs(e.CommandName, e.CommandArgument);
            // Renvoyer en haut de la chaine
            this.OnExtendMulticriteriaSearchCommand(sender, objArgs);
        }
        protected virtual void OnExtendMulticriteriaSearchCommand(Object sender, CommandEventArgs e)
        {
            // Vérifier qu'il y a un évènement
            if (this.ExtendMulticriteriaSearchCommand != null)
            {
                // Envoyer l'évènement en haut de la chaine 
                this.ExtendMulticriteriaSearchCommand(sender, e);
            }
        }
        /// <summary>
        /// Groupe de valeurs
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ExtendCheckBox_ExtendCheckBoxCommand(Object sender, CommandEventArgs e)
        {
            // Same relay as the search command: a new CommandEventArgs is built and the original
            // question remains the sender.
            CommandEventArgs objArgs = new CommandEventArgs(e.CommandName, e.CommandArgument);
            // Renvoyer en haut de la chaine
            this.OnExtendCheckBoxListCommand(sender, objArgs);
        }
        protected virtual void OnExtendCheckBoxListCommand(Object sender, CommandEventArgs e)
        {
            // Vérifier qu'il y a un évènement
            if (this.ExtendCheckBoxListCommand != null)
            {
                // Envoyer l'évènement en haut de la chaine 
                this.ExtendCheckBoxListCommand(sender, e);
            }
        }
#endregion
    }
}
