namespace Modules.Commun.Controls
{
    using System;

    using System.Drawing;

    using System.Globalization;

    using System.Web.UI;

    using System.Web.UI.HtmlControls;

    using System.Web.UI.WebControls;

    public partial class Modules_Parameters_Controls_InterveningFind
    {


        #region CONSTRUCTION DE L'INTERFACE

        protected override void FrameworkInitialize()
        {
            base.FrameworkInitialize();

            BuildControlTree();
        }

        /// <summary>
        /// Création de l'arborescence des contrôles
        /// </summary>
        private void BuildControlTree()
        {
            this.PnlSeach = CreateControl<Panel>("PnlSeach", "PnlWebPartDetail");
            this.PnlSeach.Visible = true;
            this.PnlSeach.Height = Unit.Pixel(450);
            this.PnlSeach.Width = Unit.Pixel(320);

            this.PnlSeach.Controls.Add(BuildSearchMenu());
            this.PnlSeach.Controls.Add(BuildBody());
            this.PnlSeach.Controls.Add(BuildFooterSearchMenu());

            this.Controls.Add(this.PnlSeach);
        }

        /// <summary>
        /// Menu de recherche (sauvegarde, annulation, nouvelle recherche, afficher / cacher)
        /// </summary>
        private Panel BuildSearchMenu()
        {
            this.PnlSearchMenu = CreateControl<Panel>("PnlSearchMenu", "PnlMenu");
            this.PnlSearchMenu.HorizontalAlign = HorizontalAlign.Left;
            this.PnlSearchMenu.Height = Unit.Pixel(20);
            this.PnlSearchMenu.Width = Unit.Pixel(320);

            this.ImgBtnSaveSearch = CreateImageButton<ImageButton>("ImgBtnSaveSearch", "ImgBtn_mn_save", ImgBtnSaveSearch_Click);
            this.ImgBtnCancelSearch = CreateImageButton<ImageButton>("ImgBtnCancelSearch", "ImgBtn_mn_cancel", ImgBtnCancelSearch_Click);
            this.ImgBtnNew = CreateImageButton<ImageButton>("ImgBtnNew", "ImgBtn_mn_new", ImgBtnNew_Click);
            this.ImgBtnSearch = CreateImageButton<ImageButton>("ImgBtnSearch", "ImgBtnSearch", ImgBtnSearch_Click);
            this.ImgBtnCancel = CreateImageButton<ImageButton>("ImgBtnCancel", "ImgBtn_mn_cancel", ImgBtnCancel_Click);
            this.ImgBtnCollapse = CreateImageButton<ImageButton>("ImgBtnCollapse", "ImgBtnCollapse", ImgBtnCollapse_Click);
            this.ImgBtnShow = CreateImageButton<ImageButton>("ImgBtnShow", "ImgBtnExpand", ImgBtnShow_Click);

            AddLiteral(this.PnlSearchMenu, "\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 22px\">\r\n<tr>\r\n<td style=\"width: 300px\" align=\"left\">\r\n");
            this.PnlSearchMenu.Controls.Add(this.ImgBtnSaveSearch);
            AddLiteral(this.PnlSearchMenu, "\r\n");
            this.PnlSearchMenu.Controls.Add(this.ImgBtnCancelSearch);
            AddLiteral(this.PnlSearchMenu, "\r\n");
            this.PnlSearchMenu.Controls.Add(this.ImgBtnNew);
            AddLiteral(this.PnlSearchMenu, "\r\n&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;\r\n");
            this.PnlSearchMenu.Controls.Add(this.ImgBtnSearch);
            AddLiteral(this.PnlSearchMenu, "\r\n");
            this.PnlSearchMenu.Controls.Add(this.ImgBtnCancel);
            AddLiteral(this.PnlSearchMenu, "\r\n</td>\r\n<td style=\"width: 160px\" align=\"right\">\r\n");
            this.PnlSearchMenu.Controls.Add(this.ImgBtnCollapse);
            AddLiteral(this.PnlSearchMenu, "\r\n");
            this.PnlSearchMenu.Controls.Add(this.ImgBtnShow);
            AddLiteral(this.PnlSearchMenu, "\r\n</td>\r\n</tr>\r\n</table>\r\n");

            return this.PnlSearchMenu;
        }

        /// <summary>
        /// Corps : critères de recherche et grille des résultats
        /// </summary>
        private Panel BuildBody()
        {
            this.PnlBody = CreateControl<Panel>("PnlBody", null);
            this.PnlBody.Height = Unit.Pixel(440);
            this.PnlBody.Width = Unit.Pixel(320);

            this.PnlBody.Controls.Add(BuildSearchCriteria());
            this.PnlBody.Controls.Add(BuildGrid());

            return this.PnlBody;
        }

        /// <summary>
        /// Critères de recherche : nom, fonction, prénom, spécialité
        /// </summary>
        private Panel BuildSearchCriteria()
        {
            this.PnlTest = CreateControl<Panel>("PnlTest", null);
            this.PnlTest.Height = Unit.Pixel(40);
            this.PnlTest.Width = Unit.Pixel(320);

            this.LblFindName = CreateFindLabel("LblFindName", "Nom");
            this.LblFindName.Width = Unit.Pixel(70);

            this.TxtFindName = CreateControl<TextBox>("TxtFindName", "TxtStandard");
            this.TxtFindName.MaxLength = 50;
            this.TxtFindName.Width = Unit.Pixel(150);

            this.LblFindFunction = CreateFindLabel("LblFindFunction", "Nom");
            this.LblFindFunction.Width = Unit.Pixel(70);

            this.DrpFunction = CreateControl<DropDownList>("DrpFunction", "DrpStandard");
            this.DrpFunction.Font.Size = new FontUnit(Unit.Pixel(9));
            this.DrpFunction.Width = Unit.Pixel(160);

            this.LblFindFirstName = CreateFindLabel("LblFindFirstName", "Prénom");

            this.TxtFindFirstName = CreateControl<TextBox>("TxtFindFirstName", "TxtStandard");
            this.TxtFindFirstName.MaxLength = 50;
            this.TxtFindFirstName.Width = Unit.Pixel(150);

            this.LblFindSpeciality = CreateFindLabel("LblFindSpeciality", "Prénom");
            this.LblFindSpeciality.Width = Unit.Pixel(53);

            this.DrpSpeciality = CreateControl<DropDownList>("DrpSpeciality", "DrpStandard");
            this.DrpSpeciality.Font.Size = new FontUnit(Unit.Pixel(9));
            this.DrpSpeciality.Width = Unit.Pixel(160);

            AddLiteral(this.PnlTest, "\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 318px; height: 22px\">\r\n<tr>\r\n<td style=\"width: 150px\">\r\n");
            this.PnlTest.Controls.Add(this.LblFindName);
            AddLiteral(this.PnlTest, "<br />\r\n");
            this.PnlTest.Controls.Add(this.TxtFindName);
            AddLiteral(this.PnlTest, "\r\n</td>\r\n<td style=\"width: 150px\">\r\n");
            this.PnlTest.Controls.Add(this.LblFindFunction);
            AddLiteral(this.PnlTest, "<br />\r\n");
            this.PnlTest.Controls.Add(this.DrpFunction);
            AddLiteral(this.PnlTest, "\r\n</td>\r\n</tr>\r\n<tr>\r\n<td style=\"width: 150px\">\r\n");
            this.PnlTest.Controls.Add(this.LblFindFirstName);
            AddLiteral(this.PnlTest, "<br />\r\n");
            this.PnlTest.Controls.Add(this.TxtFindFirstName);
            AddLiteral(this.PnlTest, "\r\n</td>\r\n<td style=\"width: 150px\">\r\n");
            this.PnlTest.Controls.Add(this.LblFindSpeciality);
            AddLiteral(this.PnlTest, "<br />\r\n");
            this.PnlTest.Controls.Add(this.DrpSpeciality);
            AddLiteral(this.PnlTest, "\r\n</td>\r\n</tr>\r\n</table>\r\n");

            return this.PnlTest;
        }

        /// <summary>
        /// Zone des résultats : navigation, filtres, entêtes et grille
        /// </summary>
        private Panel BuildGrid()
        {
            this.PnlGrid = CreateControl<Panel>("PnlGrid", null);
            this.PnlGrid.Height = Unit.Pixel(90);
            this.PnlGrid.Width = Unit.Pixel(320);

            this.PnlGrid.Controls.Add(BuildNavigationMenu());
            this.PnlGrid.Controls.Add(BuildFilters());
            this.PnlGrid.Controls.Add(BuildColumnHeaders());
            this.PnlGrid.Controls.Add(BuildResultsArea());

            return this.PnlGrid;
        }

        /// <summary>
        /// Menu de navigation entre les pages et compteur de lignes
        /// </summary>
        private Anthem.Panel BuildNavigationMenu()
        {
            this.PnllProductMenu = CreateControl<Anthem.Panel>("PnllProductMenu", "PnlMenu");
            this.PnllProductMenu.Width = Unit.Pixel(300);

            this.ImgBtnDebut = CreateImageButton<Anthem.ImageButton>("ImgBtnDebut", "ImgBtnDebut", ImgBtnDebut_Click);
            this.ImgBtnPrevPage = CreateImageButton<Anthem.ImageButton>("ImgBtnPrevPage", "ImgBtnPagePrés", ImgBtnPrevPage_Click);
            this.ImgBtnPrés = CreateImageButton<Anthem.ImageButton>("ImgBtnPrés", "ImgBtnPrés", ImgBtnPrés_Click);
            this.ImgBtnSuiv = CreateImageButton<Anthem.ImageButton>("ImgBtnSuiv", "ImgBtnSuiv", ImgBtnSuiv_Click);
            this.ImgBtnNextPage = CreateImageButton<Anthem.ImageButton>("ImgBtnNextPage", "ImgBtnPAgeSuiv", ImgBtnNextPage_Click);
            this.ImgBtnFin = CreateImageButton<Anthem.ImageButton>("ImgBtnFin", "ImgBtnFin", ImgBtnFin_Click);

            this.LblStatus = CreateControl<Anthem.Label>("LblStatus", "LblStandard");
            this.LblStatus.Font.Size = new FontUnit(Unit.Pixel(10));
            this.LblStatus.ForeColor = Color.White;
            this.LblStatus.AutoUpdateAfterCallBack = true;

            AddLiteral(this.PnllProductMenu, "\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 300px;height: 20px;\">\r\n<tr>\r\n<td style=\"height: 20px;width:200px\" valign=\"middle\">\r\n");
            this.PnllProductMenu.Controls.Add(this.ImgBtnDebut);
            AddLiteral(this.PnllProductMenu, "\r\n");
            this.PnllProductMenu.Controls.Add(this.ImgBtnPrevPage);
            AddLiteral(this.PnllProductMenu, "\r\n");
            this.PnllProductMenu.Controls.Add(this.ImgBtnPrés);
            AddLiteral(this.PnllProductMenu, "\r\n");
            this.PnllProductMenu.Controls.Add(this.ImgBtnSuiv);
            AddLiteral(this.PnllProductMenu, "\r\n");
            this.PnllProductMenu.Controls.Add(this.ImgBtnNextPage);
            AddLiteral(this.PnllProductMenu, "\r\n");
            this.PnllProductMenu.Controls.Add(this.ImgBtnFin);
            AddLiteral(this.PnllProductMenu, "\r\n</td>\r\n<td style=\"width: 100px;\" valign=\"top\" align=\"left\">\r\n");
            this.PnllProductMenu.Controls.Add(this.LblStatus);
            AddLiteral(this.PnllProductMenu, "\r\n</td>\r\n</tr>\r\n</table>\r\n");

            return this.PnllProductMenu;
        }

        /// <summary>
        /// Filtres sur le nom, le prénom et le commentaire
        /// </summary>
        private Panel BuildFilters()
        {
            this.PnllFindProductFilter = CreateControl<Panel>("PnllFindProductFilter", null);
            this.PnllFindProductFilter.BackColor = Color.White;
            this.PnllFindProductFilter.Height = Unit.Pixel(20);
            this.PnllFindProductFilter.Width = Unit.Pixel(300);

            this.TxtFilterName = CreateFilterTextBox("TxtFilterName", 110, TxtFilterName_TextChanged);
            this.TxtFilterFirstName = CreateFilterTextBox("TxtFilterFirstName", 90, TxtFilterFirstName_TextChanged);
            this.TxtFilterComment = CreateFilterTextBox("TxtFilterComment", 100, TxtFilterComment_TextChanged);

            AddLiteral(this.PnllFindProductFilter, "\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 300px; height: 20px\">\r\n<tr>\r\n<td style=\"width: 110px; height: 20px\">\r\n");
            this.PnllFindProductFilter.Controls.Add(this.TxtFilterName);
            AddLiteral(this.PnllFindProductFilter, "</td>\r\n<td style=\"width: 90px; height: 20px\">\r\n");
            this.PnllFindProductFilter.Controls.Add(this.TxtFilterFirstName);
            AddLiteral(this.PnllFindProductFilter, "\r\n</td>\r\n<td style=\"width: 100px; height: 20px\">\r\n");
            this.PnllFindProductFilter.Controls.Add(this.TxtFilterComment);
            AddLiteral(this.PnllFindProductFilter, "\r\n</td>\r\n</tr>\r\n</table>\r\n");

            return this.PnllFindProductFilter;
        }

        /// <summary>
        /// Entêtes des colonnes (sélection de toutes les lignes et tri)
        /// </summary>
        private Panel BuildColumnHeaders()
        {
            this.Panel2 = CreateControl<Panel>("Panel2", "PnlMenu");
            this.Panel2.Height = Unit.Pixel(20);
            this.Panel2.Width = Unit.Pixel(300);

            this.chkSelectAll = CreateControl<CheckBox>("chkSelectAll", null);
            this.chkSelectAll.Width = Unit.Pixel(10);
            this.chkSelectAll.AutoPostBack = true;
            this.chkSelectAll.CheckedChanged += new EventHandler(chkSelectAll_CheckedChanged);

            this.LblName = CreateSortLink("LblName", "Nom", 90, LblName_Click);
            this.LblFirstName = CreateSortLink("LblFirstName", "Prénom", 90, LblFirstName_Click);
            this.LblComment = CreateSortLink("LblComment", "Commentaire", 80, LblComment_Click);

            AddLiteral(this.Panel2, "\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 300px; height: 20px\">\r\n<tr>\r\n<td style=\" height: 20px\" align=\"left\">\r\n");
            this.Panel2.Controls.Add(this.chkSelectAll);
            AddLiteral(this.Panel2, "\r\n</td>\r\n<td style=\"width: 90px; height: 20px\">\r\n");
            this.Panel2.Controls.Add(this.LblName);
            AddLiteral(this.Panel2, "\r\n</td>\r\n<td style=\"width: 90px; height: 20px\">\r\n");
            this.Panel2.Controls.Add(this.LblFirstName);
            AddLiteral(this.Panel2, "\r\n</td>\r\n<td style=\"width: 80px; height: 20px\">\r\n");
            this.Panel2.Controls.Add(this.LblComment);
            AddLiteral(this.Panel2, "\r\n</td>\r\n</tr>\r\n</table>\r\n");

            return this.Panel2;
        }

        /// <summary>
        /// Zone défilante contenant la grille des résultats
        /// </summary>
        private HtmlGenericControl BuildResultsArea()
        {
            this.div1 = new HtmlGenericControl("div");
            this.div1.ID = "div1";
            this.div1.Attributes["style"] = "OVERFLOW: auto; WIDTH: 320px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none; BORDER-LEFT-STYLE: none; HEIGHT: 350px; BORDER-BOTTOM-STYLE: none";
            this.div1.Attributes["onscroll"] = "setScrollPos1();";

            this.div1.Controls.Add(BuildResultsGrid());

            return this.div1;
        }

        /// <summary>
        /// Grille des résultats
        /// </summary>
        private AnthemExtensions.GridView BuildResultsGrid()
        {
            this.GVResults = CreateControl<AnthemExtensions.GridView>("GVResults", null);
            this.GVResults.Font.Size = new FontUnit(Unit.Pixel(9));
            this.GVResults.AllowPaging = true;
            this.GVResults.PagerSettings.Visible = false;
            this.GVResults.ShowHeader = false;
            this.GVResults.AllowSorting = true;
            this.GVResults.DataKeyNames = new string[] { "InterveningKey" };
            this.GVResults.Width = Unit.Pixel(300);
            this.GVResults.AutoGenerateColumns = false;
            this.GVResults.RowClickEvent = AnthemExtensions.RowClickEvent.Command;

            // Colonne de sélection
            TemplateField tplSelect = new TemplateField();
            tplSelect.ItemTemplate = new SelectItemTemplate(chkSelect_OnCheckedChanged);
            this.GVResults.Columns.Add(tplSelect);

            // Colonne de sauvegarde (cachée)
            ButtonField btnSave = new ButtonField();
            btnSave.ButtonType = ButtonType.Image;
            btnSave.CausesValidation = true;
            btnSave.Visible = false;
            btnSave.CommandName = "Save";
            btnSave.ImageUrl = "~/Images/img_mn_save.gif";
            btnSave.ItemStyle.Width = Unit.Pixel(0);
            btnSave.ItemStyle.Font.Size = new FontUnit(Unit.Pixel(9));
            this.GVResults.Columns.Add(btnSave);

            // Clé de l'intervenant (cachée)
            TemplateField tplKey = new TemplateField();
            tplKey.ItemTemplate = new InterveningKeyItemTemplate();
            tplKey.Visible = false;
            tplKey.ItemStyle.Width = Unit.Pixel(0);
            tplKey.ItemStyle.Font.Size = new FontUnit(Unit.Pixel(9));
            this.GVResults.Columns.Add(tplKey);

            // Colonnes de données
            this.GVResults.Columns.Add(CreateBoundField("Name"));
            this.GVResults.Columns.Add(CreateBoundField("FirstName"));
            this.GVResults.Columns.Add(CreateBoundField("Comment"));

            this.GVResults.HeaderStyle.HorizontalAlign = HorizontalAlign.Left;

            this.GVResults.RowDataBound += new GridViewRowEventHandler(GVResults_RowDataBound);
            this.GVResults.RowCommand += new GridViewCommandEventHandler(GVResults_RowCommand);
            this.GVResults.Sorting += new GridViewSortEventHandler(GVResults_Sorting);
            this.GVResults.SelectedIndexChanging += new GridViewSelectEventHandler(GVResults_SelectedIndexChanging);

            return this.GVResults;
        }

        /// <summary>
        /// Menu du bas : accepter / refuser
        /// </summary>
        private Panel BuildFooterSearchMenu()
        {
            this.PnlFooterSearchMenu = CreateControl<Panel>("PnlFooterSearchMenu", "PnlMenu");
            this.PnlFooterSearchMenu.HorizontalAlign = HorizontalAlign.Right;
            this.PnlFooterSearchMenu.Height = Unit.Pixel(20);
            this.PnlFooterSearchMenu.Width = Unit.Pixel(320);

            this.ImgBtnAccepted = CreateImageButton<ImageButton>("ImgBtnAccepted", "ImgBtn_mn_validate", ImgBtnAccepted_Click1);
            this.ImgBtnAccepted.Font.Size = new FontUnit(Unit.Pixel(10));

            this.ImgBtnNotAccepted = CreateImageButton<ImageButton>("ImgBtnNotAccepted", "ImgBtn_mn_delete", ImgBtnNotAccepted_Click1);
            this.ImgBtnNotAccepted.Font.Size = new FontUnit(Unit.Pixel(10));

            AddLiteral(this.PnlFooterSearchMenu, "\r\n");
            this.PnlFooterSearchMenu.Controls.Add(this.ImgBtnAccepted);
            AddLiteral(this.PnlFooterSearchMenu, "\r\n");
            this.PnlFooterSearchMenu.Controls.Add(this.ImgBtnNotAccepted);

            return this.PnlFooterSearchMenu;
        }

        #endregion

        #region OUTILS DE CONSTRUCTION

        private T CreateControl<T>(string strId, string strSkinId) where T : Control, new()
        {
            T control = new T();

            if (strSkinId != null)
            {
                control.SkinID = strSkinId;
            }

            control.ApplyStyleSheetSkin(this.Page);
            control.ID = strId;

            return control;
        }

        private T CreateImageButton<T>(string strId, string strSkinId, ImageClickEventHandler clickHandler) where T : ImageButton, new()
        {
            T imageButton = CreateControl<T>(strId, strSkinId);
            imageButton.Click += clickHandler;

            return imageButton;
        }

        private Label CreateFindLabel(string strId, string strText)
        {
            Label label = CreateControl<Label>(strId, "LblStandard");
            label.ForeColor = Color.FromArgb(153, 51, 51);
            label.Text = strText;

            return label;
        }

        private TextBox CreateFilterTextBox(string strId, int intWidth, EventHandler textChangedHandler)
        {
            TextBox textBox = CreateControl<TextBox>(strId, "TxtStandard");
            textBox.AutoPostBack = true;
            textBox.Width = Unit.Pixel(intWidth);
            textBox.TextChanged += textChangedHandler;

            return textBox;
        }

        private LinkButton CreateSortLink(string strId, string strText, int intWidth, EventHandler clickHandler)
        {
            LinkButton linkButton = CreateControl<LinkButton>(strId, null);
            linkButton.Font.Bold = true;
            linkButton.Font.Size = new FontUnit(Unit.Pixel(10));
            linkButton.ForeColor = Color.Black;
            linkButton.Font.Names = new string[] { "verdana" };
            linkButton.Text = strText;
            linkButton.Width = Unit.Pixel(intWidth);
            linkButton.Click += clickHandler;

            return linkButton;
        }

        private static BoundField CreateBoundField(string strField)
        {
            BoundField boundField = new BoundField();
            boundField.DataField = strField;
            boundField.SortExpression = strField;
            boundField.HeaderText = strField;
            boundField.ItemStyle.Width = Unit.Pixel(100);
            boundField.ItemStyle.Font.Size = new FontUnit(Unit.Pixel(9));

            return boundField;
        }

        private static void AddLiteral(Control parent, string strHtml)
        {
            parent.Controls.Add(new LiteralControl(strHtml));
        }

        #endregion

        #region MODELES DE LA GRILLE

        /// <summary>
        /// Case à cocher de sélection, liée à la colonne "Accepted"
        /// </summary>
        private sealed class SelectItemTemplate : ITemplate
        {
            private readonly EventHandler checkedChangedHandler;

            public SelectItemTemplate(EventHandler checkedChangedHandler)
            {
                this.checkedChangedHandler = checkedChangedHandler;
            }

            public void InstantiateIn(Control container)
            {
                CheckBox chkSelect = new CheckBox();
                chkSelect.ApplyStyleSheetSkin(container.Page);
                chkSelect.ID = "chkSelect";
                chkSelect.DataBinding += new EventHandler(ChkSelect_DataBinding);
                chkSelect.CheckedChanged += this.checkedChangedHandler;

                container.Controls.Add(chkSelect);
            }

            private static void ChkSelect_DataBinding(object sender, EventArgs e)
            {
                CheckBox chkSelect = (CheckBox)sender;
                object dataItem = ((IDataItemContainer)chkSelect.NamingContainer).DataItem;

                chkSelect.Checked = (bool)DataBinder.Eval(dataItem, "Accepted");
            }
        }

        /// <summary>
        /// Libellé contenant la clé de l'intervenant
        /// </summary>
        private sealed class InterveningKeyItemTemplate : ITemplate
        {
            public void InstantiateIn(Control container)
            {
                Label lblInterveningKey = new Label();
                lblInterveningKey.ApplyStyleSheetSkin(container.Page);
                lblInterveningKey.ID = "LblInterveningKey";
                lblInterveningKey.DataBinding += new EventHandler(LblInterveningKey_DataBinding);

                container.Controls.Add(lblInterveningKey);
            }

            private static void LblInterveningKey_DataBinding(object sender, EventArgs e)
            {
                Label lblInterveningKey = (Label)sender;
                object dataItem = ((IDataItemContainer)lblInterveningKey.NamingContainer).DataItem;

                lblInterveningKey.Text = Convert.ToString(DataBinder.Eval(dataItem, "InterveningKey"), CultureInfo.CurrentCulture);
            }
        }

        #endregion
    }
}
