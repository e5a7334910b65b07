' Applies fixed appearance settings for the CREME_EN theme to controls that are handed to it. Each
' function takes an existing control, casts it to an Anthem image button or image, sets image URLs
' and callback behaviour, and returns the same instance. Each Sub changes colours, alignment and
' font on a TableItemStyle in place. The members share no state and read nothing but their
' argument. Each writes only constant values, so they can run in any order, and repeated calls
' give the same result. Every image path is application-relative, and all resting images sit under
' the theme's own Images folder.
Imports ASP.Resources
Imports System.Web.UI.WebControls
Imports Anthem

Namespace Global.ASP
Partial Public Class CREME_EN
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' Builds one image-button skin, and the same pattern repeats through control262. The caller's
    ''' control is cast, given three properties and returned as the same object, so a caller may use
    ''' either the argument or the return value afterwards. The DebuggerNonUserCode attribute makes
    ''' the debugger step over the body by default, so breakpoints inside it are skipped unless Just
    ''' My Code is turned off.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control216(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        ' CType throws InvalidCastException when ctrl is not an Anthem.ImageButton or a type
        ' derived from it. A Nothing argument passes the cast and then fails with
        ' NullReferenceException on the next assignment.
        __ctrl = CType(ctrl, Anthem.ImageButton)
        ' Setting EnabledDuringCallBack to False disables the button while a callback is in
        ' progress. A second click therefore cannot start another callback before the first one
        ' returns.
        __ctrl.EnabledDuringCallBack = False
        ' This callback image lives under ~/Images rather than the theme folder, so replacing the
        ' theme's images leaves it untouched. It is shown only while a callback is in progress, in
        ' place of ImageUrl.
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' ImageUrl is the resting image. The ~ prefix is resolved against the application root, so
        ' the path stays correct wherever the application is mounted.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_SendData.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Uses the same three steps with ToggleUp.gif as the resting image. control264 points an
    ''' Anthem.Image at the same file, so renaming that file means updating both builders.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control217(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/ToggleUp.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Pairs with control217 through ToggleDown.gif, which control265 also uses. The two toggle
    ''' button builders differ only in this path.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control218(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/ToggleDown.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_desabled.gif, from ImgCommun. The file name is sent on as written after ~
    ''' is resolved, so it must match the file on disk exactly as spelled here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control219(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_desabled.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Differs from control216 only in its resting image. The callback settings are repeated
    ''' verbatim in every builder, so a change to callback behaviour has to be made in each one
    ''' separately.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control220(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_update.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_visu.gif from ImgCommun, with the same callback image and disabling as the
    ''' builders before it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control221(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_visu.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' First of six consecutive builders, through control227, whose resting images come from the
    ''' ImgModule folder instead of ImgCommun. Moving or renaming that folder affects all six.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control222(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgModule/img_master_administration.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Second ImgModule builder. Only the file name img_master_parameters.gif separates it from
    ''' control222.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control223(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgModule/img_master_parameters.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' ImgModule builder for img_master_projects.gif, with callback handling unchanged.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control224(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgModule/img_master_projects.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' ImgModule builder for img_master_callcenter.gif, with the same disable-and-swap behaviour
    ''' during callbacks.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control225(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgModule/img_master_callcenter.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' ImgModule builder for img_master_editions.gif.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control226(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgModule/img_master_editions.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Last of the ImgModule run, using img_master_interfaces.gif. The builders after it return to
    ''' ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control227(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgModule/img_master_interfaces.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control228(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_haut.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Counterpart to control228, using Img_mn_bas.gif with the same capitalisation.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control229(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_bas.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' The only image-button builder here that sets a size. The button is forced to 19 by 21 pixels
    ''' regardless of the GIF's own dimensions, so a replacement image of another size would be
    ''' stretched or squeezed to fit.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control230(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' 19.0R is a Double literal, and Unit with UnitType.Pixel renders as a pixel length.
        ' Setting Width and Height before ImageUrl does not change the result, because the
        ' properties are independent.
        __ctrl.Width = New System.Web.UI.WebControls.Unit(19.0R, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Height = New System.Web.UI.WebControls.Unit(21.0R, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_filter.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_mn_edit.gif. This differs from img_mn_edit_grid.gif, which control243 and
    ''' control266 use.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control231(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_edit.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image Img_mn_copy.gif. control233 uses the variant Img_mn_copy1.gif, so the two must
    ''' not be swapped when images are renamed.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control232(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_copy.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Variant of control232 pointing at Img_mn_copy1.gif, with identical callback settings.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control233(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_copy1.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image Img_mn_paste.gif, paired with control235's Img_mn_paste1.gif in the same way
    ''' as the copy pair.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control234(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_paste.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Variant of control234 using Img_mn_paste1.gif.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control235(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_paste1.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image Img_mn_apercu.gif from ImgCommun, with the standard callback image and
    ''' disabling.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control236(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_apercu.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image Img_mn_fiche.gif, with the standard callback handling.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control237(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_fiche.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image Img_mn_firstform.gif. Its neighbour control239 uses Img_mn_currentform.gif.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control238(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_firstform.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image Img_mn_currentform.gif, otherwise identical to control238.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control239(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_currentform.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image Img_mn_duplicate.gif, with the same three settings as the other buttons.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control240(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_duplicate.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_mn_validate.gif. control242 uses a second file, img_mn_validatewhite.gif.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control241(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_validate.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Uses img_mn_validatewhite.gif, otherwise matching control241.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control242(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_validatewhite.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_mn_edit_grid.gif. control266 applies the same file to a plain Anthem.Image
    ''' that has no callback settings.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control243(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_edit_grid.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_mn_delete_grid.gif. It is one of a run of *_grid images that continues
    ''' through control247.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control244(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_delete_grid.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_mn_save_grid.gif, with the standard callback handling.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control245(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_save_grid.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_mn_sendmail_grid.gif.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control246(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_sendmail_grid.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_mn_Form_grid.gif. The capital F is part of the file name.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control247(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_Form_grid.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Sets EnabledDuringCallBack but not ImageUrlDuringCallBack, so this button keeps whatever
    ''' callback image the control already has. It is the only builder here that takes its resting
    ''' image from the ImgLogin folder.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control248(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgLogin/img_mn_disconnect.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' First of four builders, through control252, whose resting images are the *transparent.gif
    ''' files. Each still uses the standard callback image.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control249(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_validateformtransparent.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_mn_canceltransparent.gif, with the standard callback settings.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control250(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_canceltransparent.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_mn_savetransparent.gif. This is a separate file from control245's
    ''' img_mn_save_grid.gif.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control251(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_savetransparent.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_mn_exporttransparent.gif, the last of the transparent set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control252(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_exporttransparent.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Sets only ImageUrl and touches neither callback property. During a callback, this button's
    ''' enabled state and image are left as the control itself defines them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control253(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_backgroundmenu.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_mn_serach_grid.gif. The file name must be kept exactly as spelled.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control254(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_serach_grid.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_mn_maz.gif. control256 uses img_mn_maz1.gif, following the same
    ''' numbered-variant pattern as the copy and paste pairs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control255(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_maz.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Variant of control255 pointing at img_mn_maz1.gif.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control256(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_maz1.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_mn_reorganiser.gif, with the standard callback handling.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control257(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_reorganiser.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_mn_sortasc.gif, paired with control259's img_mn_sortdesc.gif.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control258(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_sortasc.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_mn_sortdesc.gif, otherwise identical to control258.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control259(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_sortdesc.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_mn_uper.gif. It is paired with control261's img_mn_lower.gif.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control260(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_uper.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Resting image img_mn_lower.gif, with the standard callback handling.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control261(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_lower.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Last image-button builder, using img_mn_firstuper.gif. The builders after it target
    ''' Anthem.Image instead.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control262(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_firstuper.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' The cast here is to Anthem.Image, so it succeeds only for that type or a type derived from
    ''' it. Only ImageUrl is set, because these image builders configure no callback behaviour.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control263(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Image
        __ctrl = CType(ctrl, Anthem.Image)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_collapse.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Points an Anthem.Image at ToggleUp.gif, the same file that control217 gives an image button.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control264(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Image
        __ctrl = CType(ctrl, Anthem.Image)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/ToggleUp.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Points an Anthem.Image at ToggleDown.gif, shared with control218.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control265(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Image
        __ctrl = CType(ctrl, Anthem.Image)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/ToggleDown.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Points an Anthem.Image at img_mn_edit_grid.gif, shared with control243.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control266(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Image
        __ctrl = CType(ctrl, Anthem.Image)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_edit_grid.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Unlike the functions above, this Sub returns nothing and changes the passed TableItemStyle
    ''' in place. A Nothing argument fails on the first assignment.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control268(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        ' The inner CType to Byte keeps each constant within 0–255, and an out-of-range literal is
        ' rejected at compile time. The outer CType widens it back to the Integer that FromArgb
        ' takes. Three arguments give an opaque colour: red 204, green 204, blue 153.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(153, Byte), Integer))
        __ctrl.ForeColor = System.Drawing.Color.Black
    End Sub

    ''' <summary>
    ''' Style with an opaque background of red 227, green 205, blue 164, white text and an explicit
    ''' non-bold font.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control269(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(164, Byte), Integer))
        ' Assigning False marks Bold as explicitly set. This differs from leaving it unset when
        ' styles are merged or copied.
        __ctrl.Font.Bold = False
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Style with a white background, black text and right-aligned content. No font properties are
    ''' set, so those stay as the style already has them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control270(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.ForeColor = System.Drawing.Color.Black
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub

    ''' <summary>
    ''' The most complete style here. It combines an opaque background of red 214, green 163, blue
    ''' 77 with bold white 11-pixel Verdana text, left alignment and a 20-pixel row height.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control271(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(77, Byte), Integer))
        __ctrl.Font.Bold = True
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        ' The height is given in pixels, so the 20px value does not change with font size. It is 9
        ' pixels taller than the 11-pixel text set below.
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20.0R, System.Web.UI.WebControls.UnitType.Pixel)
        ' A FontUnit built from a pixel Unit renders as a fixed 11px size. Unlike named sizes such
        ' as Small, it does not follow the browser's base font size.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11.0R, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.ForeColor = System.Drawing.Color.White
        ' Font.Names takes an array, and here it holds the single name Verdana. No fallback fonts
        ' are listed, so the browser's default font applies where Verdana is missing.
        __ctrl.Font.Names = New String() {"Verdana"}
    End Sub
End Class
End Namespace
