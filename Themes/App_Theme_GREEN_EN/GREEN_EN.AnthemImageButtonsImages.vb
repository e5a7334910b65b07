' Sets the look of the GREEN_EN page theme. Each private function here takes a control, casts it
' to an Anthem image control, sets its image paths and callback behaviour, and returns the same
' instance. The functions that take and return Control match the shape of
' System.Web.UI.ControlSkinDelegate, which a PageTheme uses to apply a skin to a control. The
' three Subs at the end instead set colours and alignment on a TableItemStyle passed to them. No
' function reads or writes shared state, so any order and any number of calls gives the same
' result: each call only overwrites the properties it names. Every ImageUrl is
' application-relative and sits under the theme's own Images folders.
Imports Microsoft.VisualBasic
Imports System.Web
Imports System.Drawing
Imports System.EventArgs
Imports System.Web.Mail
Imports System.GC
Imports System.Web.UI.WebControls
Imports System.Web.UI

Namespace ASP
Partial Public Class GREEN_EN
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' Skin for one Anthem.ImageButton. The parameter is typed Control so the function fits
    ''' ControlSkinDelegate, and the result is the object that came in, after its properties are
    ''' set. The functions down to control262 repeat this cast, set and return pattern. They differ
    ''' in the idle image, apart from the exceptions noted further down.
    ''' </summary>
    Private Function __BuildControl__control215(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' CType performs a reference conversion here, so anthemCtrl aliases ctrl rather than
        ' copying it. A control of any other type raises InvalidCastException. Nothing passes
        ' through the cast unchanged and then fails with NullReferenceException on the next line.
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        ' With EnabledDuringCallBack off, Anthem keeps the button disabled while a callback it
        ' started is pending, so the user cannot fire it again before the reply arrives.
        anthemCtrl.EnabledDuringCallBack = False
        ' During that callback the button shows this image in place of ImageUrl. The path points
        ' at the application's Images folder, outside the GREEN_EN theme folder, so moving the
        ' theme folder does not affect it.
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The leading "~" is resolved against the application root when the control renders, so
        ' the path works no matter which folder the page sits in.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_find.gif"
        ' Assigning to the function name sets the return value. The caller gets back the
        ' configured control itself, not a new one, so later writes through either reference
        ' affect the same button.
        __BuildControl__control215 = anthemCtrl
    End Function

    Private Function __BuildControl__control216(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same three settings as control215. Only the idle image differs, and no other function
        ' here references this file, so renaming it means changing just this line.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_SendData.gif"
        __BuildControl__control216 = anthemCtrl
    End Function

    Private Function __BuildControl__control217(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' ToggleUp.gif is also set on a plain Anthem.Image in control264, so replacing or moving
        ' the file changes both kinds of control at once.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/ToggleUp.gif"
        __BuildControl__control217 = anthemCtrl
    End Function

    Private Function __BuildControl__control218(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' ToggleDown.gif is shared in the same way with the Anthem.Image skin in control265.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/ToggleDown.gif"
        __BuildControl__control218 = anthemCtrl
    End Function

    Private Function __BuildControl__control219(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' An ImageButton skin always installs this file as its image and does not swap it based on
        ' the control's Enabled state. Any change of look for a disabled button has to come from
        ' code that reassigns ImageUrl.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_desabled.gif"
        __BuildControl__control219 = anthemCtrl
    End Function

    Private Function __BuildControl__control220(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_update.gif"
        __BuildControl__control220 = anthemCtrl
    End Function

    Private Function __BuildControl__control221(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_visu.gif"
        __BuildControl__control221 = anthemCtrl
    End Function

    Private Function __BuildControl__control222(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' From control222 to control227 the idle image comes from the ImgModule folder instead of
        ' ImgCommun. The callback image stays the shared one in ~/Images.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgModule/img_master_administration.gif"
        __BuildControl__control222 = anthemCtrl
    End Function

    Private Function __BuildControl__control223(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same pattern as control222. Only the module image file changes.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgModule/img_master_parameters.gif"
        __BuildControl__control223 = anthemCtrl
    End Function

    Private Function __BuildControl__control224(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgModule/img_master_projects.gif"
        __BuildControl__control224 = anthemCtrl
    End Function

    Private Function __BuildControl__control225(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgModule/img_master_callcenter.gif"
        __BuildControl__control225 = anthemCtrl
    End Function

    Private Function __BuildControl__control226(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Each ImgModule skin references a different file, so adding another button of this group
        ' means a new function with its own path.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgModule/img_master_editions.gif"
        __BuildControl__control226 = anthemCtrl
    End Function

    Private Function __BuildControl__control227(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgModule/img_master_interfaces.gif"
        __BuildControl__control227 = anthemCtrl
    End Function

    Private Function __BuildControl__control228(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' control228 and control229 form a pair with two separate files, Img_mn_haut and
        ' Img_mn_bas. Each is referenced only by its own skin.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_haut.gif"
        __BuildControl__control228 = anthemCtrl
    End Function

    Private Function __BuildControl__control229(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_bas.gif"
        __BuildControl__control229 = anthemCtrl
    End Function

    Private Function __BuildControl__control230(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Of all the skins here, only this one fixes a size, 19 by 21 pixels. The others leave
        ' width and height to the image or to the markup.
        anthemCtrl.Width = New Unit(19, UnitType.Pixel)
        ' The Unit constructor with UnitType.Pixel renders as an absolute size, so the image is
        ' scaled to 19 by 21 whatever its own dimensions are.
        anthemCtrl.Height = New Unit(21, UnitType.Pixel)
        ' The size is set before ImageUrl, but the two are independent properties, so swapping the
        ' order would change nothing.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_filter.gif"
        __BuildControl__control230 = anthemCtrl
    End Function

    Private Function __BuildControl__control231(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_edit.gif"
        __BuildControl__control231 = anthemCtrl
    End Function

    Private Function __BuildControl__control232(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_copy and Img_mn_copy1 are two distinct files used by two distinct skins. Nothing
        ' in this code links the suffixed name to the plain one.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_copy.gif"
        __BuildControl__control232 = anthemCtrl
    End Function

    Private Function __BuildControl__control233(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_copy1.gif"
        __BuildControl__control233 = anthemCtrl
    End Function

    Private Function __BuildControl__control234(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The paste pair in control234 and control235 follows the same plain-and-suffixed naming
        ' as the copy pair above.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_paste.gif"
        __BuildControl__control234 = anthemCtrl
    End Function

    Private Function __BuildControl__control235(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_paste1.gif"
        __BuildControl__control235 = anthemCtrl
    End Function

    Private Function __BuildControl__control236(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_apercu.gif"
        __BuildControl__control236 = anthemCtrl
    End Function

    Private Function __BuildControl__control237(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The form-related buttons in control237 to control239 each reference their own file, with
        ' the standard callback settings.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_fiche.gif"
        __BuildControl__control237 = anthemCtrl
    End Function

    Private Function __BuildControl__control238(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_firstform.gif"
        __BuildControl__control238 = anthemCtrl
    End Function

    Private Function __BuildControl__control239(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_currentform.gif"
        __BuildControl__control239 = anthemCtrl
    End Function

    Private Function __BuildControl__control240(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same pattern as control215, with no size or other extra property set.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_duplicate.gif"
        __BuildControl__control240 = anthemCtrl
    End Function

    Private Function __BuildControl__control241(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_validate.gif"
        __BuildControl__control241 = anthemCtrl
    End Function

    Private Function __BuildControl__control242(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' control241 and control242 are the two validate variants. Each keeps the standard
        ' callback behaviour.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_validatewhite.gif"
        __BuildControl__control242 = anthemCtrl
    End Function

    Private Function __BuildControl__control243(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The grid buttons in control243 to control247 and control254 all take their images from
        ' ImgCommun. control243's image is reused by the Anthem.Image skin in control266.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_edit_grid.gif"
        __BuildControl__control243 = anthemCtrl
    End Function

    Private Function __BuildControl__control244(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same pattern as control215 for the grid delete button.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_delete_grid.gif"
        __BuildControl__control244 = anthemCtrl
    End Function

    Private Function __BuildControl__control245(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_save_grid.gif"
        __BuildControl__control245 = anthemCtrl
    End Function

    Private Function __BuildControl__control246(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Same pattern for the grid mail button. Only the file name differs from its neighbours.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_sendmail_grid.gif"
        __BuildControl__control246 = anthemCtrl
    End Function

    Private Function __BuildControl__control247(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_Form_grid.gif"
        __BuildControl__control247 = anthemCtrl
    End Function

    Private Function __BuildControl__control248(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        ' control248 is the only ImageButton skin that turns EnabledDuringCallBack off without
        ' assigning ImageUrlDuringCallBack. Whatever callback image the control already has, or
        ' Anthem's default, stays in effect.
        anthemCtrl.EnabledDuringCallBack = False
        ' Only this skin takes its image from the ImgLogin folder.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgLogin/img_mn_disconnect.gif"
        __BuildControl__control248 = anthemCtrl
    End Function

    Private Function __BuildControl__control249(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The four "transparent" buttons in control249 to control252 keep the standard callback
        ' settings. They differ only in their idle images.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_validateformtransparent.gif"
        __BuildControl__control249 = anthemCtrl
    End Function

    Private Function __BuildControl__control250(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_canceltransparent.gif"
        __BuildControl__control250 = anthemCtrl
    End Function

    Private Function __BuildControl__control251(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_savetransparent.gif"
        __BuildControl__control251 = anthemCtrl
    End Function

    Private Function __BuildControl__control252(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_exporttransparent.gif"
        __BuildControl__control252 = anthemCtrl
    End Function

    Private Function __BuildControl__control253(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        ' control253 sets ImageUrl and nothing else. EnabledDuringCallBack and the callback image
        ' stay as the control or its markup defines them, so this skin does not disable the button
        ' during a callback.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_backgroundmenu.gif"
        __BuildControl__control253 = anthemCtrl
    End Function

    Private Function __BuildControl__control254(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_serach_grid.gif"
        __BuildControl__control254 = anthemCtrl
    End Function

    Private Function __BuildControl__control255(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_maz and img_mn_maz1 follow the same plain-and-suffixed naming as the copy and
        ' paste pairs, each used by one skin only.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_maz.gif"
        __BuildControl__control255 = anthemCtrl
    End Function

    Private Function __BuildControl__control256(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_maz1.gif"
        __BuildControl__control256 = anthemCtrl
    End Function

    Private Function __BuildControl__control257(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_reorganiser.gif"
        __BuildControl__control257 = anthemCtrl
    End Function

    Private Function __BuildControl__control258(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' control258 and control259 are the ascending and descending sort buttons. Both keep the
        ' standard callback settings.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_sortasc.gif"
        __BuildControl__control258 = anthemCtrl
    End Function

    Private Function __BuildControl__control259(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_sortdesc.gif"
        __BuildControl__control259 = anthemCtrl
    End Function

    Private Function __BuildControl__control260(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' control260 to control262 complete the ordering buttons. Each has its own file and the
        ' standard callback settings.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_uper.gif"
        __BuildControl__control260 = anthemCtrl
    End Function

    Private Function __BuildControl__control261(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_lower.gif"
        __BuildControl__control261 = anthemCtrl
    End Function

    Private Function __BuildControl__control262(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.ImageButton = CType(ctrl, Anthem.ImageButton)
        anthemCtrl.EnabledDuringCallBack = False
        anthemCtrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_firstuper.gif"
        __BuildControl__control262 = anthemCtrl
    End Function

    Private Function __BuildControl__control263(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' The last four control skins cast to Anthem.Image instead of Anthem.ImageButton and set
        ' only ImageUrl, with no callback properties. Passing any control not convertible to
        ' Anthem.Image fails here with InvalidCastException.
        Dim anthemCtrl As Anthem.Image = CType(ctrl, Anthem.Image)
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_collapse.gif"
        __BuildControl__control263 = anthemCtrl
    End Function

    Private Function __BuildControl__control264(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.Image = CType(ctrl, Anthem.Image)
        ' Shares ToggleUp.gif with the ImageButton skin in control217.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/ToggleUp.gif"
        __BuildControl__control264 = anthemCtrl
    End Function

    Private Function __BuildControl__control265(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.Image = CType(ctrl, Anthem.Image)
        ' Shares ToggleDown.gif with the ImageButton skin in control218.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/ToggleDown.gif"
        __BuildControl__control265 = anthemCtrl
    End Function

    Private Function __BuildControl__control266(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim anthemCtrl As Anthem.Image = CType(ctrl, Anthem.Image)
        ' Shares img_mn_edit_grid.gif with the ImageButton skin in control243.
        anthemCtrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_edit_grid.gif"
        __BuildControl__control266 = anthemCtrl
    End Function

    ''' <summary>
    ''' Style skins are Subs. They change the TableItemStyle passed in, in place, and return
    ''' nothing, so the caller keeps its own reference to the updated style.
    ''' </summary>
    Private Sub __BuildControl__control268(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        ' The three-argument FromArgb builds an opaque colour (alpha 255) from red 204, green 204
        ' and blue 153. Each channel is converted to Byte then to Integer, so a literal outside 0
        ' to 255 would not compile.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(153, Byte), Integer))
        ' Black text on the 204/204/153 background. Both colours are set, so neither falls back to
        ' what the style held before.
        __ctrl.ForeColor = System.Drawing.Color.Black
    End Sub

    Private Sub __BuildControl__control269(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        ' An opaque colour of red 184, green 215 and blue 177, built the same way as in
        ' control268.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(177, Byte), Integer))
        ' Bold is written as False rather than left unset, so this style explicitly carries
        ' non-bold when merged with others.
        __ctrl.Font.Bold = False
        ' White text is set together with the background above, so both come from this skin.
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    Private Sub __BuildControl__control270(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        ' A plain white background with black text, set as named colours rather than through
        ' FromArgb.
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.ForeColor = System.Drawing.Color.Black
        ' This is the only style here that sets alignment. Cells formatted by it align their
        ' content to the right, while the other two styles leave alignment unchanged.
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub

End Class
End Namespace
