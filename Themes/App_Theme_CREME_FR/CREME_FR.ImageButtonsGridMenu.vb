' Applies fixed appearance settings for the CREME_FR theme to Web Forms controls that are passed
' in as arguments. Each Function receives a Control, casts it to the expected type, sets
' properties on it and returns the same instance. Most of these Functions set only an
' ImageButton's ImageUrl. The GridView and Menu builders also pass their nested style objects to
' Sub helpers, which fill those styles in place. Each helper must therefore receive a style taken
' from the control being built. Nothing is stored between calls, and every value comes from a
' literal in the code.
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Web.UI

Namespace ASP
Partial Public Class CREME_FR
    Inherits System.Web.UI.PageTheme

    'Images/ImgCommun
    Private Function __BuildControl__control59(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' Shared pattern of the ImageButton builders below: the control passed in must already be
        ' an ImageButton, and only its ImageUrl is assigned. Every other property keeps whatever
        ' value it already had.
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        ' CType on a reference type throws InvalidCastException if ctrl is some other control. A
        ' Nothing argument passes through the cast unchanged, so the assignment on the next line
        ' would then throw NullReferenceException.
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        ' The leading ~ makes the path relative to the application root, so the same string
        ' resolves correctly from pages in any folder. The path points inside this theme's own
        ' Images/ImgCommun folder, so renaming or moving the theme folder means editing every path
        ' like this one.
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_print.gif"
        ' Returns the object it was given, now carrying the new ImageUrl; no new control is
        ' created.
        Return __ctrl
    End Function

    Private Function __BuildControl__control60(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        ' Same shape as the builder above; only the file name differs. To add another themed
        ' button image, copy this pattern with a new function name and path.
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_theme.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control61(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        ' Path string is used exactly as written, including the mixed-case file name.
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_gauche.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control62(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_droite.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control63(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        ' Extension is written in upper case here; the string is passed to ImageUrl unchanged.
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_excel.GIF"
        Return __ctrl
    End Function

    Private Function __BuildControl__control64(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_pdf.GIF"
        Return __ctrl
    End Function

    Private Function __BuildControl__control65(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_html.GIF"
        Return __ctrl
    End Function

    Private Function __BuildControl__control66(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_word.GIF"
        Return __ctrl
    End Function

    Private Function __BuildControl__control67(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_text.GIF"
        Return __ctrl
    End Function

    Private Function __BuildControl__control68(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_print.GIF"
        Return __ctrl
    End Function

    Private Function __BuildControl__control69(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        ' This builder and the next three each set a different image from the same folder. They
        ' share no state, so each control gets exactly one of these four images.
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_find_debut.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control70(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_find_gauche.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control71(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_find_droite.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control72(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_find_fin.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control73(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_search.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control74(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_find.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control75(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_SendData.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control76(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        ' Each builder sets one fixed image and keeps no state. Nothing here swaps ToggleUp for
        ' ToggleDown on an existing control; the two images are applied by separate builders.
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/ToggleUp.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control77(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/ToggleDown.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control78(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        ' File name is used as spelled here, so the image on disk must carry the same spelling for
        ' the button to show it.
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_desabled.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control79(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_update.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control80(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_visu.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control81(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_validatewhite.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control82(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        ' From here through control87 the images come from the theme's ImgModule folder instead of
        ' ImgCommun.
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgModule/img_master_administration.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control83(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgModule/img_master_parameters.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control84(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgModule/img_master_projects.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control85(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgModule/img_master_callcenter.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control86(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgModule/img_master_editions.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control87(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgModule/img_master_interfaces.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control88(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        ' Path returns to the ImgCommun folder after the ImgModule group.
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_validate.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control89(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_firstform.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control90(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_currentform.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control91(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_duplicate.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control92(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_edit_grid.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control93(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_delete_grid.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control94(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_save_grid.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control95(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_sendmail_grid.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control96(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_Form_grid.gif"
        Return __ctrl
    End Function

    'Images/ImgLogin
    Private Function __BuildControl__control97(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        ' Only builder that reads from the ImgLogin folder.
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgLogin/img_mn_disconnect.gif"
        Return __ctrl
    End Function

    'Images/ImgCommun
    Private Function __BuildControl__control98(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_serach_grid.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control99(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_haut.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control100(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_bas.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control101(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_edit.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control102(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        ' Path points to the application's root Images folder, outside App_Themes/CREME_FR. This
        ' image therefore stays the same whichever theme is active, and renaming the theme folder
        ' leaves this path untouched.
        __ctrl.ImageUrl = "~/Images/Img_MsgConfirmation.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control103(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        ' Also outside the theme folder, like the builder above.
        __ctrl.ImageUrl = "~/Images/Img_MsgAlert.gif"
        Return __ctrl
    End Function

    'Images/ImgCommun
    Private Function __BuildControl__control104(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        ' This builder and the next three use the ImgCommun images whose names end in transparent.
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_validateformtransparent.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control105(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_canceltransparent.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control106(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_savetransparent.gif"
        Return __ctrl
    End Function

    Private Function __BuildControl__control107(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_exporttransparent.gif"
        Return __ctrl
    End Function

    Private Sub __BuildControl__control109(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        ' Used for the grid footer. FromArgb with three bytes builds an opaque color from red 204,
        ' green 204 and blue 153. The explicit CType to Byte selects that overload.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(204,Byte), CType(204,Byte), CType(153,Byte))
        __ctrl.ForeColor = System.Drawing.Color.Black
    End Sub

    Private Sub __BuildControl__control110(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        ' Used for the selected row: white text on red 227, green 205, blue 164. Bold is set to
        ' false explicitly rather than left unset, so the selected row is marked as not bold.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(227,Byte), CType(205,Byte), CType(164,Byte))
        __ctrl.Font.Bold = false
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    Private Sub __BuildControl__control111(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.ForeColor = System.Drawing.Color.Black
        ' Used for the pager row: page links sit on white, aligned to the right edge of the grid.
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub

    Private Sub __BuildControl__control112(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        ' Used for the header row. Text is white, bold and left-aligned, set in Verdana at 11
        ' pixels on red 214, green 163, blue 77, with the row 20 pixels high.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(214,Byte), CType(163,Byte), CType(77,Byte))
        __ctrl.Font.Bold = true
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        __ctrl.Height = System.Web.UI.WebControls.Unit.Pixel(20)
        ' FontUnit wraps an absolute pixel Unit, so the size does not scale with the parent
        ' element's font.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(System.Web.UI.WebControls.Unit.Pixel(11))
        __ctrl.ForeColor = System.Drawing.Color.White
        ' Font.Names takes an array; only one family is listed here, so no fallback family is set.
        __ctrl.Font.Names = New String () {"Verdana"}
    End Sub

    Private Sub __BuildControl__control113(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        ' Used for ordinary data rows: 18-pixel rows in 11-pixel Verdana on red 250, green 245,
        ' blue 235. Each row also gets a 1-pixel solid border in red 204, green 204, blue 204, the
        ' same color as the grid's outer border.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(250,Byte), CType(245,Byte), CType(235,Byte))
        __ctrl.Height = System.Web.UI.WebControls.Unit.Pixel(18)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(204,Byte), CType(204,Byte), CType(204,Byte))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = System.Web.UI.WebControls.Unit.Pixel(1)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(System.Web.UI.WebControls.Unit.Pixel(11))
        __ctrl.Font.Names = New String () {"Verdana"}
    End Sub

    Private Sub __BuildControl__control114(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        ' Used for alternating rows. It repeats the background, height and font of the
        ' ordinary-row style but sets no border properties.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(250,Byte), CType(245,Byte), CType(235,Byte))
        __ctrl.Height = System.Web.UI.WebControls.Unit.Pixel(18)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(System.Web.UI.WebControls.Unit.Pixel(11))
        __ctrl.Font.Names = New String () {"Verdana"}
    End Sub

    Private Function __BuildControl__control108(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.GridView
        __ctrl = CType(ctrl,System.Web.UI.WebControls.GridView)
            ' Sets a raw attribute named Style through IAttributeAccessor instead of a typed
            ' property, so the CSS text position: static is written onto the grid's rendered
            ' element as given.
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "position: static")
        ' With automatic columns turned off, the grid shows only the columns the page declares. A
        ' grid with no declared columns renders no data columns.
        __ctrl.AutoGenerateColumns = false
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(204,Byte), CType(204,Byte), CType(204,Byte))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = System.Web.UI.WebControls.Unit.Pixel(1)
        ' CellPadding 0 removes the padding inside each cell; row heights then come from the 18
        ' and 20 pixel Height values of the row styles.
        __ctrl.CellPadding = 0
        __ctrl.ForeColor = System.Drawing.Color.Black
        ' Draws rules only between rows, with no vertical lines between columns.
        __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Horizontal
        ' Each Sub below changes the style object returned by the grid's property in place. Each
        ' one targets a different style, so swapping two calls would give, for example, the footer
        ' the header's colors.
        __BuildControl__control109(__ctrl.FooterStyle)
        __BuildControl__control110(__ctrl.SelectedRowStyle)
        __BuildControl__control111(__ctrl.PagerStyle)
        __BuildControl__control112(__ctrl.HeaderStyle)
        __BuildControl__control113(__ctrl.RowStyle)
        __BuildControl__control114(__ctrl.AlternatingRowStyle)
        Return __ctrl
    End Function

    Private Sub __BuildControl__control116(ByVal __ctrl As System.Web.UI.WebControls.SubMenuStyle)
        __ctrl.CssClass = "menu"
    End Sub

    Private Sub __BuildControl__control117(ByVal __ctrl As System.Web.UI.WebControls.SubMenuStyle)
        __ctrl.CssClass = "menuPopup"
    End Sub

    Private Sub __BuildControl__control118(ByVal __ctrl As System.Web.UI.WebControls.MenuItemStyle)
        __ctrl.CssClass = "menuPopupItem"
        ' Strikeout is set to false explicitly instead of being left unset.
        __ctrl.Font.Strikeout = false
    End Sub

    Private Function __BuildControl__control115(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Menu
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Menu)
        __ctrl.DynamicEnableDefaultPopOutImage = false
        ' Limits how many levels appear as pop-outs below the static levels. With the default
        ' StaticDisplayLevels of 1, items at depth 1 are static, depths 2 and 3 pop out, and depth
        ' 4 or deeper is not rendered.
        __ctrl.MaximumDynamicDisplayLevels = CType(2,Integer)
        __ctrl.Orientation = System.Web.UI.WebControls.Orientation.Vertical
        __ctrl.StaticEnableDefaultPopOutImage = false
        ' These three calls style the menu only through CSS class names. The actual look comes
        ' from stylesheet rules named menu, menuPopup and menuPopupItem, so renaming a class here
        ' requires renaming the matching rule.
        __BuildControl__control116(__ctrl.StaticMenuStyle)
        __BuildControl__control117(__ctrl.DynamicMenuStyle)
        __BuildControl__control118(__ctrl.DynamicMenuItemStyle)
        Return __ctrl
    End Function

    Private Sub __BuildControl__control120(ByVal __ctrl As System.Web.UI.WebControls.Style)
        ' Takes the general Style type, so it can be applied to any style object. It sets a
        ' background of red 240, green 236, blue 230, a border color of red 226, green 222, blue
        ' 214, Verdana, and white text.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(240,Byte), CType(236,Byte), CType(230,Byte))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(226,Byte), CType(222,Byte), CType(214,Byte))
        __ctrl.Font.Names = New String () {"Verdana"}
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    Private Sub __BuildControl__control121(ByVal __ctrl As System.Web.UI.WebControls.Style)
        ' Sets only the text color, reusing the red 226, green 222, blue 214 value from the border
        ' color above.
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(226,Byte), CType(222,Byte), CType(214,Byte))
    End Sub

    Private Sub __BuildControl__control122(ByVal __ctrl As System.Web.UI.WebControls.Style)
        ' Em makes the size relative to the surrounding font: 0.8 of a 10-pixel parent gives 8
        ' pixels. 0.8! is a Single literal widened to Double for the Unit constructor.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(CType(0.8!,Double), System.Web.UI.WebControls.UnitType.Em))
    End Sub

    Private Sub __BuildControl__control123(ByVal __ctrl As System.Web.UI.WebControls.Style)
        ' Sets only white text and leaves every other style property as it was.
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

End Class
End Namespace
