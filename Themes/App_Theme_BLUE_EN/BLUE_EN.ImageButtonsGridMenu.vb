' Supplies the BLUE_EN theme's per-control settings: each Function receives an existing control,
' casts it to a concrete type, assigns appearance properties and returns that same instance, so it
' fits a Control-to-Control delegate shape. Most of them set only an ImageButton's ImageUrl to an
' application-relative image path. The GridView and Menu builders first set the control's own
' properties. They then pass each of its sub-style objects (footer, header, row, static and
' dynamic menu styles) to a private Sub that edits that object in place. These methods read no
' fields, and every value they assign is a constant.
Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class BLUE_EN
        Inherits System.Web.UI.PageTheme

        ''' <summary>
        ''' The cast is CType, so a control that is neither an ImageButton nor a subclass throws
        ''' InvalidCastException. A Nothing argument passes the cast and then fails with
        ''' NullReferenceException when ImageUrl is assigned. The value returned is the argument
        ''' itself, with one property changed.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            ' The leading ~/ makes the path relative to the application root. The ImageButton
            ' resolves it when it renders, so the URL stays valid whatever folder the requesting
            ' page lives in.
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_Aganda.gif"
            Return button
        End Function

        ''' <summary>
        ''' Like every ImageButton builder here, it sets a single property, so AlternateText, size,
        ''' CommandName and the rest keep whatever value the page gave the button.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control59(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_print.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control60(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_theme.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control61(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            ' This builder and the next differ only in the file name at the end of the path, so
            ' either image can be replaced without touching the other.
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_gauche.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control62(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_droite.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control63(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            ' The extension here is upper-case .GIF, while earlier paths use .gif. The string is
            ' used exactly as written, so renamed files must keep this case wherever the host
            ' compares URLs case-sensitively.
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_excel.GIF"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control64(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_pdf.GIF"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control65(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_html.GIF"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control66(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_word.GIF"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control67(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_text.GIF"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control68(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_print.GIF"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control69(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            ' The four find images (control69 through control72) share one folder and naming
            ' pattern. Only the last word of each file name tells them apart, so a mistyped suffix
            ' silently points a button at a missing file.
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_find_debut.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control70(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_find_gauche.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control71(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_find_droite.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control72(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_find_fin.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control73(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_search.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control74(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_find.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control75(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_SendData.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control76(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            ' This toggle pair (control76 and control77) follows the same pattern. The two
            ' builders are independent, and nothing here switches one image for the other at run
            ' time.
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/ToggleUp.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control77(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/ToggleDown.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control78(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_desabled.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control79(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_update.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control80(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_visu.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control81(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_validatewhite.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control82(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            ' From here through control87, the images come from the ImgModule folder instead of
            ' ImgCommun. Only that folder segment of the path changes.
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgModule/img_master_administration.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control83(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgModule/img_master_parameters.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control84(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgModule/img_master_projects.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control85(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgModule/img_master_callcenter.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control86(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgModule/img_master_editions.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control87(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgModule/img_master_interfaces.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control88(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_validate.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control89(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_firstform.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control90(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_currentform.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control91(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_duplicate.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control92(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_edit_grid.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control93(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_delete_grid.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control94(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_save_grid.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control95(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_sendmail_grid.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control96(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_Form_grid.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control97(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            ' This is the one path in the ImgLogin folder, so moving that folder affects this
            ' builder alone.
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgLogin/img_mn_disconnect.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control98(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            ' The file name is used literally, spelling included, so it must match the file on
            ' disk exactly.
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_serach_grid.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control99(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_haut.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control100(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_bas.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control101(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_edit.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control102(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            ' This path and the next point to the root Images folder, not to App_Themes/BLUE_EN.
            ' Editing the theme's own image folders therefore leaves these two images unchanged.
            button.ImageUrl = "~/Images/Img_MsgConfirmation.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control103(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/Images/Img_MsgAlert.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control104(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            ' The four transparent-image builders (control104 through control107) are plain
            ' ImageUrl setters like the rest.
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_validateformtransparent.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control105(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_canceltransparent.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control106(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_savetransparent.gif"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control107(ByVal ctrl As Control) As Control
            Dim button As ImageButton = CType(ctrl, ImageButton)
            button.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_exporttransparent.gif"
            Return button
        End Function

        ''' <summary>
        ''' The grid builder calls this with the grid's FooterStyle, and the Sub edits that object
        ''' in place. Nothing is returned, because the style object belongs to the grid. FromArgb
        ''' with three components yields an opaque color with alpha 255.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control109(ByVal __ctrl As TableItemStyle)
            __ctrl.BackColor = Color.FromArgb(204, 204, 153)
            __ctrl.ForeColor = Color.Black
        End Sub

        ''' <summary>
        ''' This Sub styles SelectedRowStyle. Font.Bold is assigned False explicitly, so it counts
        ''' as a set value when styles are combined rather than being left unset. The white text
        ''' sits on a (144,215,245) background.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control110(ByVal __ctrl As TableItemStyle)
            __ctrl.BackColor = Color.FromArgb(144, 215, 245)
            __ctrl.Font.Bold = False
            __ctrl.ForeColor = Color.White
        End Sub

        ''' <summary>
        ''' This Sub styles PagerStyle, giving right-aligned pager content in black on white.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control111(ByVal __ctrl As TableItemStyle)
            __ctrl.BackColor = Color.White
            __ctrl.ForeColor = Color.Black
            __ctrl.HorizontalAlign = HorizontalAlign.Right
        End Sub

        ''' <summary>
        ''' This Sub styles HeaderStyle. FontUnit wraps an 11-pixel Unit, so header text has a fixed
        ''' pixel size. Assigning Names replaces the whole font list with the single entry Verdana.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control112(ByVal __ctrl As TableItemStyle)
            __ctrl.BackColor = Color.FromArgb(56, 171, 232)
            __ctrl.Font.Bold = True
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Height = New Unit(20.0, UnitType.Pixel)
            __ctrl.Font.Size = New FontUnit(New Unit(11.0, UnitType.Pixel))
            __ctrl.ForeColor = Color.White
            __ctrl.Font.Names = New String() {"Verdana"}
        End Sub

        ''' <summary>
        ''' This Sub styles RowStyle. Each data row is 18 pixels high, with a 1-pixel solid border
        ''' in (204,204,204), the same gray as the grid's outer border.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control113(ByVal __ctrl As TableItemStyle)
            __ctrl.BackColor = Color.FromArgb(173, 214, 235)
            __ctrl.Height = New Unit(18.0, UnitType.Pixel)
            __ctrl.BorderColor = Color.FromArgb(204, 204, 204)
            __ctrl.BorderStyle = BorderStyle.Solid
            __ctrl.BorderWidth = New Unit(1.0, UnitType.Pixel)
            __ctrl.Font.Size = New FontUnit(New Unit(11.0, UnitType.Pixel))
            __ctrl.Font.Names = New String() {"Verdana"}
        End Sub

        ''' <summary>
        ''' This Sub styles AlternatingRowStyle. It uses the same back color, height and font as the
        ''' RowStyle builder but sets no border properties, so alternate rows do not differ from
        ''' plain rows in color.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control114(ByVal __ctrl As TableItemStyle)
            __ctrl.BackColor = Color.FromArgb(173, 214, 235)
            __ctrl.Height = New Unit(18.0, UnitType.Pixel)
            __ctrl.Font.Size = New FontUnit(New Unit(11.0, UnitType.Pixel))
            __ctrl.Font.Names = New String() {"Verdana"}
        End Sub

        ''' <summary>
        ''' The grid's own properties are set first, then the six sub-style builders run. Each one
        ''' touches a different style object, so their order among themselves does not change the
        ''' result.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control108(ByVal ctrl As Control) As Control
            Dim grid As GridView = CType(ctrl, GridView)
            ' GridView has no typed property for this, so the value goes through
            ' IAttributeAccessor. On a WebControl that stores the name and value in the Attributes
            ' collection, to be written out with the tag.
            CType(grid, IAttributeAccessor).SetAttribute("Style", "position: static")
            ' With AutoGenerateColumns off, columns come only from the page's own column
            ' definitions. A page that declares none gets no data columns, whatever the data
            ' source holds.
            grid.AutoGenerateColumns = False
            grid.BackColor = Color.White
            grid.BorderColor = Color.FromArgb(204, 204, 204)
            grid.BorderStyle = BorderStyle.Solid
            grid.BorderWidth = New Unit(1.0, UnitType.Pixel)
            ' CellPadding 0 removes spacing inside cells. GridLines.Horizontal draws rules between
            ' rows only, with no vertical lines between columns.
            grid.CellPadding = 0
            grid.ForeColor = Color.Black
            grid.GridLines = GridLines.Horizontal
            __BuildControl__control109(grid.FooterStyle)
            __BuildControl__control110(grid.SelectedRowStyle)
            __BuildControl__control111(grid.PagerStyle)
            __BuildControl__control112(grid.HeaderStyle)
            __BuildControl__control113(grid.RowStyle)
            __BuildControl__control114(grid.AlternatingRowStyle)
            Return grid
        End Function

        ''' <summary>
        ''' These three Subs mostly assign CSS class names. The menu's colors, fonts and borders
        ''' therefore come from stylesheet rules for those classes, not from this code.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control116(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menu"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control117(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menuPopup"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control118(ByVal __ctrl As MenuItemStyle)
            ' Besides the class name, Strikeout is set False explicitly, so dynamic items count it
            ' as a set value rather than leaving it unset.
            __ctrl.CssClass = "menuPopupItem"
            __ctrl.Font.Strikeout = False
        End Sub

        ''' <summary>
        ''' The builder casts to Menu and sets layout properties first. It then hands
        ''' StaticMenuStyle, DynamicMenuStyle and DynamicMenuItemStyle to the three CssClass
        ''' builders above.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control115(ByVal ctrl As Control) As Control
            Dim menu As Menu = CType(ctrl, Menu)
            ' Both pop-out image flags are off, so neither static nor dynamic items show the
            ' default arrow image when they have children.
            menu.DynamicEnableDefaultPopOutImage = False
            ' Fly-out submenus stop two levels below the static part. Deeper items in the menu's
            ' data are not shown as dynamic menus.
            menu.MaximumDynamicDisplayLevels = 2
            menu.Orientation = Orientation.Vertical
            menu.StaticEnableDefaultPopOutImage = False
            __BuildControl__control116(menu.StaticMenuStyle)
            __BuildControl__control117(menu.DynamicMenuStyle)
            __BuildControl__control118(menu.DynamicMenuItemStyle)
            Return menu
        End Function

        ''' <summary>
        ''' Edits a plain Style in place: pale background (238,249,254), border color (226,222,214),
        ''' Verdana as the only font name and white text. Any property not listed keeps its current
        ''' value.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control120(ByVal __ctrl As Style)
            __ctrl.BackColor = Color.FromArgb(238, 249, 254)
            __ctrl.BorderColor = Color.FromArgb(226, 222, 214)
            __ctrl.Font.Names = New String() {"Verdana"}
            __ctrl.ForeColor = Color.White
        End Sub

        ''' <summary>
        ''' Only ForeColor changes here; every other property of the Style passed in is left as it
        ''' was.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control121(ByVal __ctrl As Style)
            __ctrl.ForeColor = Color.FromArgb(226, 222, 214)
        End Sub

        ''' <summary>
        ''' An em size just over 0.8 scales with the surrounding font, so text comes out at about 80
        ''' percent of its container's size. This differs from the fixed 11-pixel sizes used by the
        ''' grid styles.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control122(ByVal __ctrl As Style)
            __ctrl.Font.Size = New FontUnit(New Unit(0.800000011920929, UnitType.Em))
        End Sub
    End Class
End Namespace
