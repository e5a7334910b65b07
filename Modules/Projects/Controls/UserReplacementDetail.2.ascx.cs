/*
 * Loads intervening records from cData into the lstData list and lets the detail menu show or hide
 * the detail panel. Both fill methods fetch the list and bind it. The menu handler toggles
 * PnlDetail, which contains the list, so bound rows appear only while that panel is visible.
 */
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Collections.Generic;
using Anthem;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_UserReplacementDetail : System.Web.UI.UserControl
    {
        //Instancia de la clase para la funcionalidad de datos
        Funciones.Projects.UserReplacementDetailData cData = new Funciones.Projects.UserReplacementDetailData();
        public void fillInterveningsList()
        {
            // Each call fetches a fresh list and rebinds, replacing any rows bound earlier.
            List<Library.Iface.EntitiesWebModel.Intervening> cInterventings = cData.fillListIntervening();
            lstData.DataSource = cInterventings;
            lstData.DataBind();
        }
        public void fillAccessList()
        {
            // Fetches the same data as fillInterveningsList, so both methods render the same rows.
            List<Library.Iface.EntitiesWebModel.Intervening> cInterventings = cData.fillListIntervening();
            lstData.DataSource = cInterventings;
            lstData.DataBind();
        }
        #region "WebPart Events"


        protected void MnuDetail_MenuItemClick(object sender, skmMenu.MenuItemClickedEventArgs e)
        {
            // Item values not matched below leave the panel's visibility unchanged.
            switch (e.Item.Value)
            {
                case ("Guardar"):

                    PnlDetail.Visible = true;
                    break;

                case ("Salir"):

                    PnlDetail.Visible = false;

                    break;
            }

        }

        #endregion
    }
}
