Option Strict Off
Option Explicit On

Imports System.Web
Imports System.Collections.Specialized

Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class GREEN_EN
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' Skin table handed to PageTheme through ControlSkins. The theme looks up a control's type and
    ''' SkinID here, and runs the matching builder below on that control.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' HybridDictionary stores few entries as a list and switches to a hash table as the count
    ''' grows, so lookups stay cheap at either size. Keys are compared with their own Equals, so one
    ''' control type and SkinID pair maps to one builder. Add with a key already present throws
    ''' ArgumentException, while assigning through the indexer replaces the earlier entry.
    ''' </summary>
    Private __controlSkins As System.Collections.Specialized.HybridDictionary
    ''' <summary>
    ''' Style sheet paths returned by LinkedStyleSheets. When it holds entries, ASP.NET emits them
    ''' as link elements in the page head, which requires the page to have a server-side head
    ''' element.
    ''' </summary>
    Private __linkedStyleSheets() As String

    ''' <summary>
    ''' Directory the theme treats as its own for relative URLs. Every ImageUrl and BackImageUrl
    ''' below starts with "~/", so they resolve against the application root, not against this
    ''' value.
    ''' </summary>
    Protected Overrides ReadOnly Property AppRelativeTemplateSourceDirectory() As String
        Get
            ' Both this literal and each image path in the builders name the GREEN_EN folder, so
            ' moving or renaming that folder means editing all of them. Nothing here derives one
            ' from another.
            Return "~/App_Themes/GREEN_EN/"
        End Get
    End Property
    ''' <summary>
    ''' The field reference is returned, not a copy. Each read sees the same dictionary, and any
    ''' entry placed in __controlSkins is visible at once to skin lookups for this theme instance.
    ''' </summary>
    Protected Overrides ReadOnly Property ControlSkins() As System.Collections.IDictionary
        Get
            ' Skins are applied from this dictionary as the framework finds it. A control whose
            ' type and SkinID have no entry keeps its own property values.
            Return __controlSkins
        End Get
    End Property
    Protected Overrides ReadOnly Property LinkedStyleSheets() As String()
        Get
            ' The array is handed out as is. Arrays are reference types, so a caller that writes
            ' to its elements changes what every later read returns.
            Return __linkedStyleSheets
        End Get
    End Property

    ''' <summary>
    ''' Builders are marked DebuggerNonUserCode, so the debugger steps over them instead of into
    ''' them when a skin is applied.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control2(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        ' Declaring the local with the concrete type makes the property assignments early-bound.
        ' Under Option Strict Off, the same assignments on a Control variable would compile as
        ' late-bound calls and fail only at run time, because Control has no such member.
        Dim __ctrl As Global.System.Web.UI.WebControls.Image

        ' Each builder casts the incoming control to one fixed type, and CType throws
        ' InvalidCastException for any other type. A builder must therefore be registered only
        ' under the control type it casts to.
        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.Image)
        ' Header images: this skin and the next differ only in file name.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgHeader/header_img_01.gif"
        ' The object that came in is returned, now holding the skin's values. No control is
        ' created or swapped, so the page keeps its original instance at its place in the control
        ' tree.
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control3(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        ' Each Image and ImageButton builder from here on repeats one shape: declare a typed
        ' local, cast, set one or two properties and return the same reference.
        Dim __ctrl As Global.System.Web.UI.WebControls.Image

        ' A Nothing argument passes through CType as Nothing, and the next assignment then throws
        ' NullReferenceException, so callers must pass a real control.
        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.Image)
        ' The assignment replaces whatever ImageUrl the control held when the skin runs, including
        ' a value from markup if that value was set first.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgHeader/header_img_02.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control4(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.LoginStatus

        ' The login and logout text and image properties exist only on LoginStatus. That is why
        ' this builder cannot be shared with the ImageButton skin that uses the same logout file.
        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.LoginStatus)
        ' Empty strings override LoginStatus's own "Login"/"Logout" defaults. Logged out, with no
        ' LoginImageUrl set, the control shows no visible text. Logged in, it shows only the image
        ' below, with empty alternate text.
        __ctrl.LoginText = ""
        ' A non-empty LogoutImageUrl switches the logged-in view from a text link to an image. The
        ' logged-out view gets no image URL from this skin, so it stays a text link.
        __ctrl.LogoutImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_deconnect.gif"

        ' Only appearance changes here. LogoutAction and LogoutPageUrl keep the page's values, so
        ' clicking the image still logs the user out the way the page configured.
        __ctrl.LogoutText = ""
        ' Returning the LoginStatus typed as Control keeps this builder in the same delegate shape
        ' as the others, even though it sets three properties.
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control5(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' Uses the same logout image as the LoginStatus skin above, but for an ImageButton.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_deconnect.gif"
        ' ImageButton has no LogoutText property, so this value goes through IAttributeAccessor
        ' into the control's Attributes collection. It is rendered verbatim as a LogoutText=""
        ' attribute on the input element and does not affect the button's alternate text.
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("LogoutText", "")
        ' After this builder runs, reading Attributes("LogoutText") on the button returns an empty
        ' string rather than Nothing.
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control6(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ListBox

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ListBox)
        ' Bold weight with the 10px size below makes this list one pixel smaller than the
        ' DropDownList skin, which uses the same colour and family at 11px. The two controls set
        ' side by side will not match in text size.
        __ctrl.Font.Bold = True
        ' FromArgb with three components sets alpha to 255, so the colour is fully opaque. The
        ' Byte casts keep each channel in 0–255. (1, 82, 149) is #015295; the DropDownList skin
        ' uses the same value, so change both together.
        __ctrl.ForeColor = Global.System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(149, Byte), Integer))
        ' A pixel-based FontUnit renders as font-size:10px. It is a fixed size that does not
        ' follow the browser's default font size.
        __ctrl.Font.Size = New Global.System.Web.UI.WebControls.FontUnit(New Global.System.Web.UI.WebControls.Unit(10, Global.System.Web.UI.WebControls.UnitType.Pixel))
        ' Font.Names renders as a font-family list. With a single entry there is no fallback
        ' family named here.
        __ctrl.Font.Names = New String() {"Verdana"}
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control7(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.Panel

        ' Content taller than the 20px height set below overflows the panel instead of stretching
        ' it. No ScrollBars or overflow setting is made here, and CSS leaves overflow visible.
        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.Panel)
        ' Background image for the panel. It is shared with the next skin, which adds a fallback
        ' colour.
        __ctrl.BackImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_backgroundpanel.gif"
        ' Fixed 20px height. The variant below, with the same background image, uses 22px.
        __ctrl.Height = New Global.System.Web.UI.WebControls.Unit(20, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control8(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.Panel

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.Panel)
        ' The image becomes a CSS background-image with no repeat setting, so by CSS default it
        ' tiles. An image smaller than the panel in either direction repeats to fill it.
        __ctrl.BackImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_backgroundpanel.gif"
        ' BackColor is painted beneath BackImageUrl. It shows wherever the image is transparent or
        ' does not cover the panel. (56, 171, 232) is #38ABE8.
        __ctrl.BackColor = Global.System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(232, Byte), Integer))
        ' WebControl.Height throws ArgumentOutOfRangeException for a negative Unit, so edits to
        ' this and the other fixed heights must stay at zero or above.
        __ctrl.Height = New Global.System.Web.UI.WebControls.Unit(22, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control9(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.Panel

        ' BorderWidth rejects negative values the same way Height does, so the 1px width can be
        ' changed only to zero or more.
        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.Panel)
        ' BorderWidth alone emits only border-width, and CSS defaults border-style to none, which
        ' would leave the border invisible. The Solid style on the next line is what makes this
        ' 1px border render.
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(1, Global.System.Web.UI.WebControls.UnitType.Pixel)

        __ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        ' (226, 230, 225) is #E2E6E1 for the border. The next line's (240, 242, 240) is #F0F2F0
        ' for the fill.
        __ctrl.BorderColor = Global.System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer))
        ' The fill is lighter than the border on every channel: 240 against 226, 242 against 230,
        ' and 240 against 225.
        __ctrl.BackColor = Global.System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(240, Byte), Integer))
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control10(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.Panel

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.Panel)
        ' Flat fill only, with no background image and no fixed height. (10, 135, 190) is #0A87BE.
        __ctrl.BackColor = Global.System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(190, Byte), Integer))
        ' With no height set, the panel is as tall as its content. An empty panel with this skin
        ' can render at zero height, which leaves its fill invisible.
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control11(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.Label

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.Label)
        ' Lower-case "verdana" matches "Verdana" used elsewhere, because CSS font-family names are
        ' compared case-insensitively.
        __ctrl.Font.Names = New String() {"verdana"}
        ' The Unit is wrapped in a FontUnit. A pixel Unit keeps the rendered size at exactly 11px,
        ' instead of a named size that the browser would map on its own.
        __ctrl.Font.Size = New Global.System.Web.UI.WebControls.FontUnit(New Global.System.Web.UI.WebControls.Unit(11, Global.System.Web.UI.WebControls.UnitType.Pixel))
        ' (184, 215, 177) is #B8D7B1, used with bold 11px Verdana.
        __ctrl.ForeColor = Global.System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(177, Byte), Integer))
        ' Each assignment writes an independent style value, so the order of these four lines has
        ' no effect on the result.
        __ctrl.Font.Bold = True
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control12(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.Label

        ' This is the only Label skin that leaves Font.Names unset. Text in such a label can
        ' therefore render in a different family from labels skinned with Verdana.
        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.Label)
        ' Only the size is set. Family, colour and weight come from the page's style sheets or the
        ' enclosing element.
        __ctrl.Font.Size = New Global.System.Web.UI.WebControls.FontUnit(New Global.System.Web.UI.WebControls.Unit(11, Global.System.Web.UI.WebControls.UnitType.Pixel))

        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control13(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.Label

        ' This uses the same size and family as the TextBox skins, without a width or colour.
        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.Label)
        __ctrl.Font.Size = New Global.System.Web.UI.WebControls.FontUnit(New Global.System.Web.UI.WebControls.Unit(11, Global.System.Web.UI.WebControls.UnitType.Pixel))
        ' Setting Font.Names also sets Font.Name, which reads back as the first entry of the
        ' array. Code checking Font.Name after the skin therefore sees Verdana.
        __ctrl.Font.Names = New String() {"Verdana"}
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control14(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.Label

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.Label)
        ' These two lines duplicate the preceding skin. They are separate code, so a change to
        ' either skin's size or family is not carried over to the other.
        __ctrl.Font.Size = New Global.System.Web.UI.WebControls.FontUnit(New Global.System.Web.UI.WebControls.Unit(11, Global.System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        ' Same 11px Verdana as the previous Label skin, with the text forced to white.
        __ctrl.ForeColor = Global.System.Drawing.Color.White
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control15(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.TextBox

        ' TextBox renders an input, or a textarea in multi-line mode. The size and font values
        ' below apply to whichever element is rendered.
        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.TextBox)
        __ctrl.Font.Size = New Global.System.Web.UI.WebControls.FontUnit(New Global.System.Web.UI.WebControls.Unit(11, Global.System.Web.UI.WebControls.UnitType.Pixel))

        __ctrl.Font.Names = New String() {"Verdana"}
        ' Width only. Height follows the font and browser defaults, unlike the next TextBox skin,
        ' which also fixes the height at 19px.
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(150, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control16(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.TextBox

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.TextBox)
        ' Both TextBox skins set 11px Verdana and a 150px width. This one differs only by the
        ' fixed height, so the skin entry a TextBox matches decides between a browser-sized box
        ' and a 19px-tall one.
        __ctrl.Font.Size = New Global.System.Web.UI.WebControls.FontUnit(New Global.System.Web.UI.WebControls.Unit(11, Global.System.Web.UI.WebControls.UnitType.Pixel))

        __ctrl.Font.Names = New String() {"Verdana"}
        ' At 19px the box holds one 11px line with 8px to spare. A multi-line TextBox with this
        ' skin would show about one line at a time.
        __ctrl.Height = New Global.System.Web.UI.WebControls.Unit(19, Global.System.Web.UI.WebControls.UnitType.Pixel)


        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(150, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control17(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.DropDownList

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.DropDownList)
        __ctrl.Font.Bold = True
        ' This is the same opaque colour and bold Verdana as the ListBox skin. Unlike that skin,
        ' the font below is 11px, not 10px, and the control gets fixed dimensions.
        __ctrl.ForeColor = Global.System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(149, Byte), Integer))
        __ctrl.Font.Size = New Global.System.Web.UI.WebControls.FontUnit(New Global.System.Web.UI.WebControls.Unit(11, Global.System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        ' The drop-down is 155px wide and 20px high. That is 5px wider and 1px taller than the
        ' fixed-size TextBox skin (150 x 19).
        __ctrl.Height = New Global.System.Web.UI.WebControls.Unit(20, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(155, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control18(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' ImageButton renders an input of type image and resolves the "~/" path to a client URL
        ' when rendering, so the tilde never reaches the browser.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_decaler.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control19(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' The skin affects only which picture is shown. Click and Command handlers, CommandName
        ' and CausesValidation stay as the page declared them.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_deletewhite.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control20(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' The files ending in white, here and in the neighbouring delete and cancel skins, form a
        ' set separate from img_mn_save, img_mn_delete and img_mn_cancel used further down. Each
        ' set is edited on its own.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_savewhite.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control21(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' Nothing here checks that the file exists. A missing file shows as a broken image in the
        ' browser, while the button still posts back when clicked.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_cancelwhite.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control22(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' search1 and search2 are two distinct skins with different files. Two search buttons on
        ' one page can therefore look different, depending on which entry in the skin table each
        ' one matches.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_search1.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control23(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_search2.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control24(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' The file name is used exactly as spelled here. Renaming the image on disk requires
        ' editing this string, since no code derives it.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_sqlserach.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control25(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' The skin leaves Enabled and Visible as they were, so a disabled button still shows this
        ' image.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_sqlrefresh.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control26(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' Setting ImageUrl leaves AlternateText untouched, so alternate text given in markup
        ' survives this skin.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_advancedsetting.gif"

        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control27(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_accepted.gif"

        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control28(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' The closed and opened images are separate skins. To switch a button between them at run
        ' time, code can set ImageUrl after the skin has run; the skin does not reapply on that
        ' assignment.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_closed.gif"

        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control29(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_opened.gif"

        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control30(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_validateform.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control31(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' Only image taken from the ImgLogin folder; the other buttons use ImgCommun.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgLogin/img_master_login.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control32(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' No ImageButton skin sets Width or Height, so each button takes the natural pixel size of
        ' its image. Swapping in a file of another size shifts the layout around it.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_documents.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control33(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_PrevPage.gif"

        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control34(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' The img_master_bo_ files here and nearby (event, outlook, tel, documents, calc, home and
        ' Aganda) share the ImgCommun folder with the img_mn_ action images. The prefix is only
        ' part of the file name and has no effect on how the skin is applied.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_event.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control35(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_outlook.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control36(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_tel.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control37(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' The leading capital in Img_mn_ is part of the path. On a server whose file system is
        ' case-sensitive, the URL must match the file name's case exactly.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_debut.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control38(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_precedent.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control39(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_suivant.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control40(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_fin.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control41(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' This skin and the five after it set the plain new, edit, cancel, save, reset and delete
        ' images. Each makes a single ImageUrl assignment with nothing else applied.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_new.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control42(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_edit.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control43(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_cancel.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control44(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_save.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control45(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_reset.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control46(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_delete.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control47(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' Same folder as the other action buttons. The path is used exactly as written, including
        ' its extension.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_export.GIF"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control48(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' Same four navigation images as the skins that set Img_mn_debut, Img_mn_precedent,
        ' Img_mn_suivant and Img_mn_fin earlier. Each set is edited separately.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_debut.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control49(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_precedent.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control50(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_suivant.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control51(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_fin.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control52(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' The page_suivant and page_precedent skins use different files from Img_mn_suivant and
        ' Img_mn_precedent. Buttons bound to these skins and to the earlier navigation skins can
        ' therefore show different pictures.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_page_suivant.gif"

        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control53(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/Img_mn_page_precedent.gif"

        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control54(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)

        ' Same image as the next skin. Changing one does not change the other.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_sendmailwhite.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control55(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_sendmailwhite.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control56(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_calc.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control57(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_home.gif"
        Return __ctrl
    End Function
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control58(ByVal ctrl As Global.System.Web.UI.Control) As Global.System.Web.UI.Control

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, Global.System.Web.UI.WebControls.ImageButton)
        ' As in every builder here, a control of another type registered under this function fails
        ' in the cast before ImageUrl is set, so no property is left half-applied.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_master_bo_Aganda.gif"
        Return __ctrl
    End Function

End Class
End Namespace
