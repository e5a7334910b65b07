' Applies the BLUE_EN theme's settings to Anthem image buttons, Anthem images and table item
' styles. Each Function receives a control that already exists, casts it to the Anthem type it
' expects, sets image paths and callback behaviour on it, and returns that same instance. Each Sub
' writes colours and alignment straight into the TableItemStyle it is handed. No method reads or
' keeps any field, so the methods are independent and can run in any order. A control of the wrong
' type makes the cast throw. Every normal image path lies under the BLUE_EN theme folder, while
' the callback image comes from ~/Images.
Imports Microsoft.VisualBasic

Namespace ASP
Partial Public Class BLUE_EN
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' The control comes in and goes back out as the same instance, so the caller gets no new
    ''' object. Anything that is not an Anthem.ImageButton makes the CType below throw
    ''' InvalidCastException. Nothing passes the cast, but then fails with NullReferenceException on
    ''' the first property set. DebuggerNonUserCode makes the debugger step over this body.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control215(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' The variable has the concrete Anthem type because the callback properties set below do
        ' not exist on the plain System.Web.UI.Control parameter.
        Dim __ctrl As Anthem.ImageButton
        ' CType on a reference type only checks and reinterprets the reference, so every
        ' assignment after it lands on the caller's own control.
        __ctrl = CType(ctrl,Anthem.ImageButton)
        ' With this False, Anthem disables the button while a callback it started is still
        ' running. This keeps a second click from sending another request before the first one
        ' returns.
        __ctrl.EnabledDuringCallBack = False
        ' This image lives under ~/Images, outside the BLUE_EN theme folder, so replacing the
        ' theme's own images leaves it untouched. Every method here that sets a callback image
        ' uses this same file.
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' ASP.NET resolves the leading ~ against the application root, so the path holds wherever
        ' the application is mounted. If the file is missing from ImgCommun, the browser shows a
        ' broken image.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_find.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' The steps are the same as in the method above, and only the normal image differs. Keeping
    ''' all three assignments means this button behaves like the others during a callback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control216(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_SendData.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control217(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' ToggleUp.gif is also given to an Anthem.Image later in this class, so editing or
        ' renaming the file changes both controls.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/ToggleUp.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control218(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' ToggleDown.gif likewise serves both this button and a later Anthem.Image, so the up and
        ' down files must stay consistent for both control types.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/ToggleDown.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control219(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_desabled.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Like its neighbours, this method disables the button and swaps in the wait image during a
    ''' callback, so the user sees one state at rest and another while the request runs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control220(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_update.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control221(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_visu.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control222(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' From here the normal image comes from the ImgModule folder instead of ImgCommun. The
        ' callback image is unchanged, so only the at-rest look differs from the buttons above.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgModule/img_master_administration.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control223(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgModule/img_master_parameters.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control224(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgModule/img_master_projects.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control225(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgModule/img_master_callcenter.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control226(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgModule/img_master_editions.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control227(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' This is the last path into ImgModule; the buttons that follow read from ImgCommun again.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgModule/img_master_interfaces.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control228(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_haut.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control229(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_bas.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control230(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The explicit pixel Units fix the rendered box at 19 by 21, whatever the GIF's own size,
        ' so an image of another size is stretched or shrunk to fit. This is the only method in
        ' the class that sets a size.
        __ctrl.Width = New System.Web.UI.WebControls.Unit(19, System.Web.UI.WebControls.UnitType.Pixel)
        ' Width and Height are set separately, so changing only one of them distorts
        ' img_mn_filter.gif unless the file itself matches the new ratio.
        __ctrl.Height = New System.Web.UI.WebControls.Unit(21, System.Web.UI.WebControls.UnitType.Pixel)
        ' Each of these assignments writes an independent property, so the image being set after
        ' the size has no effect on the result.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_filter.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control231(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_edit.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control232(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_copy.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control233(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' Img_mn_copy.gif and Img_mn_copy1.gif are two distinct files that differ only in the
        ' trailing digit, as are the paste and maz pairs further on. A rename must not merge a
        ' pair onto one path, or two buttons would look alike.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_copy1.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control234(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_paste.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control235(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_paste1.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control236(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_apercu.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control237(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_fiche.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control238(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_firstform.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control239(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_currentform.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control240(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' This method keeps the same three assignments, so it too is unclickable during its
        ' callback and shows ~/Images/waite.gif until the response arrives.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_duplicate.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control241(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_validate.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control242(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_validatewhite.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control243(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' img_mn_edit_grid.gif is reused by an Anthem.Image near the end of the class, so the
        ' clickable and the static versions share one file.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_edit_grid.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control244(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_delete_grid.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control245(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_save_grid.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control246(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_sendmail_grid.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' The methods from img_mn_edit_grid through img_mn_Form_grid differ only in file name. A new
    ''' button of this kind needs all three assignments copied, including EnabledDuringCallBack, or
    ''' it stays clickable while its callback runs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control247(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_Form_grid.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Unlike its neighbours, this method sets no ImageUrlDuringCallBack. While its callback runs,
    ''' the button is disabled but does not switch to ~/Images/waite.gif.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control248(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        ' This is the only path in the class that reads from the ImgLogin folder.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgLogin/img_mn_disconnect.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control249(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_validateformtransparent.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control250(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The transparent-named buttons in this run follow the same callback pattern as the rest;
        ' only their normal image file differs.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_canceltransparent.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control251(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_savetransparent.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control252(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_exporttransparent.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' This is the only image button here that sets neither EnabledDuringCallBack nor
    ''' ImageUrlDuringCallBack, so both stay at Anthem's defaults. Its only themed value is the
    ''' image below.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control253(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        ' The cast still requires an Anthem.ImageButton even though no Anthem-specific property is
        ' set, so passing a plain ImageButton fails here too.
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_backgroundmenu.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control254(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_serach_grid.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control255(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_maz.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control256(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_maz1.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control257(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_reorganiser.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control258(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' The ascending and descending files belong to two separate methods. A skin change meant
        ' to keep them visually paired has to replace both GIFs.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_sortasc.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control259(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_sortdesc.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control260(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        ' This method and the next two differ only in their image file; each keeps the
        ' disable-and-swap behaviour during a callback.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_uper.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control261(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_lower.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control262(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_firstuper.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' This method casts to Anthem.Image instead of Anthem.ImageButton, so a control that is not an
    ''' Anthem.Image makes it throw InvalidCastException. Only ImageUrl is themed here, and no
    ''' callback settings are touched.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control263(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Image
        __ctrl = CType(ctrl,Anthem.Image)
        ' No callback image is assigned, so this image shows img_mn_collapse.gif at all times as
        ' far as this method is concerned.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_collapse.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control264(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Image
        __ctrl = CType(ctrl,Anthem.Image)
        ' This is the same file given to an image button earlier, so the static and clickable
        ' toggles always look identical.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/ToggleUp.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control265(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Image
        __ctrl = CType(ctrl,Anthem.Image)
        ' This pairs with the method above just as the two toggle buttons pair earlier, with up
        ' and down as separate files.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/ToggleDown.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control266(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Image
        __ctrl = CType(ctrl,Anthem.Image)
        ' This shares img_mn_edit_grid.gif with an image button above, so replacing the file
        ' changes both at once.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_edit_grid.gif"
        Return __ctrl
    End Function

    ''' <summary>
    ''' This is a Sub, not a Function. It writes into the style object it is handed and returns
    ''' nothing, so the caller sees the change through its own reference.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control268(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        ' Each component passes through Byte first, so the compiler rejects a literal outside 0 to
        ' 255. Each is then widened to Integer for FromArgb(red, green, blue), which sets alpha to
        ' 255. The result is red 204, green 204, blue 153, fully opaque.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(153,Byte),Integer))
        ' The text colour is a named colour, so text under this style is black over the RGB
        ' background set just above.
        __ctrl.ForeColor = System.Drawing.Color.Black
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control269(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        ' This uses the same Byte-then-Integer pattern: red 144, green 215, blue 245, with alpha
        ' 255 from the three-argument FromArgb.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(144,Byte),Integer), CType(CType(215,Byte),Integer), CType(CType(245,Byte),Integer))
        ' Bold is set explicitly to False instead of left unset, so the style records a value. A
        ' style merged in that only fills unset properties therefore cannot make this text bold.
        __ctrl.Font.Bold = False
        ' White text is drawn over the RGB background assigned two lines above.
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control270(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        ' This style uses only named colours, with no FromArgb components.
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.ForeColor = System.Drawing.Color.Black
        ' Cells rendered with this style are right-aligned. The other two styles leave
        ' HorizontalAlign at its default.
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub
End Class
End Namespace
