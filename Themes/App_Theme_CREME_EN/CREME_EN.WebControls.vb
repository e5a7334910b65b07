Imports ASP.Resources
Namespace Global.ASP
Partial Public Class CREME_EN
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' Theme for the CREME_EN folder. Each builder below sets the properties of one skin on a
    ''' control it is handed. Because these values apply as a page theme, they override the same
    ''' properties written in page markup. A page that needs another colour or size must set it in
    ''' code after the theme has been applied, or turn theming off for that control.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds this theme's skin table, which ControlSkins hands out. A HybridDictionary keeps its
    ''' entries in a simple list while the count is small and moves them to a hash table as it
    ''' grows, so lookups stay cheap even with the dozens of builders defined below.
    ''' </summary>
    Private __controlSkins As System.Collections.Specialized.HybridDictionary

    ''' <summary>
    ''' Holds the style sheet paths that LinkedStyleSheets returns. It is an instance field, so each
    ''' theme object carries its own array reference rather than sharing one through the Shared flag
    ''' above.
    ''' </summary>
    Private __linkedStyleSheets As String()

    ''' <summary>
    ''' Renaming the CREME_EN folder means changing this string and every ImageUrl literal below.
    ''' None of those paths is built from this value, so changing one does not update the others.
    ''' </summary>
    Protected Overrides ReadOnly Property AppRelativeTemplateSourceDirectory() As String
        Get
            ' Relative paths in this theme are resolved from this directory. It is rooted at
            ' "~", so it holds under whatever virtual path the site is hosted. The image URLs
            ' below begin with ~/ and resolve from the application root, so they do not depend
            ' on it.
            Return "~/App_Themes/CREME_EN/"
        End Get
    End Property

    ''' <summary>
    ''' When PageTheme applies skins it looks up an entry in this dictionary by control type and
    ''' SkinID. A control whose type and SkinID match no entry keeps exactly what its markup or code
    ''' gave it. Each builder below has the Control-in, Control-out shape that such a skin entry
    ''' wraps.
    ''' </summary>
    Protected Overrides ReadOnly Property ControlSkins() As System.Collections.IDictionary
        Get
            ' The field itself is returned, not a copy, so a caller that changes the dictionary
            ' changes the skins of this theme instance.
            Return Me.__controlSkins
        End Get
    End Property

    ''' <summary>
    ''' A theme adds these paths to the page as link elements in the head. That is why a themed page
    ''' needs a server-side head element for its style sheets to appear.
    ''' </summary>
    Protected Overrides ReadOnly Property LinkedStyleSheets() As String()
        Get
            ' As with ControlSkins, the array instance is returned. Editing one of its elements
            ' changes it for every later reader of this theme.
            Return Me.__linkedStyleSheets
        End Get
    End Property

    ''' <summary>
    ''' The attribute lets the debugger step over this method when only user code is being debugged.
    ''' It changes nothing at run time.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control2(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' Every builder follows the same steps: declare a local of the skin's control type, cast
        ' the argument to it, set the skin's properties, and return the object. A property the
        ' builder does not touch keeps the value from markup or code.
        Dim __ctrl As System.Web.UI.WebControls.Image
        ' Every builder casts its argument with CType, so it must only receive a control of the
        ' matching type; any other control raises InvalidCastException.
        __ctrl = CType(ctrl, System.Web.UI.WebControls.Image)
        ' The path is a fixed literal with the theme folder name written into it. A copy of this
        ' theme under another folder name would still load images from CREME_EN until each literal
        ' is edited.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgHeader/header_img_01.gif"
        ' The builder returns the argument itself, not a new control. The page keeps working with
        ' the same instance, now carrying the theme values.
        Return __ctrl
    End Function

    ''' <summary>
    ''' Differs from control2 only in the header image file, so the two skins give the same Image
    ''' control type two different pictures.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control3(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Image
        ' Like control2, this cast fails for anything other than an Image. A skin keyed to Image
        ' must stay on this builder's type.
        __ctrl = CType(ctrl, System.Web.UI.WebControls.Image)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgHeader/header_img_02.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control4(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' Sets only text and the logout image. LoginImageUrl is left untouched, so the signed-out
        ' state falls back to LoginText.
        Dim __ctrl As System.Web.UI.WebControls.LoginStatus
        __ctrl = CType(ctrl, System.Web.UI.WebControls.LoginStatus)
        ' Both texts are empty so that, when signed in, the logout image is the only visible
        ' content of the status control.
        __ctrl.LoginText = ""
        ' With LogoutImageUrl set, a signed-in user sees this image as the logout link. With no
        ' LoginImageUrl and an empty LoginText, a signed-out visitor sees no visible content from
        ' this control.
        __ctrl.LogoutImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_deconnect.gif"
        __ctrl.LogoutText = ""
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control5(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' Same image file as the LoginStatus logout image in control4. An ImageButton with this
        ' skin looks like that logout link, and replacing the picture means editing both builders.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_deconnect.gif"
        ' ImageButton has no LogoutText property, so the value goes through IAttributeAccessor. It
        ' is written out as a plain attribute on the rendered element and does not change what the
        ' button does.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("LogoutText", "")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control6(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ListBox
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ListBox)
        ' Bold applies to every item in the list, since a ListBox renders one font for all its
        ' options.
        __ctrl.Font.Bold = true
        ' FromArgb with three components gives an opaque colour. 214, 163, 77 is the decimal form
        ' of #D6A34D from the skin: D6 = 214, A3 = 163, 4D = 77. The Byte casts keep each
        ' component within 0 to 255, and a constant outside that range fails to compile.
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(77, Byte), Integer))
        ' A FontUnit built on a pixel Unit renders as a 10px font size. That is 1px smaller than
        ' the 11px used by the labels, text boxes and drop-down.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel))
        ' Assigning Names replaces the whole font-family list. With a single entry, Font.Name also
        ' becomes that family, so no fallback family is rendered.
        __ctrl.Font.Names = New String() {"Verdana"}
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control7(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Panel
        ' A Panel skin: control7 to control10 each give the Panel type a different look, chosen by
        ' SkinID.
        __ctrl = CType(ctrl, System.Web.UI.WebControls.Panel)
        ' A fixed 20px height. control8 uses the same background image at 22px, so the image has
        ' to suit both heights.
        __ctrl.BackImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_backgroundpanel.gif"
        ' The Unit is in pixels, so the rendered height is fixed and does not scale with font size
        ' or content. Content taller than 20px will not fit the stated height.
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control8(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Panel
        __ctrl = CType(ctrl, System.Web.UI.WebControls.Panel)
        ' The background image is the same file as in control7. Replacing that file changes both
        ' panel skins at once.
        __ctrl.BackImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_backgroundpanel.gif"
        ' 240, 236, 230 is #F0ECE6. The colour shows wherever the background image is transparent,
        ' does not fill the panel or fails to load.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(230, Byte), Integer))
        ' 22px against control7's 20px. Switching a panel from control7 to control8 adds 2px of
        ' height and a back colour, and changes nothing else.
        __ctrl.Height = New System.Web.UI.WebControls.Unit(22, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control9(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Panel
        __ctrl = CType(ctrl, System.Web.UI.WebControls.Panel)
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        ' The Solid style is what makes the border visible. A CSS border's default style is none,
        ' so the 1px width and the colour alone would draw nothing.
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        ' The border 237, 216, 178 is #EDD8B2. The back colour repeats the 240, 236, 230 of
        ' control8, so bordered panels and image-backed panels share one base tone.
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(178, Byte), Integer))
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(230, Byte), Integer))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control10(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Panel
        ' Only BackColor is set here: no height, border or image. The panel's size therefore comes
        ' entirely from its content or its markup.
        __ctrl = CType(ctrl, System.Web.UI.WebControls.Panel)
        ' 10, 135, 190 is #0A87BE. This is the only panel skin that is not cream, so changing the
        ' cream tone elsewhere does not touch it.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(190, Byte), Integer))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control11(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' The only Label skin that sets bold and the gold 214, 163, 77 colour. It pairs labels
        ' with the gold ListBox of control6 and the gold drop-down of control17.
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = CType(ctrl, System.Web.UI.WebControls.Label)
        ' The lower-case "verdana" gives the same font as the "Verdana" used elsewhere, because
        ' font family names are matched without regard to case.
        __ctrl.Font.Names = New String() {"verdana"}
        ' 11px in pixels, the size shared by all four Label skins (control11 to control14), so
        ' labels keep one height whichever skin they use.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(77, Byte), Integer))
        __ctrl.Font.Bold = true
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control12(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' Only the font size is set. Family, colour and weight stay as markup, CSS or the parent
        ' element give them, so this label can look different from page to page.
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = CType(ctrl, System.Web.UI.WebControls.Label)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control13(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' Adds the Verdana family to control12's size but leaves colour alone, so the text colour
        ' still comes from markup or the surrounding styles.
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = CType(ctrl, System.Web.UI.WebControls.Label)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control14(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = CType(ctrl, System.Web.UI.WebControls.Label)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        ' The only Label skin that sets White. Otherwise it is the same as control13, so a change
        ' to size or family should be made in both.
        __ctrl.ForeColor = System.Drawing.Color.White
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control15(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.TextBox
        __ctrl = CType(ctrl, System.Web.UI.WebControls.TextBox)
        ' Same 11px Verdana as the labels, so text typed into the box matches the label beside it.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        ' Text boxes are 150px wide, against 155px for the drop-down in control17. Keep the two in
        ' step when resizing form fields.
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control16(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' Identical to control15 except for the fixed 19px height. A change to font or width
        ' belongs in both text-box builders.
        Dim __ctrl As System.Web.UI.WebControls.TextBox
        __ctrl = CType(ctrl, System.Web.UI.WebControls.TextBox)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        ' A height of 19px, one pixel less than the 20px drop-down in control17.
        __ctrl.Height = New System.Web.UI.WebControls.Unit(19, System.Web.UI.WebControls.UnitType.Pixel)
        ' The same 150px width as control15, so both text-box skins line up in a column.
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control17(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' The only form-field skin that sets both a height and a width, so its box size does not
        ' change with content or font.
        Dim __ctrl As System.Web.UI.WebControls.DropDownList
        __ctrl = CType(ctrl, System.Web.UI.WebControls.DropDownList)
        ' The same bold 214, 163, 77 gold as the ListBox in control6, but at 11px rather than
        ' 10px.
        __ctrl.Font.Bold = true
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(77, Byte), Integer))
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(155, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control18(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' control18 to control58 all set only ImageUrl on an ImageButton. Alternate text, size,
        ' command name and click handling are left to each page's markup.
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_decaler.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control19(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' control19 to control21 use the "white" delete, save and cancel files. control46,
        ' control44 and control43 use the plain files with the same base names. The two sets are
        ' separate, so changing one picture leaves its counterpart unchanged.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_deletewhite.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control20(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_savewhite.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control21(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_cancelwhite.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control22(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' control22 and control23 point at two different search images, search1 and search2. A
        ' page picks one by SkinID, and neither builder falls back to the other.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_search1.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control23(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_search2.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control24(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' The path must match the stored file name exactly as written, letter for letter, or the
        ' button renders a broken image.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_sqlserach.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control25(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_sqlrefresh.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control26(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' Like every ImageButton skin here, this builder cannot fail on a missing file. A wrong
        ' path only shows up as a broken image in the browser.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_advancedsetting.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control27(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_accepted.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control28(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' control28 and control29 hold the closed and opened images as two separate skins. No
        ' builder switches between them, so any toggling has to happen in the page's own code.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_closed.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control29(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_opened.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control30(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' The file name has no "white" variant, unlike the delete, save and cancel buttons.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_validateform.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control31(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' This is the only image taken from ImgLogin rather than ImgCommun or ImgHeader, so moving
        ' that folder affects this button alone.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgLogin/img_master_login.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control32(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' One of the img_master_bo_ images, a prefix shared with the logout image in control4 and
        ' control5 and with control34 to control36 and control56 to control58.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_documents.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control33(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' img_mn_PrevPage differs from Img_mn_precedent (control38 and control49) and from
        ' Img_mn_page_precedent (control53). These are three separate "previous" files, and
        ' renaming one affects only the skins that name it.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_PrevPage.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control34(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_event.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control35(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_outlook.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control36(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_tel.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control37(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' control37 to control40 and control48 to control51 set identical URLs in the same order.
        ' A renamed pagination image must be changed in both sets, or one set will point at a
        ' missing file.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_debut.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control38(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_precedent.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control39(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' The pagination files begin with a capital "Img_mn_", while most other buttons use
        ' "img_mn_". Wherever file lookup is case-sensitive, the prefix must match the stored
        ' names exactly.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_suivant.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control40(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_fin.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control41(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' control41 to control46 form a run of single-image command buttons: new, edit, cancel,
        ' save, reset and delete.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_new.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control42(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_edit.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control43(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' The plain cancel image. control21 uses img_mn_cancelwhite instead, and the two are
        ' independent files.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_cancel.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control44(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' The plain save image, independent of the img_mn_savewhite file used by control20.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_save.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control45(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_reset.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control46(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' The plain delete image, independent of the img_mn_deletewhite file used by control19.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_delete.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control47(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' The upper-case .GIF extension is kept as written. Wherever file lookup is
        ' case-sensitive, this path must match the stored file name exactly.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_export.GIF"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control48(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' Starts the second, identical pagination set (control48 to control51) mentioned at
        ' control37. It sets the same first-page image as control37.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_debut.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control49(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_precedent.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control50(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_suivant.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control51(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_fin.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control52(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' Img_mn_page_suivant and Img_mn_page_precedent (control52 and control53) are a separate
        ' pair from Img_mn_suivant and Img_mn_precedent. Replacing one pair does not change the
        ' other.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_page_suivant.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control53(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/Img_mn_page_precedent.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control54(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' control54 and control55 set the same image, so they must be changed together.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_sendmailwhite.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control55(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' An exact copy of control54. Both skins render the same send-mail picture.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_sendmailwhite.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control56(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' Another img_master_bo_ image. Like the rest of the ImageButton skins, it sets no size,
        ' so the button takes the image's own dimensions unless markup gives it others.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_calc.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control57(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_home.gif"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control58(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)
        ' The path names the file img_master_bo_Aganda.gif exactly as spelled. It must stay
        ' identical to the stored file name, or the button shows a broken image.
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_master_bo_Aganda.gif"
        Return __ctrl
    End Function

End Class
End Namespace
