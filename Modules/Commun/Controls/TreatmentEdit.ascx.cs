/*
 * Popup editor for one Treatment taken from a list that the opener page keeps in session. The
 * position comes from session page and row indexes, with RowByPage rows per page. Before this
 * control loads, "TreatmentCurrentPageIndex" and "TreatmentCurrentIndex" must hold ints. On first
 * load it computes the page count, fills the default-view dropdown, loads the current record and
 * lists the bar images of the user's theme. Clicking an image posts back through
 * RaisePostBackEvent and puts its name in TxtFileUpload. Save writes the bar code and default view
 * back through TreatmentUpdate. Navigation buttons move the indexes and reload the opener window.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

using System.Collections.Generic;
using System.Web.UI.WebControls;
using System.Web.UI;
using BLL;
using Objects.Commun;
using System.IO;

namespace Modules.Commun.Controls
{
    public class Modules_Parameters_Controls_TreatmentEdit : System.Web.UI.UserControl, IPostBackEventHandler
    {

        #region Déclaration

        protected ImageButton ImgBtnDebut;
        protected ImageButton ImgBtnPrevPage;
        protected ImageButton ImgBtnPrés;
        protected ImageButton ImgBtnSuiv;
        protected ImageButton ImgBtnNextPage;
        protected ImageButton ImgBtnFin;

        protected ImageButton ImgBtnSave;

        protected ImageButton ImgBtnCancel;

        protected Panel PanelEditMenu;

        protected Label LblTretmentLabel;
        protected TextBox TxtTretmentLabel;

        protected Label LblTheme;
        protected TextBox TxtTheme;
        protected Label LblDefaultView;
        protected DropDownList DrpDefaultView;

        protected Label LblBarreColor;
        protected TextBox TxtFileUpload;
        protected Button ImgFileUpload;

        protected DataList lstData;

        protected Panel PnlBarreList;
        protected Panel PnlEditTreatment;

        protected Label LblDetail;
        protected Panel PnlDetail;

        protected Panel PanelEdit;
        #endregion Déclaration

        #region Properties

        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }

        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }

        /// <summary>
        /// Never returns null: when the session holds no list, an empty one is stored and returned.
        /// An empty list makes FillEdit, save and navigation leave the form unchanged.
        /// </summary>
        public List<Treatment> CurrentViewList
        {
            get
            {
                if (Session["TreatmentCurrentViewList"] != null)
                    return (List<Treatment>)(Session["TreatmentCurrentViewList"]);
                else
                {
                    Session["TreatmentCurrentViewList"] = new List<Treatment>();
                    return (List<Treatment>)(Session["TreatmentCurrentViewList"]);
                }
            }
            set
            {
                Session["TreatmentCurrentViewList"] = value;
            }
        }

        /// <summary>
        /// Set by FillEdit to the code of the record on display; "" when absent.
        /// </summary>
        public string CodeTreat
        {
            set
            {
                Session["TreatmentSelectedKey"] = value;
            }
            get
            {
                if (Session["TreatmentSelectedKey"] != null)
                    return Session["TreatmentSelectedKey"].ToString();
                else
                    return "";
            }
        }

        public string ThemeCode
        {
            set { Session["C_ThemeCode"] = value; }
            get
            {
                if (Session["C_ThemeCode"] != null)
                    return Session["C_ThemeCode"].ToString();
                else
                    return "";
            }
        }

        /// <summary>
        /// Read from parameter "03" on first load; 0 when absent. The page count and the absolute
        /// index both depend on it.
        /// </summary>
        public int RowByPage
        {
            set { Session["E_RowByPage"] = value; }
            get
            {
                if (Session["E_RowByPage"] != null)
                    return Convert.ToInt32(Session["E_RowByPage"]);
                else
                    return 0;
            }
        }

        /// <summary>
        /// Number of pages, computed once on first load; NextPage and Fin compare against NumPage -
        /// 1.
        /// </summary>
        public int NumPage
        {
            set { Session["E_NumPage"] = value; }
            get
            {
                if (Session["E_NumPage"] != null)
                    return Convert.ToInt32(Session["E_NumPage"]);
                else
                    return 0;
            }
        }

        public string TreatmentCode
        {
            set { Session["E_TreatmentCode"] = value; }
            get
            {
                if (Session["E_TreatmentCode"] != null)
                    return Session["E_TreatmentCode"].ToString();
                else
                    return "";
            }
        }

        #endregion Properties

        #region Methods

        #region Event

        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();
            
            // The required-field notice is set on every request, before the first-load branch.
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = System.Drawing.Color.White;
            LblDetail.ForeColor = System.Drawing.Color.White;

            if (!Page.IsPostBack)
            {
                // RowByPage must be non-zero here, or the division and modulo below throw
                // DivideByZeroException.
                RowByPage = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
                // Rounds the page count up: 23 records with 10 per page gives 23/10 = 2, remainder
                // 3, so NumPage becomes 3.
                NumPage = CurrentViewList.Count / RowByPage;
                if (CurrentViewList.Count % RowByPage != 0)
                    NumPage += 1;
                if (Request.QueryString["CodeTreat"] != null)
                    TreatmentCode = Request.QueryString["CodeTreat"].ToString();
                // The dropdown is filled before FillEdit so the record's DefaultViewCode is an
                // existing value when it is selected.
                FillDrps();
                // The row index comes from the opener's session; the cast needs an int to be
                // stored there.
                FillEdit((int)Session["TreatmentCurrentIndex"]);

                // Edition des barres par couleur
                BindGrid();
            }


        }

        /// <summary>
        /// Methode permettant d ajouter l info bulle a un controle
        /// </summary>
        private void AddSabierToControls()
        {
            // Adds the hover behaviour to the six navigation buttons and to the save and cancel
            // buttons on every request.
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);

            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
        }

        #endregion Event


        #region Form

        /// <summary>
        /// Méthode permettant de remplir les Drp
        /// </summary>
        private void FillDrps()
        {
            Objects.Commun.Commun.FillDrp("DETAIL", DrpDefaultView, Profile.Culture);
            Objects.Commun.Commun.SortDrp(DrpDefaultView, true);
        }

        /// <summary>
        /// Remplit l'édit
        /// </summary>
        private void FillEdit(int index)
        {
            // Captions and tooltips are reset on each call, whether or not a record is found.
            Treatment treat = new Treatment();
            LblTretmentLabel.Text = Resources.Commun.LblLabel;
            LblTheme.Text = Resources.Commun.LblTheme;
            LblDefaultView.Text = Resources.Commun.LblDefaultView;
            LblBarreColor.Text = Resources.Commun.LblBarreColor;
            ImgFileUpload.Text = Resources.Commun.LblBrowse;

            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;

            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            //Calcul de l'index
            int page = (int)Session["TreatmentCurrentPageIndex"];
            // Converts the row index on the page into a list index: page 2, row 3 with 10 per page
            // gives 2 * 10 + 3 = 23.
            if (page != 0)
                index += page * RowByPage;
            // Past the end of the list, the fields keep their previous values.
            if (CurrentViewList.Count > index)
            {
                treat = CurrentViewList[index];
                CodeTreat = treat.TreatmentCode;
                ThemeCode =treat.ThemeCode;
                TxtTretmentLabel.Text = treat.TreatmentLabel;
                TxtTheme.Text = treat.ThemeLabel;
                // DefaultViewCode is matched against the dropdown values as text.
                DrpDefaultView.SelectedValue = treat.DefaultViewCode.ToString();
                // The bar image name is shown as the code plus ".bmp", such as "05.bmp"; save
                // reads the code back from the first two characters.
                TxtFileUpload.Text = treat.BarreCode + ".bmp";
            }
        }

        /// <summary>
        /// Méthode permettant de sauvegarder les modifications
        /// </summary>
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            if (Page.IsValid)
            {
                // The record is located through GetIndex from the session page and row indexes and
                // RowByPage. The result is only used when it falls within the list.
                int index = Objects.Commun.Commun.GetIndex((int)Session["TreatmentCurrentPageIndex"], RowByPage, (int)Session["TreatmentCurrentIndex"]);
                if (CurrentViewList.Count > index)
                {
                    Treatment treat = new Treatment();
                    treat = CurrentViewList[index];
                    // The bar code is the first two characters of the text box, so "05.bmp" stores
                    // "05"; an empty box stores "00".
                    if (TxtFileUpload.Text != "")
                        treat.BarreCode = TxtFileUpload.Text.Substring(0, 2);
                    else
                        treat.BarreCode = "00";
                    // The dropdown value is parsed as an int, matching the text form used by
                    // FillEdit.
                    treat.DefaultViewCode = Convert.ToInt32(DrpDefaultView.SelectedValue);

                    treat.ModifiedDate = DateTime.Now;
                    // The current user name is recorded as the modifier.
                    treat.ModifiedBy = Page.User.Identity.Name;
                    treat.LastUpdate = DateTime.Now;
                    CommunManager.TreatmentUpdate("Update", treat);
                    //***************pour pouvoir fermer la pop up en rechargeant la page principale
                    Response.Write(@"<body><script>window.opener.location=window.opener.location;</script></body>");
                    // The bar list panel is hidden after a successful update.
                    PnlBarreList.Visible = false;
                }
            }
        }

        /// <summary>
        /// Méthode permettant d'annuler les modifications
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            //***************pour pouvoir fermer la pop up en rechargeant la page principale
            Response.Write(@"<body><script>window.close();</script></body>");
        }

        /// <summary>
        /// Navigates the current window to the reference creation page under the site path from
        /// session.
        /// </summary>
        protected void ImgBtnNew_Click(object sender, ImageClickEventArgs e)
        {
            Response.Redirect("/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/ReferenceNew.aspx");
        }


        /// <summary>
        /// Receives the postbacks scripted by BindGrid. The argument is split on '$', and the first
        /// part is compared with "OnImgClick" ignoring case. "OnImgClick$05.bmp" gives barreCode
        /// "05.bmp", which save later cuts to "05".
        /// </summary>
        public void RaisePostBackEvent(string eventArgument)
        {
            EventArgs e = null;
            string[] args = eventArgument.Split('$');
            if (!string.IsNullOrEmpty(eventArgument)
                && string.Compare(args[0],
                  "OnImgClick", true, System.Globalization.CultureInfo.InvariantCulture) == 0)
            {
                string barreCode = args[1].ToString();
                e = new EventArgs();
                OnImgClick(e, barreCode);
            }
        }

        #endregion Form

        #region Barre

        /// <summary>
        /// Virtual, so a derived control can change what happens when a bar image is picked; here
        /// the name simply replaces the text box content.
        /// </summary>
        protected virtual void OnImgClick(EventArgs e, string barreCode)
        {
            TxtFileUpload.Text = "";
            TxtFileUpload.Text = barreCode;
        }

        /// <summary>
        /// Hides the bar panel and binds the bar images again from disk.
        /// </summary>
        protected void ImgFileUpload_Click(object sender, EventArgs e)
        {
            PnlBarreList.Visible = false;
            BindGrid();
        }
        
        /// <summary>
        /// Alimente les Barres dyna
        /// </summary>
        private void BindGrid()
        {
            try
            {

                List<FileSystemInfo> fileInfoList = new List<FileSystemInfo>();
                // Reads the folder for the profile theme; GetFileSystemInfos returns subfolders as
                // well as files, and all of them become items.
                DirectoryInfo d = new DirectoryInfo(Server.MapPath("~/Images/Barres/" + Profile.Theme));
                FileSystemInfo[] fis = d.GetFileSystemInfos();
                foreach (FileSystemInfo fi in fis)
                {
                    // Entries with the extension ".db" are skipped. The comparison is
                    // case-sensitive, so ".DB" is kept.
                    if (fi.Extension != ".db")
                        fileInfoList.Add(fi);
                }
                lstData.DataSource = fileInfoList;
                lstData.DataBind();
                foreach (DataListItem item in lstData.Items)
                {
                    Label lblTitle = (Label)item.FindControl("LabelFileName");
                    ImageButton btnImg = (ImageButton)item.FindControl("HyperLinkImage");
                    if (lblTitle != null && btnImg != null)
                    {
                        btnImg.ToolTip = lblTitle.Text;
                        // Each image and its caption get a client click that posts back to this
                        // control with "OnImgClick$" plus the file name, which RaisePostBackEvent
                        // then handles.
                        btnImg.Attributes.Add("OnClick", Page.ClientScript.GetPostBackEventReference(this, "OnImgClick$" + btnImg.ToolTip));

                        lblTitle.Attributes.Add("OnClick", Page.ClientScript.GetPostBackEventReference(this, "OnImgClick$" + lblTitle.Text));
                    }
                }
            }
            catch
            {
            }
        }
        #endregion Barre

        #region Navigation

        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            int i = Objects.Commun.Commun.GetIndex((int)Session["TreatmentCurrentPageIndex"], RowByPage, (int)Session["TreatmentCurrentIndex"]);
            // Moves forward only inside the current page: with 10 per page, row 9 stays put and
            // the next page button must be used; it also stops at the last record of the list.
            if ((i < (CurrentViewList.Count - 1)) && ((int)Session["TreatmentCurrentIndex"] < (RowByPage - 1)))
            {
                Session["TreatmentCurrentIndex"] = (int)Session["TreatmentCurrentIndex"] + 1;
                FillEdit((int)Session["TreatmentCurrentIndex"]);
                //***************pour pouvoir fermer la pop up en rechargeant la page principale
                Response.Write(@"<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // Moves back only inside the current page; at row 0 the previous page button is
            // needed.
            if ((int)Session["TreatmentCurrentIndex"] > 0)
            {
                Session["TreatmentCurrentIndex"] = (int)Session["TreatmentCurrentIndex"] - 1;
                FillEdit((int)Session["TreatmentCurrentIndex"]);
                //***************pour pouvoir fermer la pop up en rechargeant la page principale
                Response.Write(@"<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["TreatmentCurrentPageIndex"] != 0)
            {
                // Changing page always resets the row to 0, the first record of that page.
                Session["TreatmentCurrentPageIndex"] = (int)Session["TreatmentCurrentPageIndex"] - 1;
                Session["TreatmentCurrentIndex"] = 0;
                FillEdit(0);

                //***************pour pouvoir fermer la pop up en rechargeant la page principale
                Response.Write(@"<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // Stops on the last page; NumPage comes from the first-load calculation.
            if ((int)Session["TreatmentCurrentPageIndex"] != NumPage - 1)
            {
                Session["TreatmentCurrentPageIndex"] = (int)Session["TreatmentCurrentPageIndex"] + 1;
                Session["TreatmentCurrentIndex"] = 0;
                FillEdit(0);

                //***************pour pouvoir fermer la pop up en rechargeant la page principale
                Response.Write(@"<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            // Goes to the first record of the first page, with no bounds check.
            Session["TreatmentCurrentPageIndex"] = 0;
            Session["TreatmentCurrentIndex"] = 0;
            FillEdit(0);
            //***************pour pouvoir fermer la pop up en rechargeant la page principale
            Response.Write(@"<body><script>window.opener.location=window.opener.location;</script></body>");
        }

        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["TreatmentCurrentPageIndex"] != NumPage - 1)
            {
                // Jumps to row 0 of the last page, not to the last record.
                Session["TreatmentCurrentPageIndex"] = NumPage - 1;
                Session["TreatmentCurrentIndex"] = 0;
                FillEdit(0);

                //***************pour pouvoir fermer la pop up en rechargeant la page principale
                Response.Write(@"<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }
        #endregion Navigation

        #endregion Methods
    }
}
