/*
 * Shows the detail card and the dependent treatments of one medical structure whose code arrives
 * through a web part connection. The provider calls Consommation, which keeps the code in session
 * state, binds the structure into the detail and address lists, and rebuilds the dependency label
 * as an HTML outline grouped by module. A two-entry drop-down menu switches between the detail
 * panel and the dependency panel. The chosen view index is also kept in session so the cancel
 * button can restore it. The first page load takes the starting view from the treatment settings
 * of the medical-structure screen.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using Objects.Projects;
using BLL;
using Objects.Commun;
using Resources;
using Objects.Users;

namespace Modules.Projects.Controls
{
    #region Class

    /// <summary>
    /// Web part consumer control whose state lives in the session keys CStructCode and
    /// MedicalStructDetailNumControl, so every instance in one user session reads and writes the
    /// same two values.
    /// </summary>
    public class Modules_Projects_Controls_MedicalStructDetail : System.Web.UI.UserControl
    {
        #region Controls

        /// <summary>
        /// Controls bound from the markup: PnlDetail and PnlDep are the two views toggled by
        /// CheckMenu, lstData and lstDataAdress show the structure, and LblDep receives the
        /// generated dependency HTML.
        /// </summary>
        protected Anthem.Label LblTitle;
        protected skmMenu.Menu MnuDetail;
        protected Anthem.Panel PnlMenu;
        protected Anthem.DataList lstDataAdress;
        protected Anthem.Label LblDetail;
        protected Anthem.DataList lstData;
        protected Anthem.Panel PnlView;
        protected Anthem.Panel PnlDetail;
        protected Anthem.Label LblDep;
        protected Anthem.Panel PnlDep;
        protected Anthem.Panel PnlGlobalDetail;

        #endregion Controls

        #region Properties

        /// <summary>
        /// Selected structure code, kept in session so it outlives the request that received it
        /// from the provider; returns an empty string, not null, when nothing has been stored yet.
        /// </summary>
        private String StructCode
        {
            get
            {
                if (Session["CStructCode"] != null)
                    return Session["CStructCode"].ToString();
                else
                    return "";
            }
            set
            {
                Session["CStructCode"] = value;
            }
        }
        #endregion Properties


        #region Events

        /// <summary>
        /// Setup runs only on the first request; the menu items, stored view index and panel
        /// visibility are not rebuilt here on postbacks.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            if (!Page.IsPostBack)
            {
                // The menu must exist before CheckMenu runs, because GetSelectedMenuItem reads its
                // sub-item texts to build the title.
                FillMenu();
                // The default view code of the medical-structure treatment becomes the starting
                // view index, 0 for detail and 1 for dependencies; it is stored boxed, so the
                // (int) casts here and in the handlers require it to be an int.
                Session["MedicalStructDetailNumControl"] = CommunManager.TreatmentsGet("TreatmentCode", Objects.Commun.Commun.MEDICALSTRUCTTREAT, Profile.Theme, Profile.Culture).DefaultViewCode;
                CheckMenu((int)Session["MedicalStructDetailNumControl"]);
                InitializationGlobalisation();
            }
        }

        #region InitializationGlobalisation
        /// <summary>
        /// InitializationGlobalisation
        /// </summary>
        private void InitializationGlobalisation()
        {
        }

        #endregion InitializationGlobalisation

        #endregion Events


        #region Webpart methods

        /// <summary>
        /// Marks the consumer end of the web part connection named FournisseurConsommateur; the web
        /// part framework calls Consommation with the provider's IPartageStructCode object.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]

        /// <summary>
        /// Recherche les valeurs partagées par le fournisseur (IPartageStructCode)
        /// </summary>
        public void Consommation(IPartageStructCode c)
        {
            if(StructCode != c.StructCode)
                StructCode = c.StructCode;

            // Detail and dependencies are rebuilt on every call, even when the code has not
            // changed, so both views show the data as it stands at this call.
            FillDetail();
            //Récupération des dépendances
            if (StructCode != null)
            {
                FillDep(StructCode, "STRUCTCODE");
            }
        }

        #endregion Webpart methods



        //-------------------------------------------affichage des dépendances--------------------------------------

        /// <summary>
        /// récupère les modules possédant des traitement en base de données 
        /// </summary>
        /// <param name="lstobjtreat">La liste des objets treatment concernés</param>
        /// <returns>Une liste de codes modules dont les traitements sont concernés</returns>
        private List<String> Nummodule(List<Treatment> lstobjtreat)
        {
            // List.Sort works in place, so the caller's list is reordered too; the Contains check
            // keeps each module code once, in list order, for example treatments in modules A, A,
            // B yield A, B.
            lstobjtreat.Sort(new TreatmentCollection("ModuleCode", SortDirection.Ascending.ToString()));
             List<String> Genlistmodule = new List<String>();
             foreach (var currentobjtreat in lstobjtreat )
             {
                 if (!Genlistmodule.Contains(currentobjtreat.ModuleCode))
                 {
                     Genlistmodule.Add(currentobjtreat.ModuleCode);
                 }
             }
            return Genlistmodule;
        }

        /// <summary>
        /// récupère les traitements d'un module 
        /// </summary>
        /// <param name="lstobjtreat">La liste des objets treatment concernés</param>
        /// <param name="module">le module choisi</param>
        /// <returns>Une liste d'objets treatment du module fourni en paramètre</returns>
        private List<Treatment> GetTreatmentByModule(List<Treatment> lstobjtreat, String module)
        {
            // Sorts the shared list in place again, then copies the treatments whose ModuleCode
            // equals the module; the returned list is new but holds the same Treatment objects, so
            // later edits to them also show through the caller's list.
            lstobjtreat.Sort(new TreatmentCollection(SortDirection.Ascending.ToString(), "ModuleCode"));
            List<Treatment> genListtreatment = new List<Treatment>();
            foreach (var currentobjtreat in lstobjtreat)
            {
                if (currentobjtreat.ModuleCode == module)
                {
                    genListtreatment.Add(currentobjtreat);
                }
            }
           return genListtreatment;
        }


        /// <summary>
        /// Assigne en fonction de l'ordre d'appel des tables le niveau du traitement
        /// </summary>
        /// <param name="lstobjtreat">La liste d'objets treatment concernés</param>
        private void GetTreatmentPus(List<Treatment> lstobjtreat)
        {
            // Replaces each Orderdep with a dense level that rises by one whenever the raw value
            // grows over the previous one, so the list must already be sorted by Orderdep.
            // Example: 0, 0, 2, 2, 5 become 0, 0, 1, 1, 2, while a list starting at 3 starts at
            // level 1 because 3 exceeds the initial Previous of 0.
            int Index = 0;
            int Previous = 0;

            foreach (var currentobjtreat in lstobjtreat)
            {
                if (currentobjtreat.Orderdep > Previous)
                {
                    Index++;
                }
                
                // Previous keeps the raw Orderdep before it is overwritten, so the next comparison
                // uses the original value and not the level just assigned.
                Previous = currentobjtreat.Orderdep;
                currentobjtreat.Orderdep = Index;
            }
        }

        /// <summary>
        /// Affichage des dépendances de la structure
        /// </summary>
        private void FillDep(string code, string keyWord)
        {
            // Each returned treatment depends on the given code; an empty result shows the
            // empty-dependency message instead of the outline.
            List<Treatment> lstobjTreat = Objects.Commun.Commun.DependencyList("00", keyWord, code, Profile.Culture);

            if (lstobjTreat.Count > 0)
            {
                // Modules are gathered first so the output lists treatments module by module.
                List<String> MODULE = Nummodule(lstobjTreat);

                // Assignment rather than append resets the label, so output built for an earlier
                // structure is dropped before the new outline is added.
                LblDep.Text = "<span style='color: #993333'><strong>" + Resources.Commun.LblNbUsedTreat + ": </strong></span></BR>";
                foreach (var currentmodule in MODULE )
                {
                    List<Treatment> FiltredTreatmentsByModule = GetTreatmentByModule(lstobjTreat, currentmodule);
                    // Sorting by Orderdep before leveling is required, as GetTreatmentPus only
                    // counts increases between neighbours; the levels it writes overwrite Orderdep
                    // on the shared Treatment objects.
                    FiltredTreatmentsByModule.Sort(new TreatmentCollection(SortDirection.Ascending.ToString(), "Orderdep"));
                    GetTreatmentPus(FiltredTreatmentsByModule);
                    
                    foreach (Treatment currenttreat in FiltredTreatmentsByModule)
                    {
                        // The level picks indent and colour: level 0 is bold with no indent,
                        // levels 1 to 3 get an indent and progressively lighter greys; a level
                        // above 3 matches no case and adds no line.
                        switch (currenttreat.Orderdep)
                        {
                            case 0:
                                LblDep.Text += "<span style='color: #7E8296'><strong>-" + currenttreat.TreatmentLabel + "</strong></span></BR>"; 
                                break;
                            case 1:
                                LblDep.Text += "<span style='color: #7E8296'>&nbsp;-" + currenttreat.TreatmentLabel + "</span></BR>";
                            break;

                            case 2:

                                LblDep.Text += "<span style='color: #999EB6'>&nbsp;-" + currenttreat.TreatmentLabel + "</span></BR>"; 
                            break;

                            case 3:

                                LblDep.Text += "<span style='color: #BFC5E4'>&nbsp;-" + currenttreat.TreatmentLabel + "</span></BR>"; 
                            break;
                        }
                    }

                }
            }
            else
	        {
                LblDep.Text = Resources.Messages.EmptyDepandancy;
            } 
        }

        #region Methods

        #region DataBind

        /// <summary>
        /// Remplit la liste avec le détail des informations
        /// </summary>
        private void FillDetail()
        {
            // Holds at most one structure, because the DataList needs a list as its data source.
            List<MedicalStruct> lst = new List<MedicalStruct>();
            MedicalStruct LstMedicalstruct = ProjectManager.MedicalStructsGet("StructCode", StructCode, Profile.Culture);
            
            // An empty StructCode on the returned object is treated as not found, which leaves the
            // list empty and hides the detail.
            if (!string.IsNullOrEmpty(LstMedicalstruct.StructCode))
                lst.Add(LstMedicalstruct);
            
            if (lst.Count != 0)
            {
                lstData.DataSource = lst;
                // Binding creates Items[0], which the caption code below, FillDetailAddress and
                // ShowConfidentialInformation all read; that is why they run only in this branch
                // and only after DataBind.
                lstData.DataBind();
                lstData.Visible = true;
                // libellé du tableau général
                if (lstData.Items[0].FindControl("LblStructCode") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblStructCode")).Text =Resources.Projects.LblCode + " : ";
                }
                // Each caption is looked up by ID and set only when the item template contains
                // that label, so a label missing from the markup is simply skipped.
                if (lstData.Items[0].FindControl("LblCorporateName") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblCorporateName")).Text = Resources.Projects.LblCorporateName + " : ";
                }
                if (lstData.Items[0].FindControl("LblStructType") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblStructType")).Text = Resources.Projects.LblStructType + " : ";
                }
                if (lstData.Items[0].FindControl("LblGeographicalSector") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblGeographicalSector")).Text = Resources.Commun.LblGeographicalSector + " : ";
                }
                if (lstData.Items[0].FindControl("LblConfidentInfo") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblConfidentInfo")).Text = Resources.Projects.LblConfidentialInfo + " : ";
                }
                if (lstData.Items[0].FindControl("LblPhone") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblPhone")).Text = Resources.Commun.LblPhone + " : ";
                }
                if (lstData.Items[0].FindControl("LblCreatedBy") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblCreatedBy")).Text = Resources.Commun.LblCreatedBy + " : ";
                }
                // Both date captions use the same LblAt text, placed after the creator and
                // modifier entries.
                if (lstData.Items[0].FindControl("LblCreatedDate") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblCreatedDate")).Text = Resources.Commun.LblAt + " : ";
                }
                if (lstData.Items[0].FindControl("LblModifiedBy") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblModifiedBy")).Text = Resources.Commun.LblModifiedBy + " : ";
                }
                if (lstData.Items[0].FindControl("LblModifiedDate") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblModifiedDate")).Text = Resources.Commun.LblAt + " : ";
                }
              
                FillDetailAddress(lst);
                // Runs after the captions are set, so its visibility choice applies to the
                // confidential caption already filled in above.
                ShowConfidentialInformation();
            }
            else
            {
                lstData.Visible = false;
            }
            // Asks Anthem to re-render the list in the callback response, whether it is now shown
            // or hidden.
            lstData.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// affiche ou non les informations confidentielles
        /// </summary>
        ///for setting permissions
        void ShowConfidentialInformation()
        {
            // Looks up the signed-in user by the page identity name; only AccesCode 1 shows the
            // confidential caption and value, and any other code hides both. It reads Items[0], so
            // it must run after lstData is bound with one item.
            User user =  UserManager.UsersGet("UserName", this.Page.User.Identity.Name, Profile.Culture);

            //visibility for specified people
            if (user.AccesCode == "1")
            {
                if (lstData.Items[0].FindControl("LblConfidentInfo")!= null)
                    this.lstData.Items[0].FindControl("LblConfidentInfo").Visible = true;
                if (lstData.Items[0].FindControl("LblDataConfidentInfo") != null)
                    this.lstData.Items[0].FindControl("LblDataConfidentInfo").Visible = true;
            }
            else // for the rest we hide the data
            {
                if (lstData.Items[0].FindControl("LblConfidentInfo") != null)
                    this.lstData.Items[0].FindControl("LblConfidentInfo").Visible = false;
                if (lstData.Items[0].FindControl("LblDataConfidentInfo") != null)
                    this.lstData.Items[0].FindControl("LblDataConfidentInfo").Visible = false;
            }
        }
        /// <summary>
        /// Remplit la liste avec le détail des informations d'adresse
        /// </summary>
        private void FillDetailAddress(List<MedicalStruct> lst)
        {
            // Reuses the same one-item list and is hidden when AddressComplete is null or empty;
            // indexing lst[0] relies on FillDetail having already checked that the list has an
            // element.
            if (!string.IsNullOrEmpty(lst[0].AddressComplete))
            {
                lstDataAdress.DataSource = lst;
                lstDataAdress.DataBind();
                lstDataAdress.Visible = true;
                if (lstDataAdress.Items[0].FindControl("LblAddress") != null)
                {
                    ((Label)lstDataAdress.Items[0].FindControl("LblAddress")).Text = Resources.Commun.LblAddress + " : ";
                }
                if (lstDataAdress.Items[0].FindControl("LblEmail") != null)
                {
                    ((Label)lstDataAdress.Items[0].FindControl("LblEmail")).Text = Resources.Commun.LblEmail + " : ";
                }
            }
            else
            {
                lstDataAdress.Visible = false;
            }
            // Re-rendered in the callback response for the same reason as the detail list, so a
            // hidden state also reaches the page.
            lstDataAdress.UpdateAfterCallBack = true;
        }
        #endregion DataBind

        /// <summary>
        /// Remplit le menu
        /// </summary>
        private void FillMenu()
        {
           // Permet de mettre en forme les menus
            Objects.Commun.Commun.SetStyleMnuCmd(MnuDetail);
            //On récupère le menu et on l'alimente en items
           MnuDetail.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"] + "/Images/img_mn_down.gif"));
           //ajout d'item au premier item
           MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuViewDetail, "Detail"));
           // Sub-item positions matter: Detail at index 0 and ListDep at index 1 match the view
           // numbers used by CheckMenu, GetSelectedMenuItem and MnuDetail_MenuItemClick; the top
           // item shows only a down-arrow image found under the site path kept in session.
           MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuDependencyList, "ListDep"));
        }
        /// <summary>
        /// cache ou rend visible le panel associé au choix menu
        /// </summary>
        private void CheckMenu(int numControl)
        {

            // Only 0 and 1 switch panels; any other number leaves visibility as it was but still
            // updates the title.
            if (numControl == 0)
            {
                this.PnlDetail.Visible = true;
                this.PnlDep.Visible = false;
                
            }
            else if (numControl == 1)
            {
                this.PnlDep.Visible = true;
                this.PnlDetail.Visible = false;
            }
            GetSelectedMenuItem(numControl);
        }
        /// <summary>
        /// Récupère le titre de l'élément de menu selectionné
        /// </summary>
        /// <param name="numcontrol">index de l'élément sélectionné</param>
        private void GetSelectedMenuItem(int numcontrol)
        {
            // A number past the last sub-item gives an empty title rather than an index error, and
            // a null sub-item text also gives an empty title.
            if (MnuDetail.Items[0].SubItems.Count > numcontrol)
                LblTitle.Text = MnuDetail.Items[0].SubItems[numcontrol].Text ?? "";
            else
                LblTitle.Text = "";
        }

        #endregion Methods

        #region Buttons

        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        { }

        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            // Cancel re-applies the view stored in session, for example the dependency panel when
            // ListDep was the last menu choice.
            CheckMenu((int)Session["MedicalStructDetailNumControl"]);
        }

        #endregion Buttons

        #region Menu

        protected void MnuDetail_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            // Command names come from FillMenu, and unknown commands are ignored; the index is
            // saved in session before CheckMenu so the cancel button can later return to the same
            // view.
            switch (e.CommandName)
            {
                case "Detail":
                    Session["MedicalStructDetailNumControl"] = 0;
                    CheckMenu((int)Session["MedicalStructDetailNumControl"]);
                    break;
                case "ListDep":
                    Session["MedicalStructDetailNumControl"] = 1;
                    CheckMenu((int)Session["MedicalStructDetailNumControl"]);
                    break;
            }
            
        }

        #endregion Menu
        #region Methods Non Gérées



        /// <summary>
        /// Accès au context
        /// </summary>
        protected ProfileCommon Profile
        {
            get
            {
                // Typed access to the user profile, whose Theme and Culture are passed to every
                // manager lookup in this control.
                return ((ProfileCommon)(this.Context.Profile));
            }
        }

        /// <summary>
        /// Accès à l'application
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }

        #endregion Methods Non Gérées
    }
    #endregion Class
}
