namespace Modules.Projects.Controls
{
    using System;
    using System.Globalization;
    using System.Web.UI;
    using System.Web.UI.WebControls;

    public partial class Modules_Projects_Controls_ProjectDetail
    {
        protected Anthem.Panel PnlParamDetail;
        protected Anthem.Panel PnlMenu;
        protected Anthem.Label LblTitle;
        protected skmMenu.Menu MnuDetail;
        protected Anthem.Panel PnlDetail;
        protected Anthem.Label Label1;
        protected Anthem.Image ImgProjectLogo;
        protected Anthem.Panel PnlScrollMail;
        protected Anthem.DataList lstData;
        protected Anthem.Panel PnlDep;

        private const string DetailRowBreak = "<br />\r\n                        ";

        protected override void FrameworkInitialize()
        {
            base.FrameworkInitialize();
            BuildControlTree();
        }

        private void BuildControlTree()
        {
            PnlParamDetail = new Anthem.Panel();
            PnlParamDetail.SkinID = "PnlWebPartDetail";
            PnlParamDetail.ApplyStyleSheetSkin(Page);
            PnlParamDetail.ID = "PnlParamDetail";
            PnlParamDetail.Width = Unit.Pixel(173);

            AddLiteral(PnlParamDetail, "    \r\n    ");
            PnlParamDetail.Controls.Add(BuildMenuPanel());
            AddLiteral(PnlParamDetail, "\r\n");
            PnlParamDetail.Controls.Add(BuildDetailPanel());
            AddLiteral(PnlParamDetail, "\r\n");
            PnlParamDetail.Controls.Add(BuildDepPanel());
            AddLiteral(PnlParamDetail, "\r\n\r\n");

            Controls.Add(PnlParamDetail);
        }

        private Anthem.Panel BuildMenuPanel()
        {
            LblTitle = new Anthem.Label();
            LblTitle.SkinID = "LblStandard";
            LblTitle.ApplyStyleSheetSkin(Page);
            LblTitle.ID = "LblTitle";
            LblTitle.ForeColor = System.Drawing.Color.White;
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

            AddLiteral(PnlMenu, "\r\n     <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n             <td align=\"right\" style=\"width: 165px; height: 15px\">\r\n            ");
            PnlMenu.Controls.Add(LblTitle);
            AddLiteral(PnlMenu, "\r\n            </td>\r\n            <td style=\"width: 20px; height: 15px\" align=\"right\">\r\n                ");
            PnlMenu.Controls.Add(MnuDetail);
            AddLiteral(PnlMenu, "\r\n            </td>\r\n        </tr>\r\n    </table>\r\n");

            return PnlMenu;
        }

        private Anthem.Panel BuildDetailPanel()
        {
            Label1 = new Anthem.Label();
            Label1.ApplyStyleSheetSkin(Page);
            Label1.ID = "Label1";
            Label1.Visible = false;
            Label1.Text = "";

            ImgProjectLogo = new Anthem.Image();
            ImgProjectLogo.ApplyStyleSheetSkin(Page);
            ImgProjectLogo.ID = "ImgProjectLogo";
            ImgProjectLogo.Width = Unit.Pixel(130);
            ImgProjectLogo.Height = Unit.Pixel(40);
            ImgProjectLogo.AutoUpdateAfterCallBack = true;

            PnlDetail = new Anthem.Panel();
            PnlDetail.ApplyStyleSheetSkin(Page);
            PnlDetail.ID = "PnlDetail";
            PnlDetail.Visible = false;
            PnlDetail.Height = Unit.Pixel(417);
            PnlDetail.HorizontalAlign = HorizontalAlign.Left;
            PnlDetail.Width = Unit.Pixel(173);

            AddLiteral(PnlDetail, "   \r\n <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n          <td style=\"width: 8px; height:417px;font-family:Verdana;font-size:11px\"   valign=\"bottom\">\r\n             ");
            PnlDetail.Controls.Add(Label1);
            PnlDetail.Controls.Add(ImgProjectLogo);
            AddLiteral(PnlDetail, "\r\n                        </td>\r\n                        </tr>\r\n                        <tr>\r\n                         <td valign=\"bottom\" height=\"330px\">\r\n                        ");
            PnlDetail.Controls.Add(BuildScrollMailPanel());
            AddLiteral(PnlDetail, "\r\n                        </tr>\r\n                        </table>\r\n            </td>\r\n        </tr>\r\n</table>\r\n\r\n");

            return PnlDetail;
        }

        private Anthem.Panel BuildScrollMailPanel()
        {
            lstData = new Anthem.DataList();
            lstData.ApplyStyleSheetSkin(Page);
            lstData.ItemTemplate = new CompiledTemplateBuilder(new BuildTemplateMethod(BuildDetailItem));
            lstData.AutoUpdateAfterCallBack = true;
            lstData.ID = "lstData";

            PnlScrollMail = new Anthem.Panel();
            PnlScrollMail.ApplyStyleSheetSkin(Page);
            PnlScrollMail.AutoUpdateAfterCallBack = true;
            PnlScrollMail.ID = "PnlScrollMail";
            PnlScrollMail.ScrollBars = ScrollBars.Auto;
            PnlScrollMail.Width = Unit.Pixel(165);

            AddLiteral(PnlScrollMail, "\r\n                        ");
            PnlScrollMail.Controls.Add(lstData);
            AddLiteral(PnlScrollMail, "\r\n                        ");

            return PnlScrollMail;
        }

        private Anthem.Panel BuildDepPanel()
        {
            PnlDep = new Anthem.Panel();
            PnlDep.ApplyStyleSheetSkin(Page);
            PnlDep.ID = "PnlDep";
            PnlDep.Visible = false;
            PnlDep.Height = Unit.Pixel(417);
            PnlDep.HorizontalAlign = HorizontalAlign.Left;
            PnlDep.Width = Unit.Pixel(173);

            AddLiteral(PnlDep, "\r\n");

            return PnlDep;
        }

        private void BuildDetailItem(Control container)
        {
            AddLiteral(container, "\r\n                        ");
            AddDetailRow(container, "LblProjectLabel", "Code", "LblDataProjectLabel", "ProjectLabel", DetailRowBreak);
            AddDetailRow(container, "LblProjectManager", "Code", "LblDataProjectManager", "ProjectManagerFullName", DetailRowBreak);
            AddDetailRow(container, "LblProductLabel", "Label", "LblDataProductLabel", "ProductLabel", DetailRowBreak);
            AddDetailRow(container, "LblTimingFrequencyLabel", "TimingFrequencyLabel", "LblDataTimingFrequencyLabel", "TimingFrequencyLabel", DetailRowBreak);
            AddDetailRow(container, "LblProportioningTypeLabel", "ProportioningTypeLabel", "LblDataProportioningTypeLabel", "ProportioningTypeLabel", DetailRowBreak);
            AddDetailRow(container, "LblFormatProduct", "", "LblDataFormatProduct", "FormatProductLabel", DetailRowBreak);
            AddDetailRow(container, "LblUnitCapacity", "", "LblDataUnitCapacity", "UnitCapacityLabel", DetailRowBreak);
            AddDetailRow(container, "LblOfferedData", "", "LblDataOfferedData", "OfferedData", DetailRowBreak);
            AddDetailRow(container, "LblStatusLabel", "", "LblDataStatusLabel", "StatusLabel", DetailRowBreak);
            AddDetailRow(container, "LblMailAPHDeputy", "", "LblDataMailAPHDeputy", "MailAPHDeputy", "<br />\r\n\r\n                        ");
            AddDetailRow(container, "LblCreatedBy", "CreatedBy", "LblDataCreatedBy", "CreatedBy", DetailRowBreak);
            AddDetailRow(container, "LblCreatedDate", "CreatedDate", "LblDataCreatedDate", "CreatedDate", DetailRowBreak);
            AddDetailRow(container, "LblModifiedBy", "ModifiedBy", "LblDataModifiedBy", "ModifiedBy", DetailRowBreak);
            AddDetailRow(container, "LblModifiedDate", "ModifiedDate", "LblDataModifiedDate", "ModifiedDate", DetailRowBreak);
        }

        private void AddDetailRow(Control container, string titleId, string titleText, string dataId, string dataField, string separator)
        {
            Anthem.Label title = new Anthem.Label();
            title.TemplateControl = this;
            title.SkinID = "LblDetailTitle";
            title.ApplyStyleSheetSkin(Page);
            title.ID = titleId;
            title.Text = titleText;
            container.Controls.Add(title);

            Anthem.Label data = new Anthem.Label();
            data.TemplateControl = this;
            data.SkinID = "LblDetailData";
            data.ApplyStyleSheetSkin(Page);
            data.ID = dataId;
            data.DataBinding += delegate(object sender, EventArgs e)
            {
                Anthem.Label label = (Anthem.Label)sender;
                DataListItem item = (DataListItem)label.BindingContainer;
                label.Text = Convert.ToString(DataBinder.Eval(item, "DataItem." + dataField), CultureInfo.CurrentCulture);
            };
            container.Controls.Add(data);

            AddLiteral(container, separator);
        }

        private static void AddLiteral(Control parent, string text)
        {
            parent.Controls.Add(new LiteralControl(text));
        }
    }
}
