' Assigns a fixed image URL to ImageButton controls for the BLUE_FR theme, one function per image.
' Each function casts the incoming Control to ImageButton, sets only ImageUrl to an
' application-relative path, and returns the same instance, so every other property stays as the
' caller left it. The functions share no state and can run in any order. Most paths point into the
' theme's ImgCommun folder, a few into ImgModule or ImgLogin, and two into the application-wide
' Images folder.
Imports Microsoft.VisualBasic
Imports System
Imports System.Web
Imports System.Web.Caching
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl
Imports System.Web.UI.HtmlControls
Namespace ASP
Partial Public Class BLUE_FR
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' The DebuggerNonUserCode attribute lets the debugger step over this function by default. Like
    ''' every function below, it throws InvalidCastException when the control is neither an
    ''' ImageButton nor derived from one.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control58(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' The ~/ prefix makes the path relative to the application root, which the control
        ' resolves when it renders, so the same string works from pages in any folder depth.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_Aganda.gif"

        ' Returning the received object rather than a new one keeps every property the page set
        ' before this call.
        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control59(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' Only ImageUrl changes; AlternateText, CommandName and size stay as declared on the page,
        ' so one image can serve buttons with different commands.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_print.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control60(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' The paths embed the theme folder name BLUE_FR, so copying this theme under another
        ' folder name means editing each path in this file.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_theme.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control61(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' control61 and control62 differ only in the file name they point to; both live in
        ' ImgCommun.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_gauche.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control62(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_droite.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control63(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' The upper-case .GIF extension is used as written, so the stored file name must match it
        ' wherever names are compared case-sensitively.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_excel.GIF"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control64(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' control63 to control67 share the img_mn_ prefix and the .GIF extension and differ only
        ' in the middle of the file name.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_pdf.GIF"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control65(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_html.GIF"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control66(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_word.GIF"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control67(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' A missing file is not detected here; the button simply renders with a broken image
        ' reference.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_text.GIF"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control68(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' control68 and control59 both contain print in their file names but point to different
        ' files in the same folder.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_print.GIF"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control69(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' control69 to control72 form a set of four images sharing the Img_mn_find_ prefix; each
        ' file must exist separately in ImgCommun.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_find_debut.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control70(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_find_gauche.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control71(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_find_droite.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control72(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_find_fin.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control73(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' control73 and control74 point to two different files, Img_mn_search.gif and
        ' img_mn_find.gif, and one cannot stand in for the other.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_search.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control74(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_find.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control75(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' Mixed-case file names such as img_mn_SendData.gif are kept exactly as on disk.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_SendData.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control76(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' control76 and control77 each set one fixed image and read no control state, so switching
        ' a button between the two images at run time has to set ImageUrl directly.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/ToggleUp.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control77(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/ToggleDown.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control78(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' The file name is spelled as written here and must match the file on disk.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_desabled.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control79(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' control78 to control80 carry names without the mn_ part but still point into ImgCommun.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_update.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control80(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_visu.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control81(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' This validate image and the one in control88 are separate files; changing one does not
        ' change the other.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_validatewhite.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control82(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' control82 to control87 are the only functions that point into the ImgModule folder, and
        ' each uses the img_master_ prefix.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgModule/img_master_administration.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control83(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgModule/img_master_parameters.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control84(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgModule/img_master_projects.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control85(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgModule/img_master_callcenter.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control86(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' Replacing one of these images means replacing the file at this path or editing this
        ' string; nothing else in this file refers to it.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgModule/img_master_editions.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control87(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgModule/img_master_interfaces.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control88(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' This path is back in ImgCommun after the run of ImgModule paths.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_validate.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control89(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' control89 and control90 point to two distinct form images with the same Img_mn_ prefix.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_firstform.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control90(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_currentform.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control91(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_duplicate.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control92(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' control92 to control96 and control98 share the _grid suffix; control101 points to
        ' img_mn_edit.gif, a different file from the one here.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_edit_grid.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control93(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_delete_grid.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control94(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_save_grid.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control95(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_sendmail_grid.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control96(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_Form_grid.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control97(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' The only path into the ImgLogin folder.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgLogin/img_mn_disconnect.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control98(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' The file name is used exactly as spelled, so the file on disk must carry the same name.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_serach_grid.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control99(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' control99 and control100 point to two images with the same Img_mn_ prefix, one file
        ' each.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_haut.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control100(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_bas.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control101(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_edit.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control102(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' control102 and control103 point to the root Images folder outside App_Themes, so their
        ' images stay the same whichever folder this theme sits in.
        __ctrl.ImageUrl = "~/Images/Img_MsgConfirmation.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control103(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/Images/Img_MsgAlert.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control104(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' control104 to control107 share the transparent suffix and differ only in the word before
        ' it.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_validateformtransparent.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control105(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_canceltransparent.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control106(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_savetransparent.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control107(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' As everywhere in this file, a control passed here that is not an ImageButton makes the
        ' cast throw before any property is set.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_exporttransparent.gif"

        Return __ctrl

    End Function

End Class
End Namespace
