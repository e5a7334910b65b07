' Supplies the CREME_FR theme's skin settings for standard Web controls such as images, labels,
' text boxes, lists, panels, a login status and many image buttons. Each private builder receives
' a control, casts it to the expected control type and assigns fixed appearance values such as
' image URLs, fonts, colors and sizes. It then returns the same instance. The builders share no
' state and can run in any order, because each one writes only to the control it is given. ASP.NET
' reads the skins through ControlSkins and the style sheets through LinkedStyleSheets, and both
' properties return the instance fields unchanged.
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing

Namespace ASP
    Partial Public Class CREME_FR
        Inherits System.Web.UI.PageTheme
        ''' <summary>
        ''' Shared, so a single value is seen by every instance of this theme class in the
        ''' application domain, while the two fields below belong to each instance separately.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the skins that ControlSkins hands to the PageTheme base class. HybridDictionary
        ''' keeps a few entries in a list and switches to a hash table as the count grows, so
        ''' lookups stay cheap whatever the number of skins.
        ''' </summary>
        Private __controlSkins As System.Collections.Specialized.HybridDictionary
        ''' <summary>
        ''' Style sheet paths exposed through LinkedStyleSheets. The array object itself is handed
        ''' out, so changing one of its elements changes what every later read of the property
        ''' returns on this instance.
        ''' </summary>
        Private __linkedStyleSheets() As String

        
        ''' <summary>
        ''' Relative URLs inside the skins resolve against this folder. The value is
        ''' application-relative, so moving the site to another virtual directory needs no change
        ''' here, but renaming the theme folder means changing it here. The "~/" image URLs below are
        ''' application-relative and do not depend on it.
        ''' </summary>
        Protected Overrides ReadOnly Property AppRelativeTemplateSourceDirectory() As String
            Get
                Return "~/App_Themes/CREME_FR/"
            End Get
        End Property

        
        ''' <summary>
        ''' The base class searches this dictionary for a control's skin. The field is returned
        ''' directly, with no copy and no lazy construction, so whatever dictionary __controlSkins
        ''' holds is exactly what gets searched; if the field is Nothing, the property yields
        ''' Nothing.
        ''' </summary>
        Protected Overrides ReadOnly Property ControlSkins() As System.Collections.IDictionary
            Get
                Return Me.__controlSkins
            End Get
        End Property

        
        ''' <summary>
        ''' Returns the stored array reference without copying, so callers and this instance share
        ''' one array; a Nothing field yields Nothing.
        ''' </summary>
        Protected Overrides ReadOnly Property LinkedStyleSheets() As String()
            Get
                Return Me.__linkedStyleSheets
            End Get
        End Property

        
        ''' <summary>
        ''' Image skin builder. The shape, a Control in and a Control out, fits ControlSkinDelegate.
        ''' CType raises InvalidCastException when the control is neither an Image nor a subclass of
        ''' one, so each builder must be paired only with its own control type. DebuggerNonUserCode
        ''' makes the debugger step over it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control2(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.Image
            ' CType on a reference type is a checked cast, not a conversion, so the object changed
            ' and returned below is the very control that was passed in.
            __ctrl = CType(ctrl,System.Web.UI.WebControls.Image)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgHeader/header_img_01.gif"
            Return __ctrl
        End Function

        
        ''' <summary>
        ''' Same shape as the previous builder but assigns header_img_02 instead of header_img_01,
        ''' so a control gets whichever header picture belongs to the builder it is paired with.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control3(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.Image
            __ctrl = CType(ctrl,System.Web.UI.WebControls.Image)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgHeader/header_img_02.gif"
            Return __ctrl
        End Function

        
        ''' <summary>
        ''' LoginStatus builder: blanks both link texts and gives the logout state an image, without
        ''' supplying any login image.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control4(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.LoginStatus
            __ctrl = CType(ctrl,System.Web.UI.WebControls.LoginStatus)
            ' Empty strings, not Nothing. With LogoutText empty, the logout image set on the next
            ' line is the only visible content in the logged-in state. In the logged-out state
            ' this skin provides neither text nor image.
            __ctrl.LoginText = ""
            __ctrl.LogoutImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_deconnect.gif"
            __ctrl.LogoutText = ""
            Return __ctrl
        End Function

        
        ''' <summary>
        ''' ImageButton builder that pairs the logout picture with an extra attribute, so a plain
        ''' ImageButton can look like the LoginStatus logout link above.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control5(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_deconnect.gif"
            ' ImageButton has no LogoutText property, so the value goes through
            ' IAttributeAccessor.SetAttribute into the control's attribute collection. It is then
            ' written into the rendered tag as an HTML attribute named LogoutText with an empty
            ' value, and the button does not act on it.
            CType(__ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("LogoutText", "")
            Return __ctrl
        End Function

        
        ''' <summary>
        ''' ListBox builder: bold 10-pixel Verdana text in RGB 214, 163, 77. The drop-down builder
        ''' further down applies the same weight, color and family at 11 pixels.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control6(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ListBox
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ListBox)
            __ctrl.Font.Bold = true
            ' The three-argument FromArgb sets alpha to 255, so the color is fully opaque. Each
            ' inner CType to Byte keeps its literal within 0 to 255; a literal such as 256 would
            ' be rejected at compile time before the widening back to Integer.
            __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214,Byte),Integer), CType(CType(163,Byte),Integer), CType(CType(77,Byte),Integer))
            ' Unit(10, Pixel) wrapped in a FontUnit renders as font-size:10px. That is one pixel
            ' smaller than the 11-pixel labels, text boxes and drop-down list in this theme.
            __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel))
            ' Names takes an array whose first entry is the preferred family. With a single entry,
            ' this skin emits no fallback family.
            __ctrl.Font.Names = New String() {"Verdana"}
            Return __ctrl
        End Function

        
        ''' <summary>
        ''' Panel builder with a background image and a 20-pixel height but no BackColor, so any
        ''' area the image leaves uncovered shows whatever lies behind the panel.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control7(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.Panel
            __ctrl = CType(ctrl,System.Web.UI.WebControls.Panel)
            __ctrl.BackImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_backgroundpanel.gif"
            ' Compare control8, which uses the same image with a height of 22 pixels and an added
            ' backing color.
            __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control8(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.Panel
            __ctrl = CType(ctrl,System.Web.UI.WebControls.Panel)
            __ctrl.BackImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_backgroundpanel.gif"
            ' The color shows wherever the background image is transparent or does not reach, so
            ' the image and the color together decide the panel's look. The same RGB 240, 236, 230
            ' fills the bordered panel of control9.
            __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(230,Byte),Integer))
            __ctrl.Height = New System.Web.UI.WebControls.Unit(22, System.Web.UI.WebControls.UnitType.Pixel)
            Return __ctrl
        End Function

        
        ''' <summary>
        ''' Bordered panel with no background image; its fill is the same RGB 240, 236, 230 used by
        ''' control8.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control9(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.Panel
            __ctrl = CType(ctrl,System.Web.UI.WebControls.Panel)
            __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
            ' The style has to be set along with width and color, because CSS border-style
            ' defaults to none; without it, the 1-pixel width and the color below would draw no
            ' border.
            __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
            __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(237,Byte),Integer), CType(CType(216,Byte),Integer), CType(CType(178,Byte),Integer))
            __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(230,Byte),Integer))
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control10(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.Panel
            __ctrl = CType(ctrl,System.Web.UI.WebControls.Panel)
            ' Sets only a background color, RGB 10, 135, 190, with no image, size or border.
            __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(10,Byte),Integer), CType(CType(135,Byte),Integer), CType(CType(190,Byte),Integer))
            Return __ctrl
        End Function

        
        ''' <summary>
        ''' Label builder: bold 11-pixel text in the same RGB 214, 163, 77 as the bold list box and
        ''' drop-down list, so these three control types share one text color.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control11(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.Label
            __ctrl = CType(ctrl,System.Web.UI.WebControls.Label)
            ' The lower-case "verdana" differs from the "Verdana" in the other builders only in
            ' case. CSS matches family names without regard to case, so both select the same font.
            __ctrl.Font.Names = New String() {"verdana"}
            __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
            __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214,Byte),Integer), CType(CType(163,Byte),Integer), CType(CType(77,Byte),Integer))
            __ctrl.Font.Bold = true
            Return __ctrl
        End Function

        
        ''' <summary>
        ''' Fixes only the size, so font family, color and weight come from the page markup or the
        ''' style sheets.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control12(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.Label
            __ctrl = CType(ctrl,System.Web.UI.WebControls.Label)
            __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
            Return __ctrl
        End Function

        
        ''' <summary>
        ''' Adds the Verdana family to the 11-pixel size of control12. Control14 goes one step
        ''' further with white text.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control13(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.Label
            __ctrl = CType(ctrl,System.Web.UI.WebControls.Label)
            __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
            __ctrl.Font.Names = New String() {"Verdana"}
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control14(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.Label
            __ctrl = CType(ctrl,System.Web.UI.WebControls.Label)
            __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
            __ctrl.Font.Names = New String() {"Verdana"}
            ' A known color that renders as RGB 255, 255, 255, fully opaque.
            __ctrl.ForeColor = System.Drawing.Color.White
            Return __ctrl
        End Function

        
        ''' <summary>
        ''' TextBox builder: 11-pixel Verdana with a fixed 150-pixel width and no height, so the
        ''' browser sizes the height from the font.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control15(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.TextBox
            __ctrl = CType(ctrl,System.Web.UI.WebControls.TextBox)
            __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
            __ctrl.Font.Names = New String() {"Verdana"}
            __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control16(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.TextBox
            __ctrl = CType(ctrl,System.Web.UI.WebControls.TextBox)
            __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
            __ctrl.Font.Names = New String() {"Verdana"}
            ' Control16 differs from control15 only by this 19-pixel height. Fixing the height can
            ' clip text if the font size is later raised above 11 pixels.
            __ctrl.Height = New System.Web.UI.WebControls.Unit(19, System.Web.UI.WebControls.UnitType.Pixel)
            __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
            Return __ctrl
        End Function

        
        ''' <summary>
        ''' DropDownList builder: bold 11-pixel Verdana in RGB 214, 163, 77, with a fixed box of 155
        ''' by 20 pixels.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control17(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.DropDownList
            __ctrl = CType(ctrl,System.Web.UI.WebControls.DropDownList)
            __ctrl.Font.Bold = true
            __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214,Byte),Integer), CType(CType(163,Byte),Integer), CType(CType(77,Byte),Integer))
            __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
            __ctrl.Font.Names = New String() {"Verdana"}
            __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
            ' At 155 pixels it is five pixels wider than the 150-pixel text boxes, and at 20
            ' pixels it is one pixel taller than control16's 19.
            __ctrl.Width = New System.Web.UI.WebControls.Unit(155, System.Web.UI.WebControls.UnitType.Pixel)
            Return __ctrl
        End Function

        
        ''' <summary>
        ''' From here to the end of the class, every builder takes an ImageButton and sets only
        ''' ImageUrl. The button keeps its own AlternateText, command name and click handling, and
        ''' the builders differ only in the picture file.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control18(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_decaler.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control19(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            ' The deletewhite, savewhite and cancelwhite pictures of control19 to control21 are
            ' separate files from img_mn_delete, img_mn_save and img_mn_cancel, which control46,
            ' control44 and control43 assign.
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_deletewhite.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control20(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_savewhite.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control21(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_cancelwhite.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control22(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_search1.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control23(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_search2.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control24(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            ' The URL is sent to the browser exactly as written. The server does not check that
            ' the file exists, so a wrong name only shows up as a missing picture on the page.
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_sqlserach.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control25(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_sqlrefresh.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control26(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_advancedsetting.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control27(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            ' Control27 to control30 point at img_mn_accepted, img_mn_closed, img_mn_opened and
            ' img_mn_validateform. Control28 and control29 form a closed and opened pair of
            ' separate files.
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_accepted.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control28(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_closed.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control29(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_opened.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control30(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_validateform.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control31(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            ' Takes its picture from the ImgLogin folder. It is the only builder outside the
            ' ImgHeader and ImgCommun folders.
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgLogin/img_master_login.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control32(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            ' Control32 and control34 to control36 use img_master_bo_ pictures from ImgCommun, the
            ' same prefix as the logout picture of control4 and control5.
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_documents.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control33(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_PrevPage.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control34(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_event.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control35(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_outlook.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control36(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_tel.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control37(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            ' Control37 to control40 assign Img_mn_debut, Img_mn_precedent, Img_mn_suivant and
            ' Img_mn_fin in that order. Control48 to control51 assign the same four files in the
            ' same order.
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_debut.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control38(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_precedent.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control39(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_suivant.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control40(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_fin.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control41(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            ' Control41 to control46 assign img_mn_new, img_mn_edit, img_mn_cancel, img_mn_save,
            ' img_mn_reset and img_mn_delete, one file per builder.
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_new.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control42(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_edit.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control43(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_cancel.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control44(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_save.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control45(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_reset.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control46(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_delete.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control47(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            ' This URL ends in ".GIF" in upper case and is emitted exactly as written, unlike the
            ' lower-case extensions elsewhere.
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_export.GIF"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control48(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            ' Repeats control37's Img_mn_debut URL. The two builders hold separate string
            ' literals, so changing the picture for both needs an edit in each.
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_debut.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control49(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            ' Repeats control38's Img_mn_precedent URL. As with control48, each copy of the
            ' literal has to be edited on its own.
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_precedent.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control50(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_suivant.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control51(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_fin.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control52(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            ' Img_mn_page_suivant here and Img_mn_page_precedent in control53 are different files
            ' from the Img_mn_suivant and Img_mn_precedent pictures above.
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_page_suivant.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control53(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/Img_mn_page_precedent.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control54(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            ' Control54 and control55 assign the identical URL, so controls paired with either
            ' builder render the same picture until one of the literals is changed.
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_sendmailwhite.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control55(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_sendmailwhite.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control56(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            ' Control56 to control58 use img_master_bo_calc, img_master_bo_home and
            ' img_master_bo_Aganda, continuing the img_master_bo_ family of control32 to
            ' control36.
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_calc.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control57(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_home.gif"
            Return __ctrl
        End Function

        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Function __BuildControl__control58(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
            ' The last builder. Like all the others, it returns the control it received rather
            ' than a new one, so the caller's reference and the returned value are the same
            ' object.
            __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_master_bo_Aganda.gif"
            Return __ctrl
        End Function
    End Class

End Namespace
