Option Strict On
Option Explicit On


Namespace ASP
Partial Public Class BLUE_FR
    Inherits Global.System.Web.UI.PageTheme
    
    ''' <summary>
    ''' Each shared field holds the lookup key that PageTheme.CreateSkinKey builds from a control
    ''' type and a SkinID string. The pair identifies a skin; the field name does not. Because the
    ''' fields are Shared, each key is computed once, when the class is first initialized, in
    ''' declaration order, and every page that applies this theme reuses it. For example, an Image
    ''' control with SkinID "ImgHeader1" maps to this key, while the same type with "ImgHeader2"
    ''' maps to the next one.
    ''' </summary>
    Shared Private __BuildControl__control2_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.Image), "ImgHeader1")
    
    ''' <summary>
    ''' SkinID strings are matched as whole values, so "ImgHeader2" does not match a control whose
    ''' SkinID is "ImgHeader" or "ImgHeader1". Renaming a skin means changing this string and every
    ''' control that names it.
    ''' </summary>
    Shared Private __BuildControl__control3_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.Image), "ImgHeader2")
    
    ''' <summary>
    ''' The empty SkinID makes this the default key for LoginStatus. A themed LoginStatus that sets
    ''' no SkinID maps here, so one default look covers all such controls without per-control
    ''' markup.
    ''' </summary>
    Shared Private __BuildControl__control4_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.LoginStatus), "")
    
    ''' <summary>
    ''' Only the standard ImageButton type carries "ImgBtnLogout" in this list. Lookup uses the
    ''' control's own runtime type, so an Anthem.ImageButton given this SkinID would not map to this
    ''' key.
    ''' </summary>
    Shared Private __BuildControl__control5_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnLogout")
    
    ''' <summary>
    ''' ListBox has one named key and no empty-SkinID key in this list, so a ListBox that leaves
    ''' SkinID empty finds nothing here.
    ''' </summary>
    Shared Private __BuildControl__control6_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ListBox), "LstStandard")
    
    ''' <summary>
    ''' Four Panel keys follow: PnlMenu, PnlDetail, PnlWebPartDetail and PnlSeparator. The
    ''' Anthem.Panel block further down repeats the same four strings, so the same names work on
    ''' both panel types.
    ''' </summary>
    Shared Private __BuildControl__control7_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.Panel), "PnlMenu")
    
    Shared Private __BuildControl__control8_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.Panel), "PnlDetail")
    
    Shared Private __BuildControl__control9_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.Panel), "PnlWebPartDetail")
    
    ''' <summary>
    ''' Type and SkinID together form the key, so "PnlSeparator" here and the Anthem.Panel
    ''' "PnlSeparator" key are distinct entries even though the strings are equal.
    ''' </summary>
    Shared Private __BuildControl__control10_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.Panel), "PnlSeparator")
    
    ''' <summary>
    ''' LblDetailTitle, LblDetailData, LblStandard and LblDetail are four separate SkinIDs.
    ''' "LblDetail" is not a prefix match for the two longer strings; a label must carry the exact
    ''' string of the entry it wants.
    ''' </summary>
    Shared Private __BuildControl__control11_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.Label), "LblDetailTitle")
    
    Shared Private __BuildControl__control12_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.Label), "LblDetailData")
    
    ''' <summary>
    ''' A control moved from Label to Anthem.Label keeps a matching key only because an Anthem.Label
    ''' key with this same string is declared further down.
    ''' </summary>
    Shared Private __BuildControl__control13_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.Label), "LblStandard")
    
    Shared Private __BuildControl__control14_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.Label), "LblDetail")
    
    ''' <summary>
    ''' TextBox has two named keys. "TxtStandardFilter" is a different string from "TxtStandard", so
    ''' a filter box must name the longer SkinID to reach its own entry.
    ''' </summary>
    Shared Private __BuildControl__control15_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.TextBox), "TxtStandard")
    
    Shared Private __BuildControl__control16_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.TextBox), "TxtStandardFilter")
    
    ''' <summary>
    ''' DropDownList has only the "DrpStandard" key, mirrored later for Anthem.DropDownList.
    ''' </summary>
    Shared Private __BuildControl__control17_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.DropDownList), "DrpStandard")
    
    ''' <summary>
    ''' From here through control107 every key is for the standard ImageButton type, one per SkinID
    ''' string. A second field with the same type and SkinID would yield an equal key and add no new
    ''' entry.
    ''' </summary>
    Shared Private __BuildControl__control18_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnShifting")
    
    ''' <summary>
    ''' The White, Transparent and plain variants, such as ImgBtnDeleteWhite here and
    ''' ImgBtnSaveTransparent later, are unrelated keys built by separate calls. None is derived
    ''' from another, so each variant needs its own entry.
    ''' </summary>
    Shared Private __BuildControl__control19_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnDeleteWhite")
    
    Shared Private __BuildControl__control20_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnSaveWhite")
    
    Shared Private __BuildControl__control21_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnCancelWhite")
    
    ''' <summary>
    ''' "ImgBtnSearch1", "ImgBtnSearch2" and the later "ImgBtnSearch" are three different SkinIDs.
    ''' The digit is part of the string and must appear in the control exactly.
    ''' </summary>
    Shared Private __BuildControl__control22_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnSearch1")
    
    Shared Private __BuildControl__control23_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnSearch2")
    
    Shared Private __BuildControl__control24_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnSqlSearch")
    
    Shared Private __BuildControl__control25_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnSqlRefresh")
    
    Shared Private __BuildControl__control26_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnAdvancedSetting")
    
    Shared Private __BuildControl__control27_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnAccepted")
    
    ''' <summary>
    ''' ImgBtnClosed and ImgBtnOpened are separate keys. One key cannot serve both looks; a button
    ''' shows one or the other according to the SkinID string it carries.
    ''' </summary>
    Shared Private __BuildControl__control28_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnClosed")
    
    Shared Private __BuildControl__control29_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnOpened")
    
    Shared Private __BuildControl__control30_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnValidate")
    
    ''' <summary>
    ''' ImgBtnLogin exists only for the standard ImageButton. In the Anthem block, ImgBtnDoc follows
    ''' ImgBtnValidate directly with no login key between them, so an Anthem.ImageButton cannot use
    ''' this string.
    ''' </summary>
    Shared Private __BuildControl__control31_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnLogin")
    
    Shared Private __BuildControl__control32_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnDoc")
    
    ''' <summary>
    ''' "ImgBtnPrevPage" and the later "ImgBtnPagePrés" are different strings. A control must name
    ''' whichever one its skin entry uses.
    ''' </summary>
    Shared Private __BuildControl__control33_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnPrevPage")
    
    Shared Private __BuildControl__control34_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnEvent")
    
    Shared Private __BuildControl__control35_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnOutlook")
    
    Shared Private __BuildControl__control36_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnCall")
    
    ''' <summary>
    ''' The ImgUniBtn keys (Debut, Prés, Suiv, Fin) form a set distinct from the ImgBtn and
    ''' ImgBtnFind sets further down. Sharing a suffix such as "Debut" does not make the keys
    ''' related.
    ''' </summary>
    Shared Private __BuildControl__control37_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgUniBtnDebut")
    
    ''' <summary>
    ''' A SkinID with an accented letter, such as "ImgUniBtnPrés", must be written with the same
    ''' character in the control markup or code. The source files must also be saved in an encoding
    ''' that keeps the "é"; a version without the accent is a different string and maps to no key.
    ''' </summary>
    Shared Private __BuildControl__control38_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgUniBtnPrés")
    
    Shared Private __BuildControl__control39_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgUniBtnSuiv")
    
    Shared Private __BuildControl__control40_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgUniBtnFin")
    
    ''' <summary>
    ''' The ImgBtn_mn_ keys keep their underscores as part of the SkinID. New, edit, cancel, save,
    ''' reset and delete each get one key, and _mn_validate is added later at control88.
    ''' </summary>
    Shared Private __BuildControl__control41_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_new")
    
    Shared Private __BuildControl__control42_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_edit")
    
    Shared Private __BuildControl__control43_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_cancel")
    
    Shared Private __BuildControl__control44_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_save")
    
    Shared Private __BuildControl__control45_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_reset")
    
    Shared Private __BuildControl__control46_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_delete")
    
    ''' <summary>
    ''' ImgBtnExport and the later ImgBtnExportTransparent are independent keys for the same type.
    ''' </summary>
    Shared Private __BuildControl__control47_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnExport")
    
    ''' <summary>
    ''' ImgBtnDebut, Prés, Suiv and Fin form a third set beside the ImgUniBtn and ImgBtnFind sets.
    ''' Which set a control uses is decided only by its SkinID string.
    ''' </summary>
    Shared Private __BuildControl__control48_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnDebut")
    
    Shared Private __BuildControl__control49_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnPrés")
    
    Shared Private __BuildControl__control50_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnSuiv")
    
    Shared Private __BuildControl__control51_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnFin")
    
    ''' <summary>
    ''' "ImgBtnPageSuiv" and "ImgBtnPagePrés" differ from "ImgBtnSuiv" and "ImgBtnPrés" by the inner
    ''' "Page". Matching is on the full string, so neither pair reaches the other's entry.
    ''' </summary>
    Shared Private __BuildControl__control52_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnPageSuiv")
    
    Shared Private __BuildControl__control53_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnPagePrés")
    
    Shared Private __BuildControl__control54_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnMail")
    
    ''' <summary>
    ''' Mail has a plain and a White variant, both keyed on ImageButton and both needing their own
    ''' entries.
    ''' </summary>
    Shared Private __BuildControl__control55_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnMailWhite")
    
    Shared Private __BuildControl__control56_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnCalc")
    
    Shared Private __BuildControl__control57_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnHome")
    
    ''' <summary>
    ''' "ImgBtnAganda" is kept as spelled. A control's SkinID must use this exact spelling for the
    ''' lookup to match.
    ''' </summary>
    Shared Private __BuildControl__control58_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnAganda")
    
    Shared Private __BuildControl__control59_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnPrint")
    
    ''' <summary>
    ''' ImgBtnTheme is an ordinary skin key like its neighbours. This field does not select or
    ''' change the active theme.
    ''' </summary>
    Shared Private __BuildControl__control60_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnTheme")
    
    ''' <summary>
    ''' The Gauche and Droite select keys form a pair, and each needs its own entry.
    ''' </summary>
    Shared Private __BuildControl__control61_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnSelectGauche")
    
    Shared Private __BuildControl__control62_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnSelectDroite")
    
    ''' <summary>
    ''' Excel, Pdf, Html, Word, Text and Printer each get one key. "ImgBtnPrinter" is separate from
    ''' "ImgBtnPrint" declared above.
    ''' </summary>
    Shared Private __BuildControl__control63_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnExcel")
    
    Shared Private __BuildControl__control64_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnPdf")
    
    Shared Private __BuildControl__control65_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnHtml")
    
    Shared Private __BuildControl__control66_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnWord")
    
    Shared Private __BuildControl__control67_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnText")
    
    Shared Private __BuildControl__control68_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnPrinter")
    
    ''' <summary>
    ''' The ImgBtnFind keys (Debut, Prés, Suiv, Fin) mirror the ImgBtn navigation set with a "Find"
    ''' infix. The infix makes every one of them a different string.
    ''' </summary>
    Shared Private __BuildControl__control69_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnFindDebut")
    
    Shared Private __BuildControl__control70_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnFindPrés")
    
    Shared Private __BuildControl__control71_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnFindSuiv")
    
    Shared Private __BuildControl__control72_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnFindFin")
    
    ''' <summary>
    ''' "ImgBtnSearch" without a digit is distinct from "ImgBtnSearch1" and "ImgBtnSearch2" declared
    ''' earlier. "ImgBtnFind" on the next line is likewise distinct from the ImgBtnFind-prefixed
    ''' set.
    ''' </summary>
    Shared Private __BuildControl__control73_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnSearch")
    
    Shared Private __BuildControl__control74_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnFind")
    
    Shared Private __BuildControl__control75_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnSendData")
    
    ''' <summary>
    ''' Collapse and Expand are ImageButton keys. The Anthem.Image type later has its own
    ''' ImgCollapse, ImgExpand and ImgCollapseExpand keys, which never match an ImageButton.
    ''' </summary>
    Shared Private __BuildControl__control76_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnCollapse")
    
    Shared Private __BuildControl__control77_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnExpand")
    
    ''' <summary>
    ''' "ImgBtnDesabled" is kept as spelled. Changing the spelling here alone would leave controls
    ''' that use the current string without a match.
    ''' </summary>
    Shared Private __BuildControl__control78_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnDesabled")
    
    Shared Private __BuildControl__control79_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnUpdated")
    
    Shared Private __BuildControl__control80_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnVisu")
    
    ''' <summary>
    ''' ImgBtnValidateWhite sits here among the standard ImageButton keys and appears again for
    ''' Anthem.ImageButton. Declaration position only affects the order of shared initialization,
    ''' not lookup.
    ''' </summary>
    Shared Private __BuildControl__control81_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnValidateWhite")
    
    ''' <summary>
    ''' Administration, Parameter, Project, CallCenter, Editions and Interfaces each get one
    ''' ImageButton key.
    ''' </summary>
    Shared Private __BuildControl__control82_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnAdministration")
    
    Shared Private __BuildControl__control83_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnParameter")
    
    Shared Private __BuildControl__control84_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnProject")
    
    Shared Private __BuildControl__control85_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnCallCenter")
    
    Shared Private __BuildControl__control86_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnEditions")
    
    Shared Private __BuildControl__control87_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnInterfaces")
    
    ''' <summary>
    ''' ImgBtn_mn_validate completes the _mn_ set started at control41. Being declared away from the
    ''' others does not affect matching.
    ''' </summary>
    Shared Private __BuildControl__control88_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_validate")
    
    ''' <summary>
    ''' FirstForm and CurrentForm are separate keys; a control picks one by its SkinID.
    ''' </summary>
    Shared Private __BuildControl__control89_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnFirstForm")
    
    Shared Private __BuildControl__control90_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnCurrentForm")
    
    Shared Private __BuildControl__control91_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnDuplicate")
    
    ''' <summary>
    ''' The Grid-suffixed keys (EditGrid, DeleteGrid, SaveGrid, SendMailGrid, FormRequestGrid and
    ''' SearchGrid) are ordinary ImageButton keys. The suffix is just part of the string.
    ''' </summary>
    Shared Private __BuildControl__control92_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnEditGrid")
    
    Shared Private __BuildControl__control93_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnDeleteGrid")
    
    Shared Private __BuildControl__control94_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnSaveGrid")
    
    Shared Private __BuildControl__control95_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnSendMailGrid")
    
    Shared Private __BuildControl__control96_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnFormRequestGrid")
    
    ''' <summary>
    ''' "ImgBtnHomeDeconnexion" differs from "ImgBtnHome", and no partial match occurs between them.
    ''' </summary>
    Shared Private __BuildControl__control97_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnHomeDeconnexion")
    
    Shared Private __BuildControl__control98_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnSearchGrid")
    
    ''' <summary>
    ''' Haut and Bas form a pair that is also declared for Anthem.ImageButton.
    ''' </summary>
    Shared Private __BuildControl__control99_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnHaut")
    
    Shared Private __BuildControl__control100_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnBas")
    
    Shared Private __BuildControl__control101_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnEditPavier")
    
    ''' <summary>
    ''' ImgBtnConfirmation and ImgBtnAlert are declared only for the standard ImageButton; the
    ''' Anthem block has no key with these strings.
    ''' </summary>
    Shared Private __BuildControl__control102_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnConfirmation")
    
    Shared Private __BuildControl__control103_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnAlert")
    
    ''' <summary>
    ''' The Transparent variants for Validate, Cancel, Save and Export close the standard
    ''' ImageButton block. Each mirrors a key with the same string in the Anthem block.
    ''' </summary>
    Shared Private __BuildControl__control104_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnValidateTransparent")
    
    Shared Private __BuildControl__control105_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnCancelTransparent")
    
    Shared Private __BuildControl__control106_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnSaveTransparent")
    
    Shared Private __BuildControl__control107_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.ImageButton), "ImgBtnExportTransparent")
    
    ''' <summary>
    ''' The empty SkinID gives the default GridView key. Lookup uses the exact type, so this covers
    ''' only standard GridView instances; Anthem.GridView and AnthemExtensions.GridView each have
    ''' their own default key further down.
    ''' </summary>
    Shared Private __BuildControl__control108_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.GridView), "")
    
    ''' <summary>
    ''' Menu has one named key, "MnuPrincipale". A Menu without that SkinID finds no key here, since
    ''' no default Menu key is declared.
    ''' </summary>
    Shared Private __BuildControl__control115_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.Menu), "MnuPrincipale")
    
    ''' <summary>
    ''' WebPartZone has two keys. This empty-SkinID default covers every themed WebPartZone without
    ''' a SkinID, and "ModelPage" in the next key covers zones that name it.
    ''' </summary>
    Shared Private __BuildControl__control119_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.WebParts.WebPartZone), "")
    
    Shared Private __BuildControl__control131_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.System.Web.UI.WebControls.WebParts.WebPartZone), "ModelPage")
    
    ''' <summary>
    ''' From here the keys repeat many standard SkinIDs for Anthem control types. A separate key is
    ''' needed because the standard ListBox key with "LstStandard" is not found for an
    ''' Anthem.ListBox, whose runtime type differs.
    ''' </summary>
    Shared Private __BuildControl__control143_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ListBox), "LstStandard")
    
    ''' <summary>
    ''' These are the same four Panel strings as the standard Panel keys, now paired with
    ''' Anthem.Panel.
    ''' </summary>
    Shared Private __BuildControl__control144_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Panel), "PnlMenu")
    
    Shared Private __BuildControl__control145_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Panel), "PnlDetail")
    
    Shared Private __BuildControl__control146_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Panel), "PnlWebPartDetail")
    
    Shared Private __BuildControl__control147_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Panel), "PnlSeparator")
    
    ''' <summary>
    ''' Anthem.Label repeats the four Label SkinIDs. Renaming a string in one block only would leave
    ''' the other label type matching the old string.
    ''' </summary>
    Shared Private __BuildControl__control148_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Label), "LblDetailTitle")
    
    Shared Private __BuildControl__control149_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Label), "LblDetailData")
    
    Shared Private __BuildControl__control150_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Label), "LblStandard")
    
    Shared Private __BuildControl__control151_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Label), "LblDetail")
    
    Shared Private __BuildControl__control152_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.TextBox), "TxtStandard")
    
    Shared Private __BuildControl__control153_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.TextBox), "TxtStandardFilter")
    
    ''' <summary>
    ''' "TxtTest" is declared only for Anthem.TextBox; neither the standard TextBox nor
    ''' AnthemExtensions.TextBox has this key.
    ''' </summary>
    Shared Private __BuildControl__control154_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.TextBox), "TxtTest")
    
    ''' <summary>
    ''' AnthemExtensions.TextBox gets only "TxtStandard". A box of this type set to
    ''' "TxtStandardFilter" matches no key, even though TextBox and Anthem.TextBox both have one.
    ''' </summary>
    Shared Private __BuildControl__control155_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.AnthemExtensions.TextBox), "TxtStandard")
    
    ''' <summary>
    ''' The empty SkinID makes this the default key for AnthemExtensions.FilterTextBox, so every
    ''' themed instance without a SkinID maps here.
    ''' </summary>
    Shared Private __BuildControl__control156_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.AnthemExtensions.FilterTextBox), "")
    
    ''' <summary>
    ''' Anthem.DropDownList mirrors the standard "DrpStandard" key under its own type.
    ''' </summary>
    Shared Private __BuildControl__control159_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.DropDownList), "DrpStandard")
    
    ''' <summary>
    ''' The Anthem.ImageButton block runs from here to control262. Most strings repeat the standard
    ''' block, but several exist only here, such as ImgBtnFilter, ImgBtnCopy, ImgBtnMAZ and the sort
    ''' and case keys.
    ''' </summary>
    Shared Private __BuildControl__control160_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnShifting")
    
    Shared Private __BuildControl__control161_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnDeleteWhite")
    
    Shared Private __BuildControl__control162_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSaveWhite")
    
    Shared Private __BuildControl__control163_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnCancelWhite")
    
    Shared Private __BuildControl__control164_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSearch1")
    
    Shared Private __BuildControl__control165_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSearch2")
    
    Shared Private __BuildControl__control166_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSqlSearch")
    
    Shared Private __BuildControl__control167_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSqlRefresh")
    
    Shared Private __BuildControl__control168_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnAdvancedSetting")
    
    Shared Private __BuildControl__control169_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnAccepted")
    
    Shared Private __BuildControl__control170_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnClosed")
    
    Shared Private __BuildControl__control171_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnOpened")
    
    Shared Private __BuildControl__control172_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnValidate")
    
    Shared Private __BuildControl__control173_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnDoc")
    
    Shared Private __BuildControl__control174_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnPrevPage")
    
    Shared Private __BuildControl__control175_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnEvent")
    
    Shared Private __BuildControl__control176_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnOutlook")
    
    Shared Private __BuildControl__control177_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnCall")
    
    Shared Private __BuildControl__control178_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgUniBtnDebut")
    
    ''' <summary>
    ''' Accented strings such as "ImgUniBtnPrés" must keep the same characters in both blocks and in
    ''' the controls; otherwise one SkinID stops working on one of the two button types.
    ''' </summary>
    Shared Private __BuildControl__control179_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgUniBtnPrés")
    
    Shared Private __BuildControl__control180_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgUniBtnSuiv")
    
    Shared Private __BuildControl__control181_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgUniBtnFin")
    
    Shared Private __BuildControl__control182_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtn_mn_new")
    
    Shared Private __BuildControl__control183_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtn_mn_edit")
    
    Shared Private __BuildControl__control184_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtn_mn_cancel")
    
    Shared Private __BuildControl__control185_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtn_mn_save")
    
    Shared Private __BuildControl__control186_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtn_mn_reset")
    
    Shared Private __BuildControl__control187_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtn_mn_delete")
    
    Shared Private __BuildControl__control188_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnExport")
    
    Shared Private __BuildControl__control189_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnDebut")
    
    ''' <summary>
    ''' "ImgBtnPrés" here pairs with the standard-block key of the same string. Both keys are needed
    ''' because the types differ.
    ''' </summary>
    Shared Private __BuildControl__control190_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnPrés")
    
    Shared Private __BuildControl__control191_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSuiv")
    
    Shared Private __BuildControl__control192_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFin")
    
    Shared Private __BuildControl__control193_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnPageSuiv")
    
    Shared Private __BuildControl__control194_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnPagePrés")
    
    Shared Private __BuildControl__control195_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnMail")
    
    Shared Private __BuildControl__control196_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnMailWhite")
    
    Shared Private __BuildControl__control197_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnCalc")
    
    Shared Private __BuildControl__control198_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnHome")
    
    ''' <summary>
    ''' "ImgBtnAganda" is spelled the same as in the standard block, so one SkinID works on either
    ''' button type.
    ''' </summary>
    Shared Private __BuildControl__control199_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnAganda")
    
    Shared Private __BuildControl__control200_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnPrint")
    
    Shared Private __BuildControl__control201_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnTheme")
    
    Shared Private __BuildControl__control202_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSelectGauche")
    
    Shared Private __BuildControl__control203_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSelectDroite")
    
    Shared Private __BuildControl__control204_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnExcel")
    
    Shared Private __BuildControl__control205_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnPdf")
    
    Shared Private __BuildControl__control206_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnHtml")
    
    Shared Private __BuildControl__control207_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnWord")
    
    Shared Private __BuildControl__control208_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnText")
    
    Shared Private __BuildControl__control209_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnPrinter")
    
    Shared Private __BuildControl__control210_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFindDebut")
    
    Shared Private __BuildControl__control211_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFindPrés")
    
    Shared Private __BuildControl__control212_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFindSuiv")
    
    Shared Private __BuildControl__control213_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFindFin")
    
    Shared Private __BuildControl__control214_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSearch")
    
    Shared Private __BuildControl__control215_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFind")
    
    Shared Private __BuildControl__control216_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSendData")
    
    Shared Private __BuildControl__control217_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnCollapse")
    
    Shared Private __BuildControl__control218_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnExpand")
    
    ''' <summary>
    ''' "ImgBtnDesabled" repeats the standard-block spelling, and the two must stay identical for a
    ''' shared SkinID.
    ''' </summary>
    Shared Private __BuildControl__control219_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnDesabled")
    
    Shared Private __BuildControl__control220_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnUpdated")
    
    Shared Private __BuildControl__control221_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnVisu")
    
    Shared Private __BuildControl__control222_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnAdministration")
    
    Shared Private __BuildControl__control223_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnParameter")
    
    Shared Private __BuildControl__control224_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnProject")
    
    Shared Private __BuildControl__control225_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnCallCenter")
    
    Shared Private __BuildControl__control226_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnEditions")
    
    Shared Private __BuildControl__control227_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnInterfaces")
    
    Shared Private __BuildControl__control228_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnHaut")
    
    Shared Private __BuildControl__control229_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnBas")
    
    ''' <summary>
    ''' ImgBtnFilter is declared only for Anthem.ImageButton and has no standard ImageButton
    ''' counterpart.
    ''' </summary>
    Shared Private __BuildControl__control230_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFilter")
    
    Shared Private __BuildControl__control231_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnEditPavier")
    
    ''' <summary>
    ''' Copy and Paste each have a plain and a "1" variant. The digit is part of the SkinID, so
    ''' "ImgBtnCopy1" never matches a control set to "ImgBtnCopy".
    ''' </summary>
    Shared Private __BuildControl__control232_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnCopy")
    
    Shared Private __BuildControl__control233_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnCopy1")
    
    Shared Private __BuildControl__control234_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnPaste")
    
    Shared Private __BuildControl__control235_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnPaste1")
    
    ''' <summary>
    ''' "ImgBtnAperçu" contains a cedilla, which must match exactly, as with the accented keys. Like
    ''' ImgBtnFiche on the next line, it has no standard-block key.
    ''' </summary>
    Shared Private __BuildControl__control236_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnAperçu")
    
    Shared Private __BuildControl__control237_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFiche")
    
    ''' <summary>
    ''' FirstForm, CurrentForm and Duplicate repeat the standard set. ImgBtn_mn_validate and
    ''' ImgBtnValidateWhite follow in a different order than in the standard block, which changes
    ''' nothing for lookup.
    ''' </summary>
    Shared Private __BuildControl__control238_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFirstForm")
    
    Shared Private __BuildControl__control239_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnCurrentForm")
    
    Shared Private __BuildControl__control240_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnDuplicate")
    
    Shared Private __BuildControl__control241_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtn_mn_validate")
    
    Shared Private __BuildControl__control242_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnValidateWhite")
    
    ''' <summary>
    ''' The Grid-suffixed keys are repeated for Anthem.ImageButton, with SearchGrid declared further
    ''' down at control254, after the Transparent keys.
    ''' </summary>
    Shared Private __BuildControl__control243_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnEditGrid")
    
    Shared Private __BuildControl__control244_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnDeleteGrid")
    
    Shared Private __BuildControl__control245_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSaveGrid")
    
    Shared Private __BuildControl__control246_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSendMailGrid")
    
    Shared Private __BuildControl__control247_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFormRequestGrid")
    
    Shared Private __BuildControl__control248_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnHomeDeconnexion")
    
    Shared Private __BuildControl__control249_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnValidateTransparent")
    
    Shared Private __BuildControl__control250_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnCancelTransparent")
    
    Shared Private __BuildControl__control251_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSaveTransparent")
    
    Shared Private __BuildControl__control252_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnExportTransparent")
    
    ''' <summary>
    ''' ImgBtnBackGroundMenu exists only in this block, so only an Anthem.ImageButton can use it.
    ''' </summary>
    Shared Private __BuildControl__control253_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnBackGroundMenu")
    
    Shared Private __BuildControl__control254_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSearchGrid")
    
    ''' <summary>
    ''' "ImgBtnMAZ" and "ImgBtnMAZ1" are two keys; the trailing digit makes them distinct strings.
    ''' </summary>
    Shared Private __BuildControl__control255_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnMAZ")
    
    Shared Private __BuildControl__control256_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnMAZ1")
    
    Shared Private __BuildControl__control257_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnReorganiser")
    
    ''' <summary>
    ''' The Asc and Desc sort keys, then Upper, Lower and UpperFirst, exist only for
    ''' Anthem.ImageButton. "ImgBtnUpper" does not match a control set to "ImgBtnUpperFirst".
    ''' </summary>
    Shared Private __BuildControl__control258_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSortAsc")
    
    Shared Private __BuildControl__control259_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSortDesc")
    
    Shared Private __BuildControl__control260_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnUpper")
    
    Shared Private __BuildControl__control261_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnLower")
    
    Shared Private __BuildControl__control262_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnUpperFirst")
    
    ''' <summary>
    ''' From here to control266 the type is Anthem.Image, not ImageButton, so these keys serve image
    ''' controls only. The standard Image keys ImgHeader1 and ImgHeader2 are not repeated for this
    ''' type.
    ''' </summary>
    Shared Private __BuildControl__control263_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Image), "ImgCollapseExpand")
    
    Shared Private __BuildControl__control264_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Image), "ImgCollapse")
    
    Shared Private __BuildControl__control265_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Image), "ImgExpand")
    
    ''' <summary>
    ''' "ImgEditGrid" for Anthem.Image is separate from "ImgBtnEditGrid" for the button types, since
    ''' both the string and the type differ.
    ''' </summary>
    Shared Private __BuildControl__control266_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Image), "ImgEditGrid")
    
    ''' <summary>
    ''' This is the default key for Anthem.GridView. An Anthem.GridView without a SkinID maps here
    ''' rather than to the standard GridView default.
    ''' </summary>
    Shared Private __BuildControl__control267_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.GridView), "")
    
    ''' <summary>
    ''' AnthemExtensions.GridView needs its own default key for the same reason: the standard and
    ''' Anthem GridView defaults are keyed on other types.
    ''' </summary>
    Shared Private __BuildControl__control274_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.AnthemExtensions.GridView), "")
    
    ''' <summary>
    ''' This is the default key for Anthem.DetailsView; no standard DetailsView key appears in this
    ''' list.
    ''' </summary>
    Shared Private __BuildControl__control281_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.DetailsView), "")
    
    Shared Private __BuildControl__control288_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.DataList), "")
    
    ''' <summary>
    ''' This is the default Anthem.CheckBox key. The named "ChkStandard" key for the same type is
    ''' declared last, and a CheckBox reaches one or the other depending on whether its SkinID is
    ''' empty.
    ''' </summary>
    Shared Private __BuildControl__control289_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.CheckBox), "")
    
    ''' <summary>
    ''' AnthemExtensions.CheckBox has only a default key, so setting "ChkStandard" on this type
    ''' matches nothing here.
    ''' </summary>
    Shared Private __BuildControl__control290_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.AnthemExtensions.CheckBox), "")
    
    ''' <summary>
    ''' Anthem.RadioButton and AnthemExtensions.RadioButton get separate default keys because their
    ''' types differ.
    ''' </summary>
    Shared Private __BuildControl__control291_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.RadioButton), "")
    
    Shared Private __BuildControl__control292_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.AnthemExtensions.RadioButton), "")
    
    ''' <summary>
    ''' Anthem.CheckBoxList and Anthem.RadioButtonList have default keys only; neither has a named
    ''' key.
    ''' </summary>
    Shared Private __BuildControl__control293_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.CheckBoxList), "")
    
    Shared Private __BuildControl__control294_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.RadioButtonList), "")
    
    ''' <summary>
    ''' The last key pairs Anthem.CheckBox with "ChkStandard". It is the only named CheckBox key in
    ''' the list, and the standard CheckBox type has no key here at all.
    ''' </summary>
    Shared Private __BuildControl__control295_skinKey As Object = Global.System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.CheckBox), "ChkStandard")
    
End Class
End Namespace
