Namespace ASP
Partial Public Class BLUE_EN
    Inherits System.Web.UI.PageTheme
    
    ''' <summary>
    ''' Each Shared field holds the key that PageTheme.CreateSkinKey builds from a control type and
    ''' a SkinID. ASP.NET finds a control's skin by building the same kind of key from the control's
    ''' own runtime type and its SkinID, so both halves must match. The fields are Shared, so every
    ''' key is built once, when the class is first used, and then reused by every page that applies
    ''' this theme. CreateSkinKey already returns Object, so the CType is only a widening cast.
    ''' </summary>
    Private Shared __BuildControl__control2_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Image), "ImgHeader1"),Object)
    
    ''' <summary>
    ''' The two Image keys differ only in SkinID, so an Image picks one by naming it. No key here
    ''' pairs the System.Web Image with an empty SkinID, so an Image that leaves SkinID empty
    ''' matches neither of them.
    ''' </summary>
    Private Shared __BuildControl__control3_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Image), "ImgHeader2"),Object)
    
    ''' <summary>
    ''' An empty SkinID makes this the default LoginStatus skin. It matches every LoginStatus whose
    ''' SkinID is left empty. It is the only LoginStatus key in the class, so a LoginStatus that
    ''' names any SkinID finds no key here.
    ''' </summary>
    Private Shared __BuildControl__control4_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.LoginStatus), ""),Object)
    
    ''' <summary>
    ''' ImgBtnLogout is keyed only for the System.Web ImageButton. An Anthem.ImageButton given this
    ''' SkinID builds a key of a different type, and no field here holds that key.
    ''' </summary>
    Private Shared __BuildControl__control5_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnLogout"),Object)
    
    ''' <summary>
    ''' The same SkinID is keyed again lower down for Anthem.ListBox. The type is part of the key,
    ''' so the two are separate entries. A style change made for one type does not reach the other.
    ''' </summary>
    Private Shared __BuildControl__control6_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ListBox), "LstStandard"),Object)
    
    ''' <summary>
    ''' The four Panel SkinIDs, from PnlMenu to PnlSeparator, are repeated one for one for
    ''' Anthem.Panel. If one of them is renamed here, it has to be renamed there too, or the two
    ''' types stop answering to the same SkinID.
    ''' </summary>
    Private Shared __BuildControl__control7_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Panel), "PnlMenu"),Object)
    
    ''' <summary>
    ''' A Panel with SkinID PnlDetail matches this key and not PnlWebPartDetail. SkinIDs are
    ''' compared as whole strings, so a name that contains another one gains nothing from it.
    ''' </summary>
    Private Shared __BuildControl__control8_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Panel), "PnlDetail"),Object)
    
    Private Shared __BuildControl__control9_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Panel), "PnlWebPartDetail"),Object)
    
    ''' <summary>
    ''' PnlSeparator closes the System.Web Panel group. Its Anthem.Panel twin sits with the other
    ''' Anthem keys further down.
    ''' </summary>
    Private Shared __BuildControl__control10_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Panel), "PnlSeparator"),Object)
    
    ''' <summary>
    ''' Four Label SkinIDs follow, and the same four are keyed again later for Anthem.Label. Each
    ''' label style therefore has two entries, one per control type.
    ''' </summary>
    Private Shared __BuildControl__control11_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Label), "LblDetailTitle"),Object)
    
    ''' <summary>
    ''' LblDetailData and LblDetail are unrelated keys even though one name starts with the other. A
    ''' Label must give the full SkinID to get either one.
    ''' </summary>
    Private Shared __BuildControl__control12_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Label), "LblDetailData"),Object)
    
    Private Shared __BuildControl__control13_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Label), "LblStandard"),Object)
    
    Private Shared __BuildControl__control14_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Label), "LblDetail"),Object)
    
    ''' <summary>
    ''' The System.Web TextBox gets two named skins. Anthem.TextBox has these two plus TxtTest,
    ''' while AnthemExtensions.TextBox has only TxtStandard.
    ''' </summary>
    Private Shared __BuildControl__control15_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.TextBox), "TxtStandard"),Object)
    
    ''' <summary>
    ''' TxtStandardFilter is a named skin, so a TextBox receives it only when SkinID is set to that
    ''' string. No TextBox key in the class has an empty SkinID, so an unnamed TextBox matches
    ''' nothing.
    ''' </summary>
    Private Shared __BuildControl__control16_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.TextBox), "TxtStandardFilter"),Object)
    
    ''' <summary>
    ''' DrpStandard is the only DropDownList key for this type, and Anthem.DropDownList has the same
    ''' single key. A DropDownList of either type that leaves SkinID empty matches no key here.
    ''' </summary>
    Private Shared __BuildControl__control17_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.DropDownList), "DrpStandard"),Object)
    
    ''' <summary>
    ''' The System.Web ImageButton run starts here and goes on through ImgBtnExportTransparent.
    ''' Every key in it is a named skin, and no ImageButton key of either type has an empty SkinID.
    ''' An ImageButton must therefore name its SkinID to be styled by this theme.
    ''' </summary>
    Private Shared __BuildControl__control18_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnShifting"),Object)
    
    ''' <summary>
    ''' The White-suffixed SkinIDs, such as DeleteWhite, SaveWhite, CancelWhite, MailWhite and
    ''' ValidateWhite, are keys of their own. A suffix on a SkinID does not fall back to the plain
    ''' name.
    ''' </summary>
    Private Shared __BuildControl__control19_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnDeleteWhite"),Object)
    
    Private Shared __BuildControl__control20_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSaveWhite"),Object)
    
    Private Shared __BuildControl__control21_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnCancelWhite"),Object)
    
    ''' <summary>
    ''' ImgBtnSearch1, ImgBtnSearch2, ImgBtnSqlSearch, ImgBtnSearch and ImgBtnSearchGrid are five
    ''' separate keys. A trailing digit or suffix is simply part of the SkinID string.
    ''' </summary>
    Private Shared __BuildControl__control22_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSearch1"),Object)
    
    Private Shared __BuildControl__control23_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSearch2"),Object)
    
    Private Shared __BuildControl__control24_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSqlSearch"),Object)
    
    ''' <summary>
    ''' ImgBtnSqlRefresh and ImgBtnSqlSearch share a prefix but nothing else. The lookup never
    ''' groups keys by prefix.
    ''' </summary>
    Private Shared __BuildControl__control25_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSqlRefresh"),Object)
    
    Private Shared __BuildControl__control26_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnAdvancedSetting"),Object)
    
    ''' <summary>
    ''' ImgBtnAccepted, ImgBtnClosed and ImgBtnOpened are three independent keys. A page that swaps
    ''' a button between them does so by changing its SkinID, and the skin then has to be applied
    ''' again for the new key to be used.
    ''' </summary>
    Private Shared __BuildControl__control27_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnAccepted"),Object)
    
    Private Shared __BuildControl__control28_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnClosed"),Object)
    
    Private Shared __BuildControl__control29_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnOpened"),Object)
    
    Private Shared __BuildControl__control30_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnValidate"),Object)
    
    ''' <summary>
    ''' ImgBtnLogin, like ImgBtnLogout, is keyed only for the System.Web ImageButton. The Anthem run
    ''' goes straight from ImgBtnValidate to ImgBtnDoc.
    ''' </summary>
    Private Shared __BuildControl__control31_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnLogin"),Object)
    
    Private Shared __BuildControl__control32_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnDoc"),Object)
    
    Private Shared __BuildControl__control33_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnPrevPage"),Object)
    
    Private Shared __BuildControl__control34_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnEvent"),Object)
    
    Private Shared __BuildControl__control35_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnOutlook"),Object)
    
    Private Shared __BuildControl__control36_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnCall"),Object)
    
    ''' <summary>
    ''' The ImgUniBtn set of Debut, Prés, Suiv and Fin, the ImgBtn set with the same endings, and
    ''' the ImgBtnFind set are three separate groups of keys. Sharing endings does not link them in
    ''' the lookup.
    ''' </summary>
    Private Shared __BuildControl__control37_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgUniBtnDebut"),Object)
    
    ''' <summary>
    ''' This SkinID contains an accented letter. The SkinID written in page markup has to carry the
    ''' same character, because a plain e builds a different key. The literal also depends on the
    ''' source being read in an encoding that keeps the letter intact.
    ''' </summary>
    Private Shared __BuildControl__control38_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgUniBtnPrés"),Object)
    
    Private Shared __BuildControl__control39_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgUniBtnSuiv"),Object)
    
    Private Shared __BuildControl__control40_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgUniBtnFin"),Object)
    
    ''' <summary>
    ''' The ImgBtn_mn_ keys for new, edit, cancel, save, reset and delete are declared together,
    ''' while ImgBtn_mn_validate comes much later. Declaration order has no effect on lookup.
    ''' </summary>
    Private Shared __BuildControl__control41_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_new"),Object)
    
    Private Shared __BuildControl__control42_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_edit"),Object)
    
    Private Shared __BuildControl__control43_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_cancel"),Object)
    
    Private Shared __BuildControl__control44_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_save"),Object)
    
    Private Shared __BuildControl__control45_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_reset"),Object)
    
    Private Shared __BuildControl__control46_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_delete"),Object)
    
    ''' <summary>
    ''' ImgBtnExport and ImgBtnExportTransparent are distinct keys. Choosing between them is only a
    ''' matter of which SkinID the control carries.
    ''' </summary>
    Private Shared __BuildControl__control47_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnExport"),Object)
    
    ''' <summary>
    ''' ImgBtnDebut, ImgBtnPrés, ImgBtnSuiv and ImgBtnFin form the plain navigation set. The
    ''' accented ImgBtnPrés follows the same exact-character rule as its ImgUniBtn counterpart.
    ''' </summary>
    Private Shared __BuildControl__control48_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnDebut"),Object)
    
    Private Shared __BuildControl__control49_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnPrés"),Object)
    
    Private Shared __BuildControl__control50_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSuiv"),Object)
    
    Private Shared __BuildControl__control51_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnFin"),Object)
    
    ''' <summary>
    ''' ImgBtnPageSuiv and ImgBtnPagePrés are separate from ImgBtnSuiv and ImgBtnPrés. The extra
    ''' Page segment makes a different SkinID.
    ''' </summary>
    Private Shared __BuildControl__control52_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnPageSuiv"),Object)
    
    Private Shared __BuildControl__control53_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnPagePrés"),Object)
    
    Private Shared __BuildControl__control54_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnMail"),Object)
    
    Private Shared __BuildControl__control55_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnMailWhite"),Object)
    
    Private Shared __BuildControl__control56_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnCalc"),Object)
    
    Private Shared __BuildControl__control57_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnHome"),Object)
    
    ''' <summary>
    ''' ImgBtnAganda is matched as written. A control must use this spelling letter for letter to
    ''' pick up the skin.
    ''' </summary>
    Private Shared __BuildControl__control58_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnAganda"),Object)
    
    Private Shared __BuildControl__control59_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnPrint"),Object)
    
    Private Shared __BuildControl__control60_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnTheme"),Object)
    
    ''' <summary>
    ''' ImgBtnSelectGauche and ImgBtnSelectDroite are a pair of keys that appear in both ImageButton
    ''' runs.
    ''' </summary>
    Private Shared __BuildControl__control61_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSelectGauche"),Object)
    
    Private Shared __BuildControl__control62_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSelectDroite"),Object)
    
    ''' <summary>
    ''' ImgBtnExcel, ImgBtnPdf, ImgBtnHtml, ImgBtnWord, ImgBtnText and ImgBtnPrinter are six
    ''' separate keys. ImgBtnPrinter is also distinct from ImgBtnPrint declared above.
    ''' </summary>
    Private Shared __BuildControl__control63_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnExcel"),Object)
    
    Private Shared __BuildControl__control64_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnPdf"),Object)
    
    Private Shared __BuildControl__control65_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnHtml"),Object)
    
    Private Shared __BuildControl__control66_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnWord"),Object)
    
    Private Shared __BuildControl__control67_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnText"),Object)
    
    Private Shared __BuildControl__control68_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnPrinter"),Object)
    
    ''' <summary>
    ''' The four ImgBtnFind keys mirror the Debut, Prés, Suiv and Fin endings. ImgBtnFindPrés again
    ''' carries the accented letter.
    ''' </summary>
    Private Shared __BuildControl__control69_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnFindDebut"),Object)
    
    Private Shared __BuildControl__control70_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnFindPrés"),Object)
    
    Private Shared __BuildControl__control71_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnFindSuiv"),Object)
    
    Private Shared __BuildControl__control72_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnFindFin"),Object)
    
    Private Shared __BuildControl__control73_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSearch"),Object)
    
    Private Shared __BuildControl__control74_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnFind"),Object)
    
    Private Shared __BuildControl__control75_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSendData"),Object)
    
    ''' <summary>
    ''' The ImageButton keys ImgBtnCollapse and ImgBtnExpand do not serve Anthem.Image controls.
    ''' Those use ImgCollapse and ImgExpand, which are keyed on a different type under different
    ''' SkinIDs.
    ''' </summary>
    Private Shared __BuildControl__control76_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnCollapse"),Object)
    
    Private Shared __BuildControl__control77_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnExpand"),Object)
    
    ''' <summary>
    ''' ImgBtnDesabled is matched exactly as spelled. It is unrelated to the ImageButton Enabled
    ''' property, which the key takes no account of.
    ''' </summary>
    Private Shared __BuildControl__control78_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnDesabled"),Object)
    
    Private Shared __BuildControl__control79_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnUpdated"),Object)
    
    Private Shared __BuildControl__control80_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnVisu"),Object)
    
    Private Shared __BuildControl__control81_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnValidateWhite"),Object)
    
    ''' <summary>
    ''' ImgBtnAdministration through ImgBtnInterfaces are six consecutive keys. The same six appear
    ''' in the same order in the Anthem run.
    ''' </summary>
    Private Shared __BuildControl__control82_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnAdministration"),Object)
    
    Private Shared __BuildControl__control83_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnParameter"),Object)
    
    Private Shared __BuildControl__control84_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnProject"),Object)
    
    Private Shared __BuildControl__control85_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnCallCenter"),Object)
    
    Private Shared __BuildControl__control86_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnEditions"),Object)
    
    Private Shared __BuildControl__control87_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnInterfaces"),Object)
    
    ''' <summary>
    ''' ImgBtn_mn_validate sits apart from the other _mn_ keys but is built and matched the same
    ''' way.
    ''' </summary>
    Private Shared __BuildControl__control88_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_validate"),Object)
    
    Private Shared __BuildControl__control89_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnFirstForm"),Object)
    
    Private Shared __BuildControl__control90_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnCurrentForm"),Object)
    
    Private Shared __BuildControl__control91_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnDuplicate"),Object)
    
    ''' <summary>
    ''' ImgBtnEditGrid, DeleteGrid, SaveGrid, SendMailGrid and FormRequestGrid form a Grid-suffixed
    ''' group. Each is its own key, separate from the same name without the suffix.
    ''' </summary>
    Private Shared __BuildControl__control92_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnEditGrid"),Object)
    
    Private Shared __BuildControl__control93_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnDeleteGrid"),Object)
    
    Private Shared __BuildControl__control94_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSaveGrid"),Object)
    
    Private Shared __BuildControl__control95_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSendMailGrid"),Object)
    
    Private Shared __BuildControl__control96_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnFormRequestGrid"),Object)
    
    ''' <summary>
    ''' ImgBtnHomeDeconnexion is a separate key from both ImgBtnHome and ImgBtnLogout.
    ''' </summary>
    Private Shared __BuildControl__control97_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnHomeDeconnexion"),Object)
    
    Private Shared __BuildControl__control98_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSearchGrid"),Object)
    
    Private Shared __BuildControl__control99_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnHaut"),Object)
    
    Private Shared __BuildControl__control100_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnBas"),Object)
    
    Private Shared __BuildControl__control101_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnEditPavier"),Object)
    
    ''' <summary>
    ''' ImgBtnConfirmation and ImgBtnAlert exist only for the System.Web ImageButton. An
    ''' Anthem.ImageButton with either SkinID matches no key in the class.
    ''' </summary>
    Private Shared __BuildControl__control102_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnConfirmation"),Object)
    
    Private Shared __BuildControl__control103_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnAlert"),Object)
    
    ''' <summary>
    ''' The four Transparent keys close the System.Web ImageButton run. Each has an Anthem twin near
    ''' the end of the Anthem run.
    ''' </summary>
    Private Shared __BuildControl__control104_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnValidateTransparent"),Object)
    
    Private Shared __BuildControl__control105_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnCancelTransparent"),Object)
    
    Private Shared __BuildControl__control106_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSaveTransparent"),Object)
    
    Private Shared __BuildControl__control107_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnExportTransparent"),Object)
    
    ''' <summary>
    ''' An empty SkinID makes this the default for the System.Web GridView only. The lookup uses the
    ''' control's own runtime type, so Anthem.GridView and AnthemExtensions.GridView each need, and
    ''' have, their own default key further down.
    ''' </summary>
    Private Shared __BuildControl__control108_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.GridView), ""),Object)
    
    ''' <summary>
    ''' MnuPrincipale is the only Menu key. A Menu must set exactly this SkinID to be skinned, and a
    ''' Menu with no SkinID finds no key.
    ''' </summary>
    Private Shared __BuildControl__control115_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Menu), "MnuPrincipale"),Object)
    
    ''' <summary>
    ''' This is the default WebPartZone key, used for any zone with an empty SkinID. A zone that
    ''' names ModelPage gets the next key instead, since only one key can match a given control.
    ''' </summary>
    Private Shared __BuildControl__control119_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.WebParts.WebPartZone), ""),Object)
    
    ''' <summary>
    ''' ModelPage is a named WebPartZone skin. It coexists with the default because the two keys
    ''' differ in SkinID.
    ''' </summary>
    Private Shared __BuildControl__control131_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.WebParts.WebPartZone), "ModelPage"),Object)
    
    ''' <summary>
    ''' Keys for Anthem controls begin here. Each reuses a System.Web SkinID or adds new ones, but
    ''' all of them are separate entries because the type differs.
    ''' </summary>
    Private Shared __BuildControl__control143_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ListBox), "LstStandard"),Object)
    
    ''' <summary>
    ''' The Anthem.Panel keys repeat the four System.Web Panel SkinIDs in the same order.
    ''' </summary>
    Private Shared __BuildControl__control144_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Panel), "PnlMenu"),Object)
    
    Private Shared __BuildControl__control145_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Panel), "PnlDetail"),Object)
    
    Private Shared __BuildControl__control146_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Panel), "PnlWebPartDetail"),Object)
    
    Private Shared __BuildControl__control147_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Panel), "PnlSeparator"),Object)
    
    ''' <summary>
    ''' The Anthem.Label keys repeat the four System.Web Label SkinIDs in the same order.
    ''' </summary>
    Private Shared __BuildControl__control148_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Label), "LblDetailTitle"),Object)
    
    Private Shared __BuildControl__control149_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Label), "LblDetailData"),Object)
    
    Private Shared __BuildControl__control150_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Label), "LblStandard"),Object)
    
    Private Shared __BuildControl__control151_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Label), "LblDetail"),Object)
    
    ''' <summary>
    ''' Anthem.TextBox gets TxtStandard, TxtStandardFilter and TxtTest. TxtTest has no key for any
    ''' other TextBox type.
    ''' </summary>
    Private Shared __BuildControl__control152_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.TextBox), "TxtStandard"),Object)
    
    Private Shared __BuildControl__control153_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.TextBox), "TxtStandardFilter"),Object)
    
    Private Shared __BuildControl__control154_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.TextBox), "TxtTest"),Object)
    
    ''' <summary>
    ''' AnthemExtensions.TextBox shares the TxtStandard name but is a third type, so it is a third
    ''' key. A style meant for all three TextBox types has to be set under each key.
    ''' </summary>
    Private Shared __BuildControl__control155_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.AnthemExtensions.TextBox), "TxtStandard"),Object)
    
    ''' <summary>
    ''' FilterTextBox gets a default skin with an empty SkinID, so it is styled without naming
    ''' anything. If it instead names TxtStandardFilter, the key becomes FilterTextBox with that
    ''' SkinID, which no field here holds.
    ''' </summary>
    Private Shared __BuildControl__control156_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.AnthemExtensions.FilterTextBox), ""),Object)
    
    ''' <summary>
    ''' DrpStandard for Anthem.DropDownList mirrors the System.Web key. Neither DropDownList type
    ''' has a default entry.
    ''' </summary>
    Private Shared __BuildControl__control159_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.DropDownList), "DrpStandard"),Object)
    
    ''' <summary>
    ''' The Anthem.ImageButton run starts here. It shares most SkinIDs with the System.Web run, not
    ''' always in the same order. It lacks Logout, Login, Confirmation and Alert, and adds Filter,
    ''' Copy, Paste, Aperçu, Fiche, BackGroundMenu, MAZ, Reorganiser, sorting and case keys.
    ''' </summary>
    Private Shared __BuildControl__control160_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnShifting"),Object)
    
    Private Shared __BuildControl__control161_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnDeleteWhite"),Object)
    
    Private Shared __BuildControl__control162_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSaveWhite"),Object)
    
    Private Shared __BuildControl__control163_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnCancelWhite"),Object)
    
    ''' <summary>
    ''' Search1 and Search2 are keyed again for Anthem.ImageButton. They stay unrelated to
    ''' ImgBtnSearch and ImgBtnSearchGrid lower in the run.
    ''' </summary>
    Private Shared __BuildControl__control164_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSearch1"),Object)
    
    Private Shared __BuildControl__control165_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSearch2"),Object)
    
    Private Shared __BuildControl__control166_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSqlSearch"),Object)
    
    Private Shared __BuildControl__control167_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSqlRefresh"),Object)
    
    Private Shared __BuildControl__control168_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnAdvancedSetting"),Object)
    
    Private Shared __BuildControl__control169_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnAccepted"),Object)
    
    Private Shared __BuildControl__control170_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnClosed"),Object)
    
    Private Shared __BuildControl__control171_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnOpened"),Object)
    
    Private Shared __BuildControl__control172_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnValidate"),Object)
    
    Private Shared __BuildControl__control173_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnDoc"),Object)
    
    Private Shared __BuildControl__control174_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnPrevPage"),Object)
    
    Private Shared __BuildControl__control175_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnEvent"),Object)
    
    Private Shared __BuildControl__control176_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnOutlook"),Object)
    
    Private Shared __BuildControl__control177_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnCall"),Object)
    
    ''' <summary>
    ''' The accented ImgUniBtnPrés key recurs for Anthem.ImageButton. The same exact-character rule
    ''' applies here as in the System.Web run.
    ''' </summary>
    Private Shared __BuildControl__control178_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgUniBtnDebut"),Object)
    
    Private Shared __BuildControl__control179_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgUniBtnPrés"),Object)
    
    Private Shared __BuildControl__control180_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgUniBtnSuiv"),Object)
    
    Private Shared __BuildControl__control181_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgUniBtnFin"),Object)
    
    Private Shared __BuildControl__control182_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtn_mn_new"),Object)
    
    Private Shared __BuildControl__control183_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtn_mn_edit"),Object)
    
    Private Shared __BuildControl__control184_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtn_mn_cancel"),Object)
    
    Private Shared __BuildControl__control185_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtn_mn_save"),Object)
    
    Private Shared __BuildControl__control186_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtn_mn_reset"),Object)
    
    Private Shared __BuildControl__control187_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtn_mn_delete"),Object)
    
    Private Shared __BuildControl__control188_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnExport"),Object)
    
    ''' <summary>
    ''' The plain navigation set of Debut, Prés, Suiv and Fin is repeated for Anthem.ImageButton.
    ''' </summary>
    Private Shared __BuildControl__control189_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnDebut"),Object)
    
    Private Shared __BuildControl__control190_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnPrés"),Object)
    
    Private Shared __BuildControl__control191_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSuiv"),Object)
    
    Private Shared __BuildControl__control192_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFin"),Object)
    
    Private Shared __BuildControl__control193_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnPageSuiv"),Object)
    
    Private Shared __BuildControl__control194_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnPagePrés"),Object)
    
    Private Shared __BuildControl__control195_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnMail"),Object)
    
    Private Shared __BuildControl__control196_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnMailWhite"),Object)
    
    Private Shared __BuildControl__control197_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnCalc"),Object)
    
    Private Shared __BuildControl__control198_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnHome"),Object)
    
    Private Shared __BuildControl__control199_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnAganda"),Object)
    
    Private Shared __BuildControl__control200_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnPrint"),Object)
    
    Private Shared __BuildControl__control201_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnTheme"),Object)
    
    Private Shared __BuildControl__control202_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSelectGauche"),Object)
    
    Private Shared __BuildControl__control203_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSelectDroite"),Object)
    
    Private Shared __BuildControl__control204_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnExcel"),Object)
    
    Private Shared __BuildControl__control205_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnPdf"),Object)
    
    Private Shared __BuildControl__control206_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnHtml"),Object)
    
    Private Shared __BuildControl__control207_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnWord"),Object)
    
    Private Shared __BuildControl__control208_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnText"),Object)
    
    Private Shared __BuildControl__control209_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnPrinter"),Object)
    
    ''' <summary>
    ''' The Anthem ImgBtnFind keys mirror the System.Web ones, including the accented
    ''' ImgBtnFindPrés.
    ''' </summary>
    Private Shared __BuildControl__control210_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFindDebut"),Object)
    
    Private Shared __BuildControl__control211_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFindPrés"),Object)
    
    Private Shared __BuildControl__control212_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFindSuiv"),Object)
    
    Private Shared __BuildControl__control213_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFindFin"),Object)
    
    Private Shared __BuildControl__control214_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSearch"),Object)
    
    Private Shared __BuildControl__control215_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFind"),Object)
    
    Private Shared __BuildControl__control216_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSendData"),Object)
    
    Private Shared __BuildControl__control217_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnCollapse"),Object)
    
    Private Shared __BuildControl__control218_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnExpand"),Object)
    
    ''' <summary>
    ''' ImgBtnDesabled is spelled the same way in both runs, so a SkinID written that way matches
    ''' whichever ImageButton type carries it.
    ''' </summary>
    Private Shared __BuildControl__control219_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnDesabled"),Object)
    
    Private Shared __BuildControl__control220_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnUpdated"),Object)
    
    Private Shared __BuildControl__control221_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnVisu"),Object)
    
    ''' <summary>
    ''' Administration through Interfaces repeat the System.Web group in the same order.
    ''' </summary>
    Private Shared __BuildControl__control222_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnAdministration"),Object)
    
    Private Shared __BuildControl__control223_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnParameter"),Object)
    
    Private Shared __BuildControl__control224_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnProject"),Object)
    
    Private Shared __BuildControl__control225_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnCallCenter"),Object)
    
    Private Shared __BuildControl__control226_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnEditions"),Object)
    
    Private Shared __BuildControl__control227_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnInterfaces"),Object)
    
    ''' <summary>
    ''' In this run ImgBtnHaut and ImgBtnBas come before ImgBtnFilter, not after the Grid keys as in
    ''' the System.Web run. Position in the class does not matter for lookup.
    ''' </summary>
    Private Shared __BuildControl__control228_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnHaut"),Object)
    
    Private Shared __BuildControl__control229_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnBas"),Object)
    
    ''' <summary>
    ''' ImgBtnFilter exists only for Anthem.ImageButton. It is unrelated to the TxtStandardFilter
    ''' TextBox keys.
    ''' </summary>
    Private Shared __BuildControl__control230_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFilter"),Object)
    
    Private Shared __BuildControl__control231_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnEditPavier"),Object)
    
    ''' <summary>
    ''' ImgBtnCopy, ImgBtnCopy1, ImgBtnPaste and ImgBtnPaste1 are Anthem-only keys. The trailing 1
    ''' produces a distinct SkinID and not a variant of the base name.
    ''' </summary>
    Private Shared __BuildControl__control232_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnCopy"),Object)
    
    Private Shared __BuildControl__control233_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnCopy1"),Object)
    
    Private Shared __BuildControl__control234_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnPaste"),Object)
    
    Private Shared __BuildControl__control235_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnPaste1"),Object)
    
    ''' <summary>
    ''' ImgBtnAperçu contains a cedilla. Page markup must use the identical character for its key to
    ''' match this one.
    ''' </summary>
    Private Shared __BuildControl__control236_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnAperçu"),Object)
    
    ''' <summary>
    ''' ImgBtnFiche is another key with no System.Web ImageButton counterpart.
    ''' </summary>
    Private Shared __BuildControl__control237_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFiche"),Object)
    
    Private Shared __BuildControl__control238_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFirstForm"),Object)
    
    Private Shared __BuildControl__control239_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnCurrentForm"),Object)
    
    Private Shared __BuildControl__control240_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnDuplicate"),Object)
    
    ''' <summary>
    ''' In the Anthem run, ImgBtn_mn_validate and ImgBtnValidateWhite come just before the Grid
    ''' keys.
    ''' </summary>
    Private Shared __BuildControl__control241_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtn_mn_validate"),Object)
    
    Private Shared __BuildControl__control242_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnValidateWhite"),Object)
    
    Private Shared __BuildControl__control243_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnEditGrid"),Object)
    
    Private Shared __BuildControl__control244_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnDeleteGrid"),Object)
    
    Private Shared __BuildControl__control245_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSaveGrid"),Object)
    
    Private Shared __BuildControl__control246_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSendMailGrid"),Object)
    
    Private Shared __BuildControl__control247_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnFormRequestGrid"),Object)
    
    ''' <summary>
    ''' ImgBtnHomeDeconnexion is keyed for both ImageButton types, so markup using it is styled
    ''' whichever of the two types it declares.
    ''' </summary>
    Private Shared __BuildControl__control248_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnHomeDeconnexion"),Object)
    
    Private Shared __BuildControl__control249_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnValidateTransparent"),Object)
    
    Private Shared __BuildControl__control250_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnCancelTransparent"),Object)
    
    Private Shared __BuildControl__control251_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSaveTransparent"),Object)
    
    Private Shared __BuildControl__control252_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnExportTransparent"),Object)
    
    ''' <summary>
    ''' ImgBtnBackGroundMenu exists only for Anthem.ImageButton. A System.Web ImageButton with that
    ''' SkinID finds no key.
    ''' </summary>
    Private Shared __BuildControl__control253_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnBackGroundMenu"),Object)
    
    Private Shared __BuildControl__control254_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSearchGrid"),Object)
    
    ''' <summary>
    ''' ImgBtnMAZ and ImgBtnMAZ1 follow the same suffix pattern as Copy and Copy1: two separate
    ''' keys.
    ''' </summary>
    Private Shared __BuildControl__control255_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnMAZ"),Object)
    
    Private Shared __BuildControl__control256_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnMAZ1"),Object)
    
    ''' <summary>
    ''' ImgBtnReorganiser, ImgBtnSortAsc and ImgBtnSortDesc are Anthem-only keys.
    ''' </summary>
    Private Shared __BuildControl__control257_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnReorganiser"),Object)
    
    Private Shared __BuildControl__control258_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSortAsc"),Object)
    
    Private Shared __BuildControl__control259_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnSortDesc"),Object)
    
    ''' <summary>
    ''' ImgBtnUpper, ImgBtnLower and ImgBtnUpperFirst close the Anthem.ImageButton run. UpperFirst
    ''' is distinct from Upper despite the shared start.
    ''' </summary>
    Private Shared __BuildControl__control260_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnUpper"),Object)
    
    Private Shared __BuildControl__control261_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnLower"),Object)
    
    Private Shared __BuildControl__control262_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.ImageButton), "ImgBtnUpperFirst"),Object)
    
    ''' <summary>
    ''' Anthem.Image has four named keys and no default. An Anthem.Image with an empty SkinID
    ''' matches nothing in the class.
    ''' </summary>
    Private Shared __BuildControl__control263_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Image), "ImgCollapseExpand"),Object)
    
    Private Shared __BuildControl__control264_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Image), "ImgCollapse"),Object)
    
    Private Shared __BuildControl__control265_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Image), "ImgExpand"),Object)
    
    ''' <summary>
    ''' ImgEditGrid on Anthem.Image and ImgBtnEditGrid on ImageButton differ in both type and
    ''' SkinID, so either difference alone would keep them apart.
    ''' </summary>
    Private Shared __BuildControl__control266_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.Image), "ImgEditGrid"),Object)
    
    ''' <summary>
    ''' This is the default key for Anthem.GridView. It is separate from the System.Web GridView
    ''' default because the runtime types differ.
    ''' </summary>
    Private Shared __BuildControl__control267_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.GridView), ""),Object)
    
    ''' <summary>
    ''' AnthemExtensions.GridView has its own default key. It does not fall back to the
    ''' Anthem.GridView entry even if one type derives from the other.
    ''' </summary>
    Private Shared __BuildControl__control274_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.AnthemExtensions.GridView), ""),Object)
    
    ''' <summary>
    ''' Anthem.DetailsView and Anthem.DataList, declared next, each have only a default key, applied
    ''' when SkinID is empty.
    ''' </summary>
    Private Shared __BuildControl__control281_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.DetailsView), ""),Object)
    
    Private Shared __BuildControl__control288_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.DataList), ""),Object)
    
    ''' <summary>
    ''' This is the default Anthem.CheckBox key. An Anthem.CheckBox that names ChkStandard matches
    ''' the last key in the class instead, and it is the only type here with both a default and a
    ''' named key.
    ''' </summary>
    Private Shared __BuildControl__control289_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.CheckBox), ""),Object)
    
    ''' <summary>
    ''' AnthemExtensions.CheckBox has a separate default key. ChkStandard is keyed only for
    ''' Anthem.CheckBox, so this type has no named skin.
    ''' </summary>
    Private Shared __BuildControl__control290_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.AnthemExtensions.CheckBox), ""),Object)
    
    ''' <summary>
    ''' Anthem.RadioButton and AnthemExtensions.RadioButton each get their own default key,
    ''' following the same pattern as the two CheckBox types.
    ''' </summary>
    Private Shared __BuildControl__control291_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.RadioButton), ""),Object)
    
    Private Shared __BuildControl__control292_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.AnthemExtensions.RadioButton), ""),Object)
    
    ''' <summary>
    ''' Anthem.CheckBoxList and Anthem.RadioButtonList, declared next, are list controls keyed apart
    ''' from the single CheckBox and RadioButton types, each with a default key only.
    ''' </summary>
    Private Shared __BuildControl__control293_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.CheckBoxList), ""),Object)
    
    Private Shared __BuildControl__control294_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.RadioButtonList), ""),Object)
    
    ''' <summary>
    ''' ChkStandard is a named skin on the same type as the default Anthem.CheckBox key above. The
    ''' two coexist because their SkinIDs differ: one is empty and the other is ChkStandard.
    ''' </summary>
    Private Shared __BuildControl__control295_skinKey As Object = CType(System.Web.UI.PageTheme.CreateSkinKey(GetType(Global.Anthem.CheckBox), "ChkStandard"),Object)
End Class
End Namespace
