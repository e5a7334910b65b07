' Applies the CREME_FR theme's look to Anthem image buttons, Anthem images and table item styles.
' Each Function takes a control that already exists, casts it to the expected Anthem type, and
' sets theme image paths and, for most buttons, callback settings. It then hands the same instance
' back, which fits the Control-in, Control-out shape of an ASP.NET theme skin delegate. Each Sub
' instead changes a TableItemStyle passed in by its caller and returns nothing. No method keeps
' state between calls or reads another's results, so they can run in any order.
Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class CREME_FR
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' Sets up the button whose normal image is ImgCommun/img_mn_SendData.gif. DebuggerNonUserCode,
    ''' here and on every method in this class, makes the debugger step over the routine by default.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control216(ByVal ctrl As Control) As Control
        Dim result As Control
        ' DirectCast needs ctrl to be an Anthem.ImageButton or a subclass of it, and any other
        ' control type raises InvalidCastException. Nothing passes the cast but then fails with
        ' NullReferenceException on the next assignment.
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        ' EnabledDuringCallBack set to False, together with ImageUrlDuringCallBack, sets how the
        ' button looks while an Anthem callback runs: not enabled, and showing ~/Images/waite.gif.
        ' Most buttons below repeat this pair with the same path, so changing the wait image means
        ' editing each method.
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The "~/" prefix makes the path app-relative, so ASP.NET resolves it from the application
        ' root and not from the folder of the page that hosts the button.
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_SendData.gif"
        ' The method returns the same object it was given, not a new control, so the caller keeps
        ' working with the control it already placed in the tree. The result variable only holds
        ' it under the Control type.
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Button with ImgCommun/ToggleUp.gif as its normal image. __BuildControl__control264 gives a
    ''' plain Anthem.Image the same file, so renaming ToggleUp.gif affects both.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control217(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/ToggleUp.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Counterpart of control217, using ToggleDown.gif in place of ToggleUp.gif. control265 uses
    ''' the same ToggleDown.gif path for an Anthem.Image.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control218(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/ToggleDown.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Button whose normal image is ImgCommun/img_desabled.gif. Like the others, it still switches
    ''' to waite.gif during a callback because both callback properties are set.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control219(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_desabled.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Button whose normal image is ImgCommun/img_update.gif, with the standard wait settings.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control220(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_update.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Button whose normal image is ImgCommun/img_visu.gif, with the standard wait settings.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control221(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_visu.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' First of six buttons, control222 to control227, whose images come from the ImgModule folder
    ''' and not ImgCommun. Moving that folder means updating all six paths.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control222(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The folder is App_Themes/CREME_FR/Images/ImgModule and the file is
        ' img_master_administration.gif.
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgModule/img_master_administration.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' ImgModule button using img_master_parameters.gif. Its callback settings match the ImgCommun
    ''' buttons exactly.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control223(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgModule/img_master_parameters.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' ImgModule button using img_master_projects.gif.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control224(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgModule/img_master_projects.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' ImgModule button using img_master_callcenter.gif.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control225(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgModule/img_master_callcenter.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' ImgModule button using img_master_editions.gif.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control226(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgModule/img_master_editions.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Last of the ImgModule buttons, using img_master_interfaces.gif. The methods that follow go
    ''' back to ImgCommun.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control227(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgModule/img_master_interfaces.gif"
        result = button
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control228(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_haut.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Partner of control228, using Img_mn_bas.gif with the same callback settings.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control229(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_bas.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' This is the only button method here that sets an explicit size. The other button methods
    ''' leave Width and Height as they were on the incoming control.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control230(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' New Unit(19.0, UnitType.Pixel) and New Unit(21.0, UnitType.Pixel) fix the size at 19 by
        ' 21 pixels. Any other size for img_mn_filter.gif will be stretched or shrunk to fit.
        button.Width = New Unit(19.0, UnitType.Pixel)
        button.Height = New Unit(21.0, UnitType.Pixel)
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_filter.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Button whose normal image is ImgCommun/img_mn_edit.gif. A grid variant,
    ''' img_mn_edit_grid.gif, is set separately in control243 and control266.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control231(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_edit.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' One of two buttons whose images differ only by a trailing 1: Img_mn_copy.gif here and
    ''' Img_mn_copy1.gif in control233. The caller chooses between them by choosing which method to
    ''' apply.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control232(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_copy.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Second of the copy pair, using Img_mn_copy1.gif.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control233(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_copy1.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' One of two buttons that follow the same pattern as the copy pair: Img_mn_paste.gif here and
    ''' Img_mn_paste1.gif in control235.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control234(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_paste.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Second of the paste pair, using Img_mn_paste1.gif.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control235(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_paste1.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Button whose normal image is ImgCommun/Img_mn_apercu.gif, with the standard wait settings.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control236(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_apercu.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Button whose normal image is ImgCommun/Img_mn_fiche.gif.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control237(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_fiche.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Button using Img_mn_firstform.gif. It sits beside control239, which uses
    ''' Img_mn_currentform.gif.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control238(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_firstform.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Button using Img_mn_currentform.gif, with the same callback settings as control238.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control239(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_currentform.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Button using Img_mn_duplicate.gif, which is a separate file from the copy images above.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control240(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_duplicate.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' One of two buttons whose images differ only in background: img_mn_validate.gif here and
    ''' img_mn_validatewhite.gif in control242.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control241(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_validate.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Second of the validate pair, using img_mn_validatewhite.gif.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control242(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_validatewhite.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' First of five buttons, control243 to control247, whose file names end in _grid.gif. Keeping
    ''' that suffix when replacing these images keeps them distinct from the plain menu images of
    ''' the same name.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control243(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_edit_grid.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Grid button using img_mn_delete_grid.gif.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control244(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_delete_grid.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Grid button using img_mn_save_grid.gif.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control245(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_save_grid.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Grid button using img_mn_sendmail_grid.gif.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control246(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_sendmail_grid.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Grid button using img_mn_Form_grid.gif, which keeps the capital F of the file name.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control247(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_Form_grid.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Unlike the buttons above, this one turns EnabledDuringCallBack off but sets no
    ''' ImageUrlDuringCallBack. Whatever callback image the incoming control already had stays in
    ''' place.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control248(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        ' This is the only path in this class that points into the ImgLogin folder.
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgLogin/img_mn_disconnect.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' First of four buttons, control249 to control252, whose file names end in transparent.gif.
    ''' All of them keep the standard wait settings.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control249(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_validateformtransparent.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Transparent-style button using img_mn_canceltransparent.gif.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control250(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_canceltransparent.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Transparent-style button using img_mn_savetransparent.gif.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control251(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_savetransparent.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Transparent-style button using img_mn_exporttransparent.gif.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control252(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_exporttransparent.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Sets only ImageUrl. EnabledDuringCallBack and ImageUrlDuringCallBack are left as they were
    ''' on the incoming control, so this button gets neither the wait image nor the disabled state
    ''' from this theme.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control253(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_backgroundmenu.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Grid button using img_mn_serach_grid.gif. The path must match the file name exactly as
    ''' written, or the image will not load.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control254(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_serach_grid.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' One of two buttons whose images differ only by a trailing 1: img_mn_maz.gif here and
    ''' img_mn_maz1.gif in control256.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control255(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_maz.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Second of the maz pair, using img_mn_maz1.gif.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control256(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_maz1.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Button using img_mn_reorganiser.gif, with the standard wait settings.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control257(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_reorganiser.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' One of two buttons that differ only in their image: img_mn_sortasc.gif here and
    ''' img_mn_sortdesc.gif in control259.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control258(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_sortasc.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Second of the sort pair, using img_mn_sortdesc.gif.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control259(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_sortdesc.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' One of three related buttons: img_mn_uper.gif here, img_mn_lower.gif in control261 and
    ''' img_mn_firstuper.gif in control262.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control260(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_uper.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Button using img_mn_lower.gif, with the same settings as control260.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control261(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_lower.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' Last Anthem.ImageButton method in this class, using img_mn_firstuper.gif.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control262(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim button As Anthem.ImageButton = DirectCast(ctrl, Anthem.ImageButton)
        button.EnabledDuringCallBack = False
        button.ImageUrlDuringCallBack = "~/Images/waite.gif"
        button.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_firstuper.gif"
        result = button
        Return result
    End Function

    ''' <summary>
    ''' From here on the methods cast to Anthem.Image and not Anthem.ImageButton. Any control that
    ''' is not an Anthem.Image raises InvalidCastException, and only ImageUrl is set, with no
    ''' callback properties.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control263(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim img As Anthem.Image = DirectCast(ctrl, Anthem.Image)
        ' The image here is img_mn_collapse.gif, with the same "~/" app-relative resolution as the
        ' button paths.
        img.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_collapse.gif"
        result = img
        Return result
    End Function

    ''' <summary>
    ''' Anthem.Image using the same ToggleUp.gif path as the button in control217.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control264(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim img As Anthem.Image = DirectCast(ctrl, Anthem.Image)
        img.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/ToggleUp.gif"
        result = img
        Return result
    End Function

    ''' <summary>
    ''' Anthem.Image using the same ToggleDown.gif path as the button in control218.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control265(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim img As Anthem.Image = DirectCast(ctrl, Anthem.Image)
        img.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/ToggleDown.gif"
        result = img
        Return result
    End Function

    ''' <summary>
    ''' Anthem.Image using the same img_mn_edit_grid.gif path as the button in control243. A file
    ''' change therefore affects both the image and the button.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control266(ByVal ctrl As Control) As Control
        Dim result As Control
        Dim img As Anthem.Image = DirectCast(ctrl, Anthem.Image)
        img.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_edit_grid.gif"
        result = img
        Return result
    End Function

    ''' <summary>
    ''' Each Sub from here on changes a TableItemStyle passed in by its caller and returns nothing.
    ''' It only overwrites the properties it names and leaves the rest of the style as it was.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control268(ByVal style As TableItemStyle)
        ' Color.FromArgb with three arguments, from System.Drawing, gives an opaque color with
        ' alpha 255. Here 204, 204, 153 is #CCCC99, under black text.
        style.BackColor = Color.FromArgb(204, 204, 153)
        style.ForeColor = Color.Black
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control269(ByVal style As TableItemStyle)
        ' 227, 205, 164 is #E3CDA4, an opaque background under white text. Font.Bold is set to
        ' False explicitly, so a bold setting that was already on the style is cleared, not kept.
        style.BackColor = Color.FromArgb(227, 205, 164)
        style.Font.Bold = False
        style.ForeColor = Color.White
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control270(ByVal style As TableItemStyle)
        ' White background, black text and right-aligned cells. This is the only style in the
        ' class that sets HorizontalAlign.Right.
        style.BackColor = Color.White
        style.ForeColor = Color.Black
        style.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control271(ByVal style As TableItemStyle)
        ' 214, 163, 77 is #D6A34D, the background for this bold, left-aligned, white-text style.
        style.BackColor = Color.FromArgb(214, 163, 77)
        style.Font.Bold = True
        style.HorizontalAlign = HorizontalAlign.Left
        ' The row height is fixed at 20 pixels through a pixel Unit, the same way control230 sizes
        ' its button.
        style.Height = New Unit(20.0, UnitType.Pixel)
        ' FontUnit built from New Unit(11.0, UnitType.Pixel) gives an absolute 11-pixel size, not
        ' a named size such as Small or a point value.
        style.Font.Size = New FontUnit(New Unit(11.0, UnitType.Pixel))
        style.ForeColor = Color.White
        ' Assigning a new one-element array replaces any font list already on the style, so
        ' Verdana becomes the only family named and no fallback font is left.
        style.Font.Names = New String() {"Verdana"}
    End Sub

End Class
End Namespace
