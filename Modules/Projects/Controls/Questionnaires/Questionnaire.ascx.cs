namespace Modules.Projects.Controls.Questionnaires
{
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using Objects.Projects;

public class Modules_Projects_Controls_Questionnaires_Questionnaire : System.Web.UI.UserControl {
    /// <summary>
    /// ProfileCommon Profile property.
    /// </summary>
    protected global::ProfileCommon Profile {
        get {
            return ((global::ProfileCommon)(this.Context.Profile));
        }
    }

    /// <summary>
    /// global_asax ApplicationInstance property.
    /// </summary>
    protected global::ASP.global_asax ApplicationInstance {
        get {
            return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
        }
    }

    /// <summary>
    /// Form
    /// </summary>
    public FormHeader Form {
        get {
            if (Session["Form"] != null) {
                return (FormHeader)Session["Form"];
            }
            Session["Form"] = new FormHeader();
            return (FormHeader)Session["Form"];
        }
        set {
            Session["Form"] = value;
        }
    }

    /// <summary>
    /// OldProjectCode
    /// </summary>
    public string OldProjectCode {
        get {
            if (Session["P_OldProjectCode"] != null) {
                return Session["P_OldProjectCode"].ToString();
            }
            return "";
        }
        set {
            Session["P_OldProjectCode"] = value;
        }
    }

    /// <summary>
    /// OldFormCode
    /// </summary>
    public string OldFormCode {
        get {
            if (Session["P_OldFormCode"] != null) {
                return Session["P_OldFormCode"].ToString();
            }
            return "";
        }
        set {
            Session["P_OldFormCode"] = value;
        }
    }

    /// <summary>
    /// OldAreaRank
    /// </summary>
    public string OldAreaRank {
        get {
            if (Session["P_OldAreaRank"] != null) {
                return Session["P_OldAreaRank"].ToString();
            }
            return "";
        }
        set {
            Session["P_OldAreaRank"] = value;
        }
    }

    /// <summary>
    /// OldSequenceArea
    /// </summary>
    public string OldSequenceArea {
        get {
            if (Session["P_OldSequenceArea"] != null) {
                return Session["P_OldSequenceArea"].ToString();
            }
            return "";
        }
        set {
            Session["P_OldSequenceArea"] = value;
        }
    }

    /// <summary>
    /// IsAuthorized
    /// </summary>
    public bool IsAuthorized {
        get {
            if (Session["P_IsAuthorized"] != null) {
                return (bool)Session["P_IsAuthorized"];
            }
            return false;
        }
        set {
            Session["P_IsAuthorized"] = value;
        }
    }

    /// <summary>
    /// RDM control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Telerik.WebControls.RadDockingManager RDM;

    /// <summary>
    /// ImgBtnFiche control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnFiche;

    /// <summary>
    /// ImgBtnCopyForm control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnCopyForm;

    /// <summary>
    /// ImgBtnPasteForm control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnPasteForm;

    /// <summary>
    /// ImgBtnAperçu control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnAperçu;

    /// <summary>
    /// ImgBtnReorganiser control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnReorganiser;

    /// <summary>
    /// ImgBtnMAZ control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnMAZ;

    /// <summary>
    /// ImgBtnCollapseAll control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgBtnCollapseAll;

    /// <summary>
    /// ImgBtnExpandAll control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgBtnExpandAll;

    /// <summary>
    /// MFormHeader control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::skmMenu.Menu MFormHeader;

    /// <summary>
    /// PnlMenuPrincipale control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Panel PnlMenuPrincipale;

    /// <summary>
    /// DrpProject control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.DropDownList DrpProject;

    /// <summary>
    /// LblProduct control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Label LblProduct;

    /// <summary>
    /// LblDataProduct control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Label LblDataProduct;

    /// <summary>
    /// LblResponsible control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Label LblResponsible;

    /// <summary>
    /// LblDataResponsible control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Label LblDataResponsible;

    /// <summary>
    /// ImgProject control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgProject;

    /// <summary>
    /// DrpQcm control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.DropDownList DrpQcm;

    /// <summary>
    /// LblLaunchDate control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Label LblLaunchDate;

    /// <summary>
    /// LblDataLaunchDate control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Label LblDataLaunchDate;

    /// <summary>
    /// LblStatusLabel control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Label LblStatusLabel;

    /// <summary>
    /// LblDataStatusLabel control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Label LblDataStatusLabel;

    /// <summary>
    /// PnlHeader control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Panel PnlHeader;

    /// <summary>
    /// LblArea1 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Label LblArea1;

    /// <summary>
    /// ImgBtnMAZ1 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnMAZ1;

    /// <summary>
    /// ImgBtnCut1 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnCut1;

    /// <summary>
    /// ImgBtnPaste1 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnPaste1;

    /// <summary>
    /// ImgEdit1 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgEdit1;

    /// <summary>
    /// ImgCollapseExpand1 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgCollapseExpand1;

    /// <summary>
    /// PnlRadDockingZone1 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Panel PnlRadDockingZone1;

    /// <summary>
    /// RadDockableObject1 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Telerik.WebControls.RadDockableObject RadDockableObject1;

    /// <summary>
    /// RadDockingZone1 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Telerik.WebControls.RadDockingZone RadDockingZone1;

    /// <summary>
    /// LblArea2 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Label LblArea2;

    /// <summary>
    /// ImgBtnMAZ2 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnMAZ2;

    /// <summary>
    /// ImgBtnCut2 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnCut2;

    /// <summary>
    /// ImgBtnPaste2 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnPaste2;

    /// <summary>
    /// ImgEdit2 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgEdit2;

    /// <summary>
    /// ImgCollapseExpand2 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgCollapseExpand2;

    /// <summary>
    /// PnlRadDockingZone2 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Panel PnlRadDockingZone2;

    /// <summary>
    /// RadDockableObject2 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Telerik.WebControls.RadDockableObject RadDockableObject2;

    /// <summary>
    /// RadDockingZone2 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Telerik.WebControls.RadDockingZone RadDockingZone2;

    /// <summary>
    /// LblArea3 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Label LblArea3;

    /// <summary>
    /// ImgBtnMAZ3 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnMAZ3;

    /// <summary>
    /// ImgBtnCut3 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnCut3;

    /// <summary>
    /// ImgBtnPaste3 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnPaste3;

    /// <summary>
    /// ImgEdit3 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgEdit3;

    /// <summary>
    /// ImgCollapseExpand3 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgCollapseExpand3;

    /// <summary>
    /// PnlRadDockingZone3 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Panel PnlRadDockingZone3;

    /// <summary>
    /// RadDockableObject3 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Telerik.WebControls.RadDockableObject RadDockableObject3;

    /// <summary>
    /// RadDockingZone3 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Telerik.WebControls.RadDockingZone RadDockingZone3;

    /// <summary>
    /// LblArea4 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Label LblArea4;

    /// <summary>
    /// ImgBtnMAZ4 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnMAZ4;

    /// <summary>
    /// ImgBtnCut4 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnCut4;

    /// <summary>
    /// ImgBtnPaste4 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnPaste4;

    /// <summary>
    /// ImgEdit4 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgEdit4;

    /// <summary>
    /// ImgCollapseExpand4 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgCollapseExpand4;

    /// <summary>
    /// PnlRadDockingZone4 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Panel PnlRadDockingZone4;

    /// <summary>
    /// RadDockableObject4 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Telerik.WebControls.RadDockableObject RadDockableObject4;

    /// <summary>
    /// RadDockingZone4 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Telerik.WebControls.RadDockingZone RadDockingZone4;

    /// <summary>
    /// LblArea5 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Label LblArea5;

    /// <summary>
    /// ImgBtnMAZ5 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnMAZ5;

    /// <summary>
    /// ImgBtnCut5 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnCut5;

    /// <summary>
    /// ImgBtnPaste5 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnPaste5;

    /// <summary>
    /// ImgEdit5 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgEdit5;

    /// <summary>
    /// ImgCollapseExpand5 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgCollapseExpand5;

    /// <summary>
    /// PnlRadDockingZone5 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Panel PnlRadDockingZone5;

    /// <summary>
    /// RadDockableObject5 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Telerik.WebControls.RadDockableObject RadDockableObject5;

    /// <summary>
    /// RadDockingZone5 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Telerik.WebControls.RadDockingZone RadDockingZone5;

    /// <summary>
    /// LblArea6 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Label LblArea6;

    /// <summary>
    /// ImgBtnMAZ6 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnMAZ6;

    /// <summary>
    /// ImgBtnCut6 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnCut6;

    /// <summary>
    /// ImgBtnPaste6 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnPaste6;

    /// <summary>
    /// ImgEdit6 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgEdit6;

    /// <summary>
    /// ImgCollapseExpand6 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgCollapseExpand6;

    /// <summary>
    /// PnlRadDockingZone6 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Panel PnlRadDockingZone6;

    /// <summary>
    /// RadDockableObject6 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Telerik.WebControls.RadDockableObject RadDockableObject6;

    /// <summary>
    /// RadDockingZone6 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Telerik.WebControls.RadDockingZone RadDockingZone6;

    /// <summary>
    /// LblArea7 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Label LblArea7;

    /// <summary>
    /// ImgBtnMAZ7 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnMAZ7;

    /// <summary>
    /// ImgBtnCut7 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnCut7;

    /// <summary>
    /// ImgBtnPaste7 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnPaste7;

    /// <summary>
    /// ImgEdit7 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgEdit7;

    /// <summary>
    /// ImgCollapseExpand7 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgCollapseExpand7;

    /// <summary>
    /// PnlRadDockingZone7 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Panel PnlRadDockingZone7;

    /// <summary>
    /// RadDockableObject7 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Telerik.WebControls.RadDockableObject RadDockableObject7;

    /// <summary>
    /// RadDockingZone7 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Telerik.WebControls.RadDockingZone RadDockingZone7;

    /// <summary>
    /// LblArea8 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Label LblArea8;

    /// <summary>
    /// ImgBtnMAZ8 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnMAZ8;

    /// <summary>
    /// ImgBtnCut8 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnCut8;

    /// <summary>
    /// ImgBtnPaste8 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.ImageButton ImgBtnPaste8;

    /// <summary>
    /// ImgEdit8 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgEdit8;

    /// <summary>
    /// ImgCollapseExpand8 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Image ImgCollapseExpand8;

    /// <summary>
    /// PnlRadDockingZone8 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Anthem.Panel PnlRadDockingZone8;

    /// <summary>
    /// RadDockableObject8 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Telerik.WebControls.RadDockableObject RadDockableObject8;

    /// <summary>
    /// RadDockingZone8 control.
    /// </summary>
    /// <remarks>
    /// Auto-generated field.
    /// To modify move field declaration from designer file to code-behind file.
    /// </remarks>
    protected global::Telerik.WebControls.RadDockingZone RadDockingZone8;

    /// <summary>
    /// Page load.
    /// </summary>
    protected void Page_Load(object sender, EventArgs e) {
        AddSabierToControls();
        if (!IsPostBack) {
            InitializeGlobalisation();
            FillDrpProject();
            FillDrpQcm();
            FillHeader();
            SetProjectAuthorization();
            InitializeSessionList();
            EnableAllZones();
            Objects.Commun.Commun.SetSginToRDM(RDM, Profile.Theme);
        }
        BinData();
    }

    /// <summary>
    /// Binds the areas of the current form to the docking zones.
    /// </summary>
    private void BinData() {
        for (int i = 0; i < Form.Count && i < RDM.DockableObjects.Count; i++) {
            string rank = Form[i].AreaRank.ToString();
            Modules_Projects_Controls_Questionnaires_Area area = (Modules_Projects_Controls_Questionnaires_Area)GetObject(rank).FindControl("Area" + rank);
            Anthem.Label label = (Anthem.Label)GetZone(rank).FindControl("LblArea" + rank);
            label.Text = Form[i].AreaLabel;
            label.UpdateAfterCallBack = true;
            area.AreaData = Form[i];
            area.SetQuestionList();
        }
    }

    /// <summary>
    /// Loads the selected form into the session and clears the areas.
    /// </summary>
    private void InitializeSessionList() {
        Form = BLL.ProjectManager.FillForm("Questionnaires", DrpProject.SelectedValue, DrpQcm.SelectedValue, Profile.Culture);
        for (int i = 1; i <= RDM.DockableObjects.Count; i++) {
            RDM.DockableObjects[i - 1].Expanded = true;
            Modules_Projects_Controls_Questionnaires_Area area = (Modules_Projects_Controls_Questionnaires_Area)RDM.DockableObjects[i - 1].FindControl("Area" + i.ToString());
            area.Clear();
            Anthem.Label label = (Anthem.Label)GetZone(i.ToString()).FindControl("LblArea" + i.ToString());
            label.Text = "";
            label.UpdateAfterCallBack = true;
        }
    }

    public Telerik.WebControls.RadDockableObject GetObject(string id) {
        if (id == "1") {
            return RadDockableObject1;
        }
        if (id == "2") {
            return RadDockableObject2;
        }
        if (id == "3") {
            return RadDockableObject3;
        }
        if (id == "4") {
            return RadDockableObject4;
        }
        if (id == "5") {
            return RadDockableObject5;
        }
        if (id == "6") {
            return RadDockableObject6;
        }
        if (id == "7") {
            return RadDockableObject7;
        }
        return RadDockableObject8;
    }

    public string GetIdObject(Telerik.WebControls.RadDockableObject wpz) {
        if (wpz == RadDockableObject1) {
            return "1";
        }
        if (wpz == RadDockableObject2) {
            return "2";
        }
        if (wpz == RadDockableObject3) {
            return "3";
        }
        if (wpz == RadDockableObject4) {
            return "4";
        }
        if (wpz == RadDockableObject5) {
            return "5";
        }
        if (wpz == RadDockableObject6) {
            return "6";
        }
        if (wpz == RadDockableObject7) {
            return "7";
        }
        return "8";
    }

    public Telerik.WebControls.RadDockingZone GetZone(string id) {
        if (id == "1") {
            return RadDockingZone1;
        }
        if (id == "2") {
            return RadDockingZone2;
        }
        if (id == "3") {
            return RadDockingZone3;
        }
        if (id == "4") {
            return RadDockingZone4;
        }
        if (id == "5") {
            return RadDockingZone5;
        }
        if (id == "6") {
            return RadDockingZone6;
        }
        if (id == "7") {
            return RadDockingZone7;
        }
        return RadDockingZone8;
    }

    public string GetIdZone(Telerik.WebControls.RadDockingZone wpz) {
        if (wpz == RadDockingZone1) {
            return "1";
        }
        if (wpz == RadDockingZone2) {
            return "2";
        }
        if (wpz == RadDockingZone3) {
            return "3";
        }
        if (wpz == RadDockingZone4) {
            return "4";
        }
        if (wpz == RadDockingZone5) {
            return "5";
        }
        if (wpz == RadDockingZone6) {
            return "6";
        }
        if (wpz == RadDockingZone7) {
            return "7";
        }
        return "8";
    }

    /// <summary>
    /// Adds hover effects and client-side scripts to the controls.
    /// </summary>
    private void AddSabierToControls() {
        Objects.Commun.Commun.AddSurvol(ImgBtnCopyForm);
        Objects.Commun.Commun.AddSurvol(ImgBtnPasteForm);
        Objects.Commun.Commun.AddSurvol(ImgBtnFiche);
        Objects.Commun.Commun.AddSurvol(ImgBtnAperçu);
        Objects.Commun.Commun.AddSurvol(ImgBtnReorganiser);
        Objects.Commun.Commun.AddSurvol(ImgBtnMAZ);

        string themePath = "/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture;
        string expandImage = themePath + "/Images/ImgCommun/img_mn_expand.gif";
        string collapseImage = themePath + "/Images/ImgCommun/img_mn_collapse.gif";

        for (int i = 1; i <= 8; i++) {
            string id = i.ToString();
            Anthem.Image imgCollapseExpand = (Anthem.Image)GetZone(id).FindControl("ImgCollapseExpand" + id);
            imgCollapseExpand.Attributes.Add("onClick", "ExpandDockableObject('" + GetObject(id).ClientID + "','" + expandImage + "','" + collapseImage + "',this);");
        }

        for (int i = 1; i <= 8; i++) {
            string id = i.ToString();
            Anthem.Image imgEdit = (Anthem.Image)GetZone(id).FindControl("ImgEdit" + id);
            imgEdit.Attributes.Add("onClick", "gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/AreaEdit.aspx?AreaRank=" + GetObject(id).ClientID + "\",'AreaEdit','left=200,top=25,width=560,height=665,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
        }

        string expandAll = "";
        string collapseAll = "";
        for (int i = 1; i <= 8; i++) {
            string id = i.ToString();
            Anthem.Image imgCollapseExpand = (Anthem.Image)GetZone(id).FindControl("ImgCollapseExpand" + id);
            string call = "ExpandDockableObjectWithFlag('" + GetObject(id).ClientID + "','" + expandImage + "','" + collapseImage + "','" + imgCollapseExpand.ClientID + "',";
            expandAll += call + "true);";
            collapseAll += call + "false);";
        }
        ImgBtnExpandAll.Attributes.Add("onClick", expandAll);
        ImgBtnCollapseAll.Attributes.Add("onClick", collapseAll);
    }

    /// <summary>
    /// Sets the localized texts and reads the user's update authorization.
    /// </summary>
    private void InitializeGlobalisation() {
        LblResponsible.Text = Resources.Projects.LblProjectManager + " : ";
        LblProduct.Text = Resources.Projects.LblProduct + " : ";
        LblLaunchDate.Text = Resources.Projects.LblLaunchDate + " : ";
        LblStatusLabel.Text = Resources.Projects.LblStatus + " : ";
        ImgBtnFiche.ToolTip = Resources.Commun.MnuFiche;
        ImgBtnPasteForm.ToolTip = Resources.Commun.ImgBtnPaste;
        ImgBtnCopyForm.ToolTip = Resources.Commun.ImgBtnCopy;
        ImgBtnAperçu.ToolTip = Resources.Commun.ImgBtnApercu;
        ImgBtnCollapseAll.ToolTip = Resources.Commun.ImgBtnCollapse;
        ImgBtnExpandAll.ToolTip = Resources.Commun.ImgBtnShow;
        ImgBtnReorganiser.ToolTip = Resources.Commun.ImgBtnReorganiser;
        ImgBtnMAZ.ToolTip = Resources.Commun.MnuInitialize;

        for (int i = 1; i <= 8; i++) {
            string id = i.ToString();
            Telerik.WebControls.RadDockingZone zone = GetZone(id);
            ((Anthem.Image)zone.FindControl("ImgEdit" + id)).ToolTip = Resources.Commun.MnuEdit;
            ((Anthem.ImageButton)zone.FindControl("ImgBtnCut" + id)).ToolTip = Resources.Commun.ImgBtnCopy;
            ((Anthem.ImageButton)zone.FindControl("ImgBtnPaste" + id)).ToolTip = Resources.Commun.ImgBtnPaste;
            ((Anthem.ImageButton)zone.FindControl("ImgBtnMAZ" + id)).ToolTip = Resources.Commun.MnuInitialize;
        }

        IsAuthorized = false;
        List<Objects.Users.TreatmentAuthorization> authorizations = BLL.UserManager.TreatmentAuthorizationList("UserTreat", this.Page.User.Identity.Name, Objects.Commun.Commun.PRJQCMTREAT, Profile.Culture);
        foreach (Objects.Users.TreatmentAuthorization authorization in authorizations) {
            if (authorization.AuthorizationCode == "UPDATE") {
                IsAuthorized = true;
            }
        }
    }

    /// <summary>
    /// Fills the form header menu.
    /// </summary>
    private void FillMenu(bool isUpdate) {
        Objects.Commun.Commun.SetStyleMnuCmd(MFormHeader);
        MFormHeader.Items.Clear();
        MFormHeader.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
        if (isUpdate) {
            MFormHeader.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.ImgBtnCopy, "COPY"));
            MFormHeader.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.ImgBtnPaste, "PASTE"));
            MFormHeader.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuInitialize, "INITIALIZEFORM"));
        }
        MFormHeader.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuDependencyList, "ListDep"));
        PnlMenuPrincipale.UpdateAfterCallBack = true;
    }

    /// <summary>
    /// Shows or hides the edit buttons of every area.
    /// </summary>
    private void SetAreaButtonsVisible(bool visible) {
        for (int i = 1; i <= 8; i++) {
            string id = i.ToString();
            Telerik.WebControls.RadDockingZone zone = GetZone(id);
            ((Anthem.Image)zone.FindControl("ImgEdit" + id)).Visible = visible;
            ((Anthem.ImageButton)zone.FindControl("ImgBtnCut" + id)).Visible = visible;
            ((Anthem.ImageButton)zone.FindControl("ImgBtnPaste" + id)).Visible = visible;
            ((Anthem.ImageButton)zone.FindControl("ImgBtnMAZ" + id)).Visible = visible;
        }
    }

    /// <summary>
    /// Marks the form and area edit buttons for update after callback.
    /// </summary>
    private void UpdateButtonsAfterCallBack() {
        ImgBtnCopyForm.UpdateAfterCallBack = true;
        ImgBtnPasteForm.UpdateAfterCallBack = true;
        ImgBtnReorganiser.UpdateAfterCallBack = true;
        ImgBtnMAZ.UpdateAfterCallBack = true;
        for (int i = 1; i <= 8; i++) {
            string id = i.ToString();
            Telerik.WebControls.RadDockingZone zone = GetZone(id);
            ((Anthem.Image)zone.FindControl("ImgEdit" + id)).UpdateAfterCallBack = true;
            ((Anthem.ImageButton)zone.FindControl("ImgBtnCut" + id)).UpdateAfterCallBack = true;
            ((Anthem.ImageButton)zone.FindControl("ImgBtnPaste" + id)).UpdateAfterCallBack = true;
            ((Anthem.ImageButton)zone.FindControl("ImgBtnMAZ" + id)).UpdateAfterCallBack = true;
        }
    }

    /// <summary>
    /// Shows the edit commands only for an updatable project and an authorized user.
    /// </summary>
    private void SetProjectAuthorization() {
        bool canUpdate = Objects.Commun.Commun.IsUpdatedProject(DrpProject.SelectedValue) && IsAuthorized;
        FillMenu(canUpdate);
        ImgBtnCopyForm.Visible = canUpdate;
        ImgBtnPasteForm.Visible = canUpdate;
        ImgBtnReorganiser.Visible = canUpdate;
        ImgBtnMAZ.Visible = canUpdate;
        SetAreaButtonsVisible(canUpdate);
        UpdateButtonsAfterCallBack();
    }

    private void FillDrpProject() {
        List<Project> projects = BLL.ProjectManager.ProjectsList("All", "", "", "", Profile.Culture);
        DrpProject.Items.Clear();
        foreach (Project project in projects) {
            DrpProject.Items.Add(new ListItem(project.ProjectLabel, project.ProjectCode));
        }
        Objects.Commun.Commun.SortDrp(DrpProject, true);
        Objects.Commun.Commun.GetProjectValue(DrpProject);
    }

    private void FillDrpQcm() {
        List<FormHeader> forms = BLL.ProjectManager.FormHeadersList("ProjectCode", DrpProject.SelectedValue, "", Profile.Culture);
        DrpQcm.Items.Clear();
        forms.Sort(new FormHeaderCollection(SortDirection.Ascending.ToString(), "FormCode"));
        foreach (FormHeader form in forms) {
            DrpQcm.Items.Add(new ListItem(form.ReducedLabel, form.FormCode));
        }
        Objects.Commun.Commun.GetFormValue(DrpQcm);
        DrpQcm.UpdateAfterCallBack = true;
    }

    protected void DrpProject_SelectedIndexChanged(object sender, EventArgs e) {
        FillHeader();
        FillDrpQcm();
        Objects.Commun.Commun.SetProjectValue(DrpProject.SelectedValue);
        SetProjectAuthorization();
        InitializeSessionList();
        BinData();
        EnableAllZones();
    }

    /// <summary>
    /// Collapses and locks the areas when the project has no form.
    /// </summary>
    private void EnableAllZones() {
        if (DrpQcm.Items.Count == 0) {
            FillMenu(false);
            string expandImage = "/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif";
            for (int i = 1; i <= 8; i++) {
                string id = i.ToString();
                ((Anthem.Image)GetZone(id).FindControl("ImgCollapseExpand" + id)).ImageUrl = expandImage;
            }
            for (int i = 1; i <= 8; i++) {
                GetObject(i.ToString()).Expanded = false;
            }
            SetAreaButtonsVisible(false);
            ImgBtnCopyForm.Visible = false;
            ImgBtnPasteForm.Visible = false;
            ImgBtnReorganiser.Visible = false;
            ImgBtnMAZ.Visible = false;
            ImgBtnAperçu.Visible = false;
        } else if (Objects.Commun.Commun.IsUpdatedProject(DrpProject.SelectedValue) && IsAuthorized) {
            FillMenu(true);
            SetAreaButtonsVisible(true);
            ImgBtnCopyForm.Visible = true;
            ImgBtnPasteForm.Visible = true;
            ImgBtnReorganiser.Visible = true;
            ImgBtnMAZ.Visible = true;
            ImgBtnAperçu.Visible = false;
        }
        UpdateButtonsAfterCallBack();
    }

    private void FillHeader() {
        Project project = BLL.ProjectManager.ProjectsGet("ProjectCode", DrpProject.SelectedValue, "", Profile.Culture);
        ImgProject.ImageUrl = "~/Modules/Commun/WebUI/ParameterPhoto.aspx?NumTraitement=ImgProject&ProjectCode=" + project.ProjectCode + "&ProductCode=" + project.ProductCode;
        LblDataProduct.Text = project.ProductLabel;
        LblDataResponsible.Text = project.ProjectManagerFullName;
        LblDataLaunchDate.Text = project.LaunchDate.ToShortDateString();
        LblDataStatusLabel.Text = project.StatusLabel;
        LblDataProduct.UpdateAfterCallBack = true;
        LblDataResponsible.UpdateAfterCallBack = true;
        LblDataLaunchDate.UpdateAfterCallBack = true;
        LblDataStatusLabel.UpdateAfterCallBack = true;
        ImgProject.UpdateAfterCallBack = true;
    }

    protected void DrpQcm_SelectedIndexChanged(object sender, EventArgs e) {
        Objects.Commun.Commun.SetFormValue(DrpQcm.SelectedValue);
        InitializeSessionList();
        BinData();
    }

    protected void MFormHeader_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e) {
        switch (e.CommandName) {
            case "COPY":
                if (DrpProject.Items.Count == 0 || DrpQcm.Items.Count == 0) {
                    OldFormCode = "";
                    OldProjectCode = "";
                    BLL.MessageManager.AlertPost("MsgEmptyDataToPaste");
                    return;
                }
                OldFormCode = DrpQcm.SelectedValue;
                OldProjectCode = DrpProject.SelectedValue;
                break;
            case "PASTE":
                if (string.IsNullOrEmpty(OldFormCode)) {
                    BLL.MessageManager.AlertPost("MsgEmptyDataToPaste");
                    return;
                }
                if (OldProjectCode != DrpProject.SelectedValue) {
                    BLL.MessageManager.AlertPost("MsgCanNotCopyToOtherProject");
                    return;
                }
                if (Form.FormCode == OldFormCode) {
                    BLL.MessageManager.AlertPost("MsgMustSelectAnotherForm");
                    return;
                }
                if (!Form.FormHeaderIsUsed("FORMCODE")) {
                    Form.FormHeaderCopy(OldFormCode);
                    InitializeSessionList();
                    BinData();
                    return;
                }
                BLL.MessageManager.AlertMsgPost(Resources.Messages.LblCantDeleted);
                break;
            case "INITIALIZEFORM":
                if (!Form.FormHeaderIsUsed("FORMCODE")) {
                    ClearForm();
                    return;
                }
                BLL.MessageManager.AlertMsgPost(Resources.Messages.LblCantDeleted);
                break;
            case "ListDep":
                if (DrpQcm.Items.Count != 0) {
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ProjectFormsDep.aspx?ProjectCode=" + DrpProject.SelectedValue + "&FormCode=" + DrpQcm.SelectedValue + "\",'ProjectFormsDep','left=300,top=150,width=323,height=150,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                }
                break;
        }
    }

    private void ClearForm() {
        Form.FormHeaderClear("ClearForm");
        InitializeSessionList();
        BinData();
        FillDrpQcm();
        FillHeader();
    }

    protected void ImgBtnCopyForm_Click(object sender, ImageClickEventArgs e) {
        if (DrpProject.Items.Count == 0 || DrpQcm.Items.Count == 0 || Form.Count == 0) {
            OldFormCode = "";
            OldProjectCode = "";
            BLL.MessageManager.Alert("MsgEmptyDataToPaste");
            return;
        }
        OldFormCode = DrpQcm.SelectedValue;
        OldProjectCode = DrpProject.SelectedValue;
    }

    protected void ImgBtnPasteForm_Click(object sender, ImageClickEventArgs e) {
        if (string.IsNullOrEmpty(OldFormCode)) {
            BLL.MessageManager.Alert("MsgEmptyDataToPaste");
            return;
        }
        if (OldProjectCode != DrpProject.SelectedValue) {
            BLL.MessageManager.Alert("MsgCanNotCopyToOtherProject");
            return;
        }
        if (Form.FormCode == OldFormCode) {
            BLL.MessageManager.Alert("MsgMustSelectAnotherForm");
            return;
        }
        if (!Form.FormHeaderIsUsed("FORMCODE")) {
            Form.FormHeaderCopy(OldFormCode);
            InitializeSessionList();
            BinData();
            return;
        }
        BLL.MessageManager.AlertMsg(Resources.Messages.LblCantDeletedForm);
    }

    protected void ImgBtnAperçu_Click(object sender, ImageClickEventArgs e) {
    }

    protected void ImgBtnCut1_Click(object sender, ImageClickEventArgs e) {
        Anthem.ImageButton button = (Anthem.ImageButton)sender;
        if (button != null && Objects.Commun.Commun.IsNumeric(button.CommandArgument)) {
            if (DrpProject.Items.Count == 0 || DrpQcm.Items.Count == 0 || Form.GetAreaIndex(Convert.ToInt32(button.CommandArgument)) == -1 || Form[Form.GetAreaIndex(Convert.ToInt32(button.CommandArgument))].Count == 0) {
                OldFormCode = "";
                OldProjectCode = "";
                OldAreaRank = "";
                BLL.MessageManager.Alert("MsgEmptyDataToPaste");
                return;
            }
            OldFormCode = DrpQcm.SelectedValue;
            OldProjectCode = DrpProject.SelectedValue;
            OldAreaRank = button.CommandArgument;
            OldSequenceArea = Form[Form.GetAreaIndex(Convert.ToInt32(OldAreaRank))].SequenceArea.ToString();
        }
    }

    protected void ImgBtnPaste1_Click(object sender, ImageClickEventArgs e) {
        Anthem.ImageButton button = (Anthem.ImageButton)sender;
        if (button != null && Objects.Commun.Commun.IsNumeric(button.CommandArgument)) {
            if (string.IsNullOrEmpty(OldFormCode) || string.IsNullOrEmpty(OldAreaRank)) {
                BLL.MessageManager.Alert("MsgEmptyDataToPaste");
                return;
            }
            if (OldProjectCode != DrpProject.SelectedValue) {
                BLL.MessageManager.Alert("MsgCanNotCopyToOtherProject");
                return;
            }
            if (DrpQcm.SelectedValue == OldFormCode) {
                BLL.MessageManager.Alert("MsgMustSelectAnotherForm");
                return;
            }
            FormHeader source = BLL.ProjectManager.FillForm("Questionnaires", Form.ProjectCode, OldFormCode, Profile.Culture);
            int targetRank = Convert.ToInt32(button.CommandArgument);
            int sourceIndex = source.GetAreaIndex(Convert.ToInt32(OldAreaRank));
            if (!Form.FormHeaderIsUsed("FORMCODE")) {
                if (sourceIndex != -1) {
                    FormArea sourceArea = source[sourceIndex];
                    if (!Form.FormAreaExist("TITLE", sourceArea.AreaLabel)) {
                        for (int i = 0; i < sourceArea.Count; i++) {
                            Question question = (Question)sourceArea[i];
                            if (Form.QuestionExist("", question.QuestionCode)) {
                                BLL.MessageManager.AlertMsg(Resources.Messages.LblQuestionAlreadyExit.Replace("#1", question.QuestionLabel));
                                return;
                            }
                        }
                        int targetIndex = Form.GetAreaIndex(targetRank);
                        if (targetIndex != -1) {
                            Form[targetIndex].FormAreaCopy(OldFormCode, sourceArea.SequenceArea);
                        } else {
                            FormArea newArea = new FormArea();
                            newArea.ProjectCode = DrpProject.SelectedValue;
                            newArea.FormCode = DrpQcm.SelectedValue;
                            newArea.SequenceArea = GetSequenceArea(targetRank);
                            newArea.AreaRank = targetRank;
                            newArea.FormAreaCopy(OldFormCode, Convert.ToInt32(OldSequenceArea));
                        }
                    } else {
                        BLL.MessageManager.AlertMsg(Resources.Messages.LblTitleAreaExist.Replace("#1", sourceArea.AreaLabel));
                        return;
                    }
                }
            } else if (Form.GetAreaIndex(targetRank) == -1 || Form[Form.GetAreaIndex(targetRank)].Count == 0) {
                FormArea sourceArea = source[sourceIndex];
                if (!Form.FormAreaExist("TITLE", sourceArea.AreaLabel)) {
                    for (int i = 0; i < sourceArea.Count; i++) {
                        Question question = (Question)sourceArea[i];
                        if (Form.QuestionExist("", question.QuestionCode)) {
                            BLL.MessageManager.AlertMsg(Resources.Messages.LblQuestionAlreadyExit.Replace("#1", question.QuestionLabel));
                            return;
                        }
                    }
                    FormArea newArea = new FormArea();
                    newArea.ProjectCode = DrpProject.SelectedValue;
                    newArea.FormCode = DrpQcm.SelectedValue;
                    newArea.SequenceArea = GetSequenceArea(targetRank);
                    newArea.AreaRank = targetRank;
                    newArea.FormAreaCopy(OldFormCode, Convert.ToInt32(OldSequenceArea));
                } else {
                    BLL.MessageManager.AlertMsg(Resources.Messages.LblTitleAreaExist.Replace("#1", sourceArea.AreaLabel));
                    return;
                }
            } else {
                BLL.MessageManager.AlertMsg(Resources.Messages.LblCantDeletedForm);
            }
            InitializeSessionList();
            BinData();
        }
    }

    /// <summary>
    /// Gets the sequence of an area from its rank.
    /// </summary>
    private int GetSequenceArea(int rank) {
        switch (rank) {
            case 1:
                return 1;
            case 2:
                return 3;
            case 3:
                return 5;
            case 4:
                return 7;
            case 5:
                return 2;
            case 6:
                return 4;
            case 7:
                return 6;
            case 8:
                return 8;
            default:
                return -1;
        }
    }

    protected void ImgBtnReorganiser_Click(object sender, ImageClickEventArgs e) {
        Anthem.Manager.AddScriptForClientSideEval("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/AreaRank.aspx\",'AreaRank','left=300,top=100,width=495,height=550,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
    }

    protected void ImgBtnMAZ1_Click(object sender, ImageClickEventArgs e) {
        Anthem.ImageButton button = (Anthem.ImageButton)sender;
        if (!Form.FormHeaderIsUsed("FORMCODE")) {
            int areaIndex = Form.GetAreaIndex(Convert.ToInt32(button.CommandArgument));
            if (areaIndex != -1) {
                Form[areaIndex].FormAreaClear();
            }
            InitializeSessionList();
            BinData();
            return;
        }
        BLL.MessageManager.AlertMsg(Resources.Messages.LblCantDeletedForm);
    }

    protected void ImgBtnMAZ_Click(object sender, ImageClickEventArgs e) {
        if (!Form.FormHeaderIsUsed("FORMCODE")) {
            ClearForm();
            return;
        }
        BLL.MessageManager.AlertMsg(Resources.Messages.LblCantDeletedForm);
    }
}
}
