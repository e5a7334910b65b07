#pragma warning disable 1591

using System;
using System.Globalization;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Modules.Projects.Controls {
    
    
    /// <summary>
    /// Modules_Projects_Controls_PatientCancelQuotas control.
    /// </summary>
    public partial class Modules_Projects_Controls_PatientCancelQuotas {
        
        /// <summary>
        /// ImgBtnDebut control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnDebut;
        
        /// <summary>
        /// ImgBtnPrevPage control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnPrevPage;
        
        /// <summary>
        /// ImgBtnPrés control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnPrés;
        
        /// <summary>
        /// ImgBtnSuiv control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnSuiv;
        
        /// <summary>
        /// ImgBtnNextPage control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnNextPage;
        
        /// <summary>
        /// ImgBtnFin control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnFin;
        
        /// <summary>
        /// LblStatus control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Label LblStatus;
        
        /// <summary>
        /// LblSeparator control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Label LblSeparator;
        
        /// <summary>
        /// LblNbrItem control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Label LblNbrItem;
        
        /// <summary>
        /// LblPatientCode control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Label LblPatientCode;
        
        /// <summary>
        /// PnlMenuAction control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Panel PnlMenuAction;
        
        /// <summary>
        /// TxtFilterQuotasDoctorName control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterQuotasDoctorName;
        
        /// <summary>
        /// ImgBtnQuotasPatientFilter1 control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnQuotasPatientFilter1;
        
        /// <summary>
        /// TxtFilterQuotasFormLabel control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterQuotasFormLabel;
        
        /// <summary>
        /// ImgBtnQuotasPatientFilter2 control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnQuotasPatientFilter2;
        
        /// <summary>
        /// TxtFilterQuotasOfferedQuantityLabel control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterQuotasOfferedQuantityLabel;
        
        /// <summary>
        /// ImgBtnQuotasPatientFilter3 control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnQuotasPatientFilter3;
        
        /// <summary>
        /// TxtFilterQuotasFollowUpDateLabel control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterQuotasFollowUpDateLabel;
        
        /// <summary>
        /// ImgBtnQuotasPatientFilter4 control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnQuotasPatientFilter4;
        
        /// <summary>
        /// TxtFilterComment control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterComment;
        
        /// <summary>
        /// ImgBtnQuotasPatientFilter5 control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnQuotasPatientFilter5;
        
        /// <summary>
        /// PnlQuotasPatientFilter control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Panel PnlQuotasPatientFilter;
        
        /// <summary>
        /// GVQuotasPatients control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::AnthemExtensions.GridView GVQuotasPatients;
        
        /// <summary>
        /// PnlDetail control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Panel PnlDetail;

        protected override void FrameworkInitialize()
        {
            base.FrameworkInitialize();
            BuildControlTree();
        }

        private void BuildControlTree()
        {
            PnlMenuAction = BuildPnlMenuAction();
            Controls.Add(PnlMenuAction);
            Controls.Add(new LiteralControl("\r\n<div id=\"div1\" style=\"OVERFLOW: auto; WIDTH: 800px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 250px; BORDER-BOTTOM-STYLE: none\"  onscroll=\"setScrollPos1();\">\r\n    "));
            PnlQuotasPatientFilter = BuildPnlQuotasPatientFilter();
            Controls.Add(PnlQuotasPatientFilter);
            Controls.Add(new LiteralControl("\r\n"));
            GVQuotasPatients = BuildGVQuotasPatients();
            Controls.Add(GVQuotasPatients);
            Controls.Add(new LiteralControl("\r\n</div>\r\n"));
            PnlDetail = BuildPnlDetail();
            Controls.Add(PnlDetail);
            Controls.Add(new LiteralControl("\r\n"));
        }

        private global::Anthem.ImageButton CreateImageButton(string id, string skinId, ImageClickEventHandler click)
        {
            global::Anthem.ImageButton button = new global::Anthem.ImageButton();
            button.SkinID = skinId;
            button.ApplyStyleSheetSkin(Page);
            button.ID = id;
            button.Click += click;
            return button;
        }

        private global::Anthem.Label CreateMenuLabel(string id)
        {
            global::Anthem.Label label = new global::Anthem.Label();
            label.SkinID = "LblStandard";
            label.ApplyStyleSheetSkin(Page);
            label.Font.Size = new FontUnit(Unit.Pixel(10));
            label.ForeColor = System.Drawing.Color.White;
            label.ID = id;
            label.AutoUpdateAfterCallBack = true;
            return label;
        }

        private global::AnthemExtensions.FilterTextBox CreateFilterTextBox(string id)
        {
            global::AnthemExtensions.FilterTextBox textBox = new global::AnthemExtensions.FilterTextBox();
            textBox.ApplyStyleSheetSkin(Page);
            textBox.ID = id;
            return textBox;
        }

        private global::Anthem.Panel BuildPnlMenuAction()
        {
            global::Anthem.Panel panel = new global::Anthem.Panel();
            panel.SkinID = "PnlMenu";
            panel.ApplyStyleSheetSkin(Page);
            panel.ID = "PnlMenuAction";
            panel.Height = Unit.Pixel(25);
            panel.HorizontalAlign = HorizontalAlign.Right;
            panel.Width = Unit.Pixel(800);

            ImgBtnDebut = CreateImageButton("ImgBtnDebut", "ImgBtnDebut", ImgBtnDebut_Click);
            ImgBtnPrevPage = CreateImageButton("ImgBtnPrevPage", "ImgBtnPagePrés", ImgBtnPrevPage_Click);
            ImgBtnPrés = CreateImageButton("ImgBtnPrés", "ImgBtnPrés", ImgBtnPrés_Click);
            ImgBtnSuiv = CreateImageButton("ImgBtnSuiv", "ImgBtnSuiv", ImgBtnSuiv_Click);
            ImgBtnNextPage = CreateImageButton("ImgBtnNextPage", "ImgBtnPAgeSuiv", ImgBtnNextPage_Click);
            ImgBtnFin = CreateImageButton("ImgBtnFin", "ImgBtnFin", ImgBtnFin_Click);

            LblStatus = CreateMenuLabel("LblStatus");

            LblSeparator = CreateMenuLabel("LblSeparator");
            LblSeparator.Text = "";
            LblSeparator.Width = Unit.Pixel(10);

            LblNbrItem = CreateMenuLabel("LblNbrItem");

            LblPatientCode = CreateMenuLabel("LblPatientCode");
            LblPatientCode.Font.Bold = true;

            panel.Controls.Add(new LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 800px;height: 20px;\">\r\n        <tr>\r\n            <td style=\"height: 20px;width:250px\" valign=\"middle\" align=\"left\">\r\n            "));
            panel.Controls.Add(ImgBtnDebut);
            panel.Controls.Add(new LiteralControl("\r\n            "));
            panel.Controls.Add(ImgBtnPrevPage);
            panel.Controls.Add(new LiteralControl("\r\n            "));
            panel.Controls.Add(ImgBtnPrés);
            panel.Controls.Add(new LiteralControl("\r\n            "));
            panel.Controls.Add(ImgBtnSuiv);
            panel.Controls.Add(new LiteralControl("\r\n            "));
            panel.Controls.Add(ImgBtnNextPage);
            panel.Controls.Add(new LiteralControl("\r\n            "));
            panel.Controls.Add(ImgBtnFin);
            panel.Controls.Add(new LiteralControl("                \r\n            </td>\r\n            <td style=\"height: 22px;\" valign=\"top\" align=\"left\">\r\n            "));
            panel.Controls.Add(LblStatus);
            panel.Controls.Add(new LiteralControl("\r\n            "));
            panel.Controls.Add(LblSeparator);
            panel.Controls.Add(new LiteralControl("\r\n            "));
            panel.Controls.Add(LblNbrItem);
            panel.Controls.Add(new LiteralControl("\r\n            </td>\r\n            <td align=\"center\" style=\"height: 20px;width:200px\">\r\n            "));
            panel.Controls.Add(LblPatientCode);
            panel.Controls.Add(new LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return panel;
        }

        private global::Anthem.Panel BuildPnlQuotasPatientFilter()
        {
            global::Anthem.Panel panel = new global::Anthem.Panel();
            panel.ApplyStyleSheetSkin(Page);
            panel.ID = "PnlQuotasPatientFilter";
            panel.BackColor = System.Drawing.Color.White;
            panel.CssClass = "ms-formlabel FixedFilter";
            panel.Height = Unit.Pixel(20);
            panel.Width = Unit.Pixel(800);

            TxtFilterQuotasDoctorName = CreateFilterTextBox("TxtFilterQuotasDoctorName");
            TxtFilterQuotasDoctorName.Width = Unit.Pixel(220);
            ImgBtnQuotasPatientFilter1 = CreateImageButton("ImgBtnQuotasPatientFilter1", "ImgBtnFilter", ImgBtnQuotasPatientFilter1_Click);

            TxtFilterQuotasFormLabel = CreateFilterTextBox("TxtFilterQuotasFormLabel");
            TxtFilterQuotasFormLabel.Width = Unit.Pixel(130);
            ImgBtnQuotasPatientFilter2 = CreateImageButton("ImgBtnQuotasPatientFilter2", "ImgBtnFilter", ImgBtnQuotasPatientFilter1_Click);

            TxtFilterQuotasOfferedQuantityLabel = CreateFilterTextBox("TxtFilterQuotasOfferedQuantityLabel");
            TxtFilterQuotasOfferedQuantityLabel.Width = Unit.Pixel(80);
            ImgBtnQuotasPatientFilter3 = CreateImageButton("ImgBtnQuotasPatientFilter3", "ImgBtnFilter", ImgBtnQuotasPatientFilter1_Click);

            TxtFilterQuotasFollowUpDateLabel = CreateFilterTextBox("TxtFilterQuotasFollowUpDateLabel");
            TxtFilterQuotasFollowUpDateLabel.Width = Unit.Pixel(100);
            ImgBtnQuotasPatientFilter4 = CreateImageButton("ImgBtnQuotasPatientFilter4", "ImgBtnFilter", ImgBtnQuotasPatientFilter1_Click);

            TxtFilterComment = CreateFilterTextBox("TxtFilterComment");
            ImgBtnQuotasPatientFilter5 = CreateImageButton("ImgBtnQuotasPatientFilter5", "ImgBtnFilter", ImgBtnQuotasPatientFilter1_Click);

            panel.Controls.Add(new LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px\">\r\n        <tr>\r\n            <td style=\"width: 220px; height: 20px\">\r\n                "));
            panel.Controls.Add(TxtFilterQuotasDoctorName);
            panel.Controls.Add(new LiteralControl("\r\n            </td>\r\n            <td style=\"height: 20px\" valign=\"middle\" align=\"center\">\r\n            "));
            panel.Controls.Add(ImgBtnQuotasPatientFilter1);
            panel.Controls.Add(new LiteralControl("\r\n            </td> \r\n            <td style=\"width: 130px; height: 20px\">\r\n                "));
            panel.Controls.Add(TxtFilterQuotasFormLabel);
            panel.Controls.Add(new LiteralControl("\r\n             </td>\r\n            <td style=\"height: 20px\" valign=\"middle\" align=\"center\">\r\n            "));
            panel.Controls.Add(ImgBtnQuotasPatientFilter2);
            panel.Controls.Add(new LiteralControl("\r\n            </td> \r\n            <td style=\"width:80px;height:20px;\">\r\n                "));
            panel.Controls.Add(TxtFilterQuotasOfferedQuantityLabel);
            panel.Controls.Add(new LiteralControl("\r\n             </td>\r\n            <td style=\"height: 20px\" valign=\"middle\" align=\"center\">\r\n            "));
            panel.Controls.Add(ImgBtnQuotasPatientFilter3);
            panel.Controls.Add(new LiteralControl("\r\n            </td>\r\n            <td style=\"width:100px;height: 20px;\">\r\n                "));
            panel.Controls.Add(TxtFilterQuotasFollowUpDateLabel);
            panel.Controls.Add(new LiteralControl("\r\n            </td>\r\n            <td style=\"height: 20px\" valign=\"middle\" align=\"center\">\r\n            "));
            panel.Controls.Add(ImgBtnQuotasPatientFilter4);
            panel.Controls.Add(new LiteralControl("\r\n            </td>\r\n            <td style=\"height:20px;\">\r\n                "));
            panel.Controls.Add(TxtFilterComment);
            panel.Controls.Add(new LiteralControl("\r\n            </td>\r\n            <td style=\"height: 20px\" valign=\"middle\" align=\"center\">\r\n            "));
            panel.Controls.Add(ImgBtnQuotasPatientFilter5);
            panel.Controls.Add(new LiteralControl("\r\n            </td> \r\n        </tr>\r\n    </table>\r\n"));
            return panel;
        }

        private global::AnthemExtensions.GridView BuildGVQuotasPatients()
        {
            global::AnthemExtensions.GridView grid = new global::AnthemExtensions.GridView();
            grid.ApplyStyleSheetSkin(Page);
            grid.ID = "GVQuotasPatients";
            grid.AllowPaging = true;
            grid.DataKeyNames = new string[] { "FormCode", "QuotasDate" };
            grid.PagerSettings.Visible = false;
            grid.AllowSorting = true;
            grid.Width = Unit.Pixel(800);
            grid.AutoGenerateColumns = false;
            grid.RowClickEvent = global::AnthemExtensions.RowClickEvent.Edit;
            grid.AscImage = "";
            grid.DescImage = "";
            grid.HidePagerOnOnePage = false;
            grid.TotalRecordString = "";
            grid.UseCoolPager = false;
            grid.HeaderStyle.CssClass = "ms-formlabel FixedHeader";

            TemplateField editField = new TemplateField();
            editField.ItemTemplate = new CompiledTemplateBuilder(BuildEditButtonTemplate);
            editField.EditItemTemplate = new CompiledTemplateBuilder(BuildSaveButtonTemplate);
            editField.ItemStyle.Width = Unit.Pixel(20);
            grid.Columns.Add(editField);

            BoundField doctorNameField = new BoundField();
            doctorNameField.DataField = "DoctorName";
            doctorNameField.ReadOnly = true;
            doctorNameField.SortExpression = "DoctorName";
            doctorNameField.HeaderText = "DoctorName";
            grid.Columns.Add(doctorNameField);

            BoundField formLabelField = new BoundField();
            formLabelField.DataField = "FormLabel";
            formLabelField.ReadOnly = true;
            formLabelField.ControlStyle.Width = Unit.Pixel(150);
            formLabelField.SortExpression = "FormLabel";
            formLabelField.HeaderText = "FormLabel";
            formLabelField.ItemStyle.Width = Unit.Pixel(150);
            grid.Columns.Add(formLabelField);

            TemplateField offeredQuantityField = new TemplateField();
            offeredQuantityField.ItemTemplate = new CompiledTemplateBuilder(BuildOfferedQuantityItemTemplate);
            offeredQuantityField.EditItemTemplate = new CompiledTemplateBuilder(BuildOfferedQuantityEditTemplate);
            offeredQuantityField.SortExpression = "OfferedQuantity";
            offeredQuantityField.ItemStyle.Width = Unit.Pixel(100);
            offeredQuantityField.ItemStyle.HorizontalAlign = HorizontalAlign.Left;
            grid.Columns.Add(offeredQuantityField);

            BoundField quotasDateLabelField = new BoundField();
            quotasDateLabelField.DataField = "QuotasDateLabel";
            quotasDateLabelField.ReadOnly = true;
            quotasDateLabelField.ControlStyle.Width = Unit.Pixel(120);
            quotasDateLabelField.SortExpression = "QuotasDate";
            quotasDateLabelField.HeaderText = "QuotasDateLabel";
            quotasDateLabelField.ItemStyle.Width = Unit.Pixel(120);
            grid.Columns.Add(quotasDateLabelField);

            BoundField commentField = new BoundField();
            commentField.DataField = "Comment";
            commentField.ReadOnly = true;
            commentField.SortExpression = "Comment";
            commentField.ControlStyle.Width = Unit.Pixel(190);
            commentField.HeaderText = "Comment";
            commentField.ItemStyle.Width = Unit.Pixel(190);
            grid.Columns.Add(commentField);

            BoundField formCodeField = new BoundField();
            formCodeField.DataField = "FormCode";
            formCodeField.Visible = false;
            formCodeField.ItemStyle.Width = Unit.Pixel(0);
            grid.Columns.Add(formCodeField);

            BoundField quotasDateField = new BoundField();
            quotasDateField.DataField = "QuotasDate";
            quotasDateField.Visible = false;
            quotasDateField.ItemStyle.Width = Unit.Pixel(0);
            grid.Columns.Add(quotasDateField);

            grid.RowDataBound += GVQuotasPatients_RowDataBound;
            grid.Sorting += GVQuotasPatients_Sorting;
            grid.SelectedIndexChanging += GVQuotasPatients_SelectedIndexChanging;
            grid.RowEditing += GVQuotasPatients_RowEditing;
            grid.RowUpdating += GVQuotasPatients_RowUpdating;
            return grid;
        }

        private void BuildEditButtonTemplate(Control container)
        {
            global::Anthem.ImageButton button = new global::Anthem.ImageButton();
            button.SkinID = "ImgBtnEditGrid";
            button.ApplyStyleSheetSkin(Page);
            button.ID = "ImgBtnEdit";
            button.CausesValidation = true;
            button.CommandName = "Edit";
            container.Controls.Add(button);
        }

        private void BuildSaveButtonTemplate(Control container)
        {
            global::Anthem.ImageButton button = new global::Anthem.ImageButton();
            button.SkinID = "ImgBtnSaveGrid";
            button.ApplyStyleSheetSkin(Page);
            button.ID = "ImgBtnSave";
            button.Height = Unit.Pixel(16);
            button.Width = Unit.Pixel(16);
            button.CausesValidation = true;
            button.CommandName = "Update";
            container.Controls.Add(button);
        }

        private void BuildOfferedQuantityItemTemplate(Control container)
        {
            Label label = new Label();
            label.ApplyStyleSheetSkin(Page);
            label.Font.Size = new FontUnit(Unit.Pixel(10));
            label.ID = "LblOfferedQuantity";
            label.Height = Unit.Pixel(18);
            label.Width = Unit.Pixel(70);
            label.DataBinding += OfferedQuantity_DataBinding;
            container.Controls.Add(label);
        }

        private void BuildOfferedQuantityEditTemplate(Control container)
        {
            TextBox textBox = new TextBox();
            textBox.ApplyStyleSheetSkin(Page);
            textBox.Font.Size = new FontUnit(Unit.Pixel(10));
            textBox.ID = "TxtOfferedQuantity";
            textBox.Height = Unit.Pixel(18);
            textBox.Width = Unit.Pixel(70);
            textBox.DataBinding += OfferedQuantity_DataBinding;
            container.Controls.Add(textBox);

            TextBox oldTextBox = new TextBox();
            oldTextBox.ApplyStyleSheetSkin(Page);
            oldTextBox.Font.Size = new FontUnit(Unit.Pixel(10));
            oldTextBox.Visible = false;
            oldTextBox.ID = "OldTxtOfferedQuantity";
            oldTextBox.Height = Unit.Pixel(18);
            oldTextBox.Width = Unit.Pixel(70);
            oldTextBox.DataBinding += OfferedQuantity_DataBinding;
            container.Controls.Add(oldTextBox);
        }

        private void OfferedQuantity_DataBinding(object sender, EventArgs e)
        {
            Control control = (Control)sender;
            object dataItem = ((IDataItemContainer)control.BindingContainer).DataItem;
            ((ITextControl)control).Text = Convert.ToString(DataBinder.Eval(dataItem, "OfferedQuantity"), CultureInfo.CurrentCulture);
        }

        private global::Anthem.Panel BuildPnlDetail()
        {
            global::Anthem.Panel panel = new global::Anthem.Panel();
            panel.SkinID = "PnlMenu";
            panel.ApplyStyleSheetSkin(Page);
            panel.ID = "PnlDetail";
            panel.Height = Unit.Pixel(20);
            panel.HorizontalAlign = HorizontalAlign.Right;
            panel.Width = Unit.Pixel(800);
            panel.Controls.Add(new LiteralControl("\r\n"));
            return panel;
        }
    }
}

#pragma warning restore 1591
