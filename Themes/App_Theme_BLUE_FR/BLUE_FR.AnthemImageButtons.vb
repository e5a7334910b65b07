' Configures Anthem image buttons for the BLUE_FR page theme. Each private function takes a
' control, casts it to Anthem.ImageButton, turns off EnabledDuringCallBack and sets a callback
' image from ~/Images and a normal image from ~/App_Themes/BLUE_FR/Images/ImgCommun. It then
' returns the same instance. Every function has the Control-in, Control-out shape of
' System.Web.UI.ControlSkinDelegate used by PageTheme skins. The functions share no state and
' never call each other, so they can run in any order and any number of times. Several functions
' set identical paths, so changing one image may need the same edit elsewhere.
Namespace ASP
Partial Public Class BLUE_FR
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger treat this function, and every other one carrying the
    ''' attribute, as non-user code. With Just My Code enabled, stepping passes over it and
    ''' breakpoints set inside may not be hit.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control161(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' CType is a checked conversion. A control that is not an Anthem.ImageButton or a subtype
        ' throws InvalidCastException before any property is touched. A Nothing argument converts
        ' to Nothing, so the next line would then raise NullReferenceException.
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        ' Every function in this class writes False here. A skin that should keep its button
        ' usable during a callback needs its own value on this line.
        button.EnabledDuringCallBack = False
        ' The callback image sits under the application-root ~/Images folder rather than the theme
        ' folder, so every skin here points at one shared file. The "~/" prefix is resolved
        ' against the application root when the URL is rendered.
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Assigning through WebControls.Image binds the call to the ImageUrl property as declared
        ' on Image. The theme folder name is written into the string rather than derived from the
        ' active theme, so copying these skins to another theme means editing every path.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_deletewhite.gif"
        ' The object returned is the instance that came in, changed in place; no new control is
        ' created.
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control162(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Differs from control185's path only by the "white" suffix before the extension. The two
        ' skins are edited independently, and neither reads the other.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_savewhite.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control163(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Differs from control184's path only by the "white" suffix. control161 and control187
        ' form the same kind of pair.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_cancelwhite.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control164(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Of the three search-named images, this one and control165's carry numeric suffixes and
        ' control214's uses the bare name. Each must be changed separately.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_search1.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control165(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Differs from control164 only in the digit before the extension. Swapping the two strings
        ' swaps which skin shows which image and changes nothing else.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_search2.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control166(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The file name is sent exactly as spelled here, so the image on disk must carry this same
        ' spelling or the browser gets a broken image reference.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_sqlserach.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control167(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Shares the sql prefix with control166 but has no other link to it; each function builds
        ' its skin on its own.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_sqlrefresh.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control168(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Nothing in the body depends on this path, so changing it affects only the rendered URL
        ' of buttons this skin is applied to.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_advancedsetting.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control169(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' These three assignments are the only changes made. Other button properties keep whatever
        ' value they already had.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_accepted.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control170(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' control170 and control171 differ only in this file name, so either skin can be derived
        ' from the other by editing this one string.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_closed.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control171(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Apart from this path the body matches control170's line for line, including returning
        ' the received instance.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_opened.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control172(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Because the cast on the first line runs before any assignment, a control of the wrong
        ' type fails without being left half-configured.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_validateform.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control173(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' First of the img_master_bo_ paths. Those images sit in the same ImgCommun folder as the
        ' img_mn_ ones, so no separate folder is involved.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_documents.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control174(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' PrevPage is its own file, distinct from the Img_mn_precedent image of control179 and
        ' control190 and from Img_mn_page_precedent of control194.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_PrevPage.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control175(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Part of the master_bo group along with documents, tel, mail, calc, home, Aganda, print
        ' and theme. Each member sets its own file and shares only the callback settings.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_event.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control176(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Only the file name changes from control175; the callback image and the
        ' disabled-during-callback value are repeated verbatim.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_outlook.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control177(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' No existence check is made on the path, so a missing file shows up only as a failed
        ' image request in the browser.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_tel.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control178(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Sets the same path as control189. The two functions produce identical results, yet
        ' editing one does not update the other.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_debut.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control179(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same path as control190. The debut, precedent, suivant, fin sequence appears twice, at
        ' control178 to control181 and at control189 to control192.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_precedent.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control180(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same path as control191. Unlike control193, which uses Img_mn_page_suivant, this file
        ' has no page_ infix.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_suivant.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control181(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same path as control192; ends the first of the two identical four-image sequences.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_fin.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control182(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Uses a lower-case img_mn prefix while the sequence images above use Img_mn. Both
        ' spellings appear throughout, so copy the exact casing when adding a path.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_new.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control183(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The callback settings are the same literal values as in every other function, so
        ' changing the shared callback image means editing each function.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_edit.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control184(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Plain counterpart of control163's cancelwhite image, in the same ImgCommun folder.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_cancel.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control185(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Plain counterpart of control162. If both skins ran on one button, the later call's path
        ' would remain, since each simply overwrites ImageUrl.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_save.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control186(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Reset has no white-suffixed counterpart here, unlike save, cancel and delete.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_reset.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control187(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Plain counterpart of control161's deletewhite image.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_delete.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control188(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Upper-case .GIF extension, shared with control204 to control209. The string is sent as
        ' written, so on a case-sensitive store it must match the file's real extension.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_export.GIF"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control189(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Repeats control178's path; the second sequence from control189 to control192 matches the
        ' first entry for entry.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_debut.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control190(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Repeats control179's path.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_precedent.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control191(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Repeats control180's path.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_suivant.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control192(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Repeats control181's path and ends the second sequence.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_fin.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control193(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The page_ variant of the suivant image, a different file from the one used by control180
        ' and control191.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_page_suivant.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control194(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The page_ variant of the precedent image. control193 and control194 come in
        ' suivant-then-precedent order, the reverse of the earlier sequences.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_page_precedent.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control195(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Belongs to the master_bo group. control196's image uses an img_master_ prefix without
        ' bo_.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_mail.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control196(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The only path with img_master_ but no bo_ infix. It is also the only white-suffixed
        ' image outside the img_mn_ names.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_sendmailwhite.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control197(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Every master_bo function has the same body, so a new one can be made by copying any of
        ' them and changing only this string.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_calc.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control198(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Nothing here links the button to any action; the function only sets image-related
        ' properties.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_home.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control199(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The file name, including its capital A, is used exactly as written.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_Aganda.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control200(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The master_bo print image, a different file from control209's img_mn_print.GIF.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_print.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control201(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Like every normal image in this class it comes from the BLUE_FR folder, while the
        ' callback image does not.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_theme.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control202(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Forms a gauche/droite pair with control203. A matching find_ pair sits at control211 and
        ' control212.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_gauche.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control203(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Counterpart of control202, differing only in this file name.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_droite.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control204(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Starts the run of upper-case .GIF export-format images that continues through
        ' control209.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_excel.GIF"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control205(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same upper-case extension rule as control204.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_pdf.GIF"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control206(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same body shape as the neighbouring .GIF skins; only the format word in the name
        ' differs.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_html.GIF"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control207(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Part of the same .GIF run; each format image is its own skin.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_word.GIF"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control208(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Part of the same .GIF run, with text as the format word.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_text.GIF"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control209(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Ends the .GIF run; separate from control200's print image.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_print.GIF"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control210(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The find_ variants of debut, gauche, droite and fin run from here to control213. They
        ' are separate files from the unprefixed versions.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_find_debut.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control211(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' find_ counterpart of control202's gauche image.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_find_gauche.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control212(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' find_ counterpart of control203's droite image.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_find_droite.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control213(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' find_ counterpart of the Img_mn_fin image used by control181 and control192.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_find_fin.gif"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control214(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim button As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The bare search image, the unsuffixed sibling of control164's and control165's, and the
        ' last skin builder in the class.
        CType(button, System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_search.gif"
        Return button
    End Function

End Class
End Namespace
