#pragma warning disable 1591

namespace ASP {
    
    
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_interfaces_controls_planificationtasksdetail_ascx : global::Modules.Interfaces.Controls.Modules_Interfaces_Controls_PlanificationTasksDetail {
        
        private static bool @__initialized;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_interfaces_controls_planificationtasksdetail_ascx() {
            ((global::System.Web.UI.UserControl)(this)).AppRelativeVirtualPath = "~/Modules/Interfaces/Controls/PlanificationTasksDetail.ascx";
            if ((global::ASP.modules_interfaces_controls_planificationtasksdetail_ascx.@__initialized == false)) {
                global::ASP.modules_interfaces_controls_planificationtasksdetail_ascx.@__initialized = true;
            }
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblTitle() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblTitle = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTitle";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlPlanificationsTasksDetailMenu() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlPlanificationsTasksDetailMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlPlanificationsTasksDetailMenu";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 974px;heigh" +
                    "t: 20px;\">\r\n        <tr>\r\n            <td style=\"height: 20px;width:800px\" valign=\"m" +
                    "iddle\" align=\"left\">\r\n            "));
            
            Anthem.Label @__ctrl1 = this.__BuildControlLblTitle();
            @__parser.AddParsedSubObject(@__ctrl1);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td align=\"right\" style=\"width:174px; height: 2" +
                    "0px;\" valign=\"middle\">\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblFormDetail1() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblFormDetail1 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblFormDetail1";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblFormDetail2() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblFormDetail2 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblFormDetail2";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblFormDetail3() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblFormDetail3 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblFormDetail3";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlPlanificationTasksDetailsForm() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlPlanificationTasksDetailsForm = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlPlanificationTasksDetailsForm";
            @__ctrl.Visible = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(972D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(130D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n <table border=\"0\" cellpadding=\"\" cellspacing=\"5\" style=\"width: 972px; hei" +
                    "ght: 69px\">\r\n            <tr style=\"height:69px\">\r\n                <td style=\"width" +
                    ": 320px;height:23px\"  valign=\"top\">\r\n                    "));
            
            Anthem.Label @__ctrl1 = this.__BuildControlLblFormDetail1();
            @__parser.AddParsedSubObject(@__ctrl1);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 320px;height:2" +
                    "3px\" valign=\"top\">\r\n                    "));
            
            Anthem.Label @__ctrl2 = this.__BuildControlLblFormDetail2();
            @__parser.AddParsedSubObject(@__ctrl2);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 320px;height:2" +
                    "3px\" valign=\"top\">\r\n                    "));
            
            Anthem.Label @__ctrl3 = this.__BuildControlLblFormDetail3();
            @__parser.AddParsedSubObject(@__ctrl3);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n        </table>   \r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDetail() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            @__ctrl.Text = "";
            @__ctrl.Visible = false;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblEventDate() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblEventDate = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEventDate";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataEventDate() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDataEventDate = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataEventDate";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblEventLabel() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblEventLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEventLabel";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataEventLabel() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDataEventLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataEventLabel";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblCallingRoleLabel() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblCallingRoleLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCallingRoleLabel";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataCallingRoleLabel() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDataCallingRoleLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataCallingRoleLabel";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblCallingActorLabel() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblCallingActorLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCallingActorLabel";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataCallingActorLabel() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDataCallingActorLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataCallingActorLabel";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblConcerningRoleLabel() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblConcerningRoleLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblConcerningRoleLabel";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataConcerningRoleLabel() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDataConcerningRoleLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataConcerningRoleLabel";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblConcerningActorLabel() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblConcerningActorLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblConcerningActorLabel";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataConcerningActorLabel() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDataConcerningActorLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataConcerningActorLabel";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblCreatedBy() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblCreatedBy = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCreatedBy";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataCreatedBy() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDataCreatedBy = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataCreatedBy";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblCreatedDate() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblCreatedDate = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCreatedDate";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataCreatedDate() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDataCreatedDate = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataCreatedDate";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblModifiedBy() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblModifiedBy = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblModifiedBy";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataModifiedBy() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDataModifiedBy = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataModifiedBy";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblCategoryLabel() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblCategoryLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCategoryLabel";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataCategoryLabel() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDataCategoryLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataCategoryLabel";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblStatus() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblStatus = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblStatus";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataStatus() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDataStatus = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataStatus";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblComment() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblComment = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblComment";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataComment() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDataComment = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataComment";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlView() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlView = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlView";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                      <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" " +
                    "style=\"height:60px\">\r\n                          <tr>\r\n                              <" +
                    "td align=\"left\" style=\"width: 150px\" valign=\"top\">\r\n                               "));
            
            Anthem.Label @__ctrl1 = this.__BuildControlLblEventDate();
            @__parser.AddParsedSubObject(@__ctrl1);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 200px\" valign=\"to" +
                    "p\">\r\n                                 "));
            
            Anthem.Label @__ctrl2 = this.__BuildControlLblDataEventDate();
            @__parser.AddParsedSubObject(@__ctrl2);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 150px\" valign=\"to" +
                    "p\">\r\n                              "));
            
            Anthem.Label @__ctrl3 = this.__BuildControlLblEventLabel();
            @__parser.AddParsedSubObject(@__ctrl3);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 250px\" valign=\"to" +
                    "p\">\r\n                              "));
            
            Anthem.Label @__ctrl4 = this.__BuildControlLblDataEventLabel();
            @__parser.AddParsedSubObject(@__ctrl4);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 150px\" valign=\"to" +
                    "p\">\r\n                              "));
            
            Anthem.Label @__ctrl5 = this.__BuildControlLblCallingRoleLabel();
            @__parser.AddParsedSubObject(@__ctrl5);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 150px\"   valign=\"" +
                    "top\">\r\n                              "));
            
            Anthem.Label @__ctrl6 = this.__BuildControlLblDataCallingRoleLabel();
            @__parser.AddParsedSubObject(@__ctrl6);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                          </tr>\r\n                          <tr>\r\n                 " +
                    "             <td align=\"left\" style=\"width: 100px\" valign=\"top\">\r\n                " +
                    "              "));
            
            Anthem.Label @__ctrl7 = this.__BuildControlLblCallingActorLabel();
            @__parser.AddParsedSubObject(@__ctrl7);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 150px\" valign=\"to" +
                    "p\">\r\n                              "));
            
            Anthem.Label @__ctrl8 = this.__BuildControlLblDataCallingActorLabel();
            @__parser.AddParsedSubObject(@__ctrl8);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 150px\" valign=\"to" +
                    "p\">\r\n                                  "));
            
            Anthem.Label @__ctrl9 = this.__BuildControlLblConcerningRoleLabel();
            @__parser.AddParsedSubObject(@__ctrl9);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 250px\" valign=\"to" +
                    "p\">\r\n                                  "));
            
            Anthem.Label @__ctrl10 = this.__BuildControlLblDataConcerningRoleLabel();
            @__parser.AddParsedSubObject(@__ctrl10);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 150px\" valign=\"to" +
                    "p\">\r\n                                  "));
            
            Anthem.Label @__ctrl11 = this.__BuildControlLblConcerningActorLabel();
            @__parser.AddParsedSubObject(@__ctrl11);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 150px\"   valign=\"" +
                    "top\">\r\n                                  "));
            
            Anthem.Label @__ctrl12 = this.__BuildControlLblDataConcerningActorLabel();
            @__parser.AddParsedSubObject(@__ctrl12);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                          </tr>\r\n                          <tr>\r\n                 " +
                    "             <td align=\"left\" style=\"width: 100px\" valign=\"top\">\r\n                " +
                    "              "));
            
            Anthem.Label @__ctrl13 = this.__BuildControlLblCreatedBy();
            @__parser.AddParsedSubObject(@__ctrl13);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 150px\" valign=\"to" +
                    "p\">\r\n                              "));
            
            Anthem.Label @__ctrl14 = this.__BuildControlLblDataCreatedBy();
            @__parser.AddParsedSubObject(@__ctrl14);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 150px\" valign=\"to" +
                    "p\">\r\n                              "));
            
            Anthem.Label @__ctrl15 = this.__BuildControlLblCreatedDate();
            @__parser.AddParsedSubObject(@__ctrl15);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 250px\" valign=\"to" +
                    "p\">\r\n                              "));
            
            Anthem.Label @__ctrl16 = this.__BuildControlLblDataCreatedDate();
            @__parser.AddParsedSubObject(@__ctrl16);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 150px\" valign=\"to" +
                    "p\">\r\n                              "));
            
            Anthem.Label @__ctrl17 = this.__BuildControlLblModifiedBy();
            @__parser.AddParsedSubObject(@__ctrl17);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 150px\"   valign=\"" +
                    "top\">\r\n                              "));
            
            Anthem.Label @__ctrl18 = this.__BuildControlLblDataModifiedBy();
            @__parser.AddParsedSubObject(@__ctrl18);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                          </tr>\r\n                          <tr>\r\n                 " +
                    "             <td align=\"left\" style=\"width: 100px;\" valign=\"top\">\r\n                " +
                    "              "));
            
            Anthem.Label @__ctrl19 = this.__BuildControlLblCategoryLabel();
            @__parser.AddParsedSubObject(@__ctrl19);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 150px;\" valign=" +
                    "\"top\">\r\n                               "));
            
            Anthem.Label @__ctrl20 = this.__BuildControlLblDataCategoryLabel();
            @__parser.AddParsedSubObject(@__ctrl20);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 150px; \" valign=" +
                    "\"top\">\r\n                              "));
            
            Anthem.Label @__ctrl21 = this.__BuildControlLblStatus();
            @__parser.AddParsedSubObject(@__ctrl21);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" valign=\"top\" colspan=\"3\">" +
                    "\r\n                              "));
            
            Anthem.Label @__ctrl22 = this.__BuildControlLblDataStatus();
            @__parser.AddParsedSubObject(@__ctrl22);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                          </tr>\r\n                          <tr>\r\n                " +
                    "              <td align=\"left\" style=\"width: 100px\" valign=\"top\">\r\n               " +
                    "                "));
            
            Anthem.Label @__ctrl23 = this.__BuildControlLblComment();
            @__parser.AddParsedSubObject(@__ctrl23);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" colspan=\"5\" valign=\"top\">\r" +
                    "\n                              "));
            
            Anthem.Label @__ctrl24 = this.__BuildControlLblDataComment();
            @__parser.AddParsedSubObject(@__ctrl24);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                          </tr>\r\n                      </table>\r\n           " +
                    "           \r\n                    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlPlanificationTasksDetailsEvent() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlPlanificationTasksDetailsEvent = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlPlanificationTasksDetailsEvent";
            @__ctrl.Visible = false;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(972D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(130D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" style=\"height:70px\" cellspacing=\"5\"" +
                    ">\r\n        <tr>\r\n            <td style=\"width: 956px; height:70px;font-family:" +
                    "Verdana;font-size:11px\"   valign=\"bottom\">\r\n             "));
            
            Anthem.Label @__ctrl1 = this.__BuildControlLblDetail();
            @__parser.AddParsedSubObject(@__ctrl1);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                  "));
            
            Anthem.Panel @__ctrl2 = this.__BuildControlPnlView();
            @__parser.AddParsedSubObject(@__ctrl2);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("  \r\n            </td>       \r\n            <td  valign=\"top\" style=\"width: 90" +
                    "0px\" align=\"left\">\r\n          \r\n        </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblFollowUpDetail1() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblFollowUpDetail1 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblFollowUpDetail1";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblFollowUpDetail2() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblFollowUpDetail2 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblFollowUpDetail2";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblFollowUpDetail3() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblFollowUpDetail3 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblFollowUpDetail3";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 的 Helper 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlPlanificationTasksDetailsFup() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlPlanificationTasksDetailsFup = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlPlanificationTasksDetailsFup";
            @__ctrl.Visible = false;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(130D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"\" cellspacing=\"5\" style=\"width: 972px; hei" +
                    "ght: 69px\">\r\n            <tr style=\"height:69px\">\r\n                <td style=\"width" +
                    ": 320px;height:23px\"  valign=\"top\">\r\n                    "));
            
            Anthem.Label @__ctrl1 = this.__BuildControlLblFollowUpDetail1();
            @__parser.AddParsedSubObject(@__ctrl1);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 320px;height:2" +
                    "3px\" valign=\"top\">\r\n                    "));
            
            Anthem.Label @__ctrl2 = this.__BuildControlLblFollowUpDetail2();
            @__parser.AddParsedSubObject(@__ctrl2);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 320px;height:2" +
                    "3px\" valign=\"top\">\r\n                    "));
            
            Anthem.Label @__ctrl3 = this.__BuildControlLblFollowUpDetail3();
            @__parser.AddParsedSubObject(@__ctrl3);

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n        </table>    \r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(modules_interfaces_controls_planificationtasksdetail_ascx @__ctrl) {
            Anthem.Panel @__ctrl1 = this.__BuildControlPnlPlanificationsTasksDetailMenu();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Anthem.Panel @__ctrl2 = this.__BuildControlPnlPlanificationTasksDetailsForm();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Anthem.Panel @__ctrl3 = this.__BuildControlPnlPlanificationTasksDetailsEvent();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Anthem.Panel @__ctrl4 = this.__BuildControlPnlPlanificationTasksDetailsFup();
            @__parser.AddParsedSubObject(@__ctrl4);
        }
        
        /// <summary>
        /// FrameworkInitialize 方法
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.__BuildControlTree(this);
        }
    }
}

#pragma warning restore 1591
