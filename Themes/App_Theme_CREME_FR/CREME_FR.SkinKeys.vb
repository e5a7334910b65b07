Namespace ASP
Partial Public Class CREME_FR
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' Key for the Image skin with SkinID ImgHeader1, built from the control type plus the SkinID
    ''' string. A control picks up this skin only when its own type and SkinID both match this pair.
    ''' ImgHeader1 and ImgHeader2 are separate keys, so renaming one leaves the other untouched.
    ''' Every field here is Private Shared, so each key is created once per application domain when
    ''' the class is first used, not once per request.
    ''' </summary>
    Private Shared __BuildControl__control2_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Image), "ImgHeader1")

    ''' <summary>
    ''' Second header image key. Its SkinID differs from ImgHeader1's only in the final digit. That
    ''' digit is enough to make a separate key, so a page using ImgHeader2 never receives the
    ''' ImgHeader1 skin.
    ''' </summary>
    Private Shared __BuildControl__control3_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Image), "ImgHeader2")

    ''' <summary>
    ''' An empty SkinID marks the default skin for LoginStatus. It applies to every LoginStatus on a
    ''' themed page that sets no SkinID of its own. A LoginStatus that names a SkinID finds no
    ''' matching key in this class.
    ''' </summary>
    Private Shared __BuildControl__control4_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.LoginStatus), "")

    ''' <summary>
    ''' Key for the logout ImageButton skin. This SkinID has no Anthem.ImageButton counterpart in
    ''' this class. An Anthem.ImageButton that sets SkinID ImgBtnLogout therefore finds no key here,
    ''' even though a standard ImageButton does.
    ''' </summary>
    Private Shared __BuildControl__control5_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnLogout")

    ''' <summary>
    ''' Key for the standard ListBox skin. The same SkinID reappears further down for
    ''' Anthem.ListBox. That second entry is needed because the theme looks up skins by the
    ''' control's exact runtime type and does not walk base classes. Deleting either entry leaves
    ''' that control type unskinned.
    ''' </summary>
    Private Shared __BuildControl__control6_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ListBox), "LstStandard")

    ''' <summary>
    ''' First of four standard Panel keys. All four share one control type and differ only by
    ''' SkinID, so each SkinID gets its own key. A Panel with SkinID PnlMenu gets only this skin and
    ''' none of the other three.
    ''' </summary>
    Private Shared __BuildControl__control7_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Panel), "PnlMenu")

    ''' <summary>
    ''' Standard Panel key for the detail skin. It is matched separately from the Anthem.Panel entry
    ''' with the same SkinID further down, because the control type is part of the key.
    ''' </summary>
    Private Shared __BuildControl__control8_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Panel), "PnlDetail")

    ''' <summary>
    ''' Panel key whose SkinID differs from PnlDetail only by the WebPart infix. The two are
    ''' distinct keys; a page must spell the full SkinID to pick this one.
    ''' </summary>
    Private Shared __BuildControl__control9_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Panel), "PnlWebPartDetail")

    ''' <summary>
    ''' Last of the standard Panel keys. Together with the three above, it gives Panel four named
    ''' skins and no default skin, so a Panel with no SkinID gets nothing from this list.
    ''' </summary>
    Private Shared __BuildControl__control10_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Panel), "PnlSeparator")

    ''' <summary>
    ''' First of four standard Label keys, each tied to its own SkinID. None of them uses an empty
    ''' SkinID, so a Label with no SkinID receives no skin from this class.
    ''' </summary>
    Private Shared __BuildControl__control11_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Label), "LblDetailTitle")

    ''' <summary>
    ''' Standard Label key for the detail data skin. The Anthem.Label entry with the same SkinID
    ''' further down is a separate key with its own skin.
    ''' </summary>
    Private Shared __BuildControl__control12_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Label), "LblDetailData")

    ''' <summary>
    ''' Standard Label key for the general-purpose skin. Any Label that sets SkinID LblStandard
    ''' resolves through this key alone.
    ''' </summary>
    Private Shared __BuildControl__control13_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Label), "LblStandard")

    ''' <summary>
    ''' Label key whose SkinID is a prefix of LblDetailTitle and LblDetailData. Lookup compares
    ''' whole SkinID strings, not prefixes, so a Label with LblDetail never picks up either of those
    ''' two skins.
    ''' </summary>
    Private Shared __BuildControl__control14_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Label), "LblDetail")

    ''' <summary>
    ''' Standard TextBox key for the general skin. Three other TextBox types use this same SkinID
    ''' further down: System.Web.UI.WebControls.TextBox, Anthem.TextBox and
    ''' AnthemExtensions.TextBox. Each type needs its own entry because the lookup matches the exact
    ''' type.
    ''' </summary>
    Private Shared __BuildControl__control15_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.TextBox), "TxtStandard")

    ''' <summary>
    ''' TextBox key for the filter variant. AnthemExtensions.TextBox has no entry with this SkinID
    ''' in this class, so only the standard and Anthem text boxes can use it.
    ''' </summary>
    Private Shared __BuildControl__control16_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.TextBox), "TxtStandardFilter")

    ''' <summary>
    ''' Standard DropDownList key. A matching Anthem.DropDownList entry appears further down under
    ''' the same SkinID.
    ''' </summary>
    Private Shared __BuildControl__control17_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.DropDownList), "DrpStandard")

    ''' <summary>
    ''' Start of the standard ImageButton keys. Each SkinID yields its own key, and most of them are
    ''' repeated for Anthem.ImageButton further down. A new button skin added here does not reach
    ''' Anthem.ImageButton controls unless a second key with that type is added too.
    ''' </summary>
    Private Shared __BuildControl__control18_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnShifting")

    ''' <summary>
    ''' Key for the delete button's White variant. DeleteWhite, SaveWhite and CancelWhite are three
    ''' distinct keys, so each one must be named exactly on the page.
    ''' </summary>
    Private Shared __BuildControl__control19_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnDeleteWhite")

    Private Shared __BuildControl__control20_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSaveWhite")

    Private Shared __BuildControl__control21_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnCancelWhite")

    ''' <summary>
    ''' Search1 and Search2 are separate SkinIDs from the plain ImgBtnSearch further down. A button
    ''' that sets ImgBtnSearch1 never resolves to the ImgBtnSearch skin.
    ''' </summary>
    Private Shared __BuildControl__control22_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSearch1")

    Private Shared __BuildControl__control23_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSearch2")

    ''' <summary>
    ''' SqlSearch and SqlRefresh are two more SkinIDs on the same ImageButton type. Sharing a type
    ''' does not merge skins; only the type and SkinID pair chosen on the page decides which skin
    ''' applies.
    ''' </summary>
    Private Shared __BuildControl__control24_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSqlSearch")

    Private Shared __BuildControl__control25_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSqlRefresh")

    Private Shared __BuildControl__control26_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnAdvancedSetting")

    ''' <summary>
    ''' Accepted, Closed and Opened each get a key of their own. A button that switches between
    ''' these states at run time must change its SkinID before the theme is applied, since the theme
    ''' looks up one key per control.
    ''' </summary>
    Private Shared __BuildControl__control27_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnAccepted")

    Private Shared __BuildControl__control28_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnClosed")

    Private Shared __BuildControl__control29_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnOpened")

    Private Shared __BuildControl__control30_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnValidate")

    ''' <summary>
    ''' Login key on the standard ImageButton. Like ImgBtnLogout, it has no Anthem.ImageButton twin
    ''' in this class, so an Anthem button that sets this SkinID finds no key here.
    ''' </summary>
    Private Shared __BuildControl__control31_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnLogin")

    Private Shared __BuildControl__control32_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnDoc")

    Private Shared __BuildControl__control33_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnPrevPage")

    Private Shared __BuildControl__control34_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnEvent")

    Private Shared __BuildControl__control35_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnOutlook")

    Private Shared __BuildControl__control36_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnCall")

    ''' <summary>
    ''' First of four keys with the ImgUniBtn prefix. They are separate from the ImgBtnDebut set
    ''' further down: ImgUniBtnDebut and ImgBtnDebut are different strings, so each names a
    ''' different skin.
    ''' </summary>
    Private Shared __BuildControl__control37_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgUniBtnDebut")

    ''' <summary>
    ''' The SkinID contains an accented é. A control whose SkinID spells it with a plain e, for
    ''' example ImgUniBtnPres, does not match this key.
    ''' </summary>
    Private Shared __BuildControl__control38_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgUniBtnPrés")

    Private Shared __BuildControl__control39_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgUniBtnSuiv")

    Private Shared __BuildControl__control40_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgUniBtnFin")

    ''' <summary>
    ''' First of the _mn_ keys. The underscores are part of the SkinID string, so a page must use
    ''' ImgBtn_mn_new verbatim, not ImgBtnMnNew or any other variant.
    ''' </summary>
    Private Shared __BuildControl__control41_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_new")

    Private Shared __BuildControl__control42_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_edit")

    Private Shared __BuildControl__control43_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_cancel")

    Private Shared __BuildControl__control44_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_save")

    Private Shared __BuildControl__control45_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_reset")

    Private Shared __BuildControl__control46_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_delete")

    ''' <summary>
    ''' Export key. ImgBtnExportTransparent further down is a separate key, so switching a button
    ''' between the two only requires changing its SkinID.
    ''' </summary>
    Private Shared __BuildControl__control47_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnExport")

    ''' <summary>
    ''' ImgBtnDebut, Prés, Suiv and Fin form a four-key set. The ImgBtnPage pair and the ImgBtnFind
    ''' set further down form other sets. Each string is its own key, so moving a button from one
    ''' set to another means changing its SkinID.
    ''' </summary>
    Private Shared __BuildControl__control48_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnDebut")

    ''' <summary>
    ''' Accented SkinID again. It must keep the é to match; ImgBtnPagePrés and ImgBtnFindPrés carry
    ''' the same character.
    ''' </summary>
    Private Shared __BuildControl__control49_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnPrés")

    Private Shared __BuildControl__control50_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSuiv")

    Private Shared __BuildControl__control51_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnFin")

    ''' <summary>
    ''' ImgBtnPageSuiv and ImgBtnPagePrés are a separate pair from ImgBtnSuiv and ImgBtnPrés. A
    ''' button using one pair never matches a key from the other.
    ''' </summary>
    Private Shared __BuildControl__control52_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnPageSuiv")

    Private Shared __BuildControl__control53_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnPagePrés")

    Private Shared __BuildControl__control54_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnMail")

    ''' <summary>
    ''' MailWhite is a separate key from Mail. Both keys are repeated for Anthem.ImageButton further
    ''' down.
    ''' </summary>
    Private Shared __BuildControl__control55_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnMailWhite")

    Private Shared __BuildControl__control56_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnCalc")

    Private Shared __BuildControl__control57_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnHome")

    ''' <summary>
    ''' The SkinID is used exactly as written here. A control must spell it the same way to match,
    ''' or it falls through to no skin.
    ''' </summary>
    Private Shared __BuildControl__control58_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnAganda")

    Private Shared __BuildControl__control59_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnPrint")

    Private Shared __BuildControl__control60_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnTheme")

    Private Shared __BuildControl__control61_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSelectGauche")

    Private Shared __BuildControl__control62_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSelectDroite")

    ''' <summary>
    ''' First of five export-format keys: Excel, Pdf, Html, Word and Text. Each is separate from
    ''' ImgBtnExport and from ImgBtnPrinter, which follow.
    ''' </summary>
    Private Shared __BuildControl__control63_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnExcel")

    Private Shared __BuildControl__control64_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnPdf")

    Private Shared __BuildControl__control65_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnHtml")

    Private Shared __BuildControl__control66_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnWord")

    Private Shared __BuildControl__control67_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnText")

    Private Shared __BuildControl__control68_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnPrinter")

    ''' <summary>
    ''' The ImgBtnFind prefix starts a third navigation set, alongside the ImgBtn and ImgUniBtn
    ''' sets. ImgBtnFindPrés keeps the accented é like the others.
    ''' </summary>
    Private Shared __BuildControl__control69_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnFindDebut")

    Private Shared __BuildControl__control70_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnFindPrés")

    Private Shared __BuildControl__control71_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnFindSuiv")

    Private Shared __BuildControl__control72_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnFindFin")

    ''' <summary>
    ''' Plain search key. It is distinct from ImgBtnSearch1, ImgBtnSearch2 and ImgBtnSearchGrid,
    ''' because the theme compares the full SkinID string rather than a prefix.
    ''' </summary>
    Private Shared __BuildControl__control73_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSearch")

    Private Shared __BuildControl__control74_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnFind")

    Private Shared __BuildControl__control75_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSendData")

    ''' <summary>
    ''' Collapse and Expand are separate ImageButton keys. The Anthem.Image keys ImgCollapse and
    ''' ImgExpand further down differ in both type and SkinID, so neither pair satisfies the other.
    ''' </summary>
    Private Shared __BuildControl__control76_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnCollapse")

    Private Shared __BuildControl__control77_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnExpand")

    ''' <summary>
    ''' The SkinID is matched exactly as spelled, so a page must use this same spelling.
    ''' </summary>
    Private Shared __BuildControl__control78_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnDesabled")

    Private Shared __BuildControl__control79_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnUpdated")

    Private Shared __BuildControl__control80_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnVisu")

    ''' <summary>
    ''' ValidateWhite key on the standard ImageButton. Its Anthem twin is declared further down,
    ''' away from the other White keys. Declaration order does not affect lookup, which depends only
    ''' on the type and SkinID pair.
    ''' </summary>
    Private Shared __BuildControl__control81_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnValidateWhite")

    ''' <summary>
    ''' Start of six section-style button keys, Administration through Interfaces. Each pairs
    ''' ImageButton with its own SkinID, and each has an Anthem.ImageButton counterpart further
    ''' down.
    ''' </summary>
    Private Shared __BuildControl__control82_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnAdministration")

    Private Shared __BuildControl__control83_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnParameter")

    Private Shared __BuildControl__control84_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnProject")

    Private Shared __BuildControl__control85_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnCallCenter")

    Private Shared __BuildControl__control86_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnEditions")

    Private Shared __BuildControl__control87_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnInterfaces")

    ''' <summary>
    ''' The _mn_validate key sits apart from the other _mn_ keys in this list. Lookup is keyed, not
    ''' positional, so it behaves the same as if it were declared with them.
    ''' </summary>
    Private Shared __BuildControl__control88_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtn_mn_validate")

    Private Shared __BuildControl__control89_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnFirstForm")

    Private Shared __BuildControl__control90_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnCurrentForm")

    Private Shared __BuildControl__control91_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnDuplicate")

    ''' <summary>
    ''' First of the Grid-suffixed keys: Edit, Delete, Save, SendMail, FormRequest and Search. Each
    ''' is distinct from the matching non-Grid SkinID, so ImgBtnEditGrid and ImgBtn_mn_edit are
    ''' separate skins.
    ''' </summary>
    Private Shared __BuildControl__control92_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnEditGrid")

    Private Shared __BuildControl__control93_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnDeleteGrid")

    Private Shared __BuildControl__control94_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSaveGrid")

    Private Shared __BuildControl__control95_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSendMailGrid")

    Private Shared __BuildControl__control96_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnFormRequestGrid")

    ''' <summary>
    ''' Key for the home-and-disconnect button. Only this exact SkinID reaches this skin; ImgBtnHome
    ''' is a separate key declared above.
    ''' </summary>
    Private Shared __BuildControl__control97_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnHomeDeconnexion")

    Private Shared __BuildControl__control98_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSearchGrid")

    ''' <summary>
    ''' Haut and Bas form a pair of keys. Both are repeated for Anthem.ImageButton.
    ''' </summary>
    Private Shared __BuildControl__control99_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnHaut")

    Private Shared __BuildControl__control100_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnBas")

    Private Shared __BuildControl__control101_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnEditPavier")

    ''' <summary>
    ''' Confirmation and Alert exist only for the standard ImageButton in this class.
    ''' Anthem.ImageButton has no key with either SkinID.
    ''' </summary>
    Private Shared __BuildControl__control102_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnConfirmation")

    Private Shared __BuildControl__control103_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnAlert")

    ''' <summary>
    ''' First of four Transparent keys. Each is distinct from its White or plain counterpart, so
    ''' ImgBtnValidate, ImgBtnValidateWhite and ImgBtnValidateTransparent are three separate skins.
    ''' </summary>
    Private Shared __BuildControl__control104_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnValidateTransparent")

    Private Shared __BuildControl__control105_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnCancelTransparent")

    Private Shared __BuildControl__control106_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnSaveTransparent")

    Private Shared __BuildControl__control107_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.ImageButton), "ImgBtnExportTransparent")

    ''' <summary>
    ''' Default skin for every standard GridView that sets no SkinID. Anthem.GridView and
    ''' AnthemExtensions.GridView have their own default keys further down. One default does not
    ''' cover another type, even if that type derives from GridView.
    ''' </summary>
    Private Shared __BuildControl__control108_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.GridView), "")

    ''' <summary>
    ''' Key for the Menu skin named MnuPrincipale. It is the only Menu key in this class, so a Menu
    ''' with any other SkinID, or none, gets no skin here.
    ''' </summary>
    Private Shared __BuildControl__control115_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.Menu), "MnuPrincipale")

    ''' <summary>
    ''' Default WebPartZone skin, used by zones with no SkinID. The type here is the WebParts
    ''' namespace class, so the key compares against System.Web.UI.WebControls.WebParts.WebPartZone.
    ''' </summary>
    Private Shared __BuildControl__control119_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.WebParts.WebPartZone), "")

    ''' <summary>
    ''' Named WebPartZone skin. A zone must set SkinID ModelPage to get this one instead of the
    ''' default above. Because both keys exist, a zone gets exactly one of the two skins, never
    ''' both.
    ''' </summary>
    Private Shared __BuildControl__control131_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(System.Web.UI.WebControls.WebParts.WebPartZone), "ModelPage")

    ''' <summary>
    ''' Start of the Anthem keys. They repeat many standard SkinIDs against Anthem types, because
    ''' the lookup uses the control's exact type. With this entry, an Anthem.ListBox with SkinID
    ''' LstStandard resolves here rather than to the System.Web.UI.WebControls.ListBox key.
    ''' </summary>
    Private Shared __BuildControl__control143_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ListBox), "LstStandard")

    ''' <summary>
    ''' Anthem.Panel gets the same four SkinIDs as the standard Panel. The keys differ by type, so
    ''' the two skins can carry different settings without clashing.
    ''' </summary>
    Private Shared __BuildControl__control144_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.Panel), "PnlMenu")

    Private Shared __BuildControl__control145_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.Panel), "PnlDetail")

    Private Shared __BuildControl__control146_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.Panel), "PnlWebPartDetail")

    Private Shared __BuildControl__control147_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.Panel), "PnlSeparator")

    ''' <summary>
    ''' Anthem.Label mirrors the four standard Label SkinIDs. As with the standard Label, there is
    ''' no default key here, so an Anthem.Label without a SkinID stays unskinned.
    ''' </summary>
    Private Shared __BuildControl__control148_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.Label), "LblDetailTitle")

    Private Shared __BuildControl__control149_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.Label), "LblDetailData")

    Private Shared __BuildControl__control150_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.Label), "LblStandard")

    Private Shared __BuildControl__control151_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.Label), "LblDetail")

    Private Shared __BuildControl__control152_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.TextBox), "TxtStandard")

    Private Shared __BuildControl__control153_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.TextBox), "TxtStandardFilter")

    ''' <summary>
    ''' TxtTest exists only for Anthem.TextBox. The standard TextBox and AnthemExtensions.TextBox
    ''' have no key with this SkinID.
    ''' </summary>
    Private Shared __BuildControl__control154_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.TextBox), "TxtTest")

    ''' <summary>
    ''' AnthemExtensions.TextBox has only this named key in this class. A control of that type with
    ''' SkinID TxtStandardFilter or TxtTest finds no match, even though Anthem.TextBox has both.
    ''' </summary>
    Private Shared __BuildControl__control155_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(AnthemExtensions.TextBox), "TxtStandard")

    ''' <summary>
    ''' Default skin for AnthemExtensions.FilterTextBox. Because the SkinID is empty, every such
    ''' control without its own SkinID picks it up, whatever SkinIDs other TextBox types use.
    ''' </summary>
    Private Shared __BuildControl__control156_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(AnthemExtensions.FilterTextBox), "")

    ''' <summary>
    ''' Anthem twin of the standard DrpStandard key. Both are needed so each drop-down type finds
    ''' its skin.
    ''' </summary>
    Private Shared __BuildControl__control159_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.DropDownList), "DrpStandard")

    ''' <summary>
    ''' Start of the Anthem.ImageButton keys. Most repeat a standard ImageButton SkinID, and some
    ''' exist only here. Adding a skin for both button types therefore takes two keys, one per type.
    ''' </summary>
    Private Shared __BuildControl__control160_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnShifting")

    Private Shared __BuildControl__control161_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnDeleteWhite")

    Private Shared __BuildControl__control162_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnSaveWhite")

    Private Shared __BuildControl__control163_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnCancelWhite")

    Private Shared __BuildControl__control164_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnSearch1")

    Private Shared __BuildControl__control165_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnSearch2")

    Private Shared __BuildControl__control166_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnSqlSearch")

    Private Shared __BuildControl__control167_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnSqlRefresh")

    Private Shared __BuildControl__control168_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnAdvancedSetting")

    Private Shared __BuildControl__control169_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnAccepted")

    Private Shared __BuildControl__control170_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnClosed")

    Private Shared __BuildControl__control171_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnOpened")

    Private Shared __BuildControl__control172_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnValidate")

    Private Shared __BuildControl__control173_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnDoc")

    Private Shared __BuildControl__control174_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnPrevPage")

    Private Shared __BuildControl__control175_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnEvent")

    Private Shared __BuildControl__control176_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnOutlook")

    Private Shared __BuildControl__control177_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnCall")

    Private Shared __BuildControl__control178_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgUniBtnDebut")

    ''' <summary>
    ''' Anthem copies of the ImgUniBtn set. They keep the accented ImgUniBtnPrés spelling used by
    ''' the standard key.
    ''' </summary>
    Private Shared __BuildControl__control179_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgUniBtnPrés")

    Private Shared __BuildControl__control180_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgUniBtnSuiv")

    Private Shared __BuildControl__control181_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgUniBtnFin")

    Private Shared __BuildControl__control182_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtn_mn_new")

    Private Shared __BuildControl__control183_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtn_mn_edit")

    Private Shared __BuildControl__control184_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtn_mn_cancel")

    Private Shared __BuildControl__control185_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtn_mn_save")

    Private Shared __BuildControl__control186_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtn_mn_reset")

    Private Shared __BuildControl__control187_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtn_mn_delete")

    Private Shared __BuildControl__control188_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnExport")

    Private Shared __BuildControl__control189_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnDebut")

    Private Shared __BuildControl__control190_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnPrés")

    Private Shared __BuildControl__control191_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnSuiv")

    Private Shared __BuildControl__control192_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnFin")

    Private Shared __BuildControl__control193_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnPageSuiv")

    Private Shared __BuildControl__control194_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnPagePrés")

    Private Shared __BuildControl__control195_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnMail")

    Private Shared __BuildControl__control196_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnMailWhite")

    Private Shared __BuildControl__control197_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnCalc")

    Private Shared __BuildControl__control198_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnHome")

    Private Shared __BuildControl__control199_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnAganda")

    Private Shared __BuildControl__control200_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnPrint")

    Private Shared __BuildControl__control201_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnTheme")

    Private Shared __BuildControl__control202_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnSelectGauche")

    Private Shared __BuildControl__control203_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnSelectDroite")

    Private Shared __BuildControl__control204_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnExcel")

    Private Shared __BuildControl__control205_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnPdf")

    Private Shared __BuildControl__control206_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnHtml")

    Private Shared __BuildControl__control207_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnWord")

    Private Shared __BuildControl__control208_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnText")

    Private Shared __BuildControl__control209_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnPrinter")

    Private Shared __BuildControl__control210_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnFindDebut")

    Private Shared __BuildControl__control211_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnFindPrés")

    Private Shared __BuildControl__control212_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnFindSuiv")

    Private Shared __BuildControl__control213_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnFindFin")

    Private Shared __BuildControl__control214_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnSearch")

    Private Shared __BuildControl__control215_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnFind")

    Private Shared __BuildControl__control216_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnSendData")

    Private Shared __BuildControl__control217_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnCollapse")

    Private Shared __BuildControl__control218_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnExpand")

    Private Shared __BuildControl__control219_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnDesabled")

    Private Shared __BuildControl__control220_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnUpdated")

    Private Shared __BuildControl__control221_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnVisu")

    Private Shared __BuildControl__control222_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnAdministration")

    Private Shared __BuildControl__control223_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnParameter")

    Private Shared __BuildControl__control224_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnProject")

    Private Shared __BuildControl__control225_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnCallCenter")

    Private Shared __BuildControl__control226_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnEditions")

    Private Shared __BuildControl__control227_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnInterfaces")

    Private Shared __BuildControl__control228_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnHaut")

    Private Shared __BuildControl__control229_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnBas")

    ''' <summary>
    ''' ImgBtnFilter appears only for Anthem.ImageButton. A standard ImageButton with this SkinID
    ''' finds no key in this class.
    ''' </summary>
    Private Shared __BuildControl__control230_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnFilter")

    Private Shared __BuildControl__control231_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnEditPavier")

    ''' <summary>
    ''' ImgBtnCopy and ImgBtnCopy1 are separate keys, as are ImgBtnPaste and ImgBtnPaste1. The
    ''' trailing digit alone is enough to select a different skin.
    ''' </summary>
    Private Shared __BuildControl__control232_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnCopy")

    Private Shared __BuildControl__control233_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnCopy1")

    Private Shared __BuildControl__control234_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnPaste")

    Private Shared __BuildControl__control235_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnPaste1")

    ''' <summary>
    ''' The SkinID contains ç. A control must keep that character to match, so ImgBtnApercu without
    ''' the cedilla finds no key.
    ''' </summary>
    Private Shared __BuildControl__control236_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnAperçu")

    ''' <summary>
    ''' ImgBtnFiche is an Anthem-only key; the standard ImageButton has no skin with this SkinID in
    ''' this class.
    ''' </summary>
    Private Shared __BuildControl__control237_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnFiche")

    Private Shared __BuildControl__control238_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnFirstForm")

    Private Shared __BuildControl__control239_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnCurrentForm")

    Private Shared __BuildControl__control240_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnDuplicate")

    ''' <summary>
    ''' Anthem copy of the _mn_validate key. Like its standard twin, it sits apart from the other
    ''' _mn_ keys, and position in the list has no effect on matching.
    ''' </summary>
    Private Shared __BuildControl__control241_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtn_mn_validate")

    Private Shared __BuildControl__control242_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnValidateWhite")

    Private Shared __BuildControl__control243_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnEditGrid")

    Private Shared __BuildControl__control244_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnDeleteGrid")

    Private Shared __BuildControl__control245_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnSaveGrid")

    Private Shared __BuildControl__control246_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnSendMailGrid")

    Private Shared __BuildControl__control247_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnFormRequestGrid")

    Private Shared __BuildControl__control248_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnHomeDeconnexion")

    Private Shared __BuildControl__control249_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnValidateTransparent")

    Private Shared __BuildControl__control250_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnCancelTransparent")

    Private Shared __BuildControl__control251_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnSaveTransparent")

    Private Shared __BuildControl__control252_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnExportTransparent")

    ''' <summary>
    ''' BackGroundMenu is another Anthem-only ImageButton key, not repeated for the standard type.
    ''' </summary>
    Private Shared __BuildControl__control253_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnBackGroundMenu")

    Private Shared __BuildControl__control254_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnSearchGrid")

    ''' <summary>
    ''' MAZ and MAZ1 are distinct keys that differ only by the trailing digit. Both exist only for
    ''' Anthem.ImageButton.
    ''' </summary>
    Private Shared __BuildControl__control255_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnMAZ")

    Private Shared __BuildControl__control256_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnMAZ1")

    Private Shared __BuildControl__control257_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnReorganiser")

    ''' <summary>
    ''' SortAsc and SortDesc are separate Anthem-only keys. A sortable header that flips direction
    ''' has to switch SkinID before the skin is applied, so that the other key is looked up.
    ''' </summary>
    Private Shared __BuildControl__control258_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnSortAsc")

    Private Shared __BuildControl__control259_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnSortDesc")

    ''' <summary>
    ''' Upper, Lower and UpperFirst are three distinct Anthem-only keys. UpperFirst is not matched
    ''' by a control asking for ImgBtnUpper, since lookup compares whole strings.
    ''' </summary>
    Private Shared __BuildControl__control260_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnUpper")

    Private Shared __BuildControl__control261_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnLower")

    Private Shared __BuildControl__control262_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.ImageButton), "ImgBtnUpperFirst")

    ''' <summary>
    ''' First of four Anthem.Image keys. None of them has a standard Image counterpart, and the only
    ''' standard Image keys, ImgHeader1 and ImgHeader2, have no Anthem copies.
    ''' </summary>
    Private Shared __BuildControl__control263_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.Image), "ImgCollapseExpand")

    Private Shared __BuildControl__control264_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.Image), "ImgCollapse")

    Private Shared __BuildControl__control265_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.Image), "ImgExpand")

    ''' <summary>
    ''' ImgEditGrid is keyed on Anthem.Image, while ImgBtnEditGrid is keyed on ImageButton. The two
    ''' differ in both type and SkinID, so neither matches the other.
    ''' </summary>
    Private Shared __BuildControl__control266_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.Image), "ImgEditGrid")

    ''' <summary>
    ''' Default skin for Anthem.GridView controls that set no SkinID. It is distinct from the
    ''' standard GridView default above, because the type is part of the key.
    ''' </summary>
    Private Shared __BuildControl__control267_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.GridView), "")

    ''' <summary>
    ''' Default skin for AnthemExtensions.GridView. It needs its own key even next to the
    ''' Anthem.GridView default, because lookup uses the control's exact type.
    ''' </summary>
    Private Shared __BuildControl__control274_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(AnthemExtensions.GridView), "")

    ''' <summary>
    ''' Default skin for Anthem.DetailsView; there is no named DetailsView key in this class.
    ''' </summary>
    Private Shared __BuildControl__control281_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.DetailsView), "")

    ''' <summary>
    ''' Default skin for Anthem.DataList. A DataList that sets any SkinID finds no key here.
    ''' </summary>
    Private Shared __BuildControl__control288_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.DataList), "")

    ''' <summary>
    ''' Default Anthem.CheckBox skin. The ChkStandard key at the end of the list gives the same type
    ''' a second, named skin. A CheckBox with no SkinID gets this one, one with SkinID ChkStandard
    ''' gets that one, and any other SkinID gets neither.
    ''' </summary>
    Private Shared __BuildControl__control289_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.CheckBox), "")

    ''' <summary>
    ''' Separate default for AnthemExtensions.CheckBox. The Anthem.CheckBox keys do not reach it,
    ''' because matching uses the control's exact type.
    ''' </summary>
    Private Shared __BuildControl__control290_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(AnthemExtensions.CheckBox), "")

    ''' <summary>
    ''' Default Anthem.RadioButton skin, paired with the AnthemExtensions.RadioButton default that
    ''' follows. Each of the two types needs its own key.
    ''' </summary>
    Private Shared __BuildControl__control291_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.RadioButton), "")

    Private Shared __BuildControl__control292_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(AnthemExtensions.RadioButton), "")

    ''' <summary>
    ''' Default skins for the list forms, Anthem.CheckBoxList here and Anthem.RadioButtonList next.
    ''' Each is a separate type from the single CheckBox and RadioButton, so it needs its own key.
    ''' </summary>
    Private Shared __BuildControl__control293_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.CheckBoxList), "")

    Private Shared __BuildControl__control294_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.RadioButtonList), "")

    ''' <summary>
    ''' Named CheckBox skin for Anthem.CheckBox. It coexists with that type's default key above
    ''' because the SkinIDs differ: one is empty and this one is ChkStandard.
    ''' </summary>
    Private Shared __BuildControl__control295_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(Anthem.CheckBox), "ChkStandard")

End Class
End Namespace
