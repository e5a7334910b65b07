/*
 * Builds this user control's child controls in code, in a fixed order. First comes a navigation
 * panel with export and paging image buttons, status labels, a role radio list, a
 * geographical-sector drop-down and a menu. Then a scrolling div holds a filter bar of seven text
 * boxes, each followed by a button, and a sortable grid of interveners. Every created control is
 * stored in a field of the base class and wired to a handler there, so the base class works on
 * these same instances. FrameworkInitialize builds the tree once, and the order of the
 * AddParsedSubObject calls sets the order in which markup and controls render.
 */
using System;
using System.Drawing;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace ASP
{
    // Mise en page de la liste des intervenants d'un projet
    public class modules_projects_controls_projectinterveninglist_ascx : Modules.Projects.Controls.Modules_Projects_Controls_ProjectInterveningList
    {
        /// <summary>
        /// Records the app-relative path of the control's markup, which ASP.NET uses to resolve
        /// relative URLs against the control's folder.
        /// </summary>
        public modules_projects_controls_projectinterveninglist_ascx()
        {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/ProjectInterveningList.ascx";
        }

        protected override void FrameworkInitialize()
        {
            // The base initialization runs first, and the tree is built after it, so every field
            // set below exists before the control's Init and Load phases.
            base.FrameworkInitialize();
            ConstruireArbre();
        }

        // Arbre complet du contrôle
        private void ConstruireArbre()
        {
            // AddParsedSubObject is reached through IParserAccessor. Each call appends the object
            // to this control's Controls collection, so the call order here is the render order.
            IParserAccessor parser = this;
            parser.AddParsedSubObject(ConstruirePanneauNavigation());
            // Opens a 974px by 150px div with overflow auto. The 1950px-wide filter bar and grid
            // inside it scroll within this box, and each scroll calls the client function
            // setScrollPos1.
            parser.AddParsedSubObject(new LiteralControl("\r\n<div id=\"div1\" style=\"OVERFLOW: auto; WIDTH: 974px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none; BORDER-LEFT-STYLE: none; HEIGHT: 150px; BORDER-BOTTOM-STYLE: none\"  onscroll=\"setScrollPos1();\">\r\n    "));
            parser.AddParsedSubObject(ConstruirePanneauFiltre());
            parser.AddParsedSubObject(new LiteralControl("\r\n    "));
            parser.AddParsedSubObject(ConstruireGrille());
            parser.AddParsedSubObject(new LiteralControl("\r\n</div>\r\n"));
        }

        // Création d'un bouton image
        private Anthem.ImageButton CreerBouton(string pSkinID, string pID, ImageClickEventHandler pClick)
        {
            // SkinID must be set before ApplyStyleSheetSkin, because the named skin is looked up
            // from it. ID and the Click handler are set afterwards, so the skin cannot replace
            // them.
            Anthem.ImageButton bouton = new Anthem.ImageButton();
            bouton.SkinID = pSkinID;
            bouton.ApplyStyleSheetSkin(this.Page);
            bouton.ID = pID;
            bouton.Click += pClick;
            return bouton;
        }

        // Création d'un label de statut
        private Anthem.Label CreerLabel(string pID)
        {
            Anthem.Label label = new Anthem.Label();
            // Every label gets the LblStandard skin. The 10px font and white colour are assigned
            // after the skin is applied, so they override whatever the skin sets.
            label.SkinID = "LblStandard";
            label.ApplyStyleSheetSkin(this.Page);
            label.Font.Size = new FontUnit(Unit.Pixel(10));
            label.ForeColor = Color.White;
            label.ID = pID;
            // Anthem re-renders the label after each callback, so text changed on the server
            // during a callback reaches the browser.
            label.AutoUpdateAfterCallBack = true;
            return label;
        }

        // Création d'une zone de filtre
        private AnthemExtensions.FilterTextBox CreerFiltre(string pID, int pLargeur)
        {
            AnthemExtensions.FilterTextBox filtre = new AnthemExtensions.FilterTextBox();
            // No SkinID is set, so the default skin for the filter box type applies. The width
            // assigned after it takes precedence.
            filtre.ApplyStyleSheetSkin(this.Page);
            filtre.ID = pID;
            filtre.Width = Unit.Pixel(pLargeur);
            return filtre;
        }

        // Création d'une colonne de la grille
        private BoundField CreerColonne(string pChamp, int pLargeur)
        {
            BoundField colonne = new BoundField();
            // The same field name serves as data field, header text and sort expression. Clicking
            // the header of the "Phone" column, for example, sends "Phone" to the Sorting handler.
            colonne.DataField = pChamp;
            colonne.HeaderText = pChamp;
            colonne.SortExpression = pChamp;
            colonne.ItemStyle.Width = Unit.Pixel(pLargeur);
            return colonne;
        }

        // Barre de navigation
        private Anthem.Panel ConstruirePanneauNavigation()
        {
            // The navigation panel is 974px wide, the same width as the scrolling div below it,
            // and its content is aligned right.
            PnlInterveningProject = new Anthem.Panel();
            PnlInterveningProject.SkinID = "PnlMenu";
            PnlInterveningProject.ApplyStyleSheetSkin(this.Page);
            PnlInterveningProject.ID = "PnlInterveningProject";
            PnlInterveningProject.Height = Unit.Pixel(25);
            PnlInterveningProject.HorizontalAlign = HorizontalAlign.Right;
            PnlInterveningProject.Width = Unit.Pixel(974);

            // From here on, children go into the panel rather than into the user control, so they
            // render inside the panel's element.
            IParserAccessor parser = PnlInterveningProject;
            parser.AddParsedSubObject(new LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n            <td style=\"height: 20px;width:250px\" align=\"left\" valign=\"middle\">\r\n            "));

            // The seven buttons render left to right in the first table cell in this order:
            // export, first, previous page, previous, next, next page, last.
            ImgBtnExport = CreerBouton("ImgBtnExport", "ImgBtnExport", ImgBtnExport_Click);
            parser.AddParsedSubObject(ImgBtnExport);
            parser.AddParsedSubObject(new LiteralControl("\r\n            "));

            ImgBtnDebut = CreerBouton("ImgBtnDebut", "ImgBtnDebut", ImgBtnDebut_Click);
            parser.AddParsedSubObject(ImgBtnDebut);
            parser.AddParsedSubObject(new LiteralControl("\r\n            "));

            // Here the skin name differs from the control ID. The skin is chosen by SkinID alone,
            // so renaming the ID does not change the button's look.
            ImgBtnPrevPage = CreerBouton("ImgBtnPagePrés", "ImgBtnPrevPage", ImgBtnPrevPage_Click);
            parser.AddParsedSubObject(ImgBtnPrevPage);
            parser.AddParsedSubObject(new LiteralControl("\r\n            "));

            ImgBtnPrés = CreerBouton("ImgBtnPrés", "ImgBtnPrés", ImgBtnPrés_Click);
            parser.AddParsedSubObject(ImgBtnPrés);
            parser.AddParsedSubObject(new LiteralControl("\r\n            "));

            ImgBtnSuiv = CreerBouton("ImgBtnSuiv", "ImgBtnSuiv", ImgBtnSuiv_Click);
            parser.AddParsedSubObject(ImgBtnSuiv);
            parser.AddParsedSubObject(new LiteralControl("\r\n            "));

            ImgBtnNextPage = CreerBouton("ImgBtnPAgeSuiv", "ImgBtnNextPage", ImgBtnNextPage_Click);
            parser.AddParsedSubObject(ImgBtnNextPage);
            parser.AddParsedSubObject(new LiteralControl("\r\n            "));

            ImgBtnFin = CreerBouton("ImgBtnFin", "ImgBtnFin", ImgBtnFin_Click);
            parser.AddParsedSubObject(ImgBtnFin);
            // Closes the button cell and opens the 250px cell holding the status, separator and
            // count labels.
            parser.AddParsedSubObject(new LiteralControl("                </td>\r\n            <td style=\"width: 250px;height: 22px;\" valign=\"top\" align=\"left\">\r\n            "));

            LblStatus = CreerLabel("LblStatus");
            parser.AddParsedSubObject(LblStatus);
            parser.AddParsedSubObject(new LiteralControl("\r\n            "));

            LblSeparator = CreerLabel("LblSeparator");
            // The separator has empty text and a 10px width, so it only adds space between the
            // status and item-count labels.
            LblSeparator.Text = "";
            LblSeparator.Width = Unit.Pixel(10);
            parser.AddParsedSubObject(LblSeparator);
            parser.AddParsedSubObject(new LiteralControl("\r\n            "));

            LblNbrItem = CreerLabel("LblNbrItem");
            parser.AddParsedSubObject(LblNbrItem);
            parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n            <td align=\"left\" style=\"width: 250px; height: 15px\">\r\n                "));

            // The role radio list sits in the third table cell. Its construction is kept in its
            // own method.
            parser.AddParsedSubObject(ConstruireChoixRole());
            parser.AddParsedSubObject(new LiteralControl("\r\n            </td>\r\n            <td align=\"left\" style=\"width: 200px; height: 15px\">    \r\n                "));

            DrpGeographicalSector = new Anthem.DropDownList();
            DrpGeographicalSector.SkinID = "DrpStandard";
            DrpGeographicalSector.ApplyStyleSheetSkin(this.Page);
            DrpGeographicalSector.ID = "DrpGeographicalSector";
            // AutoCallBack sends an Anthem callback as soon as the selection changes, which raises
            // SelectedIndexChanged. AutoUpdateAfterCallBack re-renders the list afterwards. No
            // items are added here.
            DrpGeographicalSector.AutoUpdateAfterCallBack = true;
            DrpGeographicalSector.AutoCallBack = true;
            // The 9px font and the 150px width are set after the DrpStandard skin, so they take
            // precedence over it.
            DrpGeographicalSector.Font.Size = new FontUnit(Unit.Pixel(9));
            DrpGeographicalSector.Width = Unit.Pixel(150);
            DrpGeographicalSector.SelectedIndexChanged += new EventHandler(DrpGeographicalSector_SelectedIndexChanged);
            parser.AddParsedSubObject(DrpGeographicalSector);
            parser.AddParsedSubObject(new LiteralControl("\r\n            </td>\r\n            <td align=\"right\" style=\"width: 20px;height: 15px\">\r\n                 "));

            MInterveningProjects = new skmMenu.Menu();
            // The menu gets the default skin for its type, and no items are added to it here.
            // Clicks on its items go to MInterveningProjects_MenuItemClick.
            MInterveningProjects.ApplyStyleSheetSkin(this.Page);
            MInterveningProjects.ID = "MInterveningProjects";
            MInterveningProjects.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(MInterveningProjects_MenuItemClick);
            parser.AddParsedSubObject(MInterveningProjects);
            parser.AddParsedSubObject(new LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));

            return PnlInterveningProject;
        }

        // Choix du rôle
        private Anthem.RadioButtonList ConstruireChoixRole()
        {
            // AutoCallBack is on, so choosing a role triggers a callback. AutoUpdateAfterCallBack
            // is not set on this list.
            RbtnRole = new Anthem.RadioButtonList();
            RbtnRole.ApplyStyleSheetSkin(this.Page);
            RbtnRole.AutoCallBack = true;
            RbtnRole.ForeColor = Color.White;
            RbtnRole.ID = "RbtnRole";
            RbtnRole.Font.Bold = false;
            RbtnRole.Font.Names = new string[] { "Verdana" };
            RbtnRole.Font.Size = new FontUnit(Unit.Pixel(11));
            RbtnRole.RepeatDirection = RepeatDirection.Horizontal;
            // With horizontal flow layout, the options render inline one after another instead of
            // in a table.
            RbtnRole.RepeatLayout = RepeatLayout.Flow;

            ListItem tous = new ListItem();
            // The "%" item is marked selected before it is added, so it is the selection on first
            // render.
            tous.Selected = true;
            tous.Value = "%";
            tous.Text = "%";
            RbtnRole.Items.Add(tous);

            // The second item gets only a Value. ListItem shows its Value when no Text is set, so
            // it displays "6".
            ListItem role = new ListItem();
            role.Value = "6";
            RbtnRole.Items.Add(role);

            RbtnRole.SelectedIndexChanged += new EventHandler(RbtnRole_SelectedIndexChanged);
            return RbtnRole;
        }

        // Barre de filtres
        private Anthem.Panel ConstruirePanneauFiltre()
        {
            PnllFilter = new Anthem.Panel();
            PnllFilter.ApplyStyleSheetSkin(this.Page);
            PnllFilter.ID = "PnllFilter";
            // The whole filter bar re-renders after every callback, including the text boxes
            // inside it.
            PnllFilter.AutoUpdateAfterCallBack = true;
            PnllFilter.BackColor = Color.White;
            PnllFilter.CssClass = "ms-formlabel FixedFilter";
            PnllFilter.Height = Unit.Pixel(20);
            // The bar is 1950px wide, the same as the grid, so both scroll together inside the
            // 974px div.
            PnllFilter.Width = Unit.Pixel(1950);

            // Seven filter boxes follow, each paired with a button. Their order is actor name,
            // role, type, function, speciality, phone and address, matching the order of the
            // grid's data columns.
            IParserAccessor parser = PnllFilter;
            parser.AddParsedSubObject(new LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px\">\r\n        <tr>\r\n         <td style=\"width: 280px; height: 20px\">\r\n            "));

            TxtFilterActorName = CreerFiltre("TxtFilterActorName", 280);
            parser.AddParsedSubObject(TxtFilterActorName);
            parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" align=\"center\">\r\n            "));

            // All seven filter buttons share the ImgBtnFilter skin and each has its own ID. Every
            // one of them, including this one, is wired to ImgBtnFilter1_Click.
            ImgBtnFilter0 = CreerBouton("ImgBtnFilter", "ImgBtnFilter0", ImgBtnFilter1_Click);
            parser.AddParsedSubObject(ImgBtnFilter0);
            parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n         <td style=\"width: 130px; height: 20px\">\r\n            "));

            TxtFilterRoleLabel = CreerFiltre("TxtFilterRoleLabel", 130);
            parser.AddParsedSubObject(TxtFilterRoleLabel);
            parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" align=\"center\">\r\n            "));

            ImgBtnFilter1 = CreerBouton("ImgBtnFilter", "ImgBtnFilter1", ImgBtnFilter1_Click);
            parser.AddParsedSubObject(ImgBtnFilter1);
            parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n        <td style=\"width: 130px; height: 20px\">\r\n            "));

            TxtFilterTypeLabel = CreerFiltre("TxtFilterTypeLabel", 130);
            parser.AddParsedSubObject(TxtFilterTypeLabel);
            parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" align=\"center\">\r\n            "));

            ImgBtnFilter2 = CreerBouton("ImgBtnFilter", "ImgBtnFilter2", ImgBtnFilter1_Click);
            parser.AddParsedSubObject(ImgBtnFilter2);
            parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n         <td style=\"width: 130px; height: 20px\">\r\n            "));

            TxtFilterFunctionLabel = CreerFiltre("TxtFilterFunctionLabel", 130);
            parser.AddParsedSubObject(TxtFilterFunctionLabel);
            parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n         <td  valign=\"middle\" align=\"center\">\r\n            "));

            ImgBtnFilter3 = CreerBouton("ImgBtnFilter", "ImgBtnFilter3", ImgBtnFilter1_Click);
            parser.AddParsedSubObject(ImgBtnFilter3);
            parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n         <td style=\"width: 130px; height: 20px\">\r\n            "));

            TxtFilterSpecialityLabel = CreerFiltre("TxtFilterSpecialityLabel", 130);
            parser.AddParsedSubObject(TxtFilterSpecialityLabel);
            parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" align=\"center\">\r\n            "));

            ImgBtnFilter4 = CreerBouton("ImgBtnFilter", "ImgBtnFilter4", ImgBtnFilter1_Click);
            parser.AddParsedSubObject(ImgBtnFilter4);
            parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n         <td style=\"width: 130px; height: 20px\">\r\n            "));

            TxtFilterPhone = CreerFiltre("TxtFilterPhone", 130);
            parser.AddParsedSubObject(TxtFilterPhone);
            parser.AddParsedSubObject(new LiteralControl("\r\n         </td>\r\n         <td  valign=\"middle\" align=\"center\">\r\n            "));

            ImgBtnFilter5 = CreerBouton("ImgBtnFilter", "ImgBtnFilter5", ImgBtnFilter1_Click);
            parser.AddParsedSubObject(ImgBtnFilter5);
            parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n         <td style=\"width: 880px; height: 20px\">\r\n            "));

            // The address filter is the widest cell at 880px. The grid's address column below is
            // 900px.
            TxtFilterAddress = CreerFiltre("TxtFilterAddress", 880);
            parser.AddParsedSubObject(TxtFilterAddress);
            parser.AddParsedSubObject(new LiteralControl("\r\n         </td>\r\n         <td  valign=\"middle\" align=\"center\">\r\n            "));

            ImgBtnFilter6 = CreerBouton("ImgBtnFilter", "ImgBtnFilter6", ImgBtnFilter1_Click);
            parser.AddParsedSubObject(ImgBtnFilter6);
            parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n</tr>\r\n    </table>\r\n"));

            return PnllFilter;
        }

        // Grille des intervenants
        private AnthemExtensions.GridView ConstruireGrille()
        {
            GVProjectIntervening = new AnthemExtensions.GridView();
            GVProjectIntervening.ApplyStyleSheetSkin(this.Page);
            GVProjectIntervening.ID = "GVProjectIntervening";
            // The data source must expose Actor, Role and StructCode. Their values are kept per
            // row in DataKeys, so handlers can identify a row even where those fields have no
            // visible column.
            GVProjectIntervening.DataKeyNames = new string[] { "Actor", "Role", "StructCode" };
            GVProjectIntervening.AllowPaging = true;
            // Paging stays enabled but the built-in pager is hidden. No pager links render, so
            // PageIndex can only change from server code.
            GVProjectIntervening.PagerSettings.Visible = false;
            GVProjectIntervening.AllowSorting = true;
            GVProjectIntervening.Width = Unit.Pixel(1950);
            // With auto-generation off, only the eight columns added below appear, in the order
            // they are added.
            GVProjectIntervening.AutoGenerateColumns = false;
            // Clicking a row uses the grid's Select mode, which goes through the
            // SelectedIndexChanging handler wired below.
            GVProjectIntervening.RowClickEvent = AnthemExtensions.RowClickEvent.Select;
            GVProjectIntervening.TotalRecordString = "";

            // The actor-name column is built by hand and gets no item width, unlike the six
            // fixed-width columns created by CreerColonne.
            BoundField nom = new BoundField();
            nom.DataField = "ActorName";
            nom.SortExpression = "ActorName";
            nom.HeaderText = "ActorName";
            GVProjectIntervening.Columns.Add(nom);

            GVProjectIntervening.Columns.Add(CreerColonne("RoleLabel", 150));
            GVProjectIntervening.Columns.Add(CreerColonne("ActorTypeLabel", 150));
            GVProjectIntervening.Columns.Add(CreerColonne("FunctionLabel", 150));
            GVProjectIntervening.Columns.Add(CreerColonne("SpecialityLabel", 150));
            GVProjectIntervening.Columns.Add(CreerColonne("Phone", 150));
            GVProjectIntervening.Columns.Add(CreerColonne("Address", 900));

            // StructCode is not rendered because the column is invisible, and it has no header or
            // sort expression. Its value still reaches handlers through DataKeys.
            BoundField structure = new BoundField();
            structure.DataField = "StructCode";
            structure.Visible = false;
            structure.ItemStyle.Width = Unit.Pixel(0);
            GVProjectIntervening.Columns.Add(structure);

            GVProjectIntervening.HeaderStyle.HorizontalAlign = HorizontalAlign.Left;
            // Headers are left-aligned and carry the FixedHeader class, alongside the FixedFilter
            // class used on the filter bar.
            GVProjectIntervening.HeaderStyle.CssClass = "ms-formlabel FixedHeader";

            // RowDataBound fires once per row during binding. Sorting receives the clicked
            // column's sort expression. SelectedIndexChanging fires before a row click changes the
            // selection.
            GVProjectIntervening.RowDataBound += new GridViewRowEventHandler(GVProjectIntervening_RowDataBound);
            GVProjectIntervening.Sorting += new GridViewSortEventHandler(GVProjectIntervening_Sorting);
            GVProjectIntervening.SelectedIndexChanging += new GridViewSelectEventHandler(GVActions_SelectedIndexChanging);
            return GVProjectIntervening;
        }
    }
}
