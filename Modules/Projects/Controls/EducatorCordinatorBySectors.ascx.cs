/*
 * Lets a user assign people from a pool, filtered by function, to a project as coordinators (role
 * "4") or educators (role "3"), and remove them again. On first load the project code is copied
 * from the query string into session, then the function drop-down, the two role lists and the pool
 * list are filled. Each arrow button calls UpdateIntervenings with a target role. That call
 * inserts, deletes or moves the selected people through ProjectManager and then refills every
 * list, after which a client script reloads the opener window. The project code and the fetched
 * actor list sit under fixed session keys, so every control in the same session that uses those
 * keys shares them.
 */
using System;

using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Collections.Generic;

using Objects;
using Objects.Projects;
using Objects.Commun;
using BLL;
using Anthem;

namespace Modules.Projects.Controls
{
    public class Modules_Projects_Controls_EducatorCordinatorBySectors : System.Web.UI.UserControl
    {
        #region Déclaration controle serveur

        protected System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        protected System.Web.UI.WebControls.Panel PnlAuthorization;
        protected Anthem.Label LblCoordinator;
        protected Anthem.ListBox LstCoordinator;
        protected Anthem.Label LblEducator;
        protected Anthem.ListBox LstEducator;
        protected Anthem.ImageButton ImgBtnCordinatoorSelectDroite;
        protected Anthem.ImageButton ImgBtnCordinatoorSelectGauche;
        protected Anthem.DropDownList DrpFunction;
        protected Anthem.ListBox lstIntervening;
        protected Anthem.ImageButton ImgBtnEducatorSelectDroite;
        protected Anthem.ImageButton ImgBtnEducatorSelectGauche;
        protected System.Web.UI.WebControls.Panel PnlBody;
        protected Anthem.Label LblDetail;
        protected Anthem.Panel PnlDetail;

        #endregion
        #region Propriétés

        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }

        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }

        #endregion
        #region Propriétés

        /// <summary>
        /// Kept in session rather than view state, so it survives callbacks. It returns an empty
        /// string when never set, in which case every lookup and dependency key is built with an
        /// empty code.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (Session["EC_ProjectCode"] != null)
                {
                    return Session["EC_ProjectCode"].ToString();
                }
                return "";
            }
            set { Session["EC_ProjectCode"] = value; }
        }
 

        #endregion
        
        #region Events

        /// <summary>
        /// Hover setup runs on every request, but the lists are filled only on the first load, so
        /// posted selections are not wiped before the click handlers read them.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();

            if (!IsPostBack)
            {
                if (Request.QueryString["ProjectCode"] != null)
                    ProjectCode = Request.QueryString["ProjectCode"].ToString();

                // FillDrpFunction must run before FillLstIntervening, which reads the drop-down's
                // selected value; right after filling, that value is "%".
                FillDrpFunction();
                FillLstDECU();
                FillLstIntervening();
                InitializeGlobalisation();
            }
        }

        /// <summary>
        /// Rebuilds the coordinator and educator lists from the project's actors, each item showing
        /// the actor name with the actor code as value. Actors whose role is neither "4" nor "3"
        /// are skipped.
        /// </summary>
        private void FillLstDECU()
        {
            LstCoordinator.Items.Clear();
            LstEducator.Items.Clear();

            // The fetched list is stored in session and sorted in place through the cast. The
            // ListBoxes are then ordered again by SortLst after filling.
            Session["ProjectActorList"] = ProjectManager.ProjectActorList("ProjectCode", ProjectCode, "", "", Profile.Culture);
            ((List<ProjectActor>)Session["ProjectActorList"]).Sort(new ProjectActorCollection(SortDirection.Descending.ToString(), "ActorName"));

            foreach (ProjectActor Actor in (List<ProjectActor>)Session["ProjectActorList"])
            {
                if (Actor.Role == "4")
                {
                    LstCoordinator.Items.Add(new System.Web.UI.WebControls.ListItem(Actor.ActorName, Actor.Actor));
                }
                else if (Actor.Role == "3")
                {
                    LstEducator.Items.Add(new System.Web.UI.WebControls.ListItem(Actor.ActorName, Actor.Actor));
                }
            }
            // With AutoUpdateAfterCallBack set, Anthem re-renders these lists after a callback, so
            // refills done in the button handlers reach the browser.
            LstCoordinator.AutoUpdateAfterCallBack = true;
            LstEducator.AutoUpdateAfterCallBack = true;
            Objects.Commun.Commun.SortLst(LstCoordinator, true);
            Objects.Commun.Commun.SortLst(LstEducator, true);
        }

        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnCordinatoorSelectGauche);
            Objects.Commun.Commun.AddSurvol(ImgBtnCordinatoorSelectDroite);
            Objects.Commun.Commun.AddSurvol(ImgBtnEducatorSelectGauche);
            Objects.Commun.Commun.AddSurvol(ImgBtnEducatorSelectDroite);
        }

        private void InitializeGlobalisation()
        {
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            ImgBtnCordinatoorSelectGauche.ToolTip = Resources.Commun.LblSelectGauche;
            ImgBtnCordinatoorSelectDroite.ToolTip = Resources.Commun.LblSelectDroite;
            ImgBtnEducatorSelectGauche.ToolTip = Resources.Commun.LblSelectGauche;
            ImgBtnEducatorSelectDroite.ToolTip = Resources.Commun.LblSelectDroite;
        }

        private void FillDrpFunction()
        {
            Objects.Commun.Commun.FillDrpReferenciel("FUNCTION", DrpFunction);
            Objects.Commun.Commun.SortDrp(DrpFunction, true);
            // The "%" entry is added after sorting, so it sits at the end and is selected by
            // default. FillLstIntervening treats "%" as "no function filter".
            DrpFunction.Items.Add(new System.Web.UI.WebControls.ListItem("Tous", "%"));
            DrpFunction.SelectedValue = "%";

        }

        private void FillLstIntervening()
        {
            List<Intervening> Interveninglst = new List<Intervening>();
            // The filtered query always runs. When "%" is selected, its result is replaced by the
            // query for everyone.
            Interveninglst = CommunManager.InterveningList("FunctionCode", DrpFunction.SelectedValue, "", "", Profile.Culture);
            if (DrpFunction.SelectedValue == "%")
            {
                Interveninglst = CommunManager.InterveningList("All", "", "", "", Profile.Culture);
            }

            lstIntervening.Items.Clear();
            foreach (Intervening Intervening in Interveninglst)
            {
                System.Web.UI.WebControls.ListItem New = new System.Web.UI.WebControls.ListItem(Intervening.FullName, Intervening.InterveningKey);
                lstIntervening.Items.Add(New);
            }
            // Preselects the first pool entry whenever the pool is not empty.
            if (lstIntervening.Items.Count != 0)
            {
                lstIntervening.SelectedValue = lstIntervening.Items[0].Value;

            }
            lstIntervening.AutoUpdateAfterCallBack = true;
            Objects.Commun.Commun.SortLst(lstIntervening, true);
        }

        protected void DrpFunction_SelectedIndexChanged(object sender, EventArgs e)
        {
            FillLstIntervening();
        }

        /// <summary>
        /// Applies a move to every selected item in all three lists. For example,
        /// UpdateIntervenings("4") adds selected pool people as coordinators and also moves
        /// selected educators from "3" to "4". UpdateIntervenings("0") removes selected
        /// coordinators and educators, leaving the pool untouched.
        /// </summary>
        private void UpdateIntervenings(string newRole)
        {
            if (newRole != "0")
            {
                foreach (System.Web.UI.WebControls.ListItem ItemChecked in lstIntervening.Items)
                {
                    if (ItemChecked.Selected)
                    {
                        UpdateIntervening(ItemChecked.Value, "0", newRole);
                    }
                }
            }
            if (newRole != "4")
            {
                // A single dependency anywhere in the selected coordinators blocks the whole group
                // and shows one alert. Nothing in that list changes.
                int IntNbAssignements = SelectedDependencyCount(LstCoordinator, "4");
                if (IntNbAssignements == 0)
                {
                    foreach (System.Web.UI.WebControls.ListItem ItemChecked in LstCoordinator.Items)
                    {
                        if (ItemChecked.Selected)
                        {
                            UpdateIntervening(ItemChecked.Value, "4", newRole);
                        }
                    }
                }
                else
                {
                    MessageManager.AlertMsg(Resources.Messages.LblCantDeleted);
                }
            }
            if (newRole != "3")
            {
                int IntNbAssignements = SelectedDependencyCount(LstEducator, "3");
                if (IntNbAssignements == 0)
                {
                    foreach (System.Web.UI.WebControls.ListItem ItemChecked in LstEducator.Items)
                    {
                        if (ItemChecked.Selected)
                        {
                            UpdateIntervening(ItemChecked.Value, "3", newRole);
                        }
                    }
                }
                else
                {
                    MessageManager.AlertMsg(Resources.Messages.LblCantDeleted);
                }
            }
            // Lists are reloaded from the store so they reflect the changes just made; this also
            // drops the current selections.
            FillLstDECU();
            FillLstIntervening();
        }

        /// <summary>
        /// Sums the dependency counts of the selected items, using keys of the form
        /// project-role-actor. For project "P1", role "4" and actor "A7", the key is "P1-4-A7".
        /// </summary>
        private int SelectedDependencyCount(System.Web.UI.WebControls.ListBox Lst, string role)
        {
            int IntCount = 0;
            foreach (System.Web.UI.WebControls.ListItem ItemChecked in Lst.Items)
            {
                if (ItemChecked.Selected)
                {
                    IntCount += Objects.Commun.Commun.DependencyCount("00", "ACTOR", ProjectCode + "-" + role + "-" + ItemChecked.Value);
                }
            }
            return IntCount;
        }

        /// <summary>
        /// Moves one actor from oldRole to newRole. An oldRole of "0" means the actor comes from
        /// the pool, so nothing is deleted. A newRole of "0" means delete only. The early returns
        /// below skip any actor already present in the target list as filled at this point, so a
        /// person is never inserted twice into the same role.
        /// </summary>
        private void UpdateIntervening(string Actor, string oldRole, string newRole)
        {
            ProjectActor CurrentProjectActor = new ProjectActor();

            CurrentProjectActor.ProjectCode = ProjectCode;
            CurrentProjectActor.Actor = Actor;
            CurrentProjectActor.Role = oldRole;
            CurrentProjectActor.CreatedDate = DateTime.Now;
            CurrentProjectActor.CreatedBy = Page.User.Identity.Name;
            CurrentProjectActor.ModifiedDate = DateTime.Now;
            CurrentProjectActor.ModifiedBy = Page.User.Identity.Name;
            CurrentProjectActor.LastUpdate = DateTime.Now;
            if ((newRole == "4") && (LstCoordinator.Items.FindByValue(Actor) != null))
            {
                return;
            }
            if ((newRole == "3") && (LstEducator.Items.FindByValue(Actor) != null))
            {
                return;
            }

            if (oldRole != "0")
            {
                // Role still holds oldRole here, so the delete targets the existing assignment. It
                // is switched to newRole only afterwards, for the insert.
                ProjectManager.ProjectActorDelete("Actor", CurrentProjectActor);
            }

            CurrentProjectActor.Role = newRole;
            if (newRole == "0")
            {
                return;
            }
            ProjectManager.ProjectActorInsert("Insert", CurrentProjectActor);
        }

        /// <summary>
        /// Both right arrows call UpdateIntervenings("0"), so either one removes the selected
        /// coordinators and the selected educators together.
        /// </summary>
        protected void ImgBtnCordinatoorSelectDroite_Click(object sender, ImageClickEventArgs e)
        {
            UpdateIntervenings("0");
            // Queued to run in the browser after the Anthem callback, reloading the window that
            // opened this one so it shows the new assignments.
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.opener.location=window.opener.location;"));
        }

        protected void ImgBtnCordinatoorSelectGauche_Click(object sender, ImageClickEventArgs e)
        {
            UpdateIntervenings("4");
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.opener.location=window.opener.location;"));
        }

        protected void ImgBtnEducatorSelectDroite_Click(object sender, ImageClickEventArgs e)
        {
            UpdateIntervenings("0");
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.opener.location=window.opener.location;"));
        }

        protected void ImgBtnEducatorSelectGauche_Click(object sender, ImageClickEventArgs e)
        {
            // Adds selected pool people as educators and moves selected coordinators to educator,
            // subject to the coordinator dependency check.
            UpdateIntervenings("3");
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.opener.location=window.opener.location;"));
        }
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            // Sends markup whose script closes the popup window; no assignment is changed.
            Response.Write("<body><script>window.close();</script></body>");
        }

        #endregion

    }
}
