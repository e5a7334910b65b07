Imports ASP.Resources
Namespace Global.ASP
    
    Partial Public Class CREME_EN
        Inherits Global.System.Web.UI.PageTheme
        
        '''<summary>
        '''Control __BuildControl__control161.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control161(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            ' CType performs a reference conversion here, so the skin edits the very control
            ' instance it was handed, not a copy. A control of any other type raises
            ' InvalidCastException at this point. A Nothing argument passes through the cast and
            ' then fails with NullReferenceException on the next assignment.
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            ' False makes the button inactive while an Anthem callback that it started is still
            ' running. This stops a second click from sending another request before the first one
            ' has returned.
            theControl.EnabledDuringCallBack = false
            ' This image replaces ImageUrl for as long as the callback runs. It lives in the
            ' application-root Images folder rather than under the theme, so the same wait image
            ' serves every skin in this class. In an application mounted at /Site, the tilde path
            ' becomes /Site/Images/waite.gif.
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' This is the normal-state image, taken from the theme's own ImgCommun folder. It is
            ' the white delete image; __BuildControl__control187 carries the plain
            ' img_mn_delete.gif instead.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_deletewhite.gif"
            ' Assigning to the function name sets the return value. The method hands back the same
            ' instance it received, now carrying the three skin properties, so the caller goes on
            ' working with the original control.
            __BuildControl__control161 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control162.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control162(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            ' The method is marked DebuggerNonUserCode, so with Just My Code enabled the debugger
            ' steps over it. To stop inside it, place a breakpoint in its body.
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' White save image. __BuildControl__control185 is identical except that it points at
            ' the plain img_mn_save.gif, so the white or plain look depends only on which of the
            ' two skins a button receives.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_savewhite.gif"
            __BuildControl__control162 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control163.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control163(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            ' This is the same callback lock as in the delete and save skins above it. A cancel
            ' click therefore cannot be repeated while the server is still answering the previous
            ' callback.
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' White cancel image, which completes the white delete, save and cancel trio. The
            ' plain cancel image is set by __BuildControl__control184.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_cancelwhite.gif"
            __BuildControl__control163 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control164.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control164(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            ' EnabledDuringCallBack is a plain Boolean. Setting it True for this button alone
            ' would let the search fire repeatedly during a pending callback, while the other
            ' skins keep their lock.
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' The path is used exactly as written, with the capital Img_ prefix. Where file names
            ' are case-sensitive, the file on disk must match that spelling. This is the first
            ' numbered search image: __BuildControl__control165 uses Img_mn_search2.gif and
            ' __BuildControl__control214 uses the unnumbered Img_mn_search.gif.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_search1.gif"
            __BuildControl__control164 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control165.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control165(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Second numbered search image. Apart from this path, the skin matches
            ' __BuildControl__control164 line for line, so a shared change has to be applied to
            ' both.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_search2.gif"
            __BuildControl__control165 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control166.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control166(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            ' Because the cast result replaces nothing but the local variable, the assignments
            ' below act on the caller's control directly. No new button is created anywhere in
            ' this class.
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' The literal img_mn_sqlserach.gif is kept as it stands. Renaming the image file
            ' without changing this string would leave the button with no normal-state image,
            ' although the wait image would still appear during callbacks.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_sqlserach.gif"
            __BuildControl__control166 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control167.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control167(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Refresh image, placed next to the SQL search image of __BuildControl__control166.
            ' Both come from the same ImgCommun folder as the other img_mn_ images.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_sqlrefresh.gif"
            __BuildControl__control167 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control168.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control168(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            ' The wait image is set independently of ImageUrl. Changing the normal image of this
            ' skin does not affect what is shown during a callback, and the reverse holds as well.
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Advanced-settings image. Only this path distinguishes the skin, so giving this one
            ' button a different wait behaviour means editing the two assignments just above it,
            ' here alone.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_advancedsetting.gif"
            __BuildControl__control168 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control169.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control169(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Accepted image. The next two skins use closed and opened images in the same way, and
            ' each is still configured as a clickable button under the same callback lock.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_accepted.gif"
            __BuildControl__control169 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control170.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control170(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Closed image, paired with the opened image that __BuildControl__control171 sets. The
            ' two skins differ only in this path.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_closed.gif"
            __BuildControl__control170 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control171.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control171(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Opened image, the counterpart of __BuildControl__control170.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_opened.gif"
            __BuildControl__control171 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control172.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control172(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            ' Since the button is inactive during its own callback, a form-validation click cannot
            ' be sent a second time until the first reply has been processed.
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Validate-form image, from the same ImgCommun folder as the rest.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_validateform.gif"
            __BuildControl__control172 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control173.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control173(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' First of the img_master_bo_ images. They come from the same ImgCommun folder as the
            ' img_mn_ images, so the prefix marks a naming group, not a different location.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_documents.gif"
            __BuildControl__control173 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control174.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control174(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Previous-page image, written PrevPage in mixed case. __BuildControl__control194 sets
            ' a separate Img_mn_page_precedent.gif, so these two skins do not share a file.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_PrevPage.gif"
            __BuildControl__control174 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control175.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control175(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Event image in the img_master_bo_ group.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_event.gif"
            __BuildControl__control175 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control176.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control176(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Outlook image in the img_master_bo_ group. Like the others, it is resolved from the
            ' application root through the tilde, so moving the site to another virtual directory
            ' needs no edit here.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_outlook.gif"
            __BuildControl__control176 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control177.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control177(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Telephone image in the img_master_bo_ group.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_tel.gif"
            __BuildControl__control177 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control178.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control178(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' This starts a run of four skins using the debut, precedent, suivant and fin images.
            ' __BuildControl__control189 through __BuildControl__control192 repeat that run with
            ' identical settings, so a change meant for both sets must be made in both places.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_debut.gif"
            __BuildControl__control178 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control179.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control179(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' The same file as in __BuildControl__control190; both skins render this image.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_precedent.gif"
            __BuildControl__control179 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control180.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control180(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' The same file as in __BuildControl__control191.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_suivant.gif"
            __BuildControl__control180 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control181.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control181(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' The same file as in __BuildControl__control192, which closes the first of the two
            ' identical runs.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_fin.gif"
            __BuildControl__control181 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control182.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control182(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            ' Only the type is checked here, not which page the control sits on. Any
            ' Anthem.ImageButton handed to this method ends up with the new-item image.
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' New-item image. Together with the edit, cancel, save, reset and delete skins that
            ' follow, it forms a run of plain, non-white img_mn_ images.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_new.gif"
            __BuildControl__control182 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control183.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control183(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Edit image.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_edit.gif"
            __BuildControl__control183 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control184.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control184(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Plain cancel image, the counterpart of the white one in __BuildControl__control163.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_cancel.gif"
            __BuildControl__control184 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control185.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control185(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Plain save image, the counterpart of the white one in __BuildControl__control162.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_save.gif"
            __BuildControl__control185 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control186.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control186(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Reset image. No white variant of it appears among these skins.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_reset.gif"
            __BuildControl__control186 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control187.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control187(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Plain delete image, the counterpart of the white one in __BuildControl__control161.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_delete.gif"
            __BuildControl__control187 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control188.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control188(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' The extension is upper case, .GIF, here and in the export-format skins further down.
            ' The literal is used exactly as written, and where file names are case-sensitive the
            ' served file must match it.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_export.GIF"
            __BuildControl__control188 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control189.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control189(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            ' This repeats the path of __BuildControl__control178, so both skins render the same
            ' start image.
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_debut.gif"
            __BuildControl__control189 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control190.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control190(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            ' This repeats the path of __BuildControl__control179.
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_precedent.gif"
            __BuildControl__control190 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control191.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control191(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            ' This repeats the path of __BuildControl__control180.
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_suivant.gif"
            __BuildControl__control191 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control192.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control192(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            ' This repeats the path of __BuildControl__control181, which ends the second identical
            ' run.
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_fin.gif"
            __BuildControl__control192 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control193.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control193(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Page-forward image. It is a different file from the Img_mn_suivant.gif used by
            ' __BuildControl__control180 and __BuildControl__control191.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_page_suivant.gif"
            __BuildControl__control193 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control194.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control194(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Page-back image, paired with the page-forward image of __BuildControl__control193.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_page_precedent.gif"
            __BuildControl__control194 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control195.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control195(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Mail image in the img_master_bo_ group. __BuildControl__control196 uses
            ' img_master_sendmailwhite.gif, a name that drops the bo_ segment.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_mail.gif"
            __BuildControl__control195 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control196.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control196(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Send-mail image in white. It is the only img_master_ file here without the bo_
            ' segment.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_sendmailwhite.gif"
            __BuildControl__control196 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control197.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control197(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Calculator image in the img_master_bo_ group.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_calc.gif"
            __BuildControl__control197 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control198.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control198(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Home image in the img_master_bo_ group.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_home.gif"
            __BuildControl__control198 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control199.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control199(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' The file name segment Aganda is kept as it stands, and it must match the image file
            ' exactly.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_Aganda.gif"
            __BuildControl__control199 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control200.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control200(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Print image in the img_master_bo_ group. __BuildControl__control209 uses a separate
            ' img_mn_print.GIF, so the two print skins show different files.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_print.gif"
            __BuildControl__control200 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control201.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control201(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Theme image in the img_master_bo_ group.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_theme.gif"
            __BuildControl__control201 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control202.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control202(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            ' If a differently typed control reached this method, the exception from the cast
            ' would stop the skin before any property is set. No partial configuration is left
            ' behind.
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Left image, paired with the right image of __BuildControl__control203.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_gauche.gif"
            __BuildControl__control202 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control203.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control203(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Right image, the counterpart of __BuildControl__control202.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_droite.gif"
            __BuildControl__control203 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control204.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control204(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' This is the first of five export-format images: excel, pdf, html, word and text.
            ' Like img_mn_export.GIF in __BuildControl__control188, they all use the upper-case
            ' .GIF extension.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_excel.GIF"
            __BuildControl__control204 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control205.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control205(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' PDF image in the upper-case .GIF set.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_pdf.GIF"
            __BuildControl__control205 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control206.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control206(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' HTML image in the upper-case .GIF set.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_html.GIF"
            __BuildControl__control206 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control207.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control207(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Word image in the upper-case .GIF set.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_word.GIF"
            __BuildControl__control207 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control208.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control208(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Text image, the last of the five export-format skins.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_text.GIF"
            __BuildControl__control208 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control209.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control209(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Print image in the img_mn_ group with an upper-case extension. It is distinct from
            ' img_master_bo_print.gif in __BuildControl__control200.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_print.GIF"
            __BuildControl__control209 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control210.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control210(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' This starts the find navigation group: find_debut, find_gauche, find_droite and
            ' find_fin. These are separate files from the Img_mn_debut, Img_mn_gauche,
            ' Img_mn_droite and Img_mn_fin images used by earlier skins.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_find_debut.gif"
            __BuildControl__control210 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control211.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control211(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Find-left image, the second of the four find navigation skins.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_find_gauche.gif"
            __BuildControl__control211 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control212.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control212(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Find-right image, the third of the four find navigation skins.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_find_droite.gif"
            __BuildControl__control212 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control213.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control213(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Find-end image, which closes the find navigation group.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_find_fin.gif"
            __BuildControl__control213 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control214.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control214(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Unnumbered search image, alongside the numbered ones in __BuildControl__control164
            ' and __BuildControl__control165.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_search.gif"
            __BuildControl__control214 = theControl
        End Function
        
        '''<summary>
        '''Control __BuildControl__control215.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control215(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
            Dim theControl As Global.Anthem.ImageButton
            theControl = CType(ctrl,Global.Anthem.ImageButton)
            ' The callback lock matches every other skin in this class. No skin here sets
            ' EnabledDuringCallBack to True.
            theControl.EnabledDuringCallBack = false
            theControl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Find image, the last skin in the class. Like every other skin here, it sets only
            ' EnabledDuringCallBack, ImageUrlDuringCallBack and ImageUrl, and leaves all other
            ' properties of the button untouched.
            theControl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_find.gif"
            ' The returned reference is the same object that arrived as ctrl, typed back up as
            ' Control to fit the method signature shared by all these skins.
            __BuildControl__control215 = theControl
        End Function
    End Class
End Namespace
