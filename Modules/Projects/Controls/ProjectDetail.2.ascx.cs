/*
 * Sets up a project detail web part when the page initializes. It parses the control parameters,
 * restores the current and previous list indexes from session for the active controller, and
 * writes them back. It then picks which panels to show and whether to build the navigation menu.
 * OnInit fixes the order: RecoverControllerVariables fills CurrentDto or CurrentDetailDto and
 * CurrentId, SaveControlVars stores the indexes per controller, and LoadParamsUserModule or
 * LoadParams toggles PnlDetail and PnlDep and builds the back menu item. Throughout, -1 is the
 * index value that means no record is selected.
 */
namespace Modules.Projects.Controls
{
    using System;
    using System.ComponentModel;
    using System.Data;
    using System.Web;
    using System.Web.UI.WebControls;
    using System.Web.UI.HtmlControls;

    using skmMenu;

    using skmValidators;

    using Anthem;

    using Common;
    using Common.Dal;
    using Common.Enums;
    using Common.Messages;
	
	/// <Description>
    /// This is the class to manage  the ProjectDetail user control.<br />
    /// Creado Mayo 20/2008<br />
    /// </Description>
	public partial class Modules_Projects_Controls_ProjectDetail : BaseModuleControl
    {
     
        #region Fields

        /// <summary>
        /// Project record for the selected index. RecoverControllerVariables builds it from a row
        /// of the session table or loads it by id, and the detail branch sets it to null when
        /// nothing is selected.
        /// </summary>
        private DTOProjects CurrentDto;
        /// <summary>
        /// Detail record for the project-detail controller, filled the same way as CurrentDto but
        /// from VarDetailSession and CurrentDetailItemIndexSession.
        /// </summary>
        private DTOProjectDetail CurrentDetailDto;

        /// <summary>
        /// Id taken from the loaded record, or -1 when no record is selected. The admin-detail and
        /// edit paths in OnInit act only when it is above 0.
        /// </summary>
        private int CurrentId;
        private int AditionalParam;

        private string CurrentController;
        /// <summary>
        /// The new modifier hides an inherited member of the same name, so every read of
        /// CurrentAction in this class sees this field and not the base one.
        /// </summary>
        private new string CurrentAction;

        #endregion Fields 

        #region Methods

        // Public Methods

        public void GoBackActionReasig()
        {

        }

        /// <summary>
        /// Método ejecutado inicialmente poar configurar 
        /// el módulo de acuerdo ca los parámetros de entrada
        /// Se creó el 10/01/07
        /// </summary>
        protected override void OnInit(EventArgs e)
        {
            //Convierte el string del PArametro de Entrada a coleccion
            ParamHandler.StringToDictionary(ControlParameters, ref ControlParameterCollection);


            //Recupera las variables comunes 
            RecoverControllerVariables();

            // Requires the session to hold this entry, because ToString is called on it directly
            // and a missing value throws NullReferenceException.
            LsControl.WebResourceBaseUrl = Session[Constant.SessionWebResourceBaseUrl].ToString();

            //Guarda los vars enviados segun las controles configurados
            SaveControlVars();

            //Determina si el webpart tiene que mostrar el detalle del formgulario o solo el registro inciall
            if (CurrentAction == Constant.ControllerActionAdminDet)
            {


                // For the admin-detail action, a positive ControlIndex always loads the record.
                // With AditionalParam 1 and no positive index, CurrentId decides: for example,
                // ControlIndex 0, AditionalParam 1 and CurrentId -1 lead to the back navigation.
                if ((ControlIndex > 0) || (AditionalParam == 1))
                {
                    if ((ControlIndex > 0) || ((AditionalParam == 1) && (CurrentId > 0)))
                    {
                        LoadParams();
                    }
                    else
                    {
                        LnkBtnBack_Click(null, null);
                        // Returning here skips base.OnInit, so none of the later setup runs, and
                        // neither does the Init event raised there.
                        return;
                    }
                }
            }



            if (CurrentAction != null)
            {
                // AditionalParam 1 or the associate-with-params action goes to the user-module
                // path, which shows panels by action. Every other non-null action goes through
                // LoadParams and the navigation menu.
                if ((AditionalParam == 1) || (CurrentAction == Constant.ControllerActionAdminAsocParam))
                {

                    // In edit mode with a selected record, the control currently first in
                    // ModuleHolder has its own index written to session before the panels are set
                    // up again.
                    if ((AditionalParam == 1) && (CurrentAction == Constant.ControllerActionAdmin))
                    {
                        UserDataParams.ActionMode = "Edit";
                        if (CurrentId > 0)
                        {
                            Modules_Projects_Controls_ProjectDetail OldControl = null;
                            // Only the projects controller looks up the existing control. For any
                            // other controller OldControl stays null and no index is saved.
                            switch (CurrentController)
                            {
                                case Constant.ControllerProjectsCtrName:
                                    // This cast assumes the page is a WebForm, its master page
                                    // is a Modules_UsersModuleControl and the first control of
                                    // ModuleHolder is this same control type; otherwise it throws
                                    // an InvalidCastException.
                                    OldControl = (Modules_Projects_Controls_ProjectDetail)((Modules_UsersModuleControl)((WebForm)Page).Master).ModuleHolder.Controls[0];
                                    break;
                                default:
                                    break;

                            }
                            if (OldControl != null)
                            {
                                OldControl.SaveCurrentIndex();
                            }
                            Clear();

                        }
                        LoadParamsUserModule();
                    }
                    else
                    {

                        LoadParamsUserModule();

                    }


                }
                else
                {
                    LoadParams();
                    // For the reassign list action the previous search is restored before the menu
                    // is rebuilt. LoadMnuNavigation clears the menu first, so running it again
                    // after LoadParams still leaves one set of items.
                    if (CurrentAction == Constant.ControllerActionListReasig)
                    {
                        RecoverOldSearch();
                        LoadMnuNavigation();

                    }
                    else
                    {
                        LoadMnuNavigation();
                    }
                    LoadData();



                }
            }
            // The base initialization runs last, after the panels and the menu have been prepared.
            base.OnInit(e);
        }
        /// <summary>
        /// Método ejecutado cuando se da click al menú de Aministraación
        /// Se creó el 06/04/07
        /// </summary>
        /// <param name="Sender">Parámetro del tipo object que indica el objeto que genera el evtno</param>
        /// <param name="e">Parámetro del tipo MenuItemClickEventArgs</param>
        protected void MnuDetail_MenuItemClick(Object Sender, MenuItemClickEventArgs e)
        {
            // Only the value "1" is handled. It saves the current index, then removes the default
            // module instance "0" and loads it again from a URL made of AppPath, StartPath, the
            // module's UrlAction and the web part parameters, with CacheTimeParam.
            switch (e.Item.Value)
            {
                case "1":
                    SaveCurrentIndex();
                    LsControl.RemoveControl(Constant.DefaultModuleInstanceCtr, "0");

                        LsControl.LoadControl(Constant.DefaultModuleInstanceCtr, "0",
                                              AppPath + "/" + StartPath + Module.UrlAction + this.GetWebPartParams(), CacheTimeParam);
                    break;
                default:
                    break;
            }
        }
        /// <summary>
        /// Recupera el valor de un campo del registro actual en sesión
        /// </summary>
        /// <returns ></returns>
        public String RecoverVarSession(String StrKey)
        {
            // Answers "" when there is no session table, no current index (-1), no key, or no
            // row of the session table with the current Id.
            if ((VarSession != null) && (CurrentItemIndexSession != -1) && (StrKey != null))
            {
                // The filter is the StrFieldId field name joined to the index, so an index of 42
                // gives a filter ending in "=42". Only the first matching row is read, even if
                // there are duplicates.
                DataRow[] DRArray = VarSession.Select(Constant.StrFieldId + "=" + CurrentItemIndexSession);
                if (DRArray.Length == 0)
                    return "";
                DataRow DR = DRArray[0];
                // A column name that the table lacks makes the indexer throw ArgumentException. A
                // DBNull value turns into an empty string through ToString.
                return DR[StrKey].ToString();

            }
            else
            {
                return "";
            }
        }
        /// <summary>
        /// Estblece el Id de la session actual
        /// </summary>
        public void SaveCurrentIndex()
        {
            // The projects and project-detail controllers each store their own index under their
            // own key; every other controller leaves the session unchanged.
            switch (CurrentController)
            {
                case Constant.ControllerProjectsCtrName:
                    Session[Constant.SessionListProjectsCurrentItemIndexSession] = CurrentItemIndexSession;
                    break;
                case Constant.ControllerProjectDetailCtrName:
                    Session[Constant.SessionListProjectDetailCurrentItemIndexSession] = CurrentDetailItemIndexSession;
                    break;
                default:
                    break;
            }
        }
        // Private Methods

        private void Clear()
        {
        }

        private void LoadParams()
        {
            LoadMnuNavigation();
            LoadData();
        }

        private void LoadParamsUserModule()
        {

            // Both panels start hidden, so each action shows at most one of them, and any action
            // not listed leaves both hidden.
            PnlDetail.Visible = false;
            PnlDep.Visible = false;
            switch (CurrentAction)
            {
                //Administration
                case Constant.ControllerActionAdmin:
                    // Only the plain admin action builds the navigation menu here. The
                    // associate-with-params and associate-back actions load data instead.
                    PnlDetail.Visible = true;
                    LoadMnuNavigation();
                    break;
                case Constant.ControllerActionAdminAsoc:
                    PnlDep.Visible = true;
                    break;
                // The associate-with-params and associate-back actions take the same steps,
                // showing the detail panel and calling LoadData.
                case Constant.ControllerActionAdminAsocParam:
                    PnlDetail.Visible = true;
                    PnlDetail.Visible = true;
                    LoadData();
                    break;
                case Constant.ControllerActionAdminAsocBack:
                    PnlDetail.Visible = true;
                    PnlDetail.Visible = true;
                    LoadData();
                    break;
                default:
                    break;
            }
        }

        private void LoadMnuNavigation()
        {
            int position = 1;
            // The menu is cleared before items are added, so repeated calls within one request do
            // not pile up duplicate items.
            MnuDetail.Items.Clear();
            MnuItem NewMenu;
            
            // A back item is added only when a previous index exists. With
            // PreviousItemIndexSession at -1 the menu is left empty.
            if (PreviousItemIndexSession != -1)
            {
                NewMenu = new MnuItem();
                NewMenu.ImageUrl = "Modules/Common/Controls/Images/" + Constant.MnuBack;
                NewMenu.Value = Constant.BackValueMnu;
                
                MnuDetail.Items.Add(NewMenu);

                position++;

            }
        }

        private void LoadData()
        {
           
        }

        private void RecoverControllerVariables()
        {
            // Each of the two known controllers restores its own session indexes and loads its own
            // record. Any other controller leaves every field as it was.
            switch (CurrentController)
            {

                case Constant.ControllerProjectsCtrName:
                    // The create actions start with no selection: both indexes are set to -1
                    // before the session index helpers run, and no project record is loaded.
                    if ((CurrentAction == Constant.ControllerActionCreate) || (CurrentAction == Constant.ControllerActionCreateAsoc) || (CurrentAction == Constant.ControllerActionCreateBack))
                    {
                        CurrentItemIndexSession = -1;
                        CurrentDetailItemIndexSession = -1;
                        ManageSessionVarIndex(Constant.SessionListProjectsCurrentItemIndexSession);
                        ManageSessionVarDetailIndex(Constant.SessionListProjectDetailCurrentItemIndexSession);
                        ManageSessionVarIndex(Constant.SessionListProjectsPreviousItemIndexSession);
                    }
                    else
                    {
                        ManageSessionVarIndex(Constant.SessionListProjectsCurrentItemIndexSession);
                        ManageSessionVarDetailIndex(Constant.SessionListProjectDetailCurrentItemIndexSession);
                        ManageSessionVarIndex(Constant.SessionListProjectsPreviousItemIndexSession);
                        // A record is chosen when either the session index or the control index is
                        // set. The session index wins, and the control index is only a fallback;
                        // for example, session -1 and ControlIndex 7 make 7 the current index.
                        if (CurrentItemIndexSession != -1 || ControlIndex != -1)
                        {
                            if (CurrentItemIndexSession == -1)
                            {
                                CurrentItemIndexSession = ControlIndex;
                            }



                            // The session table is tried first. When it is null or has no row with
                            // this id, the record is built from the id and fetched through Get.
                            if (VarSession != null)
                            {
                                DataRow[] DRRArray = VarSession.Select(Constant.StrFieldId + "=" + CurrentItemIndexSession);
                                if (DRRArray.Length > 0)
                                {
                                    CurrentDto = new DTOProjects(DRRArray[0]);
                                }
                                else
                                {
                                    CurrentDto = new DTOProjects(CurrentItemIndexSession);
                                    CurrentDto.Get(CurrentItemIndexSession);
                                }                                                           

                            }
                            else
                            {
                                CurrentDto = new DTOProjects(CurrentItemIndexSession);
                                CurrentDto.Get(CurrentItemIndexSession);

                            }
                            // CurrentId is read from the DTO, not copied from the index, so it
                            // holds whatever Id the DTO has after construction or Get.
                            CurrentId = CurrentDto.Id;
                          
                        }
                        else
                        {
                            // With no index anywhere, an empty DTO is used, the session table
                            // reference is dropped, CurrentId becomes -1 and the previous index is
                            // set from the DTO's NullForDouble value.
                            CurrentDto = new DTOProjects();
                            VarSession = null;
                            CurrentId = -1;
                            SetPreviousItemIndex(CurrentDto.NullForDouble);
                        }

                    }
                    break;
                case Constant.ControllerProjectDetailCtrName:
                    if ((CurrentAction == Constant.ControllerActionCreate) || (CurrentAction == Constant.ControllerActionCreateAsoc) || (CurrentAction == Constant.ControllerActionCreateBack))
                    {
                        if (CurrentController == Constant.ControllerReasigWorkFlow)
                        {
                            // No necesitan índice
                        }
                        else
                        {
                            CurrentItemIndexSession = -1;
                            ManageSessionVarDetailIndex(Constant.SessionListProjectDetailCurrentItemIndexSession);
                            ManageSessionVarDetailIndex(Constant.SessionListProjectDetailPreviousItemIndexSession);
                        }
                    }
                    else
                    {
                        ManageSessionVarDetailIndex(Constant.SessionListProjectDetailCurrentItemIndexSession);

                        // The reassign list action gives an empty detail record and a CurrentId of
                        // -1, whatever detail index the session held.
                        if (CurrentAction == Constant.ControllerActionListReasig)
                        {
                            ManageSessionVarDetailIndex(Constant.SessionListProjectDetailCurrentItemIndexSession);
                            ManageSessionVarDetailIndex(Constant.SessionListProjectDetailPreviousItemIndexSession);
                            CurrentDetailDto = new DTOProjectDetail();
                            CurrentId = -1;
                        }
                        else
                        {
                            ManageSessionVarDetailIndex(Constant.SessionListProjectDetailCurrentItemIndexSession);
                            ManageSessionVarDetailIndex(Constant.SessionListProjectDetailPreviousItemIndexSession);

                            // Uses the same selection rule as the projects branch, but with the
                            // detail index, VarDetailSession and DTOProjectDetail. For example,
                            // detail index -1 and ControlIndex 3 load detail 3.
                            if (CurrentDetailItemIndexSession != -1 || ControlIndex != -1)
                            {
                                if (CurrentDetailItemIndexSession == -1)
                                {
                                    CurrentDetailItemIndexSession = ControlIndex;
                                }

								if (VarDetailSession != null)
                                {
                                    DataRow[] DRRArray = VarDetailSession.Select(Constant.StrFieldId + "=" + CurrentDetailItemIndexSession);
                                    if (DRRArray.Length > 0)
                                    {
                                        CurrentDetailDto = new DTOProjectDetail(DRRArray[0]);
                                    }
                                    else
                                    {
                                        CurrentDetailDto = new DTOProjectDetail(CurrentDetailItemIndexSession);
                                        CurrentDetailDto.Get(CurrentDetailItemIndexSession);
                                    }
                                }
                                else
                                {
                                    CurrentDetailDto = new DTOProjectDetail(CurrentDetailItemIndexSession);
                                    CurrentDetailDto.Get(CurrentDetailItemIndexSession);
                                }
                                CurrentId = CurrentDetailDto.Id;

                            }
                            else
                            {
                                // With no detail index anywhere, this branch clears the project
                                // record as well as the detail record, and resets the previous
                                // detail index from NullForDouble.
                                CurrentDetailDto = new DTOProjectDetail();
                                VarDetailSession = null;
                                CurrentDto = null;
                                CurrentId = -1;
                                SetPreviousDetailItemIndex(CurrentDetailDto.NullForDouble);
                            }
                        }
                    }
                    break;
                default:
                    break;
            }
        }

        private void SaveControlVars()
        {

            // Only indexes other than -1 are passed to SaveVarToSession, so an empty selection is
            // not written back under these keys.
            switch (CurrentController)
            {
                case Constant.ControllerProjectsCtrName:
                    if (CurrentItemIndexSession != -1)
                    {
                        SaveVarToSession(Constant.SessionListProjectsCurrentItemIndexSession, CurrentItemIndexSession);
                    }
                    if (PreviousItemIndexSession != -1)
                    {
                        SaveVarToSession(Constant.SessionListProjectsPreviousItemIndexSession, PreviousItemIndexSession);
                    }
                    break;
                // The detail controller saves the project indexes as well as its own, up to four
                // keys in all, each only when its value is not -1.
                case Constant.ControllerProjectDetailCtrName:
                    if (CurrentItemIndexSession != -1)
                    {
                        SaveVarToSession(Constant.SessionListProjectsCurrentItemIndexSession, CurrentItemIndexSession);
                    }
                    if (PreviousItemIndexSession != -1)
                    {
                        SaveVarToSession(Constant.SessionListProjectsPreviousItemIndexSession, PreviousItemIndexSession);
                    }
                    if (CurrentDetailItemIndexSession != -1)
                    {
                        SaveVarToSession(Constant.SessionListProjectDetailCurrentItemIndexSession, CurrentDetailItemIndexSession);
                    }
                    if (PreviousDetailItemIndexSession != -1)
                    {
                        SaveVarToSession(Constant.SessionListProjectDetailPreviousItemIndexSession, PreviousDetailItemIndexSession);
                    }
                    break;
                default:
                    break;
            }
        }

        #endregion Methods 
    }
}
