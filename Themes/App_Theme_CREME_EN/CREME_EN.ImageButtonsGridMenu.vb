' Sets the CREME_EN theme's default look for ImageButton, GridView and Menu controls, plus four
' stand-alone Style helpers in the drop-down list region, by setting properties on the instance
' passed in. Each builder Function takes a Control, casts it to the expected control type, assigns
' the skin values and returns that same instance, which matches the Function(Control) As Control
' shape PageTheme uses for control skins. The GridView and Menu builders hand their nested style
' objects to small Sub helpers that change those objects in place. Nothing is stored on the class,
' so no builder depends on another having run first.
Imports ASP.Resources
Namespace Global.ASP
Partial Public Class [CREME_EN]
    Inherits System.Web.UI.PageTheme

#Region "Control Skins"

#Region "asp:ImageButton"
    ''' <summary>
    ''' Every ImageButton builder below follows this pattern. CType throws InvalidCastException for
    ''' any control that is not an ImageButton or a subclass of it. A Nothing argument passes the
    ''' cast and then fails on the ImageUrl assignment, so the caller must pass a real ImageButton.
    ''' The "~/" prefix makes the URL application-relative: it is resolved against the application
    ''' root when rendered, whatever folder the page sits in.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control59](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_print.gif"
        Return __ctrl
    End Function
    ''' <summary>
    ''' Differs from the previous builder only in the image file. A new button skin is added by
    ''' copying one of these functions with a new path and a new control number.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control60](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_theme.gif"
        Return __ctrl
    End Function
    ''' <summary>
    ''' This builder and the next one use the same ImgCommun folder and the same Img_mn_ prefix,
    ''' differing only in the last part of the file name.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control61](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_gauche.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control62](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_droite.gif"
        Return __ctrl
    End Function
    ''' <summary>
    ''' From here through control68, the URLs end in an upper-case ".GIF". The string is used
    ''' exactly as written, so whether it matches the file on disk depends on the host file system's
    ''' case rules.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control63](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_excel.GIF"
        Return __ctrl
    End Function
    ''' <summary>
    ''' Same upper-case extension as control63. Only the file name after img_mn_ changes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control64](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_pdf.GIF"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control65](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_html.GIF"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control66](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_word.GIF"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control67](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_text.GIF"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control68](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_print.GIF"
        Return __ctrl
    End Function
    ''' <summary>
    ''' This builder and the next three form a set of four Img_mn_find_ images. Each is a separate
    ''' skin, so renaming one image file means changing only its own builder.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control69](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_find_debut.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control70](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_find_gauche.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control71](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_find_droite.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control72](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_find_fin.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control73](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_search.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control74](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_find.gif"
        Return __ctrl
    End Function
    ''' <summary>
    ''' Mixed-case file name. The URL must keep the same letter case as the file if the host's file
    ''' system is case-sensitive.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control75](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_SendData.gif"
        Return __ctrl
    End Function
    ''' <summary>
    ''' This builder and control77 set a pair of toggle images. Each button gets one fixed image
    ''' from its skin, so any switching between the two happens outside this theme code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control76](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/ToggleUp.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control77](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/ToggleDown.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control78](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_desabled.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control79](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_update.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control80](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_visu.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control81](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_validatewhite.gif"
        Return __ctrl
    End Function
    ''' <summary>
    ''' This builder and the next five switch to the ImgModule folder instead of ImgCommun. Moving
    ''' module images therefore means editing only this group of paths.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control82](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgModule/img_master_administration.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control83](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgModule/img_master_parameters.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control84](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgModule/img_master_projects.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control85](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgModule/img_master_callcenter.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control86](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgModule/img_master_editions.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control87](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgModule/img_master_interfaces.gif"
        Return __ctrl
    End Function
    ''' <summary>
    ''' Back in the ImgCommun folder. This file differs from img_mn_validatewhite.gif and
    ''' img_mn_validateformtransparent.gif used by other builders here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control88](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_validate.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control89](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_firstform.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control90](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_currentform.gif"
        Return __ctrl
    End Function
    ''' <summary>
    ''' This builder and the next five use file names ending in _grid, all in the ImgCommun folder.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control91](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_duplicate.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control92](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_edit_grid.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control93](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_delete_grid.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control94](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_save_grid.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control95](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_sendmail_grid.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control96](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_Form_grid.gif"
        Return __ctrl
    End Function
    ''' <summary>
    ''' The only builder that reads from the ImgLogin folder.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control97](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgLogin/img_mn_disconnect.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control98](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_serach_grid.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control99](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_haut.gif"
        Return __ctrl
    End Function
    ''' <summary>
    ''' Pairs with control99, using the Img_mn_haut / Img_mn_bas file names.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control100](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_bas.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control101](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_edit.gif"
        Return __ctrl
    End Function
    ''' <summary>
    ''' This URL and the next one point outside the App_Themes/CREME_EN folder. Their images are not
    ''' tied to this theme's directory, so the same files would be served if the folder were
    ''' renamed.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control102](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/Images/Img_MsgConfirmation.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control103](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/Images/Img_MsgAlert.gif"
        Return __ctrl
    End Function
    ''' <summary>
    ''' This builder and the next three use file names ending in transparent, all in ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control104](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_validateformtransparent.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control105](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_canceltransparent.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control106](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_savetransparent.gif"
        Return __ctrl
    End Function
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control107](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_exporttransparent.gif"
        Return __ctrl
    End Function
#End Region
#Region "asp:GridView"
    ''' <summary>
    ''' Fills the grid's FooterStyle object in place. FromArgb(204, 204, 153) gives an opaque
    ''' colour, #CCCC99, because the three-argument overload sets alpha to 255. Each component is
    ''' converted to Byte and back to Integer, so it must fit the range 0 to 255.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub [__BuildControl__control109](ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(153, Byte), Integer))
        __ctrl.ForeColor = System.Drawing.Color.Black
    End Sub
    ''' <summary>
    ''' SelectedRowStyle: white text on RGB(227, 205, 164), which is #E3CDA4. Font.Bold is assigned
    ''' False explicitly, so the style carries a definite non-bold value instead of leaving the
    ''' property unset.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub [__BuildControl__control110](ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(164, Byte), Integer))
        __ctrl.Font.Bold = false
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub
    ''' <summary>
    ''' PagerStyle: black on white, with pager content right-aligned inside its row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub [__BuildControl__control111](ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.ForeColor = System.Drawing.Color.Black
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub
    ''' <summary>
    ''' HeaderStyle: bold white Verdana text at 11 pixels on RGB(214, 163, 77), which is #D6A34D,
    ''' left-aligned, with a fixed row height of 20 pixels.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub [__BuildControl__control112](ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(77, Byte), Integer))
        __ctrl.Font.Bold = true
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        ' FontUnit wraps a pixel Unit, so the header text is rendered at an absolute 11px rather
        ' than a size relative to its parent.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.ForeColor = System.Drawing.Color.White
        ' Font.Names takes an array in preference order. Only one family is listed here, so the
        ' browser's default applies if Verdana is unavailable.
        __ctrl.Font.Names = New String() {"Verdana"}
    End Sub
    ''' <summary>
    ''' RowStyle: background #FAF5EB, which is RGB(250, 245, 235), with an 18-pixel height and a
    ''' 1-pixel solid #CCCCCC border.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub [__BuildControl__control113](ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(235, Byte), Integer))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
    End Sub
    ''' <summary>
    ''' AlternatingRowStyle uses the same background, height and font as RowStyle but sets no
    ''' border. Alternating rows therefore look the same except for the border the regular rows
    ''' carry.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub [__BuildControl__control114](ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(235, Byte), Integer))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
    End Sub
    ''' <summary>
    ''' GridView skin. As with the ImageButton builders, a control of any other type makes CType
    ''' throw.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control108](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.GridView
        __ctrl = CType(ctrl, System.Web.UI.WebControls.GridView)
        ' The inline style is written through IAttributeAccessor as a raw attribute named "Style"
        ' rather than through a typed property.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "position: static")
        ' With automatic columns turned off, a skinned grid shows only the columns declared on the
        ' grid itself.
        __ctrl.AutoGenerateColumns = false
        __ctrl.BackColor = System.Drawing.Color.White
        ' The outer border uses the same #CCCCCC as the RowStyle border, so the grid's edge and
        ' its row borders match.
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        ' Zero padding leaves row spacing to the row heights set in the header and row styles, 20
        ' and 18 pixels.
        __ctrl.CellPadding = 0
        __ctrl.ForeColor = System.Drawing.Color.Black
        ' Only horizontal lines are drawn between rows, with no vertical cell separators.
        __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Horizontal
        ' Each call passes one of the grid's own style objects, and the helper edits it in place,
        ' so no result is needed. The six objects are distinct, so the order of these calls does
        ' not change the outcome.
        [__BuildControl__control109](__ctrl.FooterStyle)
        [__BuildControl__control110](__ctrl.SelectedRowStyle)
        [__BuildControl__control111](__ctrl.PagerStyle)
        [__BuildControl__control112](__ctrl.HeaderStyle)
        [__BuildControl__control113](__ctrl.RowStyle)
        [__BuildControl__control114](__ctrl.AlternatingRowStyle)
        Return __ctrl
    End Function
#End Region
#Region "asp:Menu"
    ''' <summary>
    ''' Gives the static (always visible) menu level the CSS class "menu". Only the class name is
    ''' set here; the actual look comes from whatever CSS rules match it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub [__BuildControl__control116](ByVal __ctrl As System.Web.UI.WebControls.SubMenuStyle)

        __ctrl.CssClass = "menu"
    End Sub
    ''' <summary>
    ''' Gives the pop-out panels of dynamic levels the class "menuPopup".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub [__BuildControl__control117](ByVal __ctrl As System.Web.UI.WebControls.SubMenuStyle)

        __ctrl.CssClass = "menuPopup"
    End Sub
    ''' <summary>
    ''' Items inside pop-out panels get the class "menuPopupItem". Strikeout is explicitly False, so
    ''' these items carry a definite no-strikeout value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub [__BuildControl__control118](ByVal __ctrl As System.Web.UI.WebControls.MenuItemStyle)

        __ctrl.CssClass = "menuPopupItem"
        __ctrl.Font.Strikeout = false
    End Sub
    ''' <summary>
    ''' Menu skin. It sets layout flags, then fills three of the menu's style objects through the
    ''' helpers above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function [__BuildControl__control115](ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Menu
        __ctrl = CType(ctrl, System.Web.UI.WebControls.Menu)
        ' Both pop-out arrow images are turned off, for dynamic items here and for static items
        ' two lines below. Items with children show no default arrow.
        __ctrl.DynamicEnableDefaultPopOutImage = false
        ' Caps how many levels may appear as pop-outs. For example, with one static level, levels
        ' two and three fly out and deeper items are not displayed. The property rejects negative
        ' values.
        __ctrl.MaximumDynamicDisplayLevels = 2
        __ctrl.Orientation = System.Web.UI.WebControls.Orientation.Vertical
        __ctrl.StaticEnableDefaultPopOutImage = false
        ' Each helper receives the menu's existing style object and sets its CssClass in place.
        ' The three objects are different, so call order does not matter.
        [__BuildControl__control116](__ctrl.StaticMenuStyle)
        [__BuildControl__control117](__ctrl.DynamicMenuStyle)
        [__BuildControl__control118](__ctrl.DynamicMenuItemStyle)
        Return __ctrl
    End Function
#End Region
#Region "asp:DropDownList"
    ''' <summary>
    ''' Takes the base Style type, so it can fill any style object. It sets background RGB(240, 236,
    ''' 230), which is #F0ECE6, a border colour of #E2DED6, which is RGB(226, 222, 214), the Verdana
    ''' family and a white text colour.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub [__BuildControl__control120](ByVal __ctrl As System.Web.UI.WebControls.Style)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(230, Byte), Integer))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(214, Byte), Integer))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub
    ''' <summary>
    ''' Sets only the text colour, reusing #E2DED6, the same value used as the border colour in
    ''' control120.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub [__BuildControl__control121](ByVal __ctrl As System.Web.UI.WebControls.Style)

        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(214, Byte), Integer))
    End Sub
    ''' <summary>
    ''' 0.8! is a Single literal. An Em unit scales with the parent's font size, so under a 15px
    ''' parent the text renders at 12px.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub [__BuildControl__control122](ByVal __ctrl As System.Web.UI.WebControls.Style)

        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
    End Sub
    ''' <summary>
    ''' Sets only the text colour to white and leaves every other Style property unset.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub [__BuildControl__control123](ByVal __ctrl As System.Web.UI.WebControls.Style)

        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub
#End Region

#End Region
End Class
End Namespace
