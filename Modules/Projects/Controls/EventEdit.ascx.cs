namespace Modules.Projects.Controls
{
    using System;
    using System.Collections.Generic;

    using Objects.Commun;
    using Objects.Projects;
    using Objects.Users;

    /// <summary>
    /// Modales pour les événéments
    /// </summary>
    public class Modules_Projects_Controls_EventEdit : System.Web.UI.UserControl
    {
        #region contrôles
        protected System.Web.UI.WebControls.ImageButton ImgBtnDebut;
        protected System.Web.UI.WebControls.ImageButton ImgBtnPrevPage;
        protected System.Web.UI.WebControls.ImageButton ImgBtnPrés;
        protected System.Web.UI.WebControls.ImageButton ImgBtnSuiv;
        protected System.Web.UI.WebControls.ImageButton ImgBtnNextPage;
        protected System.Web.UI.WebControls.ImageButton ImgBtnFin;
        protected System.Web.UI.WebControls.ImageButton ImgBtnNew;
        protected System.Web.UI.WebControls.ImageButton ImgBtnSave;
        protected System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        protected System.Web.UI.WebControls.Panel PanelEditMenu;
        protected System.Web.UI.WebControls.Label LblEvent;
        protected System.Web.UI.WebControls.DropDownList DrpEvent;
        protected System.Web.UI.WebControls.Label LblCallingRole;
        protected Anthem.DropDownList DrpCallingRole;
        protected System.Web.UI.WebControls.Label LblCallingActor;
        protected Anthem.DropDownList DrpCallingActor;
        protected System.Web.UI.WebControls.Label LblConcerningRole;
        protected Anthem.DropDownList DrpConcerningRole;
        protected System.Web.UI.WebControls.Label LblConcerningActor;
        protected Anthem.DropDownList DrpConcerningActor;
        protected System.Web.UI.WebControls.Label LblCategory;
        protected System.Web.UI.WebControls.DropDownList DrpCategory;
        protected System.Web.UI.WebControls.Label LblEventDate;
        protected Privetec.Web.Controls.DatePicker DTPEventDate;
        protected System.Web.UI.WebControls.Label LblComment;
        protected System.Web.UI.WebControls.TextBox TxtComment;
        protected System.Web.UI.WebControls.Panel Pnl1;
        protected System.Web.UI.WebControls.Label LblDetail;
        protected System.Web.UI.WebControls.Panel PnlDetail;
        protected System.Web.UI.WebControls.Panel PnlNewEvent;
        protected System.Web.UI.WebControls.ImageButton ImgBtnReferencielSave;
        protected System.Web.UI.WebControls.ImageButton ImgBtnReferencielCancel;
        protected System.Web.UI.WebControls.Panel PnlReferencielMenu;
        protected System.Web.UI.WebControls.Label LblTitle;
        protected System.Web.UI.WebControls.Label LblLabel;
        protected System.Web.UI.WebControls.TextBox TxtLabel;
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator3;
        protected System.Web.UI.WebControls.Panel Pnl;
        protected System.Web.UI.WebControls.Label LblDetailReferenciel;
        protected System.Web.UI.WebControls.Panel PnlDetailReferenciel;
        protected System.Web.UI.WebControls.Panel PnlNewReferenciel;
        #endregion

        #region propriétés
        #region public

        /// <summary>
        /// Méthode pour l'accès aux propriétés de profiles
        /// <remarks>Provide a strongly typed reference to the profile.</remarks>
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }

        /// <summary>
        /// provide a strongly typed reference to the global application class.
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }

        /// <summary>
        /// Récupère le nombre de lignes par page
        /// </summary>
        public int RowByPage
        {
            get
            {
                if (Session["E_RowByPage"] != null)
                    return System.Convert.ToInt32(Session["E_RowByPage"]);
                else
                    return 0;
            }
            set
            {
                Session["E_RowByPage"] = value;
            }
        }

        /// <summary>
        /// Récupère le nombre de pages
        /// </summary>
        public int NumPage
        {
            get
            {
                if (Session["E_NumPage"] != null)
                    return System.Convert.ToInt32(Session["E_NumPage"]);
                else
                    return 0;
            }
            set
            {
                Session["E_NumPage"] = value;
            }
        }

        /// <summary>
        /// Cache la liste des évènements courante
        /// </summary>
        public List<Event> CurrentViewList
        {
            get
            {
                if (Session["EventCurrentViewList"] != null)
                    return (List<Event>)Session["EventCurrentViewList"];
                else
                {
                    Session["EventCurrentViewList"] = new List<Event>();
                    return (List<Event>)Session["EventCurrentViewList"];
                }
            }
            set
            {
                Session["EventCurrentViewList"] = value;
            }
        }

        /// <summary>
        /// récupère la clé projet
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (Session["E_ProjectCode"] != null)
                    return Session["E_ProjectCode"].ToString();
                else
                    return "";
            }
            set
            {
                Session["E_ProjectCode"] = value;
            }
        } 
        #endregion
        #endregion

        #region évènements centraux

        /// <summary>
        /// Charge au démarrage
        /// </summary>
        /// <param name="sender">objet provocant l'évènement</param>
        /// <param name="e">Argument d'évènement</param>
        protected void Page_Load(object sender, EventArgs e)
        {
            //Addition des interfaces Zentevel
            AddZentevelToControls();

            this.LblDetail.Text = Resources.Messages.MsgRequiredField;
            this.LblDetailReferenciel.Text = Resources.Messages.MsgRequiredField;

            if (!Page.IsPostBack)
            {
                // Ajoute le traitement jscript pour la longueur du commentaire
                this.TxtComment.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");

                // Apply local setting for calendar
                Commun.ApplySkinToCalendar(this.DTPEventDate, Profile.Theme, Profile.Culture);

                RowByPage = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                if (RowByPage > 0)
                {
                    NumPage = CurrentViewList.Count / RowByPage;
                    if ((CurrentViewList.Count % RowByPage) != 0)
                        NumPage += 1;
                }

                if (Request.QueryString["ProjectCode"] != null)
                    ProjectCode = Request.QueryString["ProjectCode"].ToString();

                //remplit les listes déroulantes
                this.FillDrps();
                this.InitializationGlobalisation();
                this.FillEdit((int)Session["EventCurrentIndex"]);
                this.LblTitle.Text = BLL.CommunManager.ReferencielsGetLabel("KeyCode", "EVENT", "TITLE");

                this.TxtComment.Focus();

                // Apply local setting for calendar
                Commun.ApplySkinToCalendar(this.DTPEventDate, Profile.Theme, Profile.Culture);
            }
            this.SetItemsColors();
        }

        /// <summary>
        /// remplit les controles liste déroulante et datetimepicker du tableau d'édition
        /// </summary>
        /// <param name="index">indice de la ligne selectionnée</param>
        private void FillEdit(int index)
        {
            // Si affichage sur page diff. de la première
            int CurPage = (int)Session["EventCurrentPageIndex"];
            if (CurPage != 0)
            {
                // Calcule la position dans la liste
                index = index + (CurPage * RowByPage);
            }
            if (CurrentViewList.Count > index)
            {
                Event e = CurrentViewList[index];
                DrpEvent.SelectedValue = e.EventCode;
                Session["EventSelectedEventKey"] = e.EventKey;
                this.DrpCallingRole.SelectedValue = e.CallingRoleCode;
                FillDrpActor(this.DrpCallingActor, this.DrpCallingRole);

                this.DrpCallingActor.SelectedValue = e.CallingKey;

                this.DrpConcerningRole.SelectedValue = e.ConcerningRoleCode;
                FillDrpActor(this.DrpConcerningActor, this.DrpConcerningRole);

                this.DrpConcerningActor.SelectedValue = e.ConcerningKey;
                DrpCategory.SelectedValue = e.CategoryCode;
                DTPEventDate.DateValue = e.EventDate;
                TxtComment.Text = e.Comment;
            }
        }
        #endregion

        #region méthodes privés

        /// <summary>
        /// ajoute les interfaces Zentevel
        /// </summary>
        private void AddZentevelToControls()
        {
            Commun.AddSurvol(ImgBtnNew);
            Commun.AddSurvol(ImgBtnCancel);
            Commun.AddSurvol(ImgBtnSave);
            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
            Commun.AddSurvol(ImgBtnNextPage);
            Commun.AddSurvol(ImgBtnPrevPage);
        }
        /// <summary>
        /// Initialise les tableaux de libelles
        /// </summary>
        private void InitializationGlobalisation()
        {
            ImgBtnNew.ToolTip = Resources.Commun.LblNew;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;

            this.LblEventDate.Text = Resources.Projects.LblEventDate;
            this.LblEvent.Text = Resources.Projects.LblEventLabel;
            this.LblCallingRole.Text = Resources.Projects.LblCallingRole;
            this.LblCallingActor.Text = Resources.Projects.LblCallingActor;
            this.LblConcerningRole.Text = Resources.Projects.LblConcerningRole;
            this.LblConcerningActor.Text = Resources.Projects.LblConcerningActor;
            this.LblCategory.Text = Resources.Projects.LblCategory;
            this.LblComment.Text = Resources.Projects.LblComment;
        }

        /// <summary>
        /// applique la couleur aux items de la liste déroulante de la page quand la sélection est à une valeur <> 'none'
        /// </summary>
        private void SetItemsColors()
        {
            Commun.SetItemColor(this.DrpEvent, Profile.Theme);
        }

        /// <summary>
        /// remplit toutes les listes déroulantes ascx d'édition et recherche
        /// </summary>
        private void FillDrps()
        {
            Commun.FillDrpReferenciel("EVENT", DrpEvent);
            Commun.FillDrp("CATEGORY", this.DrpCategory, Profile.Culture);
            Commun.FillDrp("ROLE", this.DrpCallingRole, Profile.Culture);
            Commun.FillDrp("ROLE", this.DrpConcerningRole, Profile.Culture);
            Commun.SortDrp(this.DrpCallingRole, true);
            Commun.SortDrp(this.DrpConcerningRole, true);

            Commun.SortDrp(DrpEvent, true);
            Commun.SortDrp(DrpCategory, true);

			if (DrpEvent.Items.Count == 0)
				DrpEvent.Items.Add(new System.Web.UI.WebControls.ListItem("", "EMPTY"));
			Commun.AddItemToDrp(DrpEvent, "M");
        }

        /// <summary>
        /// Rempli la liste déroulante des actor en fonction du role sélectionné.
        /// </summary>
        /// <param name="DrpActor">Lidte déroulante des acteurs</param>
        /// <param name="DrpRole">Liste déroulante des roles</param>
        private void FillDrpActor(Anthem.DropDownList DrpActor, Anthem.DropDownList DrpRole)
        {
            DrpActor.Items.Clear();
            List<ProjectActor> PA = new List<ProjectActor>();
            List<Patient> P = new List<Patient>();
            User U = new User();

            U = BLL.UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);
            PA = BLL.ProjectManager.ProjectActorList("Role", this.ProjectCode, "", DrpRole.SelectedValue, Profile.Culture);

            if (DrpRole.SelectedValue != "5")
            {
                foreach (ProjectActor p in PA)
                {
                    if (DrpActor.Items.FindByValue(p.Actor) == null)
                    {
                        DrpActor.Items.Add(new System.Web.UI.WebControls.ListItem(p.ActorName, p.Actor));
                    }
                }
            }
            else
            {
                P = BLL.ProjectManager.PatientList("ProjectCode", this.ProjectCode, Profile.Culture);
                foreach (Patient p in P)
                {
                    if (U.AccesCode == "1")
                        DrpActor.Items.Add(new System.Web.UI.WebControls.ListItem(p.PatientCode + " ( " + p.FirstName + " " + p.Name + " ) ", p.PatientCode));
                    else
                        DrpActor.Items.Add(new System.Web.UI.WebControls.ListItem(p.PatientCode, p.PatientCode));
                }
            }
            Commun.SortDrp(DrpActor, true);
            
            DrpActor.UpdateAfterCallBack = true;
        }

        #endregion

        #region évènements des contrôles
        /// <summary>
        /// sauvegarde
        /// </summary>
        /// <param name="sender">l'object qui initie l'évènement</param>
        /// <param name="e">Argument d'évènement</param>
        protected void ImgBtnSave_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (this.Page.IsValid)
            {
                if (!Commun.IsDate(DTPEventDate.TextValue)) return;
                if (!string.IsNullOrEmpty(this.ProjectCode))
                {
                    Event eon = new Event();
                    int Index = Commun.GetIndex((int)Session["EventCurrentPageIndex"], RowByPage, (int)Session["EventCurrentIndex"]);
                    if (CurrentViewList.Count > Index)
                    {
                        // Modification de l'evènement existant
                        eon = CurrentViewList[Index];
                        eon.EventCode = this.DrpEvent.SelectedValue;
                        eon.EventModeCode = "MANUEL";
                        eon.CallingRoleCode = this.DrpCallingRole.SelectedValue;
                        eon.CallingKey = this.DrpCallingActor.SelectedValue;
                        eon.ConcerningRoleCode = this.DrpConcerningRole.SelectedValue;
                        eon.ConcerningKey = this.DrpConcerningActor.SelectedValue;
                        eon.EventDate = Convert.ToDateTime(DTPEventDate.TextValue);
                        eon.CategoryCode = this.DrpCategory.SelectedValue;
                        eon.Comment = this.TxtComment.Text;
                        eon.KeyWord = "OTHER";
                        eon.DataLink = this.DrpCallingActor.SelectedValue;
                        eon.CreatedBy = Page.User.Identity.Name;
                        eon.ModifiedBy = Page.User.Identity.Name;
                        eon.CreatedDate = DateTime.Now;
                        eon.ModifiedDate = DateTime.Now;
                        eon.LastUpdate = DateTime.Now;

                        BLL.ProjectManager.EventsUpdate("EventKey", eon);
                        // Rafraîchi le parent
                        Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                    }
                }
            }
        }

		/// <summary>
		/// fermeture du popup
		/// </summary>
		/// <param name="sender">l'object qui initie l'évènement</param>
		/// <param name="e">argument d'évènement</param>
		protected void ImgBtnCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Ferme la fenêtre
            Response.Write("<body><script>window.close();</script></body>");
        }

        /// <summary>
        /// ouvre l'écran de création des évènements
        /// </summary>
        /// <param name="sender">l'object qui initie l'évènement</param>
        /// <param name="e">argument d'évènement</param>
        protected void ImgBtnNew_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Response.Redirect("/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventsNew.aspx?ProjectCode=" + this.ProjectCode);
        }

        /// <summary>
        /// remplit les acteurs appelants selon le rôle sélectionné
        /// </summary>
        /// <param name="sender">l'object qui initie l'évènement</param>
        /// <param name="e">argument d'évènement</param>
        protected void DrpCallingRole_SelectedIndexChanged(object sender, EventArgs e)
        {
            FillDrpActor(this.DrpCallingActor, this.DrpCallingRole);
        }

        /// <summary>
        /// remplit les acteurs concernés selon le rôle sélectionné
        /// </summary>
        /// <param name="sender">l'object qui initie l'évènement</param>
        /// <param name="e">argument d'évènement</param>
        protected void DrpConcerningRole_SelectedIndexChanged(object sender, EventArgs e)
        {
            FillDrpActor(this.DrpConcerningActor, this.DrpConcerningRole);
        }

        /// <summary>
        /// charge l'enrgistrement suivant sur le même controle
        /// </summary>
        /// <param name="sender">l'object qui initie l'évènement</param>
        /// <param name="e">argument d'évènement</param>
        protected void ImgBtnSuiv_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if ((Commun.GetIndex((int)Session["EventCurrentPageIndex"], RowByPage, (int)Session["EventCurrentIndex"])) < (CurrentViewList.Count - 1)
                && ((int)Session["EventCurrentIndex"] < RowByPage - 1))
            {
                Session["EventCurrentIndex"] = (int)Session["EventCurrentIndex"] + 1;
                FillEdit((int)Session["EventCurrentIndex"]);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// charge l'enregistrement précédent sur le même controle
        /// </summary>
        /// <param name="sender">l'object qui initie l'évènement</param>
        /// <param name="e">argument d'évènement</param>
        protected void ImgBtnPrés_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if ((int)Session["EventCurrentIndex"] > 0)
            {
                Session["EventCurrentIndex"] = (int)Session["EventCurrentIndex"] - 1;
                FillEdit((int)Session["EventCurrentIndex"]);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// charge le premier enregistrement de la page précédente
        /// </summary>
        /// <param name="sender">l'object qui initie l'évènement</param>
        /// <param name="e">argument d'évènement</param>
        protected void ImgBtnPrevPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if ((int)Session["EventCurrentPageIndex"] != 0)
            {
                Session["EventCurrentPageIndex"] = (int)Session["EventCurrentPageIndex"] - 1;
                Session["EventCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// charge le premier enregistrement de la page suivante
        /// </summary>
        /// <param name="sender">l'object qui initie l'évènement</param>
        /// <param name="e">argument d'évènement</param>
        protected void ImgBtnNextPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if ((int)Session["EventCurrentPageIndex"] != (NumPage - 1))
            {
                Session["EventCurrentPageIndex"] = (int)Session["EventCurrentPageIndex"] + 1;
                Session["EventCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// charge le premier enregistrement
        /// </summary>
        /// <param name="sender">l'object qui initie l'évènement</param>
        /// <param name="e">argument d'évènement</param>
        protected void ImgBtnDebut_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Session["EventCurrentPageIndex"] = 0;
            Session["EventCurrentIndex"] = 0;
            FillEdit(0);
            Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
        }

        /// <summary>
        /// charge le premier enregistrement de la dernière page
        /// </summary>
        /// <param name="sender">l'object qui initie l'évènement</param>
        /// <param name="e">argument d'évènement</param>
        protected void ImgBtnFin_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if ((int)Session["EventCurrentPageIndex"] != (NumPage - 1))
            {
                Session["EventCurrentPageIndex"] = (NumPage - 1);
                Session["EventCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// sauvegarde un nouveau referenciel
        /// </summary>
        /// <param name="sender">parametre obligatoire système évenementiel</param>
        /// <param name="e">parametre obligatoire système évenementiel</param>
        protected void ImgBtnReferencielSave_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (this.Page.IsValid)
            {
                Referenciel o = new Referenciel();
                if (BLL.CommunManager.ReferencielsCount("Label", TxtLabel.Text, "EVENT") == false)
                {
                    o.KeyWord = "EVENT";
                    o.Code = BLL.CommunManager.CountersAllocNum("REFERENCIEL").ToString();
                    o.Label = TxtLabel.Text;
                    o.CreatedDate = DateTime.Now;
                    o.CreatedBy = Page.User.Identity.Name;
                    o.ModifiedDate = DateTime.Now;
                    o.ModifiedBy = Page.User.Identity.Name;
                    o.LastUpdate = DateTime.Now;
                    //Insertion dans la bd
                    BLL.CommunManager.ReferencielsInsert("Insert", o);
                    //ré-affiche les controles concernant l'edition
                    PnlNewEvent.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    //rempli la liste de status
                    Commun.FillDrpReferenciel("EVENT", DrpEvent);
                    Commun.SortDrp(DrpEvent, true);

					if (DrpEvent.Items.Count == 0)
						DrpEvent.Items.Add(new System.Web.UI.WebControls.ListItem("", "EMPTY"));
					Commun.AddItemToDrp(DrpEvent, "M");

					if (this.DrpEvent.Items.FindByValue(o.Code) != null)
                    {
                        this.DrpEvent.SelectedValue = o.Code;
                    }
                }
                else
                {
                    LblDetailReferenciel.Visible = true;
                    LblDetailReferenciel.Text = Resources.Messages.MsgExistData;
                }
            }

            this.SetItemsColors();
        }

        /// <summary>
        /// annule l'ajout
        /// </summary>
        /// <param name="sender">parametre obligatoire système évenementiel</param>
        /// <param name="e">parametre obligatoire système évenementiel</param>
        protected void ImgBtnReferencielCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (DrpEvent.Items.Count != 0)
            {
                DrpEvent.SelectedValue = DrpEvent.Items[0].Value;
            }
            //ré-affiche les controles concernant l'edition
            PnlNewEvent.Visible = true;
            PnlNewReferenciel.Visible = false;
        }

        /// <summary>
        /// affiche le panneau d'ajout de referenciel si la sélection est "NEW"
        /// </summary>
        /// <param name="sender">obligatoires pour système évenementiel</param>
        /// <param name="e">obligatoires pour système évenementiel</param>
        protected void DrpEvent_SelectedIndexChanged(object sender, EventArgs e)
        {
			if (DrpEvent.SelectedValue == "NEW")
			{
				PnlNewEvent.Visible = false;
				PnlNewReferenciel.Visible = true;
			}
			else
			{
				PnlNewEvent.Visible = true;
				PnlNewReferenciel.Visible = false;
			}
        }
        #endregion
    }
}
