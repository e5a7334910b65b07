using System;
using System.Web.UI.WebControls;
using System.Collections.Generic;
using ApplicationServices;
using WebModel;

namespace Modules.Editions.Controls
{
    public partial class Modules_Editions_Controls_NbFupEffectedByCordinator : BaseControl<CoordinatorStat>
    {
        public Modules_Editions_Controls_NbFupEffectedByCordinator()
        {
            Title = "Effected FollowUps By Cordinator";
            IconPath = "Icons/window_Preferences_big.gif";
            TitleCssClass = "Title";
        }

        protected override void OnListChanged()
        {
            // A null list hides the whole section instead of showing an empty grid with stale
            // counts.
            if (List == null)
            {
                Visible = false;
                return;
            }
            Visible = true;

            // Sorting is reapplied on every list change so a new data set keeps the current column
            // and direction.
            GVEdition.ChangeSorting(OrderEntity, OrderDirection);
            LblStatus.Text = GVEdition.GetDisplayedRecordNumber();
            LblNbrItem.Text = " / " + GVEdition.GetTotalRecord();
        }

        #region Management

        //----------------------------
        // BaseControl inherited method
        //----------------------------

        /// <summary>
        /// Application antoher way to pass data to ShowDetailWithParameterMethod edit
        /// </summary>

        protected override void SetSecondArgument()
        {
            // The project id goes into the second argument so ShowDetail's guard can pass.
            ParameterSecondArgument = _projectId;
        }


        /// <summary>
        /// Override show detail method to pass second argument by reflexion
        /// </summary>
        protected override void ShowDetail()
        {
            // Opens the owner's detail method by name through reflection, passing the selected
            // entity and the second argument. Nothing opens unless a menu item was clicked and
            // SetSecondArgument has set a project id.
            if (CurrentMenuItemClick != null && ParameterSecondArgument != null)
                OwnerControlReference.GetType().InvokeMember(CurrentMenuItemClick.DetailMethodName,
                                                              System.Reflection.BindingFlags.InvokeMethod,
                                                              null,
                                                              OwnerControlReference, new object[] { currentEntityToAdd, ParameterSecondArgument });
        }




        /// <summary>
        /// GridView Datasourcemode changed event
        /// </summary>
        protected override void GVEdition_DataSourceModeChanged(object sender, EventArgs e)
        {
            base.GVEdition_DataSourceModeChanged(sender, e);
            // Changing the data source mode resets sorting, so the current order is put back after
            // the base handler.
            GVEdition.ChangeSorting(OrderEntity, OrderDirection);
        }


        #endregion
    }
}
