namespace Modules.Projects.Controls.Questionnaires {
    
    
    public partial class Modules_Projects_Controls_Questionnaires_Questionnaire {
        
        protected global::Telerik.WebControls.RadDockingManager RDM;
        
        protected global::Anthem.Panel PnlMenuPrincipale;
        
        protected global::Anthem.ImageButton ImgBtnFiche;
        
        protected global::Anthem.ImageButton ImgBtnCopyForm;
        
        protected global::Anthem.ImageButton ImgBtnPasteForm;
        
        protected global::Anthem.ImageButton ImgBtnAperçu;
        
        protected global::Anthem.ImageButton ImgBtnReorganiser;
        
        protected global::Anthem.ImageButton ImgBtnMAZ;
        
        protected global::Anthem.Image ImgBtnCollapseAll;
        
        protected global::Anthem.Image ImgBtnExpandAll;
        
        protected global::skmMenu.Menu MFormHeader;
        
        protected global::Anthem.Panel PnlHeader;
        
        protected global::Anthem.DropDownList DrpProject;
        
        protected global::Anthem.Label LblProduct;

        protected global::Anthem.Label LblDataProduct;
        
        protected global::Anthem.Label LblResponsible;

        protected global::Anthem.Label LblDataResponsible;
        
        protected global::Anthem.Image ImgProject;
        
        protected global::Anthem.DropDownList DrpQcm;
        
        protected global::Anthem.Label LblLaunchDate;

        protected global::Anthem.Label LblDataLaunchDate;
        
        protected global::Anthem.Label LblStatusLabel;

        protected global::Anthem.Label LblDataStatusLabel;
        
        protected global::Anthem.Label LblArea1;
        
        protected global::Anthem.ImageButton ImgBtnMAZ1;
        
        protected global::Anthem.ImageButton ImgBtnCut1;
        
        protected global::Anthem.ImageButton ImgBtnPaste1;
        
        protected global::Anthem.Image ImgEdit1;
        
        protected global::Anthem.Image ImgCollapseExpand1;
        
        protected global::Anthem.Panel PnlRadDockingZone1;

        protected global::Telerik.WebControls.RadDockableObject RadDockableObject1;
        
        protected global::Telerik.WebControls.RadDockingZone RadDockingZone1;
        
        protected global::Anthem.Label LblArea2;
        
        protected global::Anthem.ImageButton ImgBtnMAZ2;
        
        protected global::Anthem.ImageButton ImgBtnCut2;
        
        protected global::Anthem.ImageButton ImgBtnPaste2;
        
        protected global::Anthem.Image ImgEdit2;
        
        protected global::Anthem.Image ImgCollapseExpand2;
        
        protected global::Anthem.Panel PnlRadDockingZone2;

        protected global::Telerik.WebControls.RadDockableObject RadDockableObject2;
        
        protected global::Telerik.WebControls.RadDockingZone RadDockingZone2;
        
        protected global::Anthem.Label LblArea3;
        
        protected global::Anthem.ImageButton ImgBtnMAZ3;
        
        protected global::Anthem.ImageButton ImgBtnCut3;
        
        protected global::Anthem.ImageButton ImgBtnPaste3;
        
        protected global::Anthem.Image ImgEdit3;
        
        protected global::Anthem.Image ImgCollapseExpand3;
        
        protected global::Anthem.Panel PnlRadDockingZone3;

        protected global::Telerik.WebControls.RadDockableObject RadDockableObject3;
        
        protected global::Telerik.WebControls.RadDockingZone RadDockingZone3;
        
        protected global::Anthem.Label LblArea4;
        
        protected global::Anthem.ImageButton ImgBtnMAZ4;
        
        protected global::Anthem.ImageButton ImgBtnCut4;
        
        protected global::Anthem.ImageButton ImgBtnPaste4;
        
        protected global::Anthem.Image ImgEdit4;
        
        protected global::Anthem.Image ImgCollapseExpand4;
        
        protected global::Anthem.Panel PnlRadDockingZone4;

        protected global::Telerik.WebControls.RadDockableObject RadDockableObject4;
        
        protected global::Telerik.WebControls.RadDockingZone RadDockingZone4;
        
        protected global::Anthem.Label LblArea5;
        
        protected global::Anthem.ImageButton ImgBtnMAZ5;
        
        protected global::Anthem.ImageButton ImgBtnCut5;
        
        protected global::Anthem.ImageButton ImgBtnPaste5;
        
        protected global::Anthem.Image ImgEdit5;
        
        protected global::Anthem.Image ImgCollapseExpand5;
        
        protected global::Anthem.Panel PnlRadDockingZone5;

        protected global::Telerik.WebControls.RadDockableObject RadDockableObject5;
        
        protected global::Telerik.WebControls.RadDockingZone RadDockingZone5;
        
        protected global::Anthem.Label LblArea6;
        
        protected global::Anthem.ImageButton ImgBtnMAZ6;
        
        protected global::Anthem.ImageButton ImgBtnCut6;
        
        protected global::Anthem.ImageButton ImgBtnPaste6;
        
        protected global::Anthem.Image ImgEdit6;
        
        protected global::Anthem.Image ImgCollapseExpand6;
        
        protected global::Anthem.Panel PnlRadDockingZone6;

        protected global::Telerik.WebControls.RadDockableObject RadDockableObject6;
        
        protected global::Telerik.WebControls.RadDockingZone RadDockingZone6;
        
        protected global::Anthem.Label LblArea7;
        
        protected global::Anthem.ImageButton ImgBtnMAZ7;
        
        protected global::Anthem.ImageButton ImgBtnCut7;
        
        protected global::Anthem.ImageButton ImgBtnPaste7;
        
        protected global::Anthem.Image ImgEdit7;
        
        protected global::Anthem.Image ImgCollapseExpand7;
        
        protected global::Anthem.Panel PnlRadDockingZone7;

        protected global::Telerik.WebControls.RadDockableObject RadDockableObject7;
        
        protected global::Telerik.WebControls.RadDockingZone RadDockingZone7;
        
        protected global::Anthem.Label LblArea8;
        
        protected global::Anthem.ImageButton ImgBtnMAZ8;
        
        protected global::Anthem.ImageButton ImgBtnCut8;
        
        protected global::Anthem.ImageButton ImgBtnPaste8;
        
        protected global::Anthem.Image ImgEdit8;
        
        protected global::Anthem.Image ImgCollapseExpand8;
        
        protected global::Anthem.Panel PnlRadDockingZone8;

        protected global::Telerik.WebControls.RadDockableObject RadDockableObject8;
        
        protected global::Telerik.WebControls.RadDockingZone RadDockingZone8;
    }
}
