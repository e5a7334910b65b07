using System;
using System.Drawing;
using System.Globalization;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_ProductDetail
    {
        protected Anthem.Panel PnlGlobalDetail;
        protected Anthem.Panel PnlMenu;
        protected Anthem.Label LblTitle;
        protected skmMenu.Menu MnuDetail;
        protected Anthem.Panel PnlDetail;
        protected Anthem.Panel PnlView;
        protected Anthem.DataList lstData;
        protected AnthemExtensions.GridView GVCompositions;
        protected Anthem.Label LblDetail;
        protected Anthem.Panel PnlDep;
        protected Anthem.Label LblDep;

        private const string DetailTableStart = "\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n    <tr>\r\n        <td>\r\n";
        private const string DetailCellBreak = "\r\n        </td>\r\n    </tr>\r\n    <tr>\r\n        <td>\r\n";

        protected override void FrameworkInitialize()
        {
            base.FrameworkInitialize();
            Controls.Add(BuildGlobalDetailPanel());
        }

        private T Skinned<T>(T control, string skinId, string id) where T : Control
        {
            if (skinId != null)
                control.SkinID = skinId;
            control.ApplyStyleSheetSkin(Page);
            control.ID = id;
            return control;
        }

        private Anthem.Panel BuildGlobalDetailPanel()
        {
            PnlGlobalDetail = Skinned(new Anthem.Panel(), "PnlWebPartDetail", "PnlGlobalDetail");
            PnlGlobalDetail.Width = Unit.Pixel(175);
            PnlGlobalDetail.Controls.Add(BuildMenuPanel());
            PnlGlobalDetail.Controls.Add(BuildDetailPanel());
            PnlGlobalDetail.Controls.Add(BuildDependencyPanel());
            return PnlGlobalDetail;
        }

        private Anthem.Panel BuildMenuPanel()
        {
            PnlMenu = Skinned(new Anthem.Panel(), "PnlMenu", "PnlMenu");
            PnlMenu.Height = Unit.Pixel(25);
            PnlMenu.HorizontalAlign = HorizontalAlign.Right;
            PnlMenu.Width = Unit.Pixel(175);

            LblTitle = Skinned(new Anthem.Label(), "LblStandard", "LblTitle");
            LblTitle.ForeColor = Color.White;
            LblTitle.Font.Bold = true;
            LblTitle.Text = "";

            MnuDetail = Skinned(new skmMenu.Menu(), null, "MnuDetail");
            MnuDetail.MenuItemClick += MnuDetail_MenuItemClick;

            PnlMenu.Controls.Add(new LiteralControl("\r\n     <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n            <td align=\"right\" style=\"width: 165px; height: 15px\">\r\n            "));
            PnlMenu.Controls.Add(LblTitle);
            PnlMenu.Controls.Add(new LiteralControl("\r\n            </td>\r\n            <td align=\"right\" style=\"width: 20px; height: 15px\">\r\n                "));
            PnlMenu.Controls.Add(MnuDetail);
            PnlMenu.Controls.Add(new LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return PnlMenu;
        }

        private Anthem.Panel BuildDetailPanel()
        {
            PnlDetail = Skinned(new Anthem.Panel(), null, "PnlDetail");
            PnlDetail.Visible = false;
            PnlDetail.Height = Unit.Pixel(417);
            PnlDetail.Width = Unit.Pixel(175);

            PnlView = Skinned(new Anthem.Panel(), null, "PnlView");
            PnlView.Width = Unit.Pixel(160);

            lstData = Skinned(new Anthem.DataList(), null, "lstData");
            lstData.ItemTemplate = new CompiledTemplateBuilder(BuildItemTemplate);
            lstData.AutoUpdateAfterCallBack = true;
            PnlView.Controls.Add(lstData);

            GVCompositions = Skinned(new AnthemExtensions.GridView(), null, "GVCompositions");
            GVCompositions.BorderStyle = BorderStyle.None;
            GVCompositions.BorderWidth = Unit.Pixel(0);
            GVCompositions.ShowHeader = true;
            GVCompositions.Width = Unit.Pixel(150);
            GVCompositions.AutoGenerateColumns = false;
            BoundField compositionField = new BoundField();
            compositionField.DataField = "ChimicalLabel";
            compositionField.HeaderText = "Compositions :";
            compositionField.SortExpression = "ChimicalLabel";
            compositionField.ItemStyle.Width = Unit.Pixel(150);
            GVCompositions.Columns.Add(compositionField);

            LblDetail = Skinned(new Anthem.Label(), null, "LblDetail");
            LblDetail.Text = "";

            PnlDetail.Controls.Add(new LiteralControl(DetailTableStart));
            PnlDetail.Controls.Add(PnlView);
            PnlDetail.Controls.Add(new LiteralControl(DetailCellBreak));
            PnlDetail.Controls.Add(GVCompositions);
            PnlDetail.Controls.Add(new LiteralControl(DetailCellBreak));
            PnlDetail.Controls.Add(LblDetail);
            PnlDetail.Controls.Add(new LiteralControl("\r\n        </td>\r\n        </tr>\r\n</table>\r\n\r\n"));
            return PnlDetail;
        }

        private void BuildItemTemplate(Control container)
        {
            AddDetailRow(container, "LblProductCode", "Code", "LblDataProductCode", "ProductCode");
            AddDetailRow(container, "LblProductLabel", "Label", "LblDataProductLabel", "ProductLabel");
            AddDetailRow(container, "LblChimicalLabel", "Code", "LblDataChemicalLabel", "ChimicalLabel");
            AddDetailRow(container, "LblLaboratoryLabel", "Code", "LblDataLaboratoryLabel", "LaboratoryLabel");
            AddDetailRow(container, "LblTherapeuticClass1Label", "Code", "LblDataTherapeuticClass1Label", "TherapeuticClass1Label");
            AddDetailRow(container, "LblTherapeuticClass2Label", "Code", "LblDataTherapeuticClass2Label", "TherapeuticClass2Label");
            AddDetailRow(container, "LblCompetitorFlagLabel", "Code", "LblDataCompetitorFlagLabel", "CompetitorFlagLabel");
            AddDetailRow(container, "LblIsNotChoiceFlagLabel", "Code", "LblDataIsNotChoiceFlagLabel", "IsNotChoiceFlagLabel");
        }

        private void AddDetailRow(Control container, string titleId, string title, string dataId, string field)
        {
            Anthem.Label titleLabel = new Anthem.Label();
            titleLabel.TemplateControl = this;
            Skinned(titleLabel, "LblDetailTitle", titleId);
            titleLabel.Text = title;

            Anthem.Label dataLabel = new Anthem.Label();
            dataLabel.TemplateControl = this;
            Skinned(dataLabel, "LblDetailData", dataId);
            dataLabel.DataBinding += delegate(object sender, EventArgs e)
            {
                Anthem.Label label = (Anthem.Label)sender;
                label.Text = Convert.ToString(DataBinder.Eval(label.BindingContainer, "DataItem." + field), CultureInfo.CurrentCulture);
            };

            container.Controls.Add(titleLabel);
            container.Controls.Add(dataLabel);
            container.Controls.Add(new LiteralControl("<br />\r\n                    "));
        }

        private Anthem.Panel BuildDependencyPanel()
        {
            PnlDep = Skinned(new Anthem.Panel(), null, "PnlDep");
            PnlDep.Visible = false;
            PnlDep.Height = Unit.Pixel(417);
            PnlDep.HorizontalAlign = HorizontalAlign.Left;
            PnlDep.Width = Unit.Pixel(175);
            PnlDep.ScrollBars = ScrollBars.Auto;

            LblDep = Skinned(new Anthem.Label(), null, "LblDep");
            LblDep.AutoUpdateAfterCallBack = true;
            LblDep.Text = "";

            PnlDep.Controls.Add(new LiteralControl("   \r\n     <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n            <td style=\"width: 185px; height:417px;font-family:Verdana;font-size:9px\"  valign=\"bottom\">\r\n                    "));
            PnlDep.Controls.Add(LblDep);
            PnlDep.Controls.Add(new LiteralControl("\r\n            </td>\r\n        </tr>\r\n     </table>\r\n"));
            return PnlDep;
        }
    }
}
