Imports System.Web
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class GREEN_FR
    Inherits Global.System.Web.UI.PageTheme

    ''' <summary>
    ''' Takes the button to style and returns the same instance after setting its callback behaviour
    ''' and its icon. DebuggerNonUserCode makes the debugger treat the method as non-user code, so
    ''' with Just My Code enabled it is stepped over. Every method below follows the same three
    ''' steps and differs only in the icon path.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control161(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        ' The local is typed as Anthem.ImageButton rather than Control so that
        ' EnabledDuringCallBack and ImageUrlDuringCallBack, which Control does not declare, are
        ' bound and checked when the class compiles. It holds Nothing until the cast below assigns
        ' it.
        Dim __ctrl as Anthem.ImageButton
        ' CType throws InvalidCastException when ctrl is not an Anthem.ImageButton, so this setup
        ' only fits that control type. A Nothing argument passes the cast and then fails with
        ' NullReferenceException on the next assignment.
        __ctrl = CType(ctrl,Anthem.ImageButton)
        ' Keeping the button disabled for the whole callback stops a second click from sending the
        ' same request again while the first is still running.
        __ctrl.EnabledDuringCallBack = false
        ' The ~/ prefix is resolved against the application root, not the page's folder, so the
        ' path holds wherever the page lives. This image sits under ~/Images, outside the GREEN_FR
        ' theme folder, so it does not change with the theme. Every button in this file names this
        ' same file, so renaming it means editing every method.
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Setting ImageUrl through the Image type binds to the property as declared on
        ' System.Web.UI.WebControls.Image. If Anthem.ImageButton hides ImageUrl with a member of
        ' its own, that member is bypassed here. Keep the cast when editing, or a different
        ' property may end up being set.
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_deletewhite.gif"
        ' The argument itself is returned rather than a new control, so the caller keeps working
        ' with the object it passed in, now carrying the settings above.
        return __ctrl
    End Function
    ''' <summary>
    ''' Sets the white save icon on the button passed in. Like every method here it is Private, so
    ''' only code inside GREEN_FR can call it, whether in this part or another part of the partial
    ''' class.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control162(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        ' All parts of a partial class share one set of members, so a method added with one of
        ' these names in another GREEN_FR file would clash with the method already declared here.
        Dim __ctrl as Anthem.ImageButton
        ' For a class reference, CType only checks the runtime type and hands back the same
        ' object, so each property set below lands on the caller's own button.
        __ctrl = CType(ctrl,Anthem.ImageButton)
        ' Only the callback state is assigned here. The button's ordinary Enabled value is never
        ' touched in this file, so whatever the page or markup gave it is left as it was.
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The files ending in white are separate images from img_mn_save.gif, img_mn_cancel.gif
        ' and img_mn_delete.gif further down, so each button style keeps its own file.
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_savewhite.gif"
        ' The declared return type is Control, so a caller that needs the ImageButton members
        ' again has to cast the result itself.
        return __ctrl
    End Function
    ''' <summary>
    ''' Sets the white cancel icon. The plain cancel icon, img_mn_cancel.gif, is assigned on its own
    ''' in __BuildControl__control184, so changing one leaves the other as it is.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control163(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Like every icon path in this file, this one sits under
        ' ~/App_Themes/GREEN_FR/Images/ImgCommun. Moving or renaming that folder means editing the
        ' string in each method, because no shared constant holds the prefix.
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_cancelwhite.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control164(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_search1.gif, Img_mn_search2.gif and Img_mn_search.gif in the last method are
        ' three distinct files, so replacing one search icon leaves the other two as they are.
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_search1.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' Sets the second numbered search icon. Its name differs from the one in the method above only
    ''' in the trailing digit, so an edit that drops or swaps the digit points this button at a
    ''' different file.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control165(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_search2.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' The string is used exactly as written, so the stored file in ImgCommun has to match
    ''' img_mn_sqlserach.gif letter for letter for the URL to resolve.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control166(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_sqlserach.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' Sets the refresh icon from the same sql-prefixed pair as the method above. The two files are
    ''' independent, so replacing one does not affect the other button.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control167(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_sqlrefresh.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' img_mn_advancedsetting.gif is named only in this method, so renaming that file means editing
    ''' this one string.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control168(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_advancedsetting.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' The accepted, closed and opened icons in this and the next two methods are each named in
    ''' only one method of this file.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control169(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_accepted.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control170(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_closed.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control171(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_opened.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' img_mn_validateform.gif is named only here. It sits in the same ImgCommun folder as the
    ''' other action icons, so it moves with them if that folder changes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control172(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_validateform.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' This is the first of the img_master_ icons. They use a different prefix from img_mn_ but
    ''' live in the same ImgCommun folder, so a folder change has to touch both groups.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control173(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_documents.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' PrevPage has capital letters inside the name. A rename on a host that matches case has to
    ''' keep them, or the URL no longer finds the file.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control174(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_PrevPage.gif is a different file from Img_mn_precedent.gif and
        ' Img_mn_page_precedent.gif used further down, so these buttons do not share an icon.
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_PrevPage.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' Sets an img_master_bo_ icon. Like the others in that group it uses the lowercase .gif
    ''' extension, unlike the export icons further down.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control175(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_event.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control176(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_outlook.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control177(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_tel.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' The four icons set by __BuildControl__control178 through __BuildControl__control181 (debut,
    ''' precedent, suivant, fin) appear again in the same order in this method and the next three.
    ''' Keeping the two sets matching means editing both sets.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control178(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The same icon path is set again in __BuildControl__control189. The two methods are
        ' independent, so changing the path here leaves the other button unchanged.
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_debut.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control179(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The same icon path is set again in __BuildControl__control191. Edit both if the two
        ' buttons should keep matching icons.
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_precedent.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control180(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_suivant.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control181(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_fin.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' Sets the icon for new. new, edit and reset in the next methods have no white variant in this
    ''' file, while save, cancel and delete do.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control182(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_new.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' img_mn_edit.gif is named only here, so replacing that file changes this one button among
    ''' those configured in this file.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control183(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_edit.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control184(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_cancel.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control185(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_save.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' Sets the icon for reset, which has no white counterpart in this file. Adding a white style
    ''' for reset would need a new file name and a new method.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control186(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_reset.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' img_mn_delete.gif is the plain version. The white version in __BuildControl__control161 is a
    ''' separate file, so the two buttons can be restyled independently.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control187(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_delete.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control188(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' This path ends in uppercase .GIF while most others use .gif. The string has to match the
        ' stored file name wherever paths are resolved case-sensitively.
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_export.GIF"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control189(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same path as in __BuildControl__control178. Edit both if this pair of buttons should
        ' keep the same icon.
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_debut.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control190(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same path as in __BuildControl__control179. Edit both if this pair of buttons should
        ' keep the same icon.
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_precedent.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control191(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same path as in __BuildControl__control180. Edit both if this pair of buttons should
        ' keep the same icon.
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_suivant.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control192(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same path as in __BuildControl__control181. Edit both if this pair of buttons should
        ' keep the same icon.
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_fin.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control193(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_page_suivant.gif is a separate file from Img_mn_suivant.gif used above, so
        ' changing one does not change the other.
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_page_suivant.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' Sets the previous-page icon, the partner of Img_mn_page_suivant.gif in the method above.
    ''' Only these two page_ icons are named in this file, with no page-level first or last icon
    ''' beside them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control194(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_page_precedent.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' img_master_bo_mail.gif and img_master_sendmailwhite.gif in the next method are separate
    ''' files, so the two mail buttons keep their own icons.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control195(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_mail.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' Among the img_master_ icons, this is the only one with the white suffix and without the bo_
    ''' part. A search for img_master_bo_ will not find it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control196(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_sendmailwhite.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control197(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_calc.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control198(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_home.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' The capital A inside Aganda belongs to the file name. It has to match the stored file
    ''' wherever paths are resolved case-sensitively.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control199(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_Aganda.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' img_master_bo_print.gif is a different file from img_mn_print.GIF in
    ''' __BuildControl__control209. The prefix and the extension case both differ, so the two print
    ''' buttons do not share an icon.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control200(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_print.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' img_master_bo_theme.gif is a fixed path inside the GREEN_FR folder. A copy of this class for
    ''' another theme would need its own path here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control201(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_theme.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' Img_mn_gauche.gif and Img_mn_droite.gif in the next method are each set by only one method.
    ''' The debut, precedent, suivant and fin icons, by contrast, are each set twice.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control202(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_gauche.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control203(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_droite.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control204(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The export icons in this and the next four methods all use the uppercase .GIF extension,
        ' like img_mn_export.GIF. Files added alongside them must match that case where the host
        ' resolves names case-sensitively.
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_excel.GIF"
        return __ctrl
    End Function
    ''' <summary>
    ''' The .GIF extension is uppercase here as well. A replacement file saved with a lowercase
    ''' extension would not match this string on a case-sensitive host.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control205(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_pdf.GIF"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control206(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_html.GIF"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control207(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_word.GIF"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control208(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_text.GIF"
        return __ctrl
    End Function
    ''' <summary>
    ''' Sets the second icon that ends in .GIF and carries a print name. It does not replace
    ''' img_master_bo_print.gif, which __BuildControl__control200 keeps setting on its own button.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control209(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_print.GIF"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control210(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The Img_mn_find_ files are separate from Img_mn_debut.gif, Img_mn_gauche.gif,
        ' Img_mn_droite.gif and Img_mn_fin.gif above, so these four buttons have their own icon
        ' set.
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_find_debut.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' The find_ icons follow the same debut, gauche, droite, fin order as the methods that set
    ''' them, one file per method through __BuildControl__control213.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control211(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_find_gauche.gif"
        return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control212(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_find_droite.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' Img_mn_find_fin.gif closes the find_ set. Each of the four find_ files is named once, so
    ''' renaming one touches only its own method.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control213(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_find_fin.gif"
        return __ctrl
    End Function
    ''' <summary>
    ''' Sets the unnumbered search icon, the third search file after Img_mn_search1.gif and
    ''' Img_mn_search2.gif. It is the last setup method in this file.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control214(ByVal ctrl as System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl as Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = false
        ' The wait image path here is identical to the one in every other method. A change meant
        ' for this button alone must edit only this line.
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Like the other paths, this one is set through the Image type. The cast and the fixed
        ' folder prefix have to stay if the icon is swapped.
        CType(__ctrl, Global.System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_search.gif"
        return __ctrl
    End Function

End Class
End Namespace
