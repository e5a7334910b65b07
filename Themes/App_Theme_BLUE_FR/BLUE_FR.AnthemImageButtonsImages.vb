Option Strict Off
Option Explicit On
Namespace ASP
    Partial Public Class [BLUE_FR]
        Inherits System.Web.UI.PageTheme
        
        ''' <summary>
        ''' Each builder applies this theme's values to a control the page has already created,
        ''' changes it in place and returns the same instance. The CType fails with
        ''' InvalidCastException when the control is of another type, so a skin entry must only
        ''' reach the builder whose cast matches its control type. The attribute makes the debugger
        ''' step over these bodies.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control215(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            ' The local stays Nothing until the cast on the next line gives it a value. Every
            ' property write in the method goes through it rather than through the Control-typed
            ' ctrl, which exposes none of these members.
            Dim __ctrl As Anthem.ImageButton
            ' Anthem.ImageButton lies below Control in the class chain, and VB allows no
            ' user-defined conversion between a type and its base, so this CType is a plain
            ' reference downcast. A Nothing ctrl passes through it as Nothing, and the first
            ' property write then throws NullReferenceException rather than InvalidCastException.
            __ctrl = CType(ctrl,Anthem.ImageButton)
            ' Keeping the button off for the whole callback stops a second click from sending
            ' another request while the first is still running. The image on the next line is what
            ' the button shows in the meantime.
            __ctrl.EnabledDuringCallBack = false
            ' The waiting image sits under the application root, outside this theme's folder.
            ' Every button here points at that one file, and it does not move if the theme folder
            ' is renamed or copied.
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' The cast to the base Image class only compiles while Anthem.ImageButton derives from
            ' System.Web.UI.WebControls.Image. The "~/" path is resolved against the application
            ' root. The folder name BLUE_FR is written out in full, so a copy of this theme under
            ' another name must rewrite every such path.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_find.gif"
            ' The argument object itself goes back, widened again to Control. Nothing is created
            ' or copied, so the values written above can be seen through the caller's own
            ' reference. Running the builder twice on one instance only writes the same values
            ' again.
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' The steps match control215 in the same order: cast, disable the button for callbacks,
        ''' set the shared waiting image, then set this button's picture. Only the icon file differs
        ''' from that builder.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control216(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            ' The value is the Boolean literal False. Every ImageButton builder from control215
            ' through control262 writes it except control253, which leaves the property untouched.
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' The file name keeps its capital S and D as written. The path is used as is, so on a
            ' host whose file lookups are case sensitive the file on disk must match letter for
            ' letter.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_SendData.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' Whatever ImageUrl the control already held when it reached this method is overwritten by
        ''' the ToggleUp.gif path below. The builder never reads the old value first.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control217(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            ' As in every builder here, a control of the wrong type stops at this cast with
            ' InvalidCastException before any property has been written, so a mismatch leaves the
            ' control's values unchanged.
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' ToggleUp.gif is also set on the plain image in control264. Both must point at the
            ' same file to keep the toggle pictures matching.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/ToggleUp.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' control218 mirrors control217 with ToggleDown.gif in place of ToggleUp.gif. Swapping the
        ''' two file names between the builders swaps which button shows which picture.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control218(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' ToggleDown.gif is shared in the same way with the plain image in control265.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/ToggleDown.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' The icon set here is named img_desabled.gif, yet the button still gets
        ''' EnabledDuringCallBack False and the waiting image. During a callback it is handled like
        ''' every other button in this group.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control219(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Renaming img_desabled.gif on disk means changing this string too. Nothing else in
            ' this file refers to that name.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_desabled.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' Only the ImageUrl line tells this builder apart from control219 and control221, so a
        ''' search for img_update.gif leads straight here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control220(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Because "~/" stands for the application root, for an application rooted at /app this
            ' path names the file /app/App_Themes/BLUE_FR/Images/ImgCommun/img_update.gif.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_update.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' img_visu.gif is the last ImgCommun icon before the ImgModule run that starts in
        ''' control222.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control221(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Like the others, this path joins the fixed theme name BLUE_FR with a subfolder. The
            ' theme folder, the ImgCommun folder and the file must all exist for the picture to
            ' load.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_visu.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' control222 is the first builder whose icon comes from outside ImgCommun. The cast, the
        ''' callback settings and the return stay the same as in the builders above.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control222(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' From here through control227 the icons come from the ImgModule folder instead of
            ' ImgCommun. Moving one of these files means updating its path here.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgModule/img_master_administration.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' The icons from control222 to control227 all begin with img_master_, while most ImgCommun
        ''' icons begin with img_mn_ or Img_mn_. A search on the prefix finds the whole ImgModule
        ''' set.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control223(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' img_master_parameters.gif must sit in ImgModule beside
            ' img_master_administration.gif. If the file is placed in ImgCommun instead, this path
            ' points at nothing.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgModule/img_master_parameters.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control224(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgModule/img_master_projects.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' The six builders from control222 to control227 differ only in the last path segment,
        ''' which keeps each of these buttons on its own picture.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control225(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgModule/img_master_callcenter.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control226(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' img_master_editions.gif follows the same folder rule. Renaming ImgModule requires
            ' editing all six paths from control222 to control227.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgModule/img_master_editions.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control227(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' control227 is the last builder in the ImgModule run; control228 goes back to
            ' ImgCommun.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgModule/img_master_interfaces.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' Img_mn_haut.gif here and Img_mn_bas.gif in control229 start with a capital I, unlike
        ''' img_mn_find.gif in control215. The exact case must be kept when these files are renamed
        ''' or moved.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control228(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_haut.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' Nothing links this builder to control228 when the page runs. Each writes its own path,
        ''' so changing one picture leaves the other alone.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control229(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_bas.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' control230 writes five properties instead of three. The extra Width and Height come
        ''' between the callback settings and the picture.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control230(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' This is the only button given a fixed size, 19 by 21 pixels. The others leave Width
            ' and Height as the page declares them, so a resized icon file needs this pair changed
            ' to match.
            __ctrl.Width = New System.Web.UI.WebControls.Unit(19,System.Web.UI.WebControls.UnitType.Pixel)
            ' The Unit constructor takes the number as a Double with UnitType.Pixel, so this
            ' Height renders as 21px and the Width above as 19px. An icon of another shape is
            ' scaled into that 19 by 21 box.
            __ctrl.Height = New System.Web.UI.WebControls.Unit(21,System.Web.UI.WebControls.UnitType.Pixel)
            ' The fixed size above applies to whatever file this path names, so a different icon
            ' placed here is drawn at 19 by 21 too.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_filter.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' img_mn_edit.gif is a different file from img_mn_edit_grid.gif, which control243 and
        ''' control266 use. Changing this path leaves those two untouched.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control231(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_edit.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' control232 follows the usual cast, callback and picture order, with no extra size or
        ''' style settings.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control232(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' Img_mn_copy.gif and Img_mn_copy1.gif in the next builder are two separate files.
            ' Each button must keep its own name.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_copy.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' The trailing 1 in Img_mn_copy1.gif is part of the file name. Dropping it would make this
        ''' button load control232's picture.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control233(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_copy1.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control234(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' The same holds for Img_mn_paste.gif and Img_mn_paste1.gif in the next builder.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_paste.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' As with the copy pair, dropping the 1 from Img_mn_paste1.gif would give this button the
        ''' same picture as control234.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control235(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_paste1.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control236(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_apercu.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control237(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_fiche.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' Img_mn_firstform.gif and Img_mn_currentform.gif in control239 are separate files. Each
        ''' builder writes its own, so the two buttons can carry different pictures.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control238(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_firstform.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control239(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_currentform.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' Img_mn_duplicate.gif is the last capital-I icon in this run; control241 returns to the
        ''' lowercase img_mn_ prefix.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control240(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_duplicate.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' img_mn_validate.gif here and img_mn_validatewhite.gif in control242 are two files with a
        ''' shared stem. The suffix decides which one a button gets.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control241(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_validate.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' The white variant is loaded only by this builder; no other path in the file names
        ''' img_mn_validatewhite.gif.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control242(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_validatewhite.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control243(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' img_mn_edit_grid.gif is also the picture of the plain image in control266. Changing
            ' one without the other makes the two differ.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_edit_grid.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' control244 to control247 use the _grid files, as control243 and control254 do. A search
        ''' for _grid.gif lists these six ImageButtons and the plain image in control266.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control244(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_delete_grid.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control245(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_save_grid.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control246(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_sendmail_grid.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control247(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' img_mn_Form_grid.gif has a capital F in the middle of its name, and that letter must
            ' be kept on hosts that match file names by case.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_Form_grid.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control248(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            ' Unlike the other buttons, no waiting image is set here; only the enabled state is
            ' changed during a callback. This icon is the only one taken from the ImgLogin folder.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgLogin/img_mn_disconnect.gif"
            ' Because ImageUrlDuringCallBack is never written here, the button keeps whatever
            ' value that property already held when it reached this method.
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' img_mn_validateformtransparent.gif opens the run of transparent icons that ends with
        ''' control252. Each builder in that run keeps the usual two callback settings.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control249(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_validateformtransparent.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control250(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' The transparent icons from control249 to control252 are separate files from the
            ' plain validate and save icons above. Each pair must be changed on its own.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_canceltransparent.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control251(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_savetransparent.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' img_mn_exporttransparent.gif closes the transparent run. control253 after it is the only
        ''' ImageButton builder with no callback settings.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control252(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_exporttransparent.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control253(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            ' After the cast, this builder writes a single property, the picture, so it changes
            ' less than any other ImageButton builder here.
            __ctrl = CType(ctrl,Anthem.ImageButton)
            ' Neither callback property is set for this button. Whatever the page declares for its
            ' callback behaviour is left as it is.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_backgroundmenu.gif"
            ' Since EnabledDuringCallBack is never set to False here, this theme does nothing to
            ' stop a repeat click on this button while a callback runs.
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' The file name img_mn_serach_grid.gif is used as written. Renaming the file on disk means
        ''' updating this string with it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control254(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_serach_grid.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control255(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' img_mn_maz.gif and img_mn_maz1.gif in the next builder are distinct files for
            ' distinct buttons.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_maz.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' The 1 suffix separates img_mn_maz1.gif from control255's img_mn_maz.gif. Removing it
        ''' would make both buttons share one picture.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control256(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_maz1.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' img_mn_reorganiser.gif is used by this builder alone, so changing it touches no other
        ''' button.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control257(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_reorganiser.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control258(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' The sort buttons come in a pair, ascending here and descending in the next builder.
            ' Swapping one icon without the other leaves them mismatched.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_sortasc.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' img_mn_sortdesc.gif must stay in ImgCommun next to img_mn_sortasc.gif, since both paths
        ''' name the same folder.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control259(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_sortdesc.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control260(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' The buttons in this builder, the next one and control262 each carry their own arrow
            ' icon. Every file name must exist under ImgCommun, or the browser shows a broken
            ' image.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_uper.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control261(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            ' img_mn_lower.gif comes between img_mn_uper.gif in control260 and
            ' img_mn_firstuper.gif in control262. The three are separate files with separate
            ' paths.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_lower.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' control262 is the last ImageButton builder; from control263 on, the cast target changes.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control262(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.ImageButton
            __ctrl = CType(ctrl,Anthem.ImageButton)
            __ctrl.EnabledDuringCallBack = false
            __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_firstuper.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control263(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            ' The builders from here to control266 cast to Anthem.Image, not Anthem.ImageButton,
            ' and set no callback properties. Only the picture is themed.
            Dim __ctrl As Anthem.Image
            ' A control that is neither an Anthem.Image nor a class derived from it fails here
            ' with InvalidCastException. A skin entry for any other control type must therefore
            ' not reach this builder.
            __ctrl = CType(ctrl,Anthem.Image)
            ' Only ImageUrl is written, and this builder gives the image no waiting picture, so
            ' its look during a callback is not set by this theme.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_collapse.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control264(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.Image
            __ctrl = CType(ctrl,Anthem.Image)
            ' control217 also sets a waiting image on its button, but this builder sets none. The
            ' shared ToggleUp.gif path is the only setting the two have in common.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/ToggleUp.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control265(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.Image
            __ctrl = CType(ctrl,Anthem.Image)
            ' As with ToggleUp.gif, only the picture path is shared with control218. The callback
            ' settings on that button have no counterpart here.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/ToggleDown.gif"
            Return __ctrl
            
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control266(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            
            Dim __ctrl As Anthem.Image
            __ctrl = CType(ctrl,Anthem.Image)
            ' control266 is the last control builder. The three methods after it style
            ' TableItemStyle objects instead of controls.
            DirectCast(__ctrl,System.Web.UI.WebControls.Image).ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_edit_grid.gif"
            Return __ctrl
            
        End Function
        
        ''' <summary>
        ''' The style builders return nothing and change the TableItemStyle they receive directly.
        ''' Only the properties written here are overridden; every other style value stays as the
        ''' grid declares it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub __BuildControl__control268(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            ' FromArgb with three components gives a fully opaque colour; here red 204, green 204
            ' and blue 153, which is #CCCC99. Each number passes through Byte, so a constant above
            ' 255 is rejected when the code is built rather than by FromArgb when the page runs.
            __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(153,Byte),Integer))
            ' Color.Black is a named colour. System.Drawing.Color.Equals compares the name as well
            ' as the ARGB value, so Color.Black is not equal to FromArgb(0, 0, 0) even though both
            ' draw as pure black.
            __ctrl.ForeColor = System.Drawing.Color.Black
        End Sub
        
        ''' <summary>
        ''' control269 writes three style values where control268 writes two; the extra one is the
        ''' font weight.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub __BuildControl__control269(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            ' Red 144, green 215 and blue 245 is #90D7F5, a light blue under white text.
            __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(144,Byte),Integer), CType(CType(215,Byte),Integer), CType(CType(245,Byte),Integer))
            ' An explicit false is written out as a normal font weight, whereas an unset value
            ' writes nothing. Removing this line lets bold from elsewhere come through.
            __ctrl.Font.Bold = false
            ' White text here goes with the #90D7F5 background set above. Changing one colour
            ' without the other can leave the text hard to read.
            __ctrl.ForeColor = System.Drawing.Color.White
        End Sub
        
        ''' <summary>
        ''' control270 writes White explicitly instead of leaving BackColor empty, so this style
        ''' carries a background of its own.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub __BuildControl__control270(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.BackColor = System.Drawing.Color.White
            ' Color.White and Color.Black here are named colours, unlike the FromArgb values in
            ' control268 and control269, which carry no name.
            __ctrl.ForeColor = System.Drawing.Color.Black
            ' Text in cells using this style is pushed to the right edge, on a white background
            ' with black text.
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
        End Sub
        
    End Class
End Namespace
