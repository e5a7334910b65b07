' Applies the GREEN_FR theme's fixed property values to controls the page has already created.
' Each builder function takes a control, casts it to the expected web control type, writes literal
' values onto it and returns the same instance. Most builders only set an ImageButton's ImageUrl,
' one image per builder. The GridView and Menu builders also pass their own style sub-objects
' (footer, header, rows, menu levels) to helper Subs, which fill those objects in place. These
' builders keep no state of their own, so a given input type always comes out with the same look.
Namespace ASP
Partial Public Class GREEN_FR
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' The attribute marks the builder as non-user code, so the debugger steps over it and
    ''' breakpoints here are skipped unless Just My Code is turned off. The same holds for every
    ''' builder below.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control59(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        ' CType throws InvalidCastException when the control is not an ImageButton or a subclass
        ' of one, so this builder only fits ImageButton controls. A Nothing argument passes the
        ' cast but then fails on the next line with NullReferenceException.
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' ASP.NET resolves the leading ~/ against the application root when the page renders, so
        ' the image works from a page in any folder. For example, with the site mounted at /app
        ' this becomes /app/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_print.gif.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_print.gif"

        ' The caller gets back the instance it passed in, now carrying the themed ImageUrl, so it
        ' can keep working with that same control.
        Return __ctrl
    End Function

    ''' <summary>
    ''' Every ImageButton builder from here on repeats the cast, set and return steps above and
    ''' differs only in the image path. To change one button's look, edit only that builder's
    ''' ImageUrl line.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control60(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_theme.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control61(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' Nothing here checks that the file exists. Renaming or moving an image in ImgCommun
        ' leaves this URL pointing at nothing, and the browser shows a broken image rather than
        ' raising an error.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_gauche.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control62(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_droite.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control63(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' The upper-case .GIF extension is kept exactly as written. A case-insensitive file system
        ' matches it to a lower-case file, but a case-sensitive host needs the exact casing of the
        ' stored file.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_excel.GIF"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control64(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_pdf.GIF"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control65(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_html.GIF"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control66(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_word.GIF"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control67(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_text.GIF"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control68(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_print.GIF"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control69(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_find_debut.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control70(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_find_gauche.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control71(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_find_droite.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control72(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_find_fin.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control73(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_search.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control74(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_find.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control75(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' Each builder's path is a plain string literal, so a search for the file name finds every
        ' use of that image in the theme.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_SendData.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control76(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/ToggleUp.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control77(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/ToggleDown.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control78(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_desabled.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control79(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_update.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control80(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_visu.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control81(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_validatewhite.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control82(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' From this builder through control87, six builders in a row read from the ImgModule
        ' folder instead of ImgCommun. Moving that folder means updating those six paths together.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgModule/img_master_administration.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control83(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgModule/img_master_parameters.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control84(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgModule/img_master_projects.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control85(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgModule/img_master_callcenter.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control86(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgModule/img_master_editions.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control87(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgModule/img_master_interfaces.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control88(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' This path and img_mn_validatewhite.gif, used a few builders earlier, are separate files.
        ' Changing one of those buttons does not affect the other.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_validate.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control89(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_firstform.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control90(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_currentform.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control91(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_duplicate.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control92(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_edit_grid.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control93(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_delete_grid.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control94(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_save_grid.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control95(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_sendmail_grid.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control96(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_Form_grid.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control97(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' This is the only builder here that reads from the ImgLogin folder. All the other theme
        ' images come from ImgCommun or ImgModule.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgLogin/img_mn_disconnect.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control98(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_serach_grid.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control99(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_haut.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control100(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_bas.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control101(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_edit.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control102(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' Unlike the rest, this path points outside the theme folder to the application-level
        ' Images directory, and so does the next builder. Switching to another theme that sets
        ' these same paths would leave these two images unchanged.
        __ctrl.ImageUrl = "~/Images/Img_MsgConfirmation.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control103(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/Images/Img_MsgAlert.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control104(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_validateformtransparent.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control105(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_canceltransparent.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control106(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_savetransparent.gif"

        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Private Function __BuildControl__control107(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        ' This is the last ImageButton builder. The builders that follow configure style objects,
        ' a GridView and a Menu instead.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_exporttransparent.gif"

        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the grid's FooterStyle, which the GridView builder passes in. It is a Sub because it
    ''' changes the grid's own style object directly, so there is nothing to return.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control109(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        ' FromArgb with three arguments sets alpha to 255, giving an opaque colour of red 204,
        ' green 204, blue 153. Each CType(..., Byte) keeps the literal within 0 to 255, and a
        ' constant above 255 would not compile.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(153, Byte))
        __ctrl.ForeColor = System.Drawing.Color.Black

    End Sub
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control110(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        ' Selected rows get a light blue fill (144, 215, 245) with white text. Font.Bold is set to
        ' False explicitly rather than left unset, which pins the selected row to normal weight
        ' even though the header style is bold.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(144, Byte), CType(215, Byte), CType(245, Byte))
        __ctrl.Font.Bold = False
        __ctrl.ForeColor = System.Drawing.Color.White

    End Sub
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control111(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.ForeColor = System.Drawing.Color.Black
        ' Pager cells are right-aligned, so the page links sit at the right edge of the pager row.
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right

    End Sub
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control112(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        ' The header is a stronger blue (56, 171, 232) with bold white text, which sets it apart
        ' from the pale data rows below it.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(56, Byte), CType(171, Byte), CType(232, Byte))
        __ctrl.Font.Bold = True
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        ' Height and font size are both in pixels: a 20px header with 11px Verdana text, which
        ' leaves about 9px of vertical room around the text.
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20.0!, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11.0!, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.ForeColor = System.Drawing.Color.White
        ' Font.Names takes an array, and only Verdana is listed. A browser without that font falls
        ' back to its own default.
        __ctrl.Font.Names = New String() {"Verdana"}

    End Sub
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control113(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        ' Data rows and alternating rows (the next Sub) share the same fill (226, 230, 225), 18px
        ' height and 11px Verdana, so the rows do not alternate in colour. Only the data row style
        ' adds a 1px solid border in (204, 204, 204).
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(226, Byte), CType(230, Byte), CType(225, Byte))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18.0!, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(204, Byte))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1.0!, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11.0!, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}

    End Sub
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control114(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        ' This repeats the data row values above without the border settings. A change to the row
        ' fill or height must be made in both Subs to keep the rows matching.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(226, Byte), CType(230, Byte), CType(225, Byte))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18.0!, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11.0!, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}

    End Sub
    ''' <summary>
    ''' Builds the themed GridView: it casts the control, sets the grid-wide look, then hands each
    ''' of its six style sub-objects to the helper Subs above. The helpers change the object they
    ''' receive rather than returning one, so they must be given the grid's own style properties.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control108(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.GridView

        __ctrl = CType(ctrl, System.Web.UI.WebControls.GridView)
        ' The style text goes in as a raw attribute through IAttributeAccessor rather than a typed
        ' property. It ends up in the grid's rendered style attribute alongside the typed settings
        ' below.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "position: static")
        ' With AutoGenerateColumns set to False, the grid shows only the columns declared on the
        ' page. A grid using this builder with no declared columns shows no data columns.
        __ctrl.AutoGenerateColumns = False
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(204, Byte))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1.0!, System.Web.UI.WebControls.UnitType.Pixel)
        ' With CellPadding 0, cell content sits against the cell edges, so the header and row
        ' heights set by the helpers are not padded further.
        __ctrl.CellPadding = 0
        __ctrl.ForeColor = System.Drawing.Color.Black
        ' Lines are drawn only between rows, not between columns. The 1px border set above still
        ' frames the whole grid.
        __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Horizontal
        ' Each call fills a different style object owned by the grid, so the order of these six
        ' calls does not change the result.
        __BuildControl__control109(__ctrl.FooterStyle)
        __BuildControl__control110(__ctrl.SelectedRowStyle)
        __BuildControl__control111(__ctrl.PagerStyle)
        __BuildControl__control112(__ctrl.HeaderStyle)
        __BuildControl__control113(__ctrl.RowStyle)
        __BuildControl__control114(__ctrl.AlternatingRowStyle)

        Return __ctrl
    End Function

    ''' <summary>
    ''' Gives the always-visible menu block the CSS class menu. The look depends on a stylesheet
    ''' rule with that class name; this code only assigns the name.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control116(ByVal __ctrl As System.Web.UI.WebControls.SubMenuStyle)

        __ctrl.CssClass = "menu"

    End Sub
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control117(ByVal __ctrl As System.Web.UI.WebControls.SubMenuStyle)

        ' Pop-up containers get their own class, menuPopup, so they can be styled apart from the
        ' static block.
        __ctrl.CssClass = "menuPopup"

    End Sub
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control118(ByVal __ctrl As System.Web.UI.WebControls.MenuItemStyle)

        ' Strikeout is set to False explicitly, so each pop-up item carries a definite
        ' no-strikeout value rather than an unset one.
        __ctrl.CssClass = "menuPopupItem"
        __ctrl.Font.Strikeout = False

    End Sub
    ''' <summary>
    ''' Builds the themed Menu: a vertical layout, no default pop-out arrows, and CSS classes on its
    ''' static and dynamic parts through the three helper Subs above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control115(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.Menu

        __ctrl = CType(ctrl, System.Web.UI.WebControls.Menu)
        ' Both pop-out image flags are off, at this line and three lines down, so no built-in
        ' arrow appears beside items that have children, whether in the static block or in
        ' pop-ups.
        __ctrl.DynamicEnableDefaultPopOutImage = False
        ' The Menu's default is one static level, so this setting allows two more levels as
        ' pop-ups. Items can then appear up to three levels deep, and deeper items are not
        ' rendered.
        __ctrl.MaximumDynamicDisplayLevels = 2
        __ctrl.Orientation = System.Web.UI.WebControls.Orientation.Vertical
        __ctrl.StaticEnableDefaultPopOutImage = False
        ' StaticMenuStyle applies to the always-visible block, DynamicMenuStyle to each pop-up
        ' container and DynamicMenuItemStyle to each item inside those containers.
        __BuildControl__control116(__ctrl.StaticMenuStyle)
        __BuildControl__control117(__ctrl.DynamicMenuStyle)
        __BuildControl__control118(__ctrl.DynamicMenuItemStyle)

        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills a general Style object in place with a light grey fill (240, 242, 240), a border
    ''' colour of (226, 222, 214) and white Verdana text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control120(ByVal __ctrl As System.Web.UI.WebControls.Style)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(240, Byte), CType(242, Byte), CType(240, Byte))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(226, Byte), CType(222, Byte), CType(214, Byte))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.ForeColor = System.Drawing.Color.White

    End Sub
    ''' <summary>
    ''' Sets only the text colour, reusing the border colour from the Sub above. Every other
    ''' property of the passed style stays unset, so values set elsewhere still apply.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control121(ByVal __ctrl As System.Web.UI.WebControls.Style)

        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(226, Byte), CType(222, Byte), CType(214, Byte))

    End Sub
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control122(ByVal __ctrl As System.Web.UI.WebControls.Style)

        ' The font size is 0.8em, which is relative to the parent's font size. Under an 11px
        ' parent the text comes out at about 8.8px, and under a 16px parent at 12.8px.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))

    End Sub
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control123(ByVal __ctrl As System.Web.UI.WebControls.Style)

        ' Like the two Subs above, this changes a single property, here the text colour to white,
        ' on the style it is handed and leaves the rest untouched.
        __ctrl.ForeColor = System.Drawing.Color.White

    End Sub

End Class
End Namespace
