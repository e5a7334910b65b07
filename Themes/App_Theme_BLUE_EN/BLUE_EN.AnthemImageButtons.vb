Namespace ASP
Partial Public Class BLUE_EN
    Inherits Global.System.Web.UI.PageTheme

    ''' <summary>
    ''' Skin builder for one Anthem.ImageButton appearance. It receives a control that already
    ''' exists, writes three properties onto it and hands the same object back, so its work is
    ''' changing the argument rather than building anything new. The 54 functions from control161 to
    ''' control214 share this shape and differ only in the ImageUrl string. DebuggerNonUserCode
    ''' makes the debugger step over them.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control161(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        ' CType is a checked conversion. A control that is neither an Anthem.ImageButton nor
        ' derived from one raises InvalidCastException here, before any property is touched.
        ' Nothing passes the cast and then fails with NullReferenceException on the next
        ' assignment. A control handed to this builder must therefore be an Anthem ImageButton.
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        ' Keeps the button from being used while an Anthem callback is in progress, so the same
        ' request cannot be started again before the first one returns.
        result.EnabledDuringCallBack = False
        ' The callback image is an app-relative path under ~/Images, outside this theme's own
        ' folder. The same string is repeated in every builder here, so changing the waiting
        ' indicator means editing each copy.
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The assignment goes through the System.Web Image type. VB binds a non-overridable member
        ' by the static type, so if ImageButton hid ImageUrl with a member of its own, this line
        ' would still set the one declared on Image. The tilde resolves the path from the
        ' application root rather than from the page that uses the skin.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_deletewhite.gif"
        ' The argument itself is returned, not a new control, so the caller goes on with the
        ' object it passed in, now carrying the skin values.
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control162(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_savewhite.gif is a separate file from img_mn_save.gif, which control185 sets. The
        ' two builders share nothing, so replacing one image leaves the other skin unchanged.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_savewhite.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control163(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Pairs with control184 in the same way: cancelwhite here and cancel there, two distinct
        ' files in the same folder.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_cancelwhite.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control164(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' First of three search images: Img_mn_search1.gif here, Img_mn_search2.gif in control165
        ' and Img_mn_search.gif in control214. These names begin with a capital I. Wherever the
        ' server treats paths as case-sensitive, the string must match the stored file exactly.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_search1.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control165(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Differs from control164 only by the digit in the file name. The two callback values are
        ' identical, so the two skins can be told apart only by their image.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_search2.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control166(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_sqlserach.gif is used exactly as spelled. The string is not checked when the
        ' class is built, so a file renamed on disk shows up only as a broken image when the page
        ' renders.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_sqlserach.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control167(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_sqlrefresh.gif sits beside img_mn_sqlserach.gif in ImgCommun. Nothing in the
        ' builder links the two skins; each is applied on its own.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_sqlrefresh.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control168(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Only the image path differs from its neighbours. The callback flag and wait image match
        ' every other builder, so a button with this skin acts like the rest while a callback
        ' runs.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_advancedsetting.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control169(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Like every other ImageUrl here, this one points into the theme's Images/ImgCommun
        ' folder. Moving that folder means updating all 54 strings.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_accepted.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control170(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_closed.gif here and img_mn_opened.gif in control171 are set by two independent
        ' builders that share no state.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_closed.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control171(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        ' As in every builder, the callback flag is set before the two image URLs. The three
        ' assignments touch different properties, so their order does not change the result.
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_opened.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control172(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Setting ImageUrl does not look for the file. If img_mn_validateform.gif is missing, this
        ' method raises no error and the button renders without its picture.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_validateform.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control173(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' First of the img_master_bo_ images. They carry a different name prefix from the img_mn_
        ' files but live in the same folder, and the builder treats both kinds alike.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_documents.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control174(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_PrevPage.gif is a different file from Img_mn_page_precedent.gif, which control194
        ' uses, even though both builders are built the same way.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_PrevPage.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control175(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_event.gif; same folder and callback settings as control173.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_event.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control176(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_outlook.gif, another of the master_bo_ images, set with no other change to
        ' the button.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_outlook.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control177(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_tel.gif; only this path separates the skin from control176.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_tel.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control178(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_debut.gif opens a run of four builders, control178 to control181. Their images
        ' are repeated one for one by control189 to control192. The copies are separate functions,
        ' so an image change must be made in both places to keep them matching.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_debut.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control179(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_precedent.gif, the second of the four; control190 sets the identical path.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_precedent.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control180(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_suivant.gif; control191 repeats this string exactly.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_suivant.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control181(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_fin.gif closes the first run of four, and control192 carries the same value.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_fin.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control182(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_new.gif; lower-case prefix, unlike the capitalised Img_mn_ files above.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_new.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control183(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_edit.gif, assigned the same way as every other image in the class.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_edit.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control184(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_cancel.gif, the non-white counterpart of img_mn_cancelwhite.gif in control163.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_cancel.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control185(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_save.gif, paired with img_mn_savewhite.gif in control162.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_save.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control186(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_reset.gif has no white or duplicate counterpart among these builders.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_reset.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control187(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_delete.gif, paired with img_mn_deletewhite.gif in control161.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_delete.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control188(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_export.GIF is the first path with an upper-case extension. After resolving the
        ' tilde, the string is written into the page as given, so the browser requests that exact
        ' spelling.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_export.GIF"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control189(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same three values as control178, including Img_mn_debut.gif, so the two skins render
        ' identically.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_debut.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control190(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same values as control179.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_precedent.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control191(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same values as control180.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_suivant.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control192(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same values as control181, ending the repeated run of four.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_fin.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control193(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_page_suivant.gif and Img_mn_page_precedent.gif in control194 form a second pair,
        ' distinct from Img_mn_suivant.gif and Img_mn_precedent.gif.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_page_suivant.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control194(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_page_precedent.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control195(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_mail.gif; a separate file from the sendmailwhite image in control196.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_mail.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control196(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_sendmailwhite.gif lacks the bo_ part that the neighbouring master images
        ' carry. The path is matched literally, so it must be copied exactly.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_sendmailwhite.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control197(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_calc.gif, set with the shared callback values.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_calc.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control198(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_home.gif; no other builder here uses this path.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_home.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control199(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_Aganda.gif keeps its spelling and capital A as written. A mismatch with
        ' the file on disk appears only as a missing image.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_Aganda.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control200(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_print.gif is a different file from img_mn_print.GIF, which control209
        ' sets. The two builders are independent.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_print.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control201(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_theme.gif is the last of the master_bo_ images in this class.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_theme.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control202(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_gauche.gif pairs with Img_mn_droite.gif in control203. Img_mn_find_gauche.gif and
        ' Img_mn_find_droite.gif in control211 and control212 are separate files.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_gauche.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control203(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_droite.gif, the second of the plain gauche and droite pair.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_droite.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control204(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_excel.GIF begins a run of six upper-case .GIF paths that ends with
        ' img_mn_print.GIF in control209.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_excel.GIF"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control205(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_pdf.GIF, second of the six upper-case extensions.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_pdf.GIF"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control206(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_html.GIF, third of the six.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_html.GIF"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control207(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_word.GIF, fourth of the six.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_word.GIF"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control208(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_text.GIF, fifth of the six.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_text.GIF"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control209(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_print.GIF ends the upper-case run and is the counterpart of
        ' img_master_bo_print.gif in control200.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_print.GIF"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control210(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_find_debut.gif starts the four find_ images, control210 to control213. Unlike the
        ' debut, precedent, suivant and fin run, these are not repeated elsewhere in this class.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_find_debut.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control211(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_find_gauche.gif, second of the find_ images.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_find_gauche.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control212(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_find_droite.gif, third of the find_ images.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_find_droite.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control213(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_find_fin.gif closes the find_ set.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_find_fin.gif"
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control214(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
        
        Dim result As Global.Anthem.ImageButton = CType(ctrl,Global.Anthem.ImageButton)
        result.EnabledDuringCallBack = False
        result.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_search.gif completes the three search images with control164 and control165. Any
        ' builder added after this one must keep the same cast, set and return shape for the skin
        ' to apply.
        CType(result, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_search.gif"
        Return result
    End Function
End Class
End Namespace
