/*
 * Lists quota rows for the record whose code is in the query string, reading them through a stored
 * procedure in the session language and binding them to a grid on the first request only. On every
 * request, postbacks included, the filter and navigation image buttons get their image URLs and
 * tooltips from local resources. Bound rows get client-side hover colours and sort-arrow images.
 * The current sort is kept in session as a field list plus ASC or DESC, beside a DataView under
 * its own key, and the toggle reads and rewrites all three.
 */
using System;
using System.Configuration;
using System.Data;
using System.Data.Common;
using System.Linq;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

using System.Data.SqlClient;
using System.Data.Sql;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_PatientCancelQuotas : System.Web.UI.UserControl
    {
        clGlobal GLB = new clGlobal();

        #region Init
        protected void Page_Init(object sender, EventArgs e)
        {
            base.Page.RegisterRequiresPostBack(this);
        }

        protected void Page_Load(object sender, EventArgs e)
        {

            if (!Page.IsPostBack)
            {
                // MODE is reset to ADD only on a fresh load, not on postbacks, so a value stored
                // later in the session lasts until the page is requested anew.
                Session["MODE"] = "ADD";

                FillGVQuotasPatients();

            }
            SetWordingOfControls();
            SetSecurity();
        }
        #endregion

        #region Function Fill Gird of the Page
        void FillGVQuotasPatients()
        {
            DbParameter[] param = new DbParameter[2];

            // The parameters are positional: the query-string Code first, the session LANG second,
            // both as AnsiString, so their order must match the stored procedure's parameter
            // order.
            param[0] = clGlobal.PublicConn.SetDbParameter(ParameterDirection.Input, DbType.AnsiString, Request.QueryString["Code"]);
            param[1] = clGlobal.PublicConn.SetDbParameter(ParameterDirection.Input, DbType.AnsiString, Session["LANG"]);

            DataSet myDs = clGlobal.PublicConn.ExecuteDataSet(clGlobal.PublicConn.SetDbCommand(CommandType.StoredProcedure, "sp_AWAQuotasPatientCancel_List", param), "Table");

            // Only the first table of the result is bound; a result with no rows gives an empty
            // grid.
            GVQuotasPatients.DataSource = myDs.Tables[0];
            GVQuotasPatients.DataBind();
        }
        #endregion

        #region Function Setting up language and Security of the Page
        void SetWordingOfControls()
        {
            // If FindControl does not find the panel or a button, it returns null and the first
            // property set on it throws a NullReferenceException.
            Panel PnlQuotasPatientFilter = (Panel)this.FindControl("PnlQuotasPatientFilter");

            ImageButton ImgBtnQuotasPatientFilter1 = (ImageButton)PnlQuotasPatientFilter.FindControl("ImgBtnQuotasPatientFilter1");
            ImageButton ImgBtnQuotasPatientFilter2 = (ImageButton)PnlQuotasPatientFilter.FindControl("ImgBtnQuotasPatientFilter2");
            ImageButton ImgBtnQuotasPatientFilter3 = (ImageButton)PnlQuotasPatientFilter.FindControl("ImgBtnQuotasPatientFilter3");
            ImageButton ImgBtnQuotasPatientFilter4 = (ImageButton)PnlQuotasPatientFilter.FindControl("ImgBtnQuotasPatientFilter4");
            ImageButton ImgBtnQuotasPatientFilter5 = (ImageButton)PnlQuotasPatientFilter.FindControl("ImgBtnQuotasPatientFilter5");

            // All five filter buttons read the same two resource keys, so they share one image and
            // one tooltip.
            ImgBtnQuotasPatientFilter1.ImageUrl = GetLocalResourceObject("ImgBtnQuotasPatientFilter1_ImageUrl").ToString();
            ImgBtnQuotasPatientFilter2.ImageUrl = GetLocalResourceObject("ImgBtnQuotasPatientFilter1_ImageUrl").ToString();
            ImgBtnQuotasPatientFilter3.ImageUrl = GetLocalResourceObject("ImgBtnQuotasPatientFilter1_ImageUrl").ToString();
            ImgBtnQuotasPatientFilter4.ImageUrl = GetLocalResourceObject("ImgBtnQuotasPatientFilter1_ImageUrl").ToString();
            ImgBtnQuotasPatientFilter5.ImageUrl = GetLocalResourceObject("ImgBtnQuotasPatientFilter1_ImageUrl").ToString();

            ImgBtnQuotasPatientFilter1.ToolTip = GetLocalResourceObject("ImgBtnQuotasPatientFilter1_ToolTip").ToString();
            ImgBtnQuotasPatientFilter2.ToolTip = GetLocalResourceObject("ImgBtnQuotasPatientFilter1_ToolTip").ToString();
            ImgBtnQuotasPatientFilter3.ToolTip = GetLocalResourceObject("ImgBtnQuotasPatientFilter1_ToolTip").ToString();
            ImgBtnQuotasPatientFilter4.ToolTip = GetLocalResourceObject("ImgBtnQuotasPatientFilter1_ToolTip").ToString();
            ImgBtnQuotasPatientFilter5.ToolTip = GetLocalResourceObject("ImgBtnQuotasPatientFilter1_ToolTip").ToString();

            Panel PnlMenuAction = (Panel)this.FindControl("PnlMenuAction");

            ImageButton ImgBtnDebut = (ImageButton)PnlMenuAction.FindControl("ImgBtnDebut");
            ImageButton ImgBtnPrevPage = (ImageButton)PnlMenuAction.FindControl("ImgBtnPrevPage");
            ImageButton ImgBtnPrés = (ImageButton)PnlMenuAction.FindControl("ImgBtnPrés");
            ImageButton ImgBtnSuiv = (ImageButton)PnlMenuAction.FindControl("ImgBtnSuiv");
            ImageButton ImgBtnNextPage = (ImageButton)PnlMenuAction.FindControl("ImgBtnNextPage");
            ImageButton ImgBtnFin = (ImageButton)PnlMenuAction.FindControl("ImgBtnFin");

            ImgBtnDebut.ImageUrl = GetLocalResourceObject("ImgBtnDebut_ImageUrl").ToString();
            ImgBtnPrevPage.ImageUrl = GetLocalResourceObject("ImgBtnPrevPage_ImageUrl").ToString();
            ImgBtnPrés.ImageUrl = GetLocalResourceObject("ImgBtnPrés_ImageUrl").ToString();
            ImgBtnSuiv.ImageUrl = GetLocalResourceObject("ImgBtnSuiv_ImageUrl").ToString();
            ImgBtnNextPage.ImageUrl = GetLocalResourceObject("ImgBtnNextPage_ImageUrl").ToString();
            ImgBtnFin.ImageUrl = GetLocalResourceObject("ImgBtnFin_ImageUrl").ToString();

            ImgBtnDebut.ToolTip = GetLocalResourceObject("ImgBtnDebut_ToolTip").ToString();
            ImgBtnPrevPage.ToolTip = GetLocalResourceObject("ImgBtnPrevPage_ToolTip").ToString();
            ImgBtnPrés.ToolTip = GetLocalResourceObject("ImgBtnPrés_ToolTip").ToString();
            ImgBtnSuiv.ToolTip = GetLocalResourceObject("ImgBtnSuiv_ToolTip").ToString();
            ImgBtnNextPage.ToolTip = GetLocalResourceObject("ImgBtnNextPage_ToolTip").ToString();
            ImgBtnFin.ToolTip = GetLocalResourceObject("ImgBtnFin_ToolTip").ToString();
        }
        #endregion

        #region Function called from ascx
        public void DosPostBack(string FctName)
        {
            // The three-argument overload adds no script tags, so FctName has to carry its own;
            // because the type and key are fixed, a second call in the same request is ignored.
            Page.ClientScript.RegisterStartupScript(GetType(), "StartupScript", FctName);
        }
        #endregion

        #region Set GridView Style and Lang
        protected void GVQuotasPatients_RowDataBound(Object sender, GridViewRowEventArgs e)
        {
            // The arrow images come from the AscImageUrl and DescImageUrl local resources; the
            // call gets every row event, header included.
            GLB.SetSortImageTypeForArrow(e, GetLocalResourceObject("AscImageUrl").ToString(), GetLocalResourceObject("DescImageUrl").ToString());

            // Each pass writes the same two attributes, so the result equals a single pass; with
            // no columns the row gets no handlers.
            for (int i = 0; i < GVQuotasPatients.Columns.Count; i++)
            {
                e.Row.Attributes["onmouseover"] = "this.style.backgroundColor='#CEF6F5'; this.style.cursor = 'hand';";
                // RowIndex 0, 2 and 4 restore '#D7ECFF', and 1 and 3 restore white; the header has
                // RowIndex -1, and in C# -1 % 2 is -1, so it also restores white.
                if (e.Row.RowIndex % 2 == 0)
                    e.Row.Attributes["onmouseout"] = "this.style.backgroundColor='#D7ECFF';";
                else
                    e.Row.Attributes["onmouseout"] = "this.style.backgroundColor='white';";
            }
        }
        #endregion
        #region Sorting and Visibility of controls
        /// <summary>
        /// Flips the stored sort; the session must already hold GVQuotasPatientsDATA,
        /// GVQuotasPatientsSortExpression and GVQuotasPatientsSortOrder, or a
        /// NullReferenceException follows.
        /// </summary>
        void SaveSortExpression()
        {
            DataView myDataView = (DataView)Session["GVQuotasPatientsDATA"];

            string myFirstFieldSort = Session["GVQuotasPatientsSortExpression"].ToString().Split(' ')[0];
            // The two splits agree only when the expression begins with a bare field; "DoctorName"
            // gives "DoctorName" twice, while "FormLabel,QuotasDate" gives "FormLabel,QuotasDate"
            // and "FormLabel".
            string myFieldSort = Session["GVQuotasPatientsSortExpression"].ToString().Split(',')[0];

            // With expression "DoctorName" and order ASC, the sort becomes "DoctorName DESC"; with
            // "FormLabel,QuotasDate" the parts differ, so " ASC" is appended whatever the stored
            // order.
            myDataView.Sort = Session["GVQuotasPatientsSortExpression"] + (myFirstFieldSort == myFieldSort ? (Session["GVQuotasPatientsSortOrder"].ToString() == "ASC" ? " DESC" : " ASC") : " ASC");

            // The view sort must hold at least one space, which line 140 always adds, since the
            // order is read after the last space.
            Session["GVQuotasPatientsSortExpression"] = myDataView.Sort.Substring(0, myDataView.Sort.LastIndexOf(' '));
            // From "DoctorName DESC" the saved expression is "DoctorName" and the order is "DESC",
            // so the next call switches to ASC.
            Session["GVQuotasPatientsSortOrder"] = myDataView.Sort.Substring(myDataView.Sort.LastIndexOf(' ') + 1);
        }
        #endregion
    }
}
