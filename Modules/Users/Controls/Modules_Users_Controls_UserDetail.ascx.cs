/********************************************************************************************************************************************************
*   File Name           :   Modules_Users_Controls_UserDetail.ascx.cs
*   Description         :   this the class for User Detail control
********************************************************************************************************************************************************/
#region USING DIRECTIVES...
using System;
using System.Data.Common;
using System.Globalization;
using System.Web.Security;
using System.Web;
using Anthem;
using Resources;

using System.Web.UI;
using System.Web.UI.WebControls;
using AnthemExtensions;
using skmMenu;

#endregion

namespace Modules.Users.Controls
{
    public partial class Modules_Users_Controls_UserDetail : System.Web.UI.UserControl
    {
        #region CONTROLS
        protected System.Web.UI.WebControls.Panel PnlUserDetail;
        protected System.Web.UI.WebControls.Panel PnlMenu;
        protected Anthem.Label LblTitle;
        protected skmMenu.Menu MnuDetail;
        protected System.Web.UI.WebControls.Panel PnlDetail;
        protected System.Web.UI.WebControls.Label LblDetail;
        protected Anthem.DataList lstData;
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        #endregion

        #region LAYOUT
        private const string ItemIndent = "\r\n                    ";
        private const string DetailHeaderMarkup = "\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n            <td>\r\n                ";

        /* data field shown in each row of the detail list, and the caption shown before it */
        private static readonly string[,] DetailRows = new string[,]
        {
            { "InterveningKey", "Code" },
            { "UserName", "Code" },
            { "ProfileLabel", "Label" },
            { "LanguageLabel", "Code" },
            { "ThemeLabel", "Label" },
            { "AccesLabel", "Code" },
            { "IsActifLabel", "Label" },
            { "IP", "Code" },
            { "Email", "Label" },
            { "FollowUpFlagLabel", "Label" },
            { "CreatedBy", "CreatedBy" },
            { "CreatedDate", "CreatedDate" },
            { "ModifiedBy", "ModifiedBy" },
            { "ModifiedDate", "ModifiedDate" }
        };

        protected override void FrameworkInitialize()
        {
            // Runs before the rest of the page lifecycle, so every child control exists with its
            // fixed ID before later stages such as view state loading and postback event handling
            // reach this control.
            base.FrameworkInitialize();
            // The whole visible tree comes from the panel builder; the trailing literal only adds
            // a newline to the rendered HTML.
            Controls.Add(BuildUserDetailPanel());
            Controls.Add(new System.Web.UI.LiteralControl("\r\n"));
        }

        private System.Web.UI.WebControls.Panel BuildUserDetailPanel()
        {
            PnlUserDetail = new System.Web.UI.WebControls.Panel();
            PnlUserDetail.SkinID = "PnlWebPartDetail";
            // SkinID is set first because ApplyStyleSheetSkin looks up the theme skin by the
            // current SkinID.
            PnlUserDetail.ApplyStyleSheetSkin(Page);
            PnlUserDetail.ID = "PnlUserDetail";
            // The 173-pixel width matches the menu and detail panels, so the three line up.
            PnlUserDetail.Width = new Unit(173d, UnitType.Pixel);

            PnlUserDetail.Controls.Add(new System.Web.UI.LiteralControl("\r\n"));
            // The order of Controls.Add calls is the render order, so the menu bar renders above
            // the detail panel.
            PnlUserDetail.Controls.Add(BuildMenuPanel());
            PnlUserDetail.Controls.Add(new System.Web.UI.LiteralControl("\r\n    "));
            PnlUserDetail.Controls.Add(BuildDetailPanel());
            PnlUserDetail.Controls.Add(new System.Web.UI.LiteralControl("\r\n"));
            return PnlUserDetail;
        }

        private System.Web.UI.WebControls.Panel BuildMenuPanel()
        {
            PnlMenu = new System.Web.UI.WebControls.Panel();
            PnlMenu.SkinID = "PnlMenu";
            PnlMenu.ApplyStyleSheetSkin(Page);
            PnlMenu.ID = "PnlMenu";
            PnlMenu.Height = new Unit(25d, UnitType.Pixel);
            PnlMenu.HorizontalAlign = HorizontalAlign.Right;
            PnlMenu.Width = new Unit(173d, UnitType.Pixel);

            LblTitle = new Anthem.Label();
            LblTitle.SkinID = "LblStandard";
            LblTitle.ApplyStyleSheetSkin(Page);
            LblTitle.ID = "LblTitle";
            LblTitle.ForeColor = System.Drawing.Color.White;
            LblTitle.Font.Bold = true;
            // The title starts empty, so the menu bar renders with no caption unless other code
            // sets this text.
            LblTitle.Text = "";

            MnuDetail = new skmMenu.Menu();
            MnuDetail.ApplyStyleSheetSkin(Page);
            MnuDetail.ID = "MnuDetail";
            // The click handler is attached while the tree is built, so a click posted back to the
            // menu can raise it.
            MnuDetail.MenuItemClick += new MenuItemClickedEventHandler(MnuDetail_MenuItemClick);

            // A two-cell table lays out the bar, with the title right-aligned in a 165-pixel cell
            // and the menu in a 20-pixel cell.
            PnlMenu.Controls.Add(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n            <td align=\"right\" style=\"width: 165px; height: 15px\">\r\n            "));
            PnlMenu.Controls.Add(LblTitle);
            PnlMenu.Controls.Add(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 20px; height: 15px\" align=\"right\">\r\n                "));
            PnlMenu.Controls.Add(MnuDetail);
            PnlMenu.Controls.Add(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return PnlMenu;
        }

        private System.Web.UI.WebControls.Panel BuildDetailPanel()
        {
            PnlDetail = new System.Web.UI.WebControls.Panel();
            PnlDetail.ApplyStyleSheetSkin(Page);
            PnlDetail.ID = "PnlDetail";
            PnlDetail.Height = new Unit(417d, UnitType.Pixel);
            PnlDetail.HorizontalAlign = HorizontalAlign.Center;
            // The panel has a fixed 417-pixel height, so the auto setting adds scroll bars when
            // the fourteen rows per item do not fit.
            PnlDetail.ScrollBars = ScrollBars.Auto;
            PnlDetail.Width = new Unit(173d, UnitType.Pixel);

            LblDetail = new System.Web.UI.WebControls.Label();
            LblDetail.ApplyStyleSheetSkin(Page);
            // The label is created hidden and empty; it renders nothing until other code makes it
            // visible.
            LblDetail.Visible = false;
            LblDetail.ID = "LblDetail";
            LblDetail.Text = "";

            lstData = new Anthem.DataList();
            lstData.ApplyStyleSheetSkin(Page);
            // The DataList calls BuildDetailItem once for each bound item, and each DataListItem
            // is a naming container, so the repeated label IDs do not clash between items.
            lstData.ItemTemplate = new CompiledTemplateBuilder(new BuildTemplateMethod(BuildDetailItem));
            // When this is set, Anthem re-renders the list in the response to a callback, so
            // rebinding during a callback is shown without a full postback.
            lstData.AutoUpdateAfterCallBack = true;
            lstData.ID = "lstData";

            PnlDetail.Controls.Add(new System.Web.UI.LiteralControl(DetailHeaderMarkup));
            PnlDetail.Controls.Add(LblDetail);
            PnlDetail.Controls.Add(new System.Web.UI.LiteralControl(ItemIndent));
            PnlDetail.Controls.Add(lstData);
            // This literal closes the table, row and cell opened by DetailHeaderMarkup.
            PnlDetail.Controls.Add(new System.Web.UI.LiteralControl("   \r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return PnlDetail;
        }

        private void BuildDetailItem(Control container)
        {
            container.Controls.Add(new System.Web.UI.LiteralControl(ItemIndent));
            // GetLength(0) counts the rows of DetailRows, which is 14. For example, the row
            // {"UserName", "Code"} yields a title label LblUserName with the text "Code", then a
            // data label LblDataUserName, then a line break.
            for (int row = 0; row < DetailRows.GetLength(0); row++)
            {
                container.Controls.Add(CreateTitleLabel(DetailRows[row, 0], DetailRows[row, 1]));
                container.Controls.Add(CreateDataLabel(DetailRows[row, 0]));
                container.Controls.Add(new System.Web.UI.LiteralControl("<br />" + ItemIndent));
            }
        }

        private Anthem.Label CreateTitleLabel(string field, string caption)
        {
            Anthem.Label label = new Anthem.Label();
            // Setting TemplateControl to this user control ties these dynamically made labels to
            // it, as markup-declared controls would be.
            label.TemplateControl = this;
            label.SkinID = "LblDetailTitle";
            label.ApplyStyleSheetSkin(Page);
            // A title ID is "Lbl" plus the field name, for example LblEmail, and a data ID is
            // "LblData" plus the field name. This keeps the two labels of a row distinct inside
            // one item.
            label.ID = "Lbl" + field;
            label.Text = caption;
            return label;
        }

        private Anthem.Label CreateDataLabel(string field)
        {
            Anthem.Label label = new Anthem.Label();
            label.TemplateControl = this;
            label.SkinID = "LblDetailData";
            label.ApplyStyleSheetSkin(Page);
            label.ID = "LblData" + field;
            // Each call captures its own field argument, so every data label evaluates only its
            // own column when the list is data-bound.
            label.DataBinding += delegate(object sender, EventArgs e)
            {
                Anthem.Label bound = (Anthem.Label)sender;
                // The label sits directly in the template container, so its BindingContainer is
                // the DataListItem whose DataItem holds the row.
                DataListItem item = (DataListItem)bound.BindingContainer;
                // DataBinder.Eval reads the named property of the item, for example
                // DataItem.CreatedDate. A DateTime value is formatted in the current culture, and
                // a null value becomes an empty string.
                bound.Text = Convert.ToString(DataBinder.Eval(item, "DataItem." + field), CultureInfo.CurrentCulture);
            };
            return label;
        }
        #endregion
    }
}
