Namespace ASP
Partial Public Class CREME_FR
    Inherits Global.System.Web.UI.PageTheme

    '''<summary>
    '''__BuildControl__control161 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control161(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                ' Configures Anthem image buttons for this theme. Each function takes a control,
                ' casts it to Global.Anthem.ImageButton and sets it not to be enabled during an
                ' Anthem callback. It gives the button ~/Images/waite.gif as its callback image
                ' and points its normal ImageUrl at one GIF under
                ' ~/App_Themes/CREME_FR/Images/ImgCommun, then returns the same instance. The
                ' functions share no fields and never call one another, so they can run in any
                ' order and any number of times; a repeat call rewrites the same three values.
                ' They differ only in the ImageUrl string, and some use the same file (control178
                ' and control189 both use Img_mn_debut.gif), so changing one icon can mean editing
                ' several functions.
                Dim __ctrl As Global.Anthem.ImageButton
                ' CType raises InvalidCastException when ctrl is neither an Anthem.ImageButton nor
                ' derived from one, so no property is touched on a control of the wrong type. When
                ' ctrl is Nothing the cast yields Nothing, and the first assignment below fails
                ' with NullReferenceException instead.
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                ' False stops the button from staying enabled while an Anthem callback is running.
                ' Together with the next line, the user sees a wait image in place of a button
                ' that can be clicked again.
                __ctrl.EnabledDuringCallBack = false
                        ' The wait image lives under ~/Images, outside the theme folder, so it is
                        ' the same file whichever theme is active. Only the ImageUrl on the next
                        ' line is specific to this theme.
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The cast to System.Web.UI.WebControls.Image resolves ImageUrl against the Image type.
        ' The leading "~" is turned into the application root by ASP.NET when the URL is rendered,
        ' so the path survives a move to another virtual directory.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_deletewhite.gif"
        ' The object handed back is the one passed in, now changed; no new control is created, so
        ' the caller's reference and this return value are the same instance.
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control162 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control162(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                ' The same type guard as control161: a mismatched control throws here, before any
                ' of the three assignments, so a failed call leaves the control unchanged.
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                ' None of the three assignments reads another, so their order among themselves
                ' does not change the result; only the cast must come first.
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_savewhite.gif and img_mn_save.gif (control185) are separate files, so restyling
        ' the save icon in this theme means editing both functions.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_savewhite.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control163 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control163(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                ' Casting again here, rather than trusting the parameter type, is what gives
                ' access to the Anthem-only callback properties on the following lines.
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_cancelwhite.gif pairs with img_mn_cancel.gif in control184 in the same way as the
        ' save and delete icons pair across functions.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_cancelwhite.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control164 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control164(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                ' A control whose runtime type derives from Anthem.ImageButton also passes this
                ' cast and receives the same settings.
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_search1.gif, Img_mn_search2.gif (control165) and Img_mn_search.gif (control214)
        ' are three distinct files differing only in the suffix, so check the exact name before
        ' swapping one.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_search1.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control165 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control165(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                ' The callback flag and wait image are identical in every function of this class;
                ' changing the wait behaviour for the theme means editing each one.
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_search2.gif starts with a capital I, like Img_mn_search1.gif in control164, while
        ' most other icons here start with lower-case img.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_search2.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control166 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control166(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        ' The wait path is application-relative and carries no theme name, so it
                        ' does not follow the switch to another theme as the ImageUrl below does.
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_sqlserach.gif must match the file under ImgCommun character for character;
        ' otherwise the button renders with a missing image and no error is raised here.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_sqlserach.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control167 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control167(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_sqlrefresh.gif is the only difference from control166; both buttons share the
        ' same callback settings.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_sqlrefresh.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control168 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control168(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                ' InvalidCastException from this line propagates to whoever called the function,
                ' since nothing here catches it.
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_advancedsetting.gif is the only file with this name in the class; no other
        ' function points at it.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_advancedsetting.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control169 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control169(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                ' Because the value is assigned rather than toggled, calling the function on a
                ' button already configured leaves it False, not flipped.
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_accepted.gif is used only here.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_accepted.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control170 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control170(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_closed.gif here and img_mn_opened.gif in control171 are separate images, one per
        ' function.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_closed.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control171 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control171(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_opened.gif; this is the counterpart file to img_mn_closed.gif in control170.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_opened.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control172 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control172(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_validateform.gif is referenced only by this function.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_validateform.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control173 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control173(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                ' The master_bo group of icons (documents, event, outlook, tel, mail, calc, home,
                ' Aganda, print, theme) gets the same callback settings as the mn group.
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_documents.gif starts the master_bo prefix group; control175 to control177
        ' and control195 to control201 use the same prefix.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_documents.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control174 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control174(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_PrevPage.gif is a different file from Img_mn_page_precedent.gif in control194,
        ' despite the similar role suggested by the names.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_PrevPage.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control175 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control175(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_event.gif.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_event.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control176 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control176(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_outlook.gif.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_outlook.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control177 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control177(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_tel.gif.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_tel.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control178 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control178(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        ' Every function's wait image is the same file, so swapping
                        ' ~/Images/waite.gif on disk changes the callback look of all these
                        ' buttons at once without code edits.
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_debut.gif is also set by control189, so the two functions produce identical
        ' buttons; keep them in step when changing either.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_debut.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control179 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control179(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_precedent.gif is also used by control190.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_precedent.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control180 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control180(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_suivant.gif is also used by control191.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_suivant.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control181 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control181(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_fin.gif is also used by control192; these four functions, control178 to
        ' control181, mirror control189 to control192 one for one.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_fin.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control182 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control182(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_new.gif.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_new.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control183 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control183(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_edit.gif.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_edit.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control184 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control184(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_cancel.gif is the plain counterpart of img_mn_cancelwhite.gif in control163.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_cancel.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control185 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control185(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_save.gif is the plain counterpart of img_mn_savewhite.gif in control162.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_save.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control186 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control186(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_reset.gif.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_reset.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control187 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control187(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_delete.gif is the plain counterpart of img_mn_deletewhite.gif in control161.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_delete.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control188 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control188(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_export.GIF carries an upper-case extension, as do the excel, pdf, html, word,
        ' text and print icons in control204 to control209; the string is used exactly as written.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_export.GIF"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control189 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control189(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                ' From here to control192 the callback settings and the images repeat those of
                ' control178 to control181.
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same file as control178; the two functions are interchangeable in effect.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_debut.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control190 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control190(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same file as control179.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_precedent.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control191 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control191(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same file as control180.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_suivant.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control192 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control192(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same file as control181.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_fin.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control193 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control193(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_page_suivant.gif is a different file from Img_mn_suivant.gif (control180 and
        ' control191).
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_page_suivant.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control194 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control194(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_page_precedent.gif is a different file from Img_mn_precedent.gif and from
        ' img_mn_PrevPage.gif.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_page_precedent.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control195 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control195(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_mail.gif.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_mail.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control196 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control196(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_sendmailwhite.gif has the master prefix without bo, unlike the neighbouring
        ' master_bo icons.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_sendmailwhite.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control197 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control197(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_calc.gif.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_calc.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control198 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control198(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_home.gif.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_home.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control199 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control199(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_Aganda.gif has an upper-case A inside the name; the path must match the
        ' file exactly.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_Aganda.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control200 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control200(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_print.gif and img_mn_print.GIF (control209) are separate files.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_print.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control201 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control201(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_master_bo_theme.gif ends the master_bo group.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_theme.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control202 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control202(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_gauche.gif and Img_mn_find_gauche.gif (control211) are separate files.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_gauche.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control203 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control203(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_droite.gif and Img_mn_find_droite.gif (control212) are separate files.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_droite.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control204 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control204(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_excel.GIF, with an upper-case extension like control188.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_excel.GIF"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control205 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control205(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_pdf.GIF.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_pdf.GIF"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control206 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control206(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_html.GIF.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_html.GIF"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control207 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control207(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_word.GIF.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_word.GIF"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control208 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control208(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_text.GIF.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_text.GIF"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control209 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control209(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_print.GIF is distinct from img_master_bo_print.gif used by control200.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_print.GIF"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control210 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control210(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_find_debut.gif opens the find group (debut, gauche, droite, fin) in control210 to
        ' control213, separate from the plain Img_mn_debut.gif files.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_find_debut.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control211 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control211(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_find_gauche.gif.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_find_gauche.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control212 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control212(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_find_droite.gif.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_find_droite.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control213 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control213(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_find_fin.gif.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_find_fin.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control214 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control214(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_search.gif is the unsuffixed member of the search1 and search2 set in control164
        ' and control165.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_search.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control215 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control215(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control
                Dim __ctrl As Global.Anthem.ImageButton
                __ctrl = CType(ctrl,Global.Anthem.ImageButton)
                __ctrl.EnabledDuringCallBack = false
                        ' The same wait image as in all the other functions, so this last function
                        ' also shows ~/Images/waite.gif while a callback runs.
                        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_find.gif is lower-case img, while the Img_mn_find_ files in control210 to
        ' control213 start with a capital I.
        CType(__ctrl,Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_find.gif"
        Return __ctrl
    End Function

End Class
End Namespace
