Imports Microsoft.VisualBasic
Imports System.Web.UI
Imports System.Web.UI.WebControls
Namespace ASP
Partial Public Class GREEN_FR
  Inherits System.Web.UI.PageTheme 
  ''' <summary>
  ''' Each builder receives the control the skin applies to, sets only the properties listed, and
  ''' returns that same instance. Any property not set here keeps the value from the page markup or
  ''' the control's default.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control215(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    ' Declaring the local with the concrete Anthem type lets the property sets below be checked at
    ' compile time, although the control arrives typed only as Control. The implicit narrowing on
    ' the next line compiles only while Option Strict is Off for this file. If ctrl is Nothing,
    ' that assignment still succeeds and the first property set throws NullReferenceException.
    Dim __ctrl as Anthem.ImageButton
    ' The assignment narrows Control to Anthem.ImageButton without a check, so applying this skin
    ' to any other control type throws InvalidCastException before any property is set.
    __ctrl = ctrl
    ' With this false, Anthem disables the button while its callback is running, so a second click
    ' cannot start another request until the first one returns.
    __ctrl.EnabledDuringCallBack = false
    ' The waiting image sits under the application root, not under App_Themes/GREEN_FR, so it does
    ' not move if the theme folder is renamed or copied.
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    ' The "~/" prefix resolves against the application root. The theme name is written into the
    ' path, so a copy of this theme under another name still points at GREEN_FR images until every
    ' such path is changed.
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_find.gif"
    ' The argument itself comes back, not a new control, so any reference the caller already holds
    ' shows these settings. The return value only fills the Control-returning signature that every
    ' button and image builder here shares.
    Return __ctrl
  End Function
  ''' <summary>
  ''' This and the following button skins repeat the same two callback settings and differ only in
  ''' ImageUrl, apart from one with a fixed size. A change to callback behaviour has to be made in
  ''' each of them to stay consistent.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control216(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    ' The tilde stands for the application root, not the page's folder. In an application mounted
    ' at /app, this resolves to /app/Images/waite.gif for a page at /app/Admin/List.aspx and for
    ' one at /app/Default.aspx alike, so pages at any depth share one waiting image.
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_SendData.gif"
    Return __ctrl
  End Function
  ''' <summary>
  ''' DebuggerNonUserCode marks each builder as non-user code. With Just My Code turned on, the
  ''' debugger steps over these methods and does not stop on breakpoints inside them, so that option
  ''' has to be off to step through a skin while it is applied.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control217(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    ' ToggleUp.gif is also used by an Anthem.Image skin further down, so replacing this file
    ' changes both controls.
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/ToggleUp.gif"
    Return __ctrl
  End Function
  ''' <summary>
  ''' This skin and the previous one point at an Up and a Down toggle picture. Nothing in either
  ''' builder reads any state or reacts to later changes, so switching a control between the two
  ''' pictures at run time has to be done by setting ImageUrl outside the theme.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control218(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    ' ToggleDown.gif is also used by an Anthem.Image skin further down, so replacing this file
    ' changes both controls.
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/ToggleDown.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control219(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_desabled.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control220(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_update.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control221(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_visu.gif"
    Return __ctrl
  End Function
  ''' <summary>
  ''' This skin and the five after it, ending with the interfaces image, take their pictures from
  ''' ImgModule instead of ImgCommun. Renaming or moving that folder affects exactly those six skins
  ''' in this file and no others.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control222(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgModule/img_master_administration.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control223(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgModule/img_master_parameters.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control224(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgModule/img_master_projects.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control225(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgModule/img_master_callcenter.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control226(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgModule/img_master_editions.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control227(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgModule/img_master_interfaces.gif"
    Return __ctrl
  End Function
  ''' <summary>
  ''' Img_mn_haut and Img_mn_bas, like the copy, paste, apercu, fiche, form and duplicate names
  ''' below, begin with a capital I, while most other names in ImgCommun begin with a lower-case i.
  ''' On a host that compares file names case-sensitively, the file on disk must match each spelling
  ''' exactly.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control228(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_haut.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control229(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_bas.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control230(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    ' Width and Height fix the rendered box at 19 x 21 pixels, so the image is scaled to that size
    ' whatever its own dimensions. No other skin in this theme fixes a size.
    __ctrl.Width = New System.Web.UI.WebControls.Unit(19, System.Web.UI.WebControls.UnitType.Pixel)
    ' The Integer 21, like 19 above, is widened to Double for the Unit constructor, and
    ' UnitType.Pixel makes the value render as a pixel length. Setting Width and Height before
    ' ImageUrl does not change the result, because each statement writes a separate property.
    __ctrl.Height = New System.Web.UI.WebControls.Unit(21, System.Web.UI.WebControls.UnitType.Pixel)
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_filter.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control231(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_edit.gif"
    Return __ctrl
  End Function
  ''' <summary>
  ''' This skin and the next set the same callback values, and their file names differ only by the
  ''' suffix 1. The image is therefore the only thing that tells the two skins apart, and the same
  ''' holds for the paste pair and the maz pair further down.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control232(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_copy.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control233(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_copy1.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control234(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_paste.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control235(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_paste1.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control236(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_apercu.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control237(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_fiche.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control238(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_firstform.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control239(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_currentform.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control240(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_duplicate.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control241(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_validate.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control242(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_validatewhite.gif"
    Return __ctrl
  End Function
  ''' <summary>
  ''' The edit, delete, save, send-mail and form grid images in this skin and the four after it,
  ''' together with the later serach_grid skin, all keep the standard callback settings. Changing
  ''' how grid buttons behave during a callback means editing all six builders.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control243(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_edit_grid.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control244(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_delete_grid.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control245(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_save_grid.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control246(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_sendmail_grid.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control247(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_Form_grid.gif"
    Return __ctrl
  End Function
  ''' <summary>
  ''' This is the only skin in the file that draws from ImgLogin, a third image folder beside
  ''' ImgCommun and ImgModule. A change to the ImgLogin location touches only this builder.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control248(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    ' Unlike the other buttons, this skin sets no ImageUrlDuringCallBack, so this button gets no
    ' waiting image from the theme while it is disabled during a callback.
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgLogin/img_mn_disconnect.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control249(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_validateformtransparent.gif"
    Return __ctrl
  End Function
  ''' <summary>
  ''' This skin and the three after it use the transparent image variants. They carry the same two
  ''' callback settings as the opaque buttons, so a page can switch between the opaque and
  ''' transparent look without changing how the button behaves during a callback.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control250(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_canceltransparent.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control251(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_savetransparent.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control252(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_exporttransparent.gif"
    Return __ctrl
  End Function
  ''' <summary>
  ''' Of the 48 ImageButton skins in this file, 46 set both callback properties. The disconnect skin
  ''' sets only EnabledDuringCallBack, and this skin sets neither, so it is the one button whose
  ''' callback handling the theme leaves entirely alone.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control253(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    ' Neither EnabledDuringCallBack nor ImageUrlDuringCallBack is set here, so this button's
    ' callback behaviour comes from its markup or from Anthem's defaults, not from this skin.
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_backgroundmenu.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control254(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_serach_grid.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control255(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_maz.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control256(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_maz1.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control257(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_reorganiser.gif"
    Return __ctrl
  End Function
  ''' <summary>
  ''' The ascending and descending sort images live in two separate skins, and neither builder reads
  ''' any sort state. The direction a button shows depends only on which of the two skins it
  ''' receives, so code that changes the sort order must also change the image.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control258(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_sortasc.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control259(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_sortdesc.gif"
    Return __ctrl
  End Function
  ''' <summary>
  ''' The uper and lower skins, and the firstuper skin after them, differ only in their image file.
  ''' Each one repeats the full callback pair, so adding a sibling means copying the whole builder
  ''' rather than only the ImageUrl line.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control260(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_uper.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control261(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_lower.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control262(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.ImageButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_firstuper.gif"
    Return __ctrl
  End Function
  ''' <summary>
  ''' From here on the builders target Anthem.Image instead of Anthem.ImageButton. Each sets only
  ''' ImageUrl, so size, alternate text and every other property of these images come from the page
  ''' markup or the control's defaults.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control263(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.Image
    ' This cast is unchecked like the buttons' casts, so a control that is not Anthem.Image throws
    ' InvalidCastException. Image skins carry no callback settings, because only the buttons get
    ' EnabledDuringCallBack and ImageUrlDuringCallBack.
    __ctrl = ctrl
    ' The collapse image is used only by this Image skin and by no button skin. Replacing the file
    ' therefore changes this control alone, unlike the two toggle images and the edit_grid image.
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_collapse.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control264(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.Image
    __ctrl = ctrl
    ' This is the same file as an ImageButton skin above, so both controls change together.
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/ToggleUp.gif"
    Return __ctrl
  End Function
  ''' <summary>
  ''' This Image skin and the one before it mirror the ToggleUp and ToggleDown button skins. A page
  ''' can show the same pair of pictures as plain images or as clickable buttons, and replacing
  ''' either file changes both forms together.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control265(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.Image
    __ctrl = ctrl
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/ToggleDown.gif"
    Return __ctrl
  End Function
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Function __BuildControl__control266(ctrl as System.Web.UI.Control) As System.Web.UI.Control 
    Dim __ctrl as Anthem.Image
    __ctrl = ctrl
    ' This is the same file as the edit_grid ImageButton skin above, so both controls change
    ' together.
    __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_edit_grid.gif"
    Return __ctrl
  End Function
  ''' <summary>
  ''' The last three builders are Subs that take a TableItemStyle instead of a Control. They change
  ''' the style object in place and return nothing, so the caller reads the result from the object
  ''' it passed in. They set only colours, Font.Bold and alignment, and no images.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Sub __BuildControl__control268(__ctrl as System.Web.UI.WebControls.TableItemStyle)
    ' The three-argument FromArgb gives an opaque colour with alpha 255. Each component must lie
    ' between 0 and 255; red 204, green 204, blue 153 is #CCCC99.
    __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(204,Byte),CType(204,Byte),CType(153,Byte))
    ' Black text on the #CCCC99 background set just above. This style leaves Font and
    ' HorizontalAlign untouched, so those two values come from wherever the style is declared.
    __ctrl.ForeColor = System.Drawing.Color.Black
  End Sub
  ''' <summary>
  ''' Each CType(..., Byte) here converts a constant, so the compiler checks the range: a value such
  ''' as 300 stops the build instead of throwing at run time. The Byte result is then widened back
  ''' to Integer for the Integer parameters of FromArgb, which makes the casts a range check only.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Sub __BuildControl__control269(__ctrl as System.Web.UI.WebControls.TableItemStyle)
    ' Red 184, green 215, blue 177 gives #B8D7B1, drawn here behind white text.
    __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(184,Byte),CType(215,Byte),CType(177,Byte))
    ' Bold is set to false explicitly rather than left unset, so this skin itself specifies
    ' non-bold text for these items.
    __ctrl.Font.Bold = false
    ' White text on the #B8D7B1 background. The order of the three assignments in this Sub does
    ' not affect the result, because each writes a different property of the same style object.
    __ctrl.ForeColor = System.Drawing.Color.White
  End Sub
  <System.Diagnostics.DebuggerNonUserCode()> _
  Private Sub __BuildControl__control270(__ctrl as System.Web.UI.WebControls.TableItemStyle)
    ' Color.White is a named colour, so the Color = operator does not treat it as equal to
    ' FromArgb(255, 255, 255). Color compares its name state as well as its ARGB value. Code that
    ' tests this BackColor against a colour built from numbers has to compare ToArgb() values,
    ' which are equal for the two.
    __ctrl.BackColor = System.Drawing.Color.White
    ' Black on white gives this style the strongest contrast of the three. It is also the only
    ' style here whose both colours are named ones, without a FromArgb value.
    __ctrl.ForeColor = System.Drawing.Color.Black
    ' Only this item style sets an alignment. The other two styles leave HorizontalAlign to the
    ' markup.
    __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
  End Sub
End Class
End Namespace
