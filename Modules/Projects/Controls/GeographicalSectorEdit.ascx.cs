/*
 * Shows one geographical sector from a list kept in session and lets the user edit it or step
 * through the list page by page, in a window opened by another window. Shared state lives in
 * session: the list itself, the page index, the row index within that page, the rows per page and
 * the page count. Every navigation handler first updates the page and row keys, then calls
 * FillEdit to copy the chosen item into the text boxes, then writes a script that reloads the
 * opener. Save copies the edited text back into the list item and hands it to
 * ProjectManager.GeographicalSectorsUpdate.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Web.UI;

namespace Modules.Projects.Controls {
    
    
    public class Modules_Projects_Controls_GeographicalSectorEdit : System.Web.UI.UserControl {
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnDebut;
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnPrevPage;
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnPrés;
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnSuiv;
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnNextPage;
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnFin;
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnNew;
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnSave;
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        
        protected global::System.Web.UI.WebControls.Panel PanelEditMenu;
        
        protected global::System.Web.UI.WebControls.Label LblCode;
        
        protected global::System.Web.UI.WebControls.TextBox TxtCode;
        
        protected global::System.Web.UI.WebControls.RequiredFieldValidator RfvCode;
        
        protected global::System.Web.UI.WebControls.Label LblIMS;
        
        protected global::System.Web.UI.WebControls.TextBox TxtIMS;
        
        protected global::System.Web.UI.WebControls.Label LblETMS;
        
        protected global::System.Web.UI.WebControls.TextBox TxtETMS;
        
        protected global::System.Web.UI.WebControls.Label LblLabel;
        
        protected global::System.Web.UI.WebControls.TextBox TxtLabel;
        
        protected global::System.Web.UI.WebControls.RequiredFieldValidator RfvLabel;
        
        protected global::System.Web.UI.WebControls.Panel Pnl1;
        
        protected global::System.Web.UI.WebControls.Label LblDetail;
        
        protected global::System.Web.UI.WebControls.Panel PnlDetail;
        
        protected global::System.Web.UI.WebControls.Panel PnlEdit;
        
        /// <summary>
        /// Written into the response after navigation or saving; assigning the opener's location to
        /// itself makes the opening page reload.
        /// </summary>
        private const string RefreshOpenerScript = "<body><script>window.opener.location=window.opener.location;</script></body>";
        
        /// <summary>
        /// The getter stores an empty list in session when none exists, so it never returns null;
        /// with an empty list FillEdit and Save do nothing.
        /// </summary>
        public List<Objects.Projects.GeographicalSector> CurrentViewList {
            get {
                if (Session["GeographicalSectorCurrentViewList"] == null) {
                    Session["GeographicalSectorCurrentViewList"] = new List<Objects.Projects.GeographicalSector>();
                }
                return (List<Objects.Projects.GeographicalSector>)Session["GeographicalSectorCurrentViewList"];
            }
            set {
                Session["GeographicalSectorCurrentViewList"] = value;
            }
        }
        
        /// <summary>
        /// Reads 0 when the session entry is missing; Page_Load sets it from a parameter on the
        /// first request.
        /// </summary>
        public int RowByPage {
            get {
                return Session["E_RowByPage"] != null ? Convert.ToInt32(Session["E_RowByPage"]) : 0;
            }
            set {
                Session["E_RowByPage"] = value;
            }
        }
        
        /// <summary>
        /// Number of pages over CurrentViewList, computed in Page_Load; the next-page and last-page
        /// handlers compare the page index with it.
        /// </summary>
        public int NumPage {
            get {
                return Session["E_NumPage"] != null ? Convert.ToInt32(Session["E_NumPage"]) : 0;
            }
            set {
                Session["E_NumPage"] = value;
            }
        }
        
        /// <summary>
        /// Empty string when unset; FillEdit overwrites it with the code of each item it shows.
        /// </summary>
        public string SectorCode {
            get {
                return Session["E_SectorCode"] != null ? Session["E_SectorCode"].ToString() : "";
            }
            set {
                Session["E_SectorCode"] = value;
            }
        }
        
        /// <summary>
        /// Runs the hover setup and resets the detail label on every request, postbacks included;
        /// the rest runs only on the first request.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e) {
            AddSabierToControls();
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = Color.White;
            
            if (!Page.IsPostBack) {
                // If the parameter value cannot be converted to an integer, Convert.ToInt32 throws
                // and the page fails to load.
                RowByPage = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                if (RowByPage != 0) {
                    // Rounds the page count up, e.g. 23 items at 10 rows per page give 23 / 10 =
                    // 2, and the remainder 3 adds one page, making 3; when RowByPage is 0 the
                    // division is skipped and NumPage keeps its earlier session value.
                    NumPage = CurrentViewList.Count / RowByPage;
                    if (CurrentViewList.Count % RowByPage != 0) {
                        NumPage += 1;
                    }
                }
                
                // A SectorCode in the query string replaces the stored one, though FillEdit below
                // overwrites it whenever the index is in range.
                if (Request.QueryString["SectorCode"] != null) {
                    SectorCode = Request.QueryString["SectorCode"];
                }
                
                // The session must already hold an int under this key and under the page index
                // key; unboxing a missing entry throws.
                FillEdit((int)Session["GeographicalSectorCurrentIndex"]);
                InitializeGlobalization();
                TxtIMS.Focus();
                // Stops typing in the label box once it holds 100 characters; this check runs only
                // in the browser.
                TxtLabel.Attributes.Add("onkeypress", "if(this.value.length >= 100) return false;");
            }
        }
        
        /// <summary>
        /// Passes all nine image buttons of the control to Commun.AddSurvol.
        /// </summary>
        private void AddSabierToControls() {
            Objects.Commun.Commun.AddSurvol(ImgBtnNew);
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
        }
        
        private void InitializeGlobalization() {
            LblCode.Text = Resources.Projects.LblCode;
            LblLabel.Text = Resources.Projects.LblLabel;
            LblIMS.Text = Resources.Projects.LblIMS;
            LblETMS.Text = Resources.Projects.LblETMS;
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnNew.ToolTip = Resources.Commun.MnuNew;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
        }
        
        /// <summary>
        /// Takes a row index within the current page and turns it into a list position, e.g. page
        /// 2, row 3, 10 rows per page gives 3 + 2 * 10 = 23.
        /// </summary>
        private void FillEdit(int index) {
            int pageIndex = (int)Session["GeographicalSectorCurrentPageIndex"];
            if (pageIndex != 0) {
                index += pageIndex * RowByPage;
            }
            
            // An out-of-range position leaves the text boxes and SectorCode as they were.
            if (CurrentViewList.Count > index) {
                Objects.Projects.GeographicalSector sector = CurrentViewList[index];
                SectorCode = sector.SectorCode;
                // Also stored under a separate session key, which the shown code only writes.
                Session["GeographicalSectorSelectedSectorKey"] = SectorCode;
                TxtCode.Text = sector.SectorCode;
                TxtLabel.Text = sector.Label;
                TxtIMS.Text = sector.IMS;
                TxtETMS.Text = sector.ETMS;
            }
        }
        
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e) {
            // The required-field validators on code and label must pass, otherwise nothing is
            // saved.
            if (!Page.IsValid) {
                return;
            }
            
            // The list position comes from Commun.GetIndex with the page index, rows per page and
            // row index held in session.
            int index = Objects.Commun.Commun.GetIndex((int)Session["GeographicalSectorCurrentPageIndex"], RowByPage, (int)Session["GeographicalSectorCurrentIndex"]);
            if (CurrentViewList.Count > index) {
                Objects.Projects.GeographicalSector sector = CurrentViewList[index];
                string userName = Page.User.Identity.Name;
                // TxtCode is not copied back, so the item keeps the code it was loaded with, and
                // the update below is keyed by SectorCode.
                sector.Label = TxtLabel.Text;
                sector.IMS = TxtIMS.Text;
                sector.ETMS = TxtETMS.Text;
                // Created and modified dates and users are all set to the current time and user on
                // every save.
                sector.CreatedDate = DateTime.Now;
                sector.ModifiedDate = DateTime.Now;
                sector.ModifiedBy = userName;
                sector.CreatedBy = userName;
                sector.LastUpdate = DateTime.Now;
                BLL.ProjectManager.GeographicalSectorsUpdate("SectorCode", sector);
                Response.Write(RefreshOpenerScript);
            }
        }
        
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e) {
            // Closes the window by script; no data is saved.
            Response.Write("<body><script>window.close();</script></body>");
        }
        
        protected void ImgBtnNew_Click(object sender, ImageClickEventArgs e) {
            // The URL is built from the SitePath session entry, which must be present or ToString
            // throws.
            Response.Redirect("/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/GeographicalSectorsNew.aspx");
        }
        
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e) {
            int currentIndex = (int)Session["GeographicalSectorCurrentIndex"];
            int index = Objects.Commun.Commun.GetIndex((int)Session["GeographicalSectorCurrentPageIndex"], RowByPage, currentIndex);
            // Moves forward only while the current item is not the last in the list and the row is
            // not the last on its page; it does not roll over to the next page.
            if (index < CurrentViewList.Count - 1 && currentIndex < RowByPage - 1) {
                Session["GeographicalSectorCurrentIndex"] = currentIndex + 1;
                FillEdit(currentIndex + 1);
                Response.Write(RefreshOpenerScript);
            }
        }
        
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e) {
            int currentIndex = (int)Session["GeographicalSectorCurrentIndex"];
            // Moves back only within the current page; on row 0 nothing happens.
            if (currentIndex > 0) {
                Session["GeographicalSectorCurrentIndex"] = currentIndex - 1;
                FillEdit(currentIndex - 1);
                Response.Write(RefreshOpenerScript);
            }
        }
        
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e) {
            int pageIndex = (int)Session["GeographicalSectorCurrentPageIndex"];
            // On the first page nothing happens; otherwise the page goes back one and the row
            // resets to 0.
            if (pageIndex != 0) {
                Session["GeographicalSectorCurrentPageIndex"] = pageIndex - 1;
                Session["GeographicalSectorCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write(RefreshOpenerScript);
            }
        }
        
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e) {
            int pageIndex = (int)Session["GeographicalSectorCurrentPageIndex"];
            // On the last page nothing happens; otherwise the page goes forward one and the row
            // resets to 0.
            if (pageIndex != NumPage - 1) {
                Session["GeographicalSectorCurrentPageIndex"] = pageIndex + 1;
                Session["GeographicalSectorCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write(RefreshOpenerScript);
            }
        }
        
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e) {
            // Always jumps to row 0 of page 0 and reloads the opener, even when already there.
            Session["GeographicalSectorCurrentPageIndex"] = 0;
            Session["GeographicalSectorCurrentIndex"] = 0;
            FillEdit(0);
            Response.Write(RefreshOpenerScript);
        }
        
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e) {
            // Jumps to the first row of the last page, index NumPage - 1, unless that page is
            // already shown.
            if ((int)Session["GeographicalSectorCurrentPageIndex"] != NumPage - 1) {
                Session["GeographicalSectorCurrentPageIndex"] = NumPage - 1;
                Session["GeographicalSectorCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write(RefreshOpenerScript);
            }
        }
    }
}
