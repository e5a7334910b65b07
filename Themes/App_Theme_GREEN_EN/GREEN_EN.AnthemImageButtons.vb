' Sets up image buttons for the GREEN_EN page theme. Each function takes one control, casts it to
' Anthem.ImageButton and disables it while an Anthem callback runs. It shows a shared wait image
' for the length of the callback and sets the theme's own normal-state image. Every function
' matches the System.Web.UI.ControlSkinDelegate signature and returns the same instance it was
' given. They keep no state and read nothing another function sets, so their order does not
' matter. Their only difference is the ImageUrl path, and several pairs set exactly the same
' values.
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Class GREEN_EN

    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' Steps shared by every function below. CType to Anthem.ImageButton raises
    ''' InvalidCastException for any control that is neither that type nor a subclass, before any
    ''' property is touched. A Nothing ctrl passes the cast, then fails with NullReferenceException
    ''' on the first assignment. DebuggerNonUserCode makes the debugger step over the body. Normal
    ''' image here is img_mn_deletewhite.gif, the white counterpart of img_mn_delete.gif set in
    ''' __BuildControl__control187.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control161(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        ' With EnabledDuringCallBack at False, the button is disabled while an Anthem callback is
        ' in progress, so it cannot be clicked again until that callback finishes.
        button.EnabledDuringCallBack = False
        ' Every function in this class points at the same ~/Images/waite.gif. That file sits under
        ' the application's root Images folder, not under App_Themes/GREEN_EN. Renaming or moving
        ' the theme folder leaves the wait image alone, but moving that one file affects all 54
        ' buttons.
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The assignment goes through System.Web.UI.WebControls.Image, so it sets the ImageUrl
        ' declared on that type even if Anthem.ImageButton declares a member with the same name.
        ' The leading ~ is resolved against the application root when the URL is rendered.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_deletewhite.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Same three settings as the previous function. The normal image is img_mn_savewhite.gif, the
    ''' white counterpart of img_mn_save.gif in __BuildControl__control185.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control162(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_savewhite.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_cancelwhite.gif, the white counterpart of img_mn_cancel.gif in
    ''' __BuildControl__control184. Disabling and the wait image match all the other functions.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control163(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_cancelwhite.gif"
        result = button
        Return result
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control164(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Paths in this class mix Img_ and img_ prefixes and .gif and .GIF extensions. Keep the
        ' exact casing when editing, because a case-sensitive file system treats differently cased
        ' names as different files.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_search1.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is Img_mn_search2.gif. Apart from that path, this is identical to the function
    ''' above.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control165(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_search2.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_sqlserach.gif, spelled exactly as the file name appears here.
    ''' Correcting the spelling in this string alone would point the button at a different file.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control166(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_sqlserach.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_sqlrefresh.gif. Callback handling is the same as in every other
    ''' function here.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control167(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_sqlrefresh.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_advancedsetting.gif. The button is disabled, with the wait image
    ''' shown, for the duration of each callback.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control168(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_advancedsetting.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_accepted.gif. Returns the same button instance it received, after the
    ''' three settings.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control169(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_accepted.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_closed.gif. It pairs with img_mn_opened.gif in the next function, and
    ''' the two differ only in this path.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control170(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_closed.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_opened.gif, the counterpart of img_mn_closed.gif above.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control171(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_opened.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_validateform.gif. The cast, the disabling and the wait image follow
    ''' the shared pattern.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control172(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_validateform.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_master_bo_documents.gif. It is the first of several img_master_ files in
    ''' this class; the others are event, outlook, tel, mail, calc, home, Aganda, print and theme,
    ''' plus img_master_sendmailwhite.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control173(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_documents.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_PrevPage.gif. It has an uppercase P inside the name, which must be
    ''' kept as written.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control174(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_PrevPage.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_master_bo_event.gif. Only the ImageUrl differs from its neighbours.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control175(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_event.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_master_bo_outlook.gif. Same callback settings as every other function.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control176(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_outlook.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_master_bo_tel.gif. Returns the configured button unchanged in identity.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control177(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_tel.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is Img_mn_debut.gif. __BuildControl__control189 sets exactly the same three
    ''' values, so changing this image for one means changing it in both.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control178(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_debut.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is Img_mn_precedent.gif. It duplicates __BuildControl__control190, and the two
    ''' must be edited together to stay identical.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control179(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_precedent.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is Img_mn_suivant.gif. It duplicates __BuildControl__control191 value for
    ''' value.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control180(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_suivant.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is Img_mn_fin.gif. It duplicates __BuildControl__control192, closing the first
    ''' of the two identical four-function groups.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control181(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_fin.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_new.gif. It is the first of a run of img_mn_ files (new, edit,
    ''' cancel, save, reset, delete, export) in consecutive functions.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control182(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_new.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_edit.gif. The shared callback settings apply unchanged.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control183(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_edit.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_cancel.gif, the non-white counterpart of img_mn_cancelwhite.gif in
    ''' __BuildControl__control163.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control184(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_cancel.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_save.gif, the non-white counterpart of img_mn_savewhite.gif in
    ''' __BuildControl__control162.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control185(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_save.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_reset.gif. Only the path distinguishes this function.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control186(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_reset.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_delete.gif, the non-white counterpart of img_mn_deletewhite.gif in
    ''' __BuildControl__control161.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control187(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_delete.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_export.GIF, with an uppercase extension like the group in
    ''' __BuildControl__control204 to 209.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control188(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_export.GIF"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Second copy of the Img_mn_debut.gif settings, identical to __BuildControl__control178.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control189(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_debut.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Second copy of the Img_mn_precedent.gif settings, identical to __BuildControl__control179.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control190(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_precedent.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Second copy of the Img_mn_suivant.gif settings, identical to __BuildControl__control180.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control191(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_suivant.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Second copy of the Img_mn_fin.gif settings, identical to __BuildControl__control181.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control192(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_fin.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is Img_mn_page_suivant.gif. It pairs with Img_mn_page_precedent.gif in the next
    ''' function.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control193(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_page_suivant.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is Img_mn_page_precedent.gif, the counterpart of the function above. Callback
    ''' settings are the same.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control194(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_page_precedent.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_master_bo_mail.gif. The wait image and disabling are the same as
    ''' everywhere else in the class.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control195(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_mail.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_master_sendmailwhite.gif. Its name has no bo_ segment, unlike the other
    ''' img_master_ files.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control196(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_sendmailwhite.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_master_bo_calc.gif. Only this path differs.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control197(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_calc.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_master_bo_home.gif. The same button instance is returned after
    ''' configuration.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control198(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_home.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_master_bo_Aganda.gif, spelled and cased exactly as the file name here.
    ''' Changing the string alone would point at a different file.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control199(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_Aganda.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_master_bo_print.gif. It is a different file from img_mn_print.GIF set in
    ''' __BuildControl__control209.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control200(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_print.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_master_bo_theme.gif, the last of the img_master_bo_ group.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control201(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_theme.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is Img_mn_gauche.gif. It pairs with Img_mn_droite.gif in the next function.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control202(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_gauche.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is Img_mn_droite.gif, the counterpart of the function above.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control203(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_droite.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_excel.GIF. It starts a run of six functions whose paths all end in
    ''' uppercase .GIF (excel, pdf, html, word, text, print).
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control204(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_excel.GIF"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_pdf.GIF. Same callback settings as the rest of the run.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control205(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_pdf.GIF"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_html.GIF. Only the file name differs from its neighbours.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control206(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_html.GIF"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_word.GIF. The cast fails on any control that is not an
    ''' Anthem.ImageButton.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control207(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_word.GIF"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_text.GIF. Returns the same button instance.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control208(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_text.GIF"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is img_mn_print.GIF, which ends the uppercase-extension run.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control209(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_print.GIF"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is Img_mn_find_debut.gif. It is the first of four Img_mn_find_ files (debut,
    ''' gauche, droite, fin) in consecutive functions.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control210(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_find_debut.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is Img_mn_find_gauche.gif. Callback handling is the same as in all other
    ''' functions.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control211(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_find_gauche.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is Img_mn_find_droite.gif. Only the path distinguishes this function.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control212(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_find_droite.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is Img_mn_find_fin.gif, the last of the Img_mn_find_ group.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control213(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_find_fin.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Normal image is Img_mn_search.gif. It is the third search file, alongside Img_mn_search1.gif
    ''' and Img_mn_search2.gif in __BuildControl__control164 and 165.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control214(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim result As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Like every ImageUrl above, this path sits under ~/App_Themes/GREEN_EN. Renaming the
        ' theme folder would require updating all 54 of these strings, but not the wait image.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_search.gif"
        result = button
        Return result
    End Function

End Class
End Namespace
