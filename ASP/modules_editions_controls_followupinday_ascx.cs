#pragma warning disable 1591

namespace ASP {
    
    
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_editions_controls_followupinday_ascx : Modules.Editions.Controls.Modules_Editions_Controls_FollowUpInDAy {
        
        private static bool @__initialized;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_editions_controls_followupinday_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Editions/Controls/FollowUpInDAy.ascx";
            if ((global::ASP.modules_editions_controls_followupinday_ascx.@__initialized == false)) {
                global::ASP.modules_editions_controls_followupinday_ascx.@__initialized = true;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnExport() {
            global::Anthem.ImageButton @__ctrl;
            
            #line 82 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.ImgBtnExport = new global::Anthem.ImageButton();
            
            #line default
            #line hidden
            
            #line 82 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).SkinID = "ImgBtnExport";
            
            #line default
            #line hidden
            
            #line 82 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 82 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "ImgBtnExport";
            
            #line default
            #line hidden
            
            #line 82 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnDebut() {
            global::Anthem.ImageButton @__ctrl;
            
            #line 86 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.ImgBtnDebut = new global::Anthem.ImageButton();
            
            #line default
            #line hidden
            
            #line 86 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).SkinID = "ImgBtnDebut";
            
            #line default
            #line hidden
            
            #line 86 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 86 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "ImgBtnDebut";
            
            #line default
            #line hidden
            
            #line 86 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnPrevPage() {
            global::Anthem.ImageButton @__ctrl;
            
            #line 90 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.ImgBtnPrevPage = new global::Anthem.ImageButton();
            
            #line default
            #line hidden
            
            #line 90 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).SkinID = "ImgBtnPagePrés";
            
            #line default
            #line hidden
            
            #line 90 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 90 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "ImgBtnPrevPage";
            
            #line default
            #line hidden
            
            #line 90 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnPrés() {
            global::Anthem.ImageButton @__ctrl;
            
            #line 94 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.ImgBtnPrés = new global::Anthem.ImageButton();
            
            #line default
            #line hidden
            
            #line 94 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).SkinID = "ImgBtnPrés";
            
            #line default
            #line hidden
            
            #line 94 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 94 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "ImgBtnPrés";
            
            #line default
            #line hidden
            
            #line 94 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnSuiv() {
            global::Anthem.ImageButton @__ctrl;
            
            #line 97 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.ImgBtnSuiv = new global::Anthem.ImageButton();
            
            #line default
            #line hidden
            
            #line 97 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).SkinID = "ImgBtnSuiv";
            
            #line default
            #line hidden
            
            #line 97 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 97 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "ImgBtnSuiv";
            
            #line default
            #line hidden
            
            #line 97 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnNextPage() {
            global::Anthem.ImageButton @__ctrl;
            
            #line 100 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.ImgBtnNextPage = new global::Anthem.ImageButton();
            
            #line default
            #line hidden
            
            #line 100 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).SkinID = "ImgBtnPAgeSuiv";
            
            #line default
            #line hidden
            
            #line 100 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 100 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "ImgBtnNextPage";
            
            #line default
            #line hidden
            
            #line 100 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFin() {
            global::Anthem.ImageButton @__ctrl;
            
            #line 104 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.ImgBtnFin = new global::Anthem.ImageButton();
            
            #line default
            #line hidden
            
            #line 104 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).SkinID = "ImgBtnFin";
            
            #line default
            #line hidden
            
            #line 104 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 104 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "ImgBtnFin";
            
            #line default
            #line hidden
            
            #line 104 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFin_Click);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblStatus() {
            global::Anthem.Label @__ctrl;
            
            #line 114 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.LblStatus = new global::Anthem.Label();
            
            #line default
            #line hidden
            
            #line 114 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).SkinID = "LblStandard";
            
            #line default
            #line hidden
            
            #line 114 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 114 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(10D, global::System.Web.UI.WebControls.UnitType.Pixel));
            
            #line default
            #line hidden
            
            #line 114 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).ForeColor = global::System.Drawing.Color.White;
            
            #line default
            #line hidden
            
            #line 114 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "LblStatus";
            
            #line default
            #line hidden
            
            #line 114 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.AutoUpdateAfterCallBack = true;
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblSeparator() {
            global::Anthem.Label @__ctrl;
            
            #line 117 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.LblSeparator = new global::Anthem.Label();
            
            #line default
            #line hidden
            
            #line 117 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).SkinID = "LblStandard";
            
            #line default
            #line hidden
            
            #line 117 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 117 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(10D, global::System.Web.UI.WebControls.UnitType.Pixel));
            
            #line default
            #line hidden
            
            #line 117 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.Label)(@__ctrl)).Text = "&nbsp;&nbsp;&nbsp;";
            
            #line default
            #line hidden
            
            #line 117 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new global::System.Web.UI.WebControls.Unit(10D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
            
            #line 117 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).ForeColor = global::System.Drawing.Color.White;
            
            #line default
            #line hidden
            
            #line 117 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "LblSeparator";
            
            #line default
            #line hidden
            
            #line 117 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.AutoUpdateAfterCallBack = true;
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblNbrItem() {
            global::Anthem.Label @__ctrl;
            
            #line 121 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.LblNbrItem = new global::Anthem.Label();
            
            #line default
            #line hidden
            
            #line 121 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).SkinID = "LblStandard";
            
            #line default
            #line hidden
            
            #line 121 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 121 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(10D, global::System.Web.UI.WebControls.UnitType.Pixel));
            
            #line default
            #line hidden
            
            #line 121 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).ForeColor = global::System.Drawing.Color.White;
            
            #line default
            #line hidden
            
            #line 121 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "LblNbrItem";
            
            #line default
            #line hidden
            
            #line 121 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.AutoUpdateAfterCallBack = true;
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlMenuEditionDetail() {
            global::Anthem.Panel @__ctrl;
            
            #line 78 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.PnlMenuEditionDetail = new global::Anthem.Panel();
            
            #line default
            #line hidden
            
            #line 78 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).SkinID = "PnlMenu";
            
            #line default
            #line hidden
            
            #line 78 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 78 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "PnlMenuEditionDetail";
            
            #line default
            #line hidden
            
            #line 78 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).Height = new global::System.Web.UI.WebControls.Unit(20D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
            
            #line 78 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new global::System.Web.UI.WebControls.Unit(976D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            
            #line 79 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 976px; h" +
                        "eight: 20px\">\r\n            <tr>\r\n            <td style=\"height: 20px;width" +
                        ":320px\" valign=\"middle\" align=\"left\">\r\n            "));
            
            #line 82 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.ImageButton @__build_ImgBtnExport = this.__BuildControlImgBtnExport();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_ImgBtnExport);
            
            #line 82 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            
            #line 86 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.ImageButton @__build_ImgBtnDebut = this.__BuildControlImgBtnDebut();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_ImgBtnDebut);
            
            #line 86 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            
            #line 90 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.ImageButton @__build_ImgBtnPrevPage = this.__BuildControlImgBtnPrevPage();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_ImgBtnPrevPage);
            
            #line 90 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            
            #line 94 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.ImageButton @__build_ImgBtnPrés = this.__BuildControlImgBtnPrés();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_ImgBtnPrés);
            
            #line 94 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            
            #line 97 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.ImageButton @__build_ImgBtnSuiv = this.__BuildControlImgBtnSuiv();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_ImgBtnSuiv);
            
            #line 97 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            
            #line 100 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.ImageButton @__build_ImgBtnNextPage = this.__BuildControlImgBtnNextPage();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_ImgBtnNextPage);
            
            #line 100 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            
            #line 104 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.ImageButton @__build_ImgBtnFin = this.__BuildControlImgBtnFin();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_ImgBtnFin);
            
            #line 104 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("                </td>\r\n            <td style=\"height: 20px;wi" +
                        "dth: 300px\" valign=\"top\" align=\"left\">\r\n            "));
            
            #line 114 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.Label @__build_LblStatus = this.__BuildControlLblStatus();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_LblStatus);
            
            #line 114 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            
            #line 117 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.Label @__build_LblSeparator = this.__BuildControlLblSeparator();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_LblSeparator);
            
            #line 117 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            
            #line 121 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.Label @__build_LblNbrItem = this.__BuildControlLblNbrItem();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_LblNbrItem);
            
            #line 121 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"height: 20px;width: 056px\">\r\n           " +
                        "\r\n        </td>\r\n        <td style=\"width: 300px; height: 20px\" valign=" +
                        "\"top\" align=\"right\">\r\n        </td>\r\n            </tr>\r\n        </table" +
                        ">\r\n "));
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterProject() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            
            #line 127 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.TxtFilterProject = new global::AnthemExtensions.FilterTextBox();
            
            #line default
            #line hidden
            
            #line 127 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 127 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "TxtFilterProject";
            
            #line default
            #line hidden
            
            #line 127 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new global::System.Web.UI.WebControls.Unit(66D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter1() {
            global::Anthem.ImageButton @__ctrl;
            
            #line 131 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.ImgBtnFilter1 = new global::Anthem.ImageButton();
            
            #line default
            #line hidden
            
            #line 131 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).SkinID = "ImgBtnFilter";
            
            #line default
            #line hidden
            
            #line 131 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 131 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "ImgBtnFilter1";
            
            #line default
            #line hidden
            
            #line 131 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterCoordinator() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            
            #line 144 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.TxtFilterCoordinator = new global::AnthemExtensions.FilterTextBox();
            
            #line default
            #line hidden
            
            #line 144 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 144 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "TxtFilterCoordinator";
            
            #line default
            #line hidden
            
            #line 144 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new global::System.Web.UI.WebControls.Unit(130D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter2() {
            global::Anthem.ImageButton @__ctrl;
            
            #line 149 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.ImgBtnFilter2 = new global::Anthem.ImageButton();
            
            #line default
            #line hidden
            
            #line 149 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).SkinID = "ImgBtnFilter";
            
            #line default
            #line hidden
            
            #line 149 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 149 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "ImgBtnFilter2";
            
            #line default
            #line hidden
            
            #line 149 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterEducator() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            
            #line 162 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.TxtFilterEducator = new global::AnthemExtensions.FilterTextBox();
            
            #line default
            #line hidden
            
            #line 162 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 162 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "TxtFilterEducator";
            
            #line default
            #line hidden
            
            #line 162 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new global::System.Web.UI.WebControls.Unit(230D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter3() {
            global::Anthem.ImageButton @__ctrl;
            
            #line 167 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.ImgBtnFilter3 = new global::Anthem.ImageButton();
            
            #line default
            #line hidden
            
            #line 167 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).SkinID = "ImgBtnFilter";
            
            #line default
            #line hidden
            
            #line 167 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 167 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "ImgBtnFilter3";
            
            #line default
            #line hidden
            
            #line 167 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterPatient() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            
            #line 180 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.TxtFilterPatient = new global::AnthemExtensions.FilterTextBox();
            
            #line default
            #line hidden
            
            #line 180 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 180 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "TxtFilterPatient";
            
            #line default
            #line hidden
            
            #line 180 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new global::System.Web.UI.WebControls.Unit(190D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter4() {
            global::Anthem.ImageButton @__ctrl;
            
            #line 185 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.ImgBtnFilter4 = new global::Anthem.ImageButton();
            
            #line default
            #line hidden
            
            #line 185 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).SkinID = "ImgBtnFilter";
            
            #line default
            #line hidden
            
            #line 185 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 185 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "ImgBtnFilter4";
            
            #line default
            #line hidden
            
            #line 185 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterVisite() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            
            #line 198 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.TxtFilterVisite = new global::AnthemExtensions.FilterTextBox();
            
            #line default
            #line hidden
            
            #line 198 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 198 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "TxtFilterVisite";
            
            #line default
            #line hidden
            
            #line 198 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new global::System.Web.UI.WebControls.Unit(60D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter5() {
            global::Anthem.ImageButton @__ctrl;
            
            #line 203 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.ImgBtnFilter5 = new global::Anthem.ImageButton();
            
            #line default
            #line hidden
            
            #line 203 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).SkinID = "ImgBtnFilter";
            
            #line default
            #line hidden
            
            #line 203 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 203 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "ImgBtnFilter5";
            
            #line default
            #line hidden
            
            #line 203 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterFollowupInitDate() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            
            #line 216 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.TxtFilterFollowupInitDate = new global::AnthemExtensions.FilterTextBox();
            
            #line default
            #line hidden
            
            #line 216 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 216 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "TxtFilterFollowupInitDate";
            
            #line default
            #line hidden
            
            #line 216 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new global::System.Web.UI.WebControls.Unit(80D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter6() {
            global::Anthem.ImageButton @__ctrl;
            
            #line 221 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.ImgBtnFilter6 = new global::Anthem.ImageButton();
            
            #line default
            #line hidden
            
            #line 221 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).SkinID = "ImgBtnFilter";
            
            #line default
            #line hidden
            
            #line 221 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 221 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "ImgBtnFilter6";
            
            #line default
            #line hidden
            
            #line 221 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterFollowupDate() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            
            #line 234 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.TxtFilterFollowupDate = new global::AnthemExtensions.FilterTextBox();
            
            #line default
            #line hidden
            
            #line 234 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 234 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "TxtFilterFollowupDate";
            
            #line default
            #line hidden
            
            #line 234 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new global::System.Web.UI.WebControls.Unit(80D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter7() {
            global::Anthem.ImageButton @__ctrl;
            
            #line 239 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.ImgBtnFilter7 = new global::Anthem.ImageButton();
            
            #line default
            #line hidden
            
            #line 239 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).SkinID = "ImgBtnFilter";
            
            #line default
            #line hidden
            
            #line 239 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 239 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "ImgBtnFilter7";
            
            #line default
            #line hidden
            
            #line 239 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlFilter() {
            global::Anthem.Panel @__ctrl;
            
            #line 124 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.PnlFilter = new global::Anthem.Panel();
            
            #line default
            #line hidden
            
            #line 124 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 124 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "PnlFilter";
            
            #line default
            #line hidden
            
            #line 124 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).BackColor = global::System.Drawing.Color.White;
            
            #line default
            #line hidden
            
            #line 124 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).CssClass = "ms-formlabel FixedFilter";
            
            #line default
            #line hidden
            
            #line 124 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).Height = new global::System.Web.UI.WebControls.Unit(15D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
            
            #line 124 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new global::System.Web.UI.WebControls.Unit(976D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            
            #line 125 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            <table cellpadding=\"0\" cellspacing=\"0\">\r\n            <tr>   " +
                        " \r\n            <td valign=\"middle\" style=\"height: 20px\">\r\n               "));
            
            #line 127 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::AnthemExtensions.FilterTextBox @__build_TxtFilterProject = this.__BuildControlTxtFilterProject();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_TxtFilterProject);
            
            #line 127 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("               \r\n             </td> \r\n             <td style=\"height:" +
                        " 20px\" valign=\"middle\">\r\n            "));
            
            #line 131 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.ImageButton @__build_ImgBtnFilter1 = this.__BuildControlImgBtnFilter1();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_ImgBtnFilter1);
            
            #line 131 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>       \r\n            <td align=\"center\" style=\" height" +
                        ": 20px\">\r\n                "));
            
            #line 144 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::AnthemExtensions.FilterTextBox @__build_TxtFilterCoordinator = this.__BuildControlTxtFilterCoordinator();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_TxtFilterCoordinator);
            
            #line 144 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"width: 20px; height:" +
                        " 20px\" valign=\"middle\" align=\"center\">\r\n            "));
            
            #line 149 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.ImageButton @__build_ImgBtnFilter2 = this.__BuildControlImgBtnFilter2();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_ImgBtnFilter2);
            
            #line 149 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            \r\n            </td>  \r\n             <td align=\"cent" +
                        "er\" style=\" height: 20px\">\r\n                "));
            
            #line 162 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::AnthemExtensions.FilterTextBox @__build_TxtFilterEducator = this.__BuildControlTxtFilterEducator();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_TxtFilterEducator);
            
            #line 162 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"width: 20px; height:" +
                        " 20px\" valign=\"middle\" align=\"center\">\r\n            "));
            
            #line 167 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.ImageButton @__build_ImgBtnFilter3 = this.__BuildControlImgBtnFilter3();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_ImgBtnFilter3);
            
            #line 167 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            \r\n            </td> \r\n            <td align=\"center\" style=" +
                        "\" height: 20px\">\r\n                "));
            
            #line 180 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::AnthemExtensions.FilterTextBox @__build_TxtFilterPatient = this.__BuildControlTxtFilterPatient();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_TxtFilterPatient);
            
            #line 180 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"width: 20px; height:" +
                        " 20px\" valign=\"middle\" align=\"center\">\r\n            "));
            
            #line 185 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.ImageButton @__build_ImgBtnFilter4 = this.__BuildControlImgBtnFilter4();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_ImgBtnFilter4);
            
            #line 185 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            \r\n            </td> \r\n            <td align=\"center\" style=" +
                        "\" height: 20px\">\r\n                "));
            
            #line 198 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::AnthemExtensions.FilterTextBox @__build_TxtFilterVisite = this.__BuildControlTxtFilterVisite();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_TxtFilterVisite);
            
            #line 198 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 20px; height:" +
                        " 20px\" valign=\"middle\" align=\"center\">\r\n            "));
            
            #line 203 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.ImageButton @__build_ImgBtnFilter5 = this.__BuildControlImgBtnFilter5();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_ImgBtnFilter5);
            
            #line 203 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td> \r\n            <td align=\"center\" style=" +
                        "\" height: 20px\">\r\n                "));
            
            #line 216 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::AnthemExtensions.FilterTextBox @__build_TxtFilterFollowupInitDate = this.__BuildControlTxtFilterFollowupInitDate();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_TxtFilterFollowupInitDate);
            
            #line 216 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"width: 20px; height:" +
                        " 20px\" valign=\"middle\" align=\"center\">\r\n            "));
            
            #line 221 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.ImageButton @__build_ImgBtnFilter6 = this.__BuildControlImgBtnFilter6();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_ImgBtnFilter6);
            
            #line 221 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td> \r\n            <td align=\"center\" style=" +
                        "\" height: 20px\">\r\n                "));
            
            #line 234 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::AnthemExtensions.FilterTextBox @__build_TxtFilterFollowupDate = this.__BuildControlTxtFilterFollowupDate();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_TxtFilterFollowupDate);
            
            #line 234 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"width: 20px; height:" +
                        " 20px\" valign=\"middle\" align=\"center\">\r\n            "));
            
            #line 239 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.ImageButton @__build_ImgBtnFilter7 = this.__BuildControlImgBtnFilter7();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__build_ImgBtnFilter7);
            
            #line 239 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>   \r\n           </tr>\r\n        </table>\r\n        \r\n     " +
                        "   "));
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control2(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            
            #line 265 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.CssClass = "ms-formlabel FixedHeader";
            
            #line default
            #line hidden
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control5(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            
            #line 283 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(86D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control4() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            
            #line 279 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            
            #line default
            #line hidden
            
            #line 280 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.DataField = "ProjectLabel";
            
            #line default
            #line hidden
            
            #line 281 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.HeaderText = "ProjectLabel";
            
            #line default
            #line hidden
            
            #line 282 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.SortExpression = "ProjectLabel";
            
            #line default
            #line hidden
            
            #line 283 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            this.@__BuildControl__control5(@__ctrl.ItemStyle);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control7(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            
            #line 295 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(150D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control6() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            
            #line 291 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            
            #line default
            #line hidden
            
            #line 292 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.DataField = "InitialSourceInformation";
            
            #line default
            #line hidden
            
            #line 293 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.HeaderText = "InitialSourceInformation";
            
            #line default
            #line hidden
            
            #line 294 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.SortExpression = "InitialSourceInformation";
            
            #line default
            #line hidden
            
            #line 295 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            this.@__BuildControl__control7(@__ctrl.ItemStyle);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control9(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            
            #line 307 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(250D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control8() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            
            #line 303 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            
            #line default
            #line hidden
            
            #line 304 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.DataField = "DestinationInformation";
            
            #line default
            #line hidden
            
            #line 305 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.HeaderText = "DestinationInformation";
            
            #line default
            #line hidden
            
            #line 306 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.SortExpression = "DestinationInformation";
            
            #line default
            #line hidden
            
            #line 307 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            this.@__BuildControl__control9(@__ctrl.ItemStyle);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control11(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            
            #line 319 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(210D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control10() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            
            #line 315 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            
            #line default
            #line hidden
            
            #line 316 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.DataField = "PatientCode";
            
            #line default
            #line hidden
            
            #line 317 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.HeaderText = "PatientCode";
            
            #line default
            #line hidden
            
            #line 318 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.SortExpression = "PatientCode";
            
            #line default
            #line hidden
            
            #line 319 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            this.@__BuildControl__control11(@__ctrl.ItemStyle);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control13(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            
            #line 331 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(210D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control12() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            
            #line 326 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            
            #line default
            #line hidden
            
            #line 327 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.DataField = "PatientInformation";
            
            #line default
            #line hidden
            
            #line 328 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.Visible = false;
            
            #line default
            #line hidden
            
            #line 329 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.HeaderText = "PatientInformation";
            
            #line default
            #line hidden
            
            #line 330 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.SortExpression = "PatientInformation";
            
            #line default
            #line hidden
            
            #line 331 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            this.@__BuildControl__control13(@__ctrl.ItemStyle);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control15(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            
            #line 343 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(80D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control14() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            
            #line 339 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            
            #line default
            #line hidden
            
            #line 340 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.DataField = "FollowupLabel";
            
            #line default
            #line hidden
            
            #line 341 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.HeaderText = "FollowupLabel";
            
            #line default
            #line hidden
            
            #line 342 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.SortExpression = "FollowupLabel";
            
            #line default
            #line hidden
            
            #line 343 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            this.@__BuildControl__control15(@__ctrl.ItemStyle);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control17(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            
            #line 355 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(100D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control16() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            
            #line 351 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            
            #line default
            #line hidden
            
            #line 352 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.DataField = "InitialFollowupDate";
            
            #line default
            #line hidden
            
            #line 353 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.DataFormatString = "{0:dd/MM/yyyy}";
            
            #line default
            #line hidden
            
            #line 354 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.HtmlEncode = false;
            
            #line default
            #line hidden
            
            #line 355 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.HeaderText = "InitialFollowupDate";
            
            #line default
            #line hidden
            
            #line 356 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.SortExpression = "InitialFollowupDate";
            
            #line default
            #line hidden
            
            #line 357 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            this.@__BuildControl__control17(@__ctrl.ItemStyle);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control18() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            
            #line 363 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            
            #line default
            #line hidden
            
            #line 364 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.DataField = "FollowupDate";
            
            #line default
            #line hidden
            
            #line 365 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.DataFormatString = "{0:dd/MM/yyyy}";
            
            #line default
            #line hidden
            
            #line 366 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.HtmlEncode = false;
            
            #line default
            #line hidden
            
            #line 367 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.HeaderText = "FollowupDate";
            
            #line default
            #line hidden
            
            #line 368 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.SortExpression = "FollowupDate";
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control3(global::System.Web.UI.WebControls.DataControlFieldCollection @__ctrl) {
            global::System.Web.UI.WebControls.BoundField @__ctrl1;
            
            #line 274 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.Add(@__ctrl1 = this.@__BuildControl__control4());
            global::System.Web.UI.WebControls.BoundField @__ctrl2;
            
            #line 286 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.Add(@__ctrl2 = this.@__BuildControl__control6());
            global::System.Web.UI.WebControls.BoundField @__ctrl3;
            
            #line 298 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.Add(@__ctrl3 = this.@__BuildControl__control8());
            global::System.Web.UI.WebControls.BoundField @__ctrl4;
            
            #line 310 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.Add(@__ctrl4 = this.@__BuildControl__control10());
            global::System.Web.UI.WebControls.BoundField @__ctrl5;
            
            #line 322 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.Add(@__ctrl5 = this.@__BuildControl__control12());
            global::System.Web.UI.WebControls.BoundField @__ctrl6;
            
            #line 334 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.Add(@__ctrl6 = this.@__BuildControl__control14());
            global::System.Web.UI.WebControls.BoundField @__ctrl7;
            
            #line 346 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.Add(@__ctrl7 = this.@__BuildControl__control16());
            global::System.Web.UI.WebControls.BoundField @__ctrl8;
            
            #line 358 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.Add(@__ctrl8 = this.@__BuildControl__control18());
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control19(global::System.Web.UI.WebControls.PagerSettings @__ctrl) {
            
            #line 371 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.Visible = false;
            
            #line default
            #line hidden
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.GridView @__BuildControlGVEdition() {
            global::AnthemExtensions.GridView @__ctrl;
            
            #line 370 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl = this.GVEdition = new global::AnthemExtensions.GridView();
            
            #line default
            #line hidden
            
            #line 370 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ApplyStyleSheetSkin(this.Page);
            
            #line default
            #line hidden
            
            #line 370 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "GVEdition";
            
            #line default
            #line hidden
            
            #line 370 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.GridView)(@__ctrl)).AllowPaging = true;
            
            #line default
            #line hidden
            
            #line 371 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.GridView)(@__ctrl)).PagerSettings.Visible = false;
            
            #line default
            #line hidden
            
            #line 370 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.GridView)(@__ctrl)).AllowSorting = true;
            
            #line default
            #line hidden
            
            #line 370 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new global::System.Web.UI.WebControls.Unit(976D, global::System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
            
            #line 370 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.GridView)(@__ctrl)).AutoGenerateColumns = false;
            
            #line default
            #line hidden
            
            #line 370 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.RowClickEvent = global::AnthemExtensions.RowClickEvent.SingleClick;
            
            #line default
            #line hidden
            
            #line 370 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.AscImage = "";
            
            #line default
            #line hidden
            
            #line 370 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.DescImage = "";
            
            #line default
            #line hidden
            
            #line 370 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.HidePagerOnOnePage = false;
            
            #line default
            #line hidden
            
            #line 370 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.TotalRecordString = "";
            
            #line default
            #line hidden
            
            #line 372 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__ctrl.UseCoolPager = false;
            
            #line default
            #line hidden
            
            #line 265 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            this.@__BuildControl__control2(((global::System.Web.UI.WebControls.GridView)(@__ctrl)).HeaderStyle);
            
            #line default
            #line hidden
            
            #line 265 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            this.@__BuildControl__control3(((global::System.Web.UI.WebControls.GridView)(@__ctrl)).Columns);
            
            #line default
            #line hidden
            
            #line 371 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            this.@__BuildControl__control19(((global::System.Web.UI.WebControls.GridView)(@__ctrl)).PagerSettings);
            
            #line default
            #line hidden
            
            #line 370 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.GridView)(@__ctrl)).RowDataBound += new global::System.Web.UI.WebControls.GridViewRowEventHandler(this.GVEdition_RowDataBound);
            
            #line default
            #line hidden
            
            #line 370 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.GridView)(@__ctrl)).Sorting += new global::System.Web.UI.WebControls.GridViewSortEventHandler(this.GVEdition_Sorting);
            
            #line default
            #line hidden
            
            #line 370 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            ((global::System.Web.UI.WebControls.GridView)(@__ctrl)).SelectedIndexChanging += new global::System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVEdition_SelectedIndexChanging);
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.modules_editions_controls_followupinday_ascx @__ctrl) {
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            
            #line 78 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.Panel @__ctrl1 = this.__BuildControlPnlMenuEditionDetail();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__ctrl1);
            
            #line 119 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n <div id=\"div1\" style=\"OVERFLOW:auto; WIDTH: 976px; BORDER-TOP-STYLE:"
                            + " none; BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 347px; BORDE" +
                            "R-BOTTOM-STYLE: none\"  onscroll=\"setScrollPos1();\">\r\n            "));
            
            #line 124 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::Anthem.Panel @__ctrl2 = this.__BuildControlPnlFilter();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__ctrl2);
            
            #line 242 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            
            #line 370 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            global::AnthemExtensions.GridView @__ctrl3 = this.__BuildControlGVEdition();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__ctrl3);
            
            #line 378 "Modules\Editions\Controls\FollowUpInDAy.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n     </div>"));
            
            #line default
            #line hidden
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}

#pragma warning restore 1591
