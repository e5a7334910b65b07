' Supplies fixed appearance settings for the GREEN_EN page theme through a set of private
' builders, each of which receives an object that already exists and assigns constant values to
' it. The ImageButton builders cast their argument, set only ImageUrl and return the same
' instance. The GridView and Menu builders first set their own properties and then pass each style
' object the control owns to a small Sub, which changes it in place. None of the builders keeps
' state or depends on another having run, except that the grid and menu builders call their own
' style Subs. Every value is a literal, so changing the look means editing these strings, colours
' and units directly.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class GREEN_EN
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' Sets only the image of an ImageButton; command names, click handlers and alternate text stay
    ''' with the page that declares the button. CType throws InvalidCastException if ctrl is another
    ''' kind of control, and a Nothing argument passes the cast but fails with
    ''' NullReferenceException at the ImageUrl assignment. The DebuggerNonUserCode attribute makes
    ''' the debugger treat the method as non-user code, so with Just My Code on, stepping passes
    ''' over it. The argument comes back unchanged in identity, so the caller keeps its own
    ''' instance.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control59(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' The leading "~" is resolved against the application root when the URL is rendered. The
        ' GREEN_EN folder name is spelled out in full in this path and in the others, so renaming
        ' or copying the theme folder means changing every one of these strings.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_print.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Follows the same cast, assign and return steps as the builder above; only the file under
    ''' ImgCommun differs, so each image can be swapped by editing one string without touching the
    ''' others.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control60(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_theme.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control61(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' The path is used exactly as written, including the mixed case of the file name, so a
        ' renamed image file must match this spelling wherever the server compares names with
        ' case.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_gauche.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control62(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_droite.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' This builder and the next five use the upper-case .GIF extension, while most of the others
    ''' use .gif; the string is not normalised anywhere here, so the stored file names must match
    ''' each form as written.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control63(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_excel.GIF"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control64(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_pdf.GIF"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control65(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_html.GIF"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control66(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_word.GIF"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control67(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_text.GIF"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control68(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_print.GIF"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control69(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' This path and the three after it share the Img_mn_find_ prefix and differ only in the
        ' suffix, so replacing that set of images means editing four consecutive builders.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_find_debut.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control70(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_find_gauche.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control71(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_find_droite.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control72(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_find_fin.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control73(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_search.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control74(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_find.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control75(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_SendData.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control76(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' ToggleUp and ToggleDown are set by two separate builders; a page that switches between
        ' them must do so itself, because nothing here changes the image after it is first
        ' assigned.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/ToggleUp.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control77(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/ToggleDown.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control78(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_desabled.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control79(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_update.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control80(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_visu.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control81(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_validatewhite.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' From here to the builder for control87, paths point into the ImgModule folder rather than
    ''' ImgCommun, except control88, which returns to ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control82(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgModule/img_master_administration.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control83(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgModule/img_master_parameters.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control84(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgModule/img_master_projects.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control85(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgModule/img_master_callcenter.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control86(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgModule/img_master_editions.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control87(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgModule/img_master_interfaces.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control88(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_validate.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control89(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_firstform.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control90(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_currentform.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control91(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_duplicate.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control92(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_edit_grid.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control93(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_delete_grid.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control94(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_save_grid.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control95(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_sendmail_grid.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control96(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_Form_grid.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' This is the only image taken from the ImgLogin folder of the theme.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control97(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgLogin/img_mn_disconnect.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control98(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_serach_grid.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control99(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_haut.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control100(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_bas.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control101(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_edit.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Unlike the other paths, this one and the next are not under App_Themes/GREEN_EN. They
    ''' resolve to the same file whichever theme folder holds this code, and swapping the theme's
    ''' image set leaves them unchanged.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control102(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/Images/Img_MsgConfirmation.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control103(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/Images/Img_MsgAlert.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' The four builders from here on use files whose names end in transparent, all kept in
    ''' ImgCommun beside the opaque variants set earlier.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control104(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_validateformtransparent.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control105(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_canceltransparent.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control106(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_savetransparent.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control107(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_exporttransparent.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills in the grid's FooterStyle in place and returns nothing, so it only works on the
    ''' instance the grid exposes. FromArgb with three bytes gives red 204, green 204 and blue 153
    ''' with alpha fixed at 255, which makes the footer fully opaque.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control109(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(153, Byte))
        __ctrl.ForeColor = System.Drawing.Color.Black
    End Sub

    ''' <summary>
    ''' Applied to SelectedRowStyle. Bold is assigned False explicitly rather than left alone, which
    ''' marks it as set, so the selected row renders at normal weight instead of taking its weight
    ''' from the surrounding styles.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control110(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(144, Byte), CType(215, Byte), CType(245, Byte))
        __ctrl.Font.Bold = False
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Applied to PagerStyle; right alignment puts the page links at the right end of the pager
    ''' row, on a white background with black text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control111(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.ForeColor = System.Drawing.Color.Black
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub

    ''' <summary>
    ''' Applied to HeaderStyle. The row is fixed at 20 pixels and the text at 11 pixels. Font.Names
    ''' holds only Verdana, so the rendered font-family lists no fallback and the browser uses its
    ''' default font where Verdana is not available.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control112(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(56, Byte), CType(171, Byte), CType(232, Byte))
        __ctrl.Font.Bold = True
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.ForeColor = System.Drawing.Color.White
        __ctrl.Font.Names = New String() {"Verdana"}
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control113(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(226, Byte), CType(230, Byte), CType(225, Byte))
        ' Data rows are 18 pixels high, two less than the 20-pixel header set above.
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18, System.Web.UI.WebControls.UnitType.Pixel)
        ' The 1-pixel solid border in red, green and blue 204 is the same colour, style and width
        ' given to the grid itself further down; change both places together to keep the cell and
        ' outer lines matching.
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(204, Byte))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
    End Sub

    ''' <summary>
    ''' Applied to AlternatingRowStyle. Its background, height and font match RowStyle exactly, so
    ''' among the values assigned here the two row styles differ only in the border that RowStyle
    ''' sets.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control114(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(226, Byte), CType(230, Byte), CType(225, Byte))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
    End Sub

    ''' <summary>
    ''' Sets up a GridView: first its own colours, border and layout, then each of its six item
    ''' styles through the Subs above. The cast and null behaviour are the same as in the
    ''' ImageButton builders.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control108(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.GridView
        __ctrl = CType(ctrl, System.Web.UI.WebControls.GridView)
        ' Position is not a GridView property, so it is written through IAttributeAccessor into
        ' the control's attributes under the key Style. It ends up as an inline style on the
        ' rendered table.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "position: static")
        ' With automatic columns off, any page using this grid must declare its own columns, or no
        ' data columns are rendered.
        __ctrl.AutoGenerateColumns = False
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(204, Byte))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        ' Zero padding lets cell text reach the cell edges unless CSS elsewhere adds space.
        __ctrl.CellPadding = 0
        __ctrl.ForeColor = System.Drawing.Color.Black
        ' Only horizontal lines are drawn between rows; the columns have no vertical rules.
        __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Horizontal
        ' Each property getter returns the grid's own style object, and the Subs only change their
        ' argument. Passing a separate TableItemStyle instead would leave the grid's styles
        ' untouched.
        __BuildControl__control109(__ctrl.FooterStyle)
        __BuildControl__control110(__ctrl.SelectedRowStyle)
        __BuildControl__control111(__ctrl.PagerStyle)
        __BuildControl__control112(__ctrl.HeaderStyle)
        __BuildControl__control113(__ctrl.RowStyle)
        __BuildControl__control114(__ctrl.AlternatingRowStyle)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Gives the static menu level the CSS class "menu". The look itself comes from a stylesheet
    ''' rule with that name, which these builders do not set, so renaming the class here requires
    ''' renaming the rule too.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control116(ByVal __ctrl As System.Web.UI.WebControls.SubMenuStyle)
        __ctrl.CssClass = "menu"
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control117(ByVal __ctrl As System.Web.UI.WebControls.SubMenuStyle)
        ' Pop-out panels use the class menuPopup, kept separate from the static level's class so
        ' the two can be styled independently.
        __ctrl.CssClass = "menuPopup"
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control118(ByVal __ctrl As System.Web.UI.WebControls.MenuItemStyle)
        ' Strikeout is assigned False explicitly, which marks it as set on the item style, so
        ' pop-out items carry that setting instead of leaving text decoration entirely to the CSS
        ' class.
        __ctrl.CssClass = "menuPopupItem"
        __ctrl.Font.Strikeout = False
    End Sub

    ''' <summary>
    ''' Sets up a Menu: vertical layout, no built-in arrow images, and the depth limit for pop-outs.
    ''' It then passes the static menu style, the dynamic menu style and the dynamic item style to
    ''' the Subs above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control115(ByVal ctrl As Control) As Control
        Dim __ctrl As System.Web.UI.WebControls.Menu
        __ctrl = CType(ctrl, System.Web.UI.WebControls.Menu)
        ' Turning off the default pop-out image at both the dynamic and the static levels means
        ' items with children show no built-in arrow, so any cue that a submenu exists must come
        ' from the CSS classes.
        __ctrl.DynamicEnableDefaultPopOutImage = False
        ' Caps how many levels below the static ones can appear as pop-outs. For example, if the
        ' page leaves StaticDisplayLevels at its default of 1, items at levels 2 and 3 pop out,
        ' and a level-4 item is never shown.
        __ctrl.MaximumDynamicDisplayLevels = 2
        __ctrl.Orientation = System.Web.UI.WebControls.Orientation.Vertical
        __ctrl.StaticEnableDefaultPopOutImage = False
        __BuildControl__control116(__ctrl.StaticMenuStyle)
        __BuildControl__control117(__ctrl.DynamicMenuStyle)
        __BuildControl__control118(__ctrl.DynamicMenuItemStyle)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Takes the base Style type, so any style property of any web control can be passed in. It
    ''' sets a border colour but no border style or width, so whether a border appears depends on
    ''' settings made where the style is applied.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control120(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(240, Byte), CType(242, Byte), CType(240, Byte))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(226, Byte), CType(222, Byte), CType(214, Byte))
        __ctrl.Font.Names = New String() {"Verdana"}
        ' The foreground is white while the background assigned above is red 240, green 242 and
        ' blue 240.
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control121(ByVal __ctrl As System.Web.UI.WebControls.Style)
        ' Uses the same red 226, green 222 and blue 214 as the border colour in the Sub above;
        ' change both together if these two are meant to stay matched.
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(226, Byte), CType(222, Byte), CType(214, Byte))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control122(ByVal __ctrl As System.Web.UI.WebControls.Style)
        ' The "!" suffix makes 0.8 a Single literal. Em units scale with the parent's font size,
        ' so inside a 12-pixel parent the text renders at 9.6 pixels, and it shrinks again if
        ' nested inside another element with this style.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control123(ByVal __ctrl As System.Web.UI.WebControls.Style)
        ' Sets only the foreground colour and leaves every other property of the passed style as
        ' it was.
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub
End Class
End Namespace
