using System;
using System.Drawing;
using System.Globalization;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_UserReplacementDetail
    {

        protected override void FrameworkInitialize()
        {
            base.FrameworkInitialize();
            BuildLayout();
        }

        private void BuildLayout()
        {
            PnlUserDetail = new Anthem.Panel();
            PnlUserDetail.SkinID = "PnlWebPartDetail";
            PnlUserDetail.ApplyStyleSheetSkin(Page);
            PnlUserDetail.ID = "PnlUserDetail";
            PnlUserDetail.Width = Unit.Pixel(173);
            PnlUserDetail.Controls.Add(new LiteralControl("    \r\n    "));
            PnlUserDetail.Controls.Add(BuildMenuPanel());
            PnlUserDetail.Controls.Add(new LiteralControl("\r\n"));
            PnlUserDetail.Controls.Add(BuildDetailPanel());
            PnlUserDetail.Controls.Add(new LiteralControl("\r\n"));
            Controls.Add(PnlUserDetail);
        }

        private Anthem.Panel BuildMenuPanel()
        {
            LblTitle = new Anthem.Label();
            LblTitle.SkinID = "LblStandard";
            LblTitle.ApplyStyleSheetSkin(Page);
            LblTitle.ID = "LblTitle";
            LblTitle.ForeColor = Color.White;
            LblTitle.Font.Bold = true;
            LblTitle.Text = "";

            MnuDetail = new skmMenu.Menu();
            MnuDetail.ApplyStyleSheetSkin(Page);
            MnuDetail.ID = "MnuDetail";
            MnuDetail.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(MnuDetail_MenuItemClick);

            PnlMenu = new Anthem.Panel();
            PnlMenu.SkinID = "PnlMenu";
            PnlMenu.ApplyStyleSheetSkin(Page);
            PnlMenu.ID = "PnlMenu";
            PnlMenu.Height = Unit.Pixel(25);
            PnlMenu.HorizontalAlign = HorizontalAlign.Right;
            PnlMenu.Width = Unit.Pixel(173);
            PnlMenu.Controls.Add(new LiteralControl("\r\n     <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n            <td align=\"right\" style=\"width: 165px; height: 15px\">\r\n            "));
            PnlMenu.Controls.Add(LblTitle);
            PnlMenu.Controls.Add(new LiteralControl("\r\n            </td>\r\n            <td align=\"right\" style=\"width: 20px; height: 15px\">\r\n                "));
            PnlMenu.Controls.Add(MnuDetail);
            PnlMenu.Controls.Add(new LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return PnlMenu;
        }

        private Anthem.Panel BuildDetailPanel()
        {
            LblDetail = new Anthem.Label();
            LblDetail.ApplyStyleSheetSkin(Page);
            LblDetail.ID = "LblDetail";
            LblDetail.Text = "";
            LblDetail.Visible = false;

            lstData = new Anthem.DataList();
            lstData.ApplyStyleSheetSkin(Page);
            lstData.ItemTemplate = new DetailItemTemplate(this);
            lstData.AutoUpdateAfterCallBack = true;
            lstData.ID = "lstData";

            PnlView = new Anthem.Panel();
            PnlView.ApplyStyleSheetSkin(Page);
            PnlView.ID = "PnlView";
            PnlView.Width = Unit.Pixel(160);
            PnlView.Controls.Add(new LiteralControl("\r\n                    "));
            PnlView.Controls.Add(lstData);
            PnlView.Controls.Add(new LiteralControl("\r\n                    "));

            PnlDetail = new Anthem.Panel();
            PnlDetail.ApplyStyleSheetSkin(Page);
            PnlDetail.ID = "PnlDetail";
            PnlDetail.Visible = false;
            PnlDetail.Height = Unit.Pixel(417);
            PnlDetail.HorizontalAlign = HorizontalAlign.Left;
            PnlDetail.Width = Unit.Pixel(173);
            PnlDetail.Controls.Add(new LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n            <td>\r\n                  "));
            PnlDetail.Controls.Add(LblDetail);
            PnlDetail.Controls.Add(new LiteralControl("\r\n                  "));
            PnlDetail.Controls.Add(PnlView);
            PnlDetail.Controls.Add(new LiteralControl("  \r\n            </td>\r\n        </tr>\r\n</table>\r\n\r\n"));
            return PnlDetail;
        }

        private sealed class DetailItemTemplate : ITemplate
        {
            private readonly TemplateControl owner;

            public DetailItemTemplate(TemplateControl owner)
            {
                this.owner = owner;
            }

            public void InstantiateIn(Control container)
            {
                container.Controls.Add(new LiteralControl("\r\n                    "));
                AddField(container, "LblInterveningName", "Code", "LblDataInterveningName", "InterveningName");
                container.Controls.Add(new LiteralControl("<br />\r\n                    "));
                AddField(container, "LblAccesName", "Label", "LblDataAccesName", "AccesName");
                container.Controls.Add(new LiteralControl("<br />\r\n                    "));
                AddField(container, "LblCreatedBy", "CreatedBy", "LblDataCreatedBy", "CreatedBy");
                container.Controls.Add(new LiteralControl("<br />\r\n                    "));
                AddField(container, "LblCreatedDate", "CreatedDate", "LblDataCreatedDate", "CreatedDate");
                container.Controls.Add(new LiteralControl("<br />\r\n                    "));
                AddField(container, "LblModifiedBy", "ModifiedBy", "LblDataModifiedBy", "ModifiedBy");
                container.Controls.Add(new LiteralControl("<br />\r\n                    "));
                AddField(container, "LblModifiedDate", "ModifiedDate", "LblDataModifiedDate", "ModifiedDate");
                container.Controls.Add(new LiteralControl("<br />\r\n                   "));
            }

            private void AddField(Control container, string titleId, string titleText, string dataId, string field)
            {
                Anthem.Label title = new Anthem.Label();
                title.TemplateControl = owner;
                title.SkinID = "LblDetailTitle";
                title.ApplyStyleSheetSkin(owner.Page);
                title.ID = titleId;
                title.Text = titleText;
                container.Controls.Add(title);

                Anthem.Label data = new Anthem.Label();
                data.TemplateControl = owner;
                data.SkinID = "LblDetailData";
                data.ApplyStyleSheetSkin(owner.Page);
                data.ID = dataId;
                data.DataBinding += delegate(object sender, EventArgs e)
                {
                    Anthem.Label label = (Anthem.Label)sender;
                    label.Text = Convert.ToString(DataBinder.Eval(label.BindingContainer, "DataItem." + field), CultureInfo.CurrentCulture);
                };
                container.Controls.Add(data);
            }
        }
    }
}
