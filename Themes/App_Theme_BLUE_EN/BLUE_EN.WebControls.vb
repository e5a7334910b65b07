' Styles the site's web controls for one theme by deriving from the ASP.NET PageTheme class. The
' class gives that base class three things: a skin dictionary, a list of linked style sheets and
' the folder that theme-relative paths resolve against. Each private build function takes a
' control, casts it to one control type, assigns fixed image URLs, fonts, colours or sizes, and
' returns that same instance, which matches the shape of the framework's ControlSkinDelegate.
' Nothing in this class calls the build functions directly; the base class reads ControlSkins and
' LinkedStyleSheets when the theme is applied to a page. Every image path below starts with the
' same theme folder that AppRelativeTemplateSourceDirectory returns, so renaming the folder means
' changing all of them together.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
 
Imports Anthem
Imports System.Drawing

Namespace ASP
Partial Class BLUE_EN

    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' Overrides the base theme's folder so that theme-relative resources resolve against this
    ''' theme; the value is a fixed string, so the folder name is repeated here and in every image
    ''' URL in the build functions below.
    ''' </summary>
    Protected Overloads Overrides ReadOnly Property AppRelativeTemplateSourceDirectory() As String

        Get


            ' This path is rooted at "~", so it points at the theme folder under whatever
            ' virtual path the application is hosted.
            Return "~/App_Themes/BLUE_EN/"


        End Get


    End Property

    ''' <summary>
    ''' Hands the base PageTheme the dictionary held in __controlSkins. The base class looks up a
    ''' skin there for each themed control by its type and SkinID and runs the matching delegate;
    ''' when no entry matches, the control keeps its own property values.
    ''' </summary>
    Protected Overloads Overrides ReadOnly Property ControlSkins() As System.Collections.IDictionary

        Get


            ' The field is returned as it stands, so whatever dictionary it holds when a page is
            ' themed is exactly what the framework reads.
            Return Me.__controlSkins


        End Get


    End Property

    ''' <summary>
    ''' Gives the base theme the style sheet paths from __linkedStyleSheets; ASP.NET adds these as
    ''' link elements to the page head when the theme is applied, which needs the page's head
    ''' element to run on the server.
    ''' </summary>
    Protected Overloads Overrides ReadOnly Property LinkedStyleSheets() As String()

        Get


            Return Me.__linkedStyleSheets


        End Get


    End Property

    ''' <summary>
    ''' Skin for an Image control that sets only ImageUrl; every other property keeps the value from
    ''' the page markup. DebuggerNonUserCode makes the debugger step over this body, and the CA1811
    ''' suppression is there because nothing in the class calls it by name.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control2(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.Image

        ' CType performs a checked cast: a control of any type other than Image or a subclass
        ' raises InvalidCastException here, before any property is changed.
        __ctrl = CType(ctrl, System.Web.UI.WebControls.Image)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgHeader/header_img_01.gif"

        ' The same instance comes back rather than a new control, so the caller keeps working with
        ' the object it passed in, now carrying the skin's values.
        Return __ctrl

    End Function

    ''' <summary>
    ''' Same pattern as the previous Image skin, differing only in pointing at the second header
    ''' image file.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control3(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.Image

        __ctrl = CType(ctrl, System.Web.UI.WebControls.Image)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgHeader/header_img_02.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Skin for a LoginStatus control that gives the logout state a theme image; no LoginImageUrl
    ''' is set, so the login state keeps whatever image setting the page supplies.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control4(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.LoginStatus

        __ctrl = CType(ctrl, System.Web.UI.WebControls.LoginStatus)

        __ctrl.LoginText = ""
        ' This image file is also used by the ImageButton skin that follows, so replacing the file
        ' changes both controls at once.
        __ctrl.LogoutImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_deconnect.gif"
        __ctrl.LogoutText = ""

        Return __ctrl

    End Function

    ''' <summary>
    ''' Skin for an ImageButton that reuses the logout image from the LoginStatus skin above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control5(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_deconnect.gif"
        ' ImageButton has no LogoutText property, so the value goes through
        ' IAttributeAccessor.SetAttribute, which stores it in the control's attribute collection;
        ' it is then written out as a plain LogoutText attribute on the rendered tag and does not
        ' change how the button behaves.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("LogoutText", "")

        Return __ctrl

    End Function

    ''' <summary>
    ''' Skin for a ListBox with bold 10-pixel Verdana text and fixed foreground and background
    ''' colours. The same foreground triple (1, 82, 149) is used by the DropDownList skin further
    ''' down, so a colour change should update both to keep the lists matching.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control6(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ListBox

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ListBox)

        __ctrl.Font.Bold = True
        ' The three-argument FromArgb builds a fully opaque colour from red, green and blue bytes;
        ' each argument must lie between 0 and 255, otherwise it throws ArgumentException.
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(1, 82, 149)
        ' FontUnit wraps a pixel Unit, so the size is an absolute 10px rather than a named
        ' relative size such as Small.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel))
        ' Font.Names takes an array; with a single entry no fallback family is listed, so the
        ' browser falls back to its own default when Verdana is not available.
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.BackColor = System.Drawing.Color.FromArgb(249, 245, 250)

        Return __ctrl

    End Function

    ''' <summary>
    ''' Skin for a Panel that paints a theme background image and fixes the height at 20 pixels; the
    ''' next skin uses the same image at 22 pixels and adds a solid back colour.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control7(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.Panel

        __ctrl = CType(ctrl, System.Web.UI.WebControls.Panel)

        __ctrl.BackImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_backgroundpanel.gif"
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control8(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.Panel

        __ctrl = CType(ctrl, System.Web.UI.WebControls.Panel)

        __ctrl.BackImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_backgroundpanel.gif"
        ' The back colour shows wherever the background image is transparent or does not cover the
        ' panel; (56, 171, 232) is the same triple as the text colour of the bold Label skin
        ' further down.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(56, 171, 232)
        __ctrl.Height = New System.Web.UI.WebControls.Unit(22, System.Web.UI.WebControls.UnitType.Pixel)

        Return __ctrl

    End Function

    ''' <summary>
    ''' Skin for a Panel with a 1-pixel solid border and a light background, each colour given as an
    ''' opaque RGB triple.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control9(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.Panel

        __ctrl = CType(ctrl, System.Web.UI.WebControls.Panel)

        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        ' BorderStyle is set explicitly because a width and colour alone do not make a browser
        ' draw a border; without a style the border stays invisible.
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(209, 232, 240)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(238, 249, 254)

        Return __ctrl

    End Function

    ''' <summary>
    ''' Panel skin that sets only a background colour, leaving size, border and background image to
    ''' the page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control10(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.Panel

        __ctrl = CType(ctrl, System.Web.UI.WebControls.Panel)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(10, 135, 190)

        Return __ctrl

    End Function

    ''' <summary>
    ''' Label skin for bold 11-pixel text in the (56, 171, 232) colour. The family is written in
    ''' lowercase here while the other skins write Verdana; font family names are matched without
    ''' regard to case in CSS, so both select the same font.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control11(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.Label

        __ctrl = CType(ctrl, System.Web.UI.WebControls.Label)

        __ctrl.Font.Names = New String() {"verdana"}
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(56, 171, 232)
        __ctrl.Font.Bold = True

        Return __ctrl

    End Function

    ''' <summary>
    ''' Minimal Label skin that changes only the font size to 11 pixels, so family, colour and
    ''' weight come from the page or its style sheets.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control12(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.Label

        __ctrl = CType(ctrl, System.Web.UI.WebControls.Label)

        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))

        Return __ctrl

    End Function

    ''' <summary>
    ''' Label skin that adds the Verdana family to the 11-pixel size; the next skin is identical
    ''' apart from also setting the text colour.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control13(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.Label

        __ctrl = CType(ctrl, System.Web.UI.WebControls.Label)

        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}

        Return __ctrl

    End Function

    ''' <summary>
    ''' Differs from the previous Label skin only by the white foreground, so text using this skin
    ''' needs a darker background to stay readable, such as one of the coloured Panel skins above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control14(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.Label

        __ctrl = CType(ctrl, System.Web.UI.WebControls.Label)

        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.ForeColor = System.Drawing.Color.White

        Return __ctrl

    End Function

    ''' <summary>
    ''' TextBox skin fixing 11-pixel Verdana and a 150-pixel width; the height is left to the
    ''' browser.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control15(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.TextBox

        __ctrl = CType(ctrl, System.Web.UI.WebControls.TextBox)

        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)

        Return __ctrl

    End Function

    ''' <summary>
    ''' Same as the previous TextBox skin plus a fixed 19-pixel height; both keep the 150-pixel
    ''' width, so fields styled with either skin line up.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control16(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.TextBox

        __ctrl = CType(ctrl, System.Web.UI.WebControls.TextBox)

        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Height = New System.Web.UI.WebControls.Unit(19, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)

        Return __ctrl

    End Function

    ''' <summary>
    ''' DropDownList skin with the ListBox skin's bold weight and colour, but at 11 pixels instead
    ''' of 10. It is 155 pixels wide, 5 more than the TextBox skins' 150, with a fixed 20-pixel
    ''' height.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control17(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.DropDownList

        __ctrl = CType(ctrl, System.Web.UI.WebControls.DropDownList)

        __ctrl.Font.Bold = True
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(1, 82, 149)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(155, System.Web.UI.WebControls.UnitType.Pixel)

        Return __ctrl

    End Function

    ''' <summary>
    ''' Skins from here to the end of the class are for ImageButton controls and each sets only
    ''' ImageUrl, choosing one icon; alternate text, size and click handling stay with the page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control18(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_decaler.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Uses the white variant of the delete icon; the skin for control46 points at the plain
    ''' img_mn_delete image instead.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control19(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_deletewhite.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' White variant of the save icon; the skin for control44 uses the plain img_mn_save file.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control20(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_savewhite.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' White variant of the cancel icon; the skin for control43 uses the plain img_mn_cancel file.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control21(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_cancelwhite.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' First of two search icons; the next skin points at a second search image file.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control22(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_search1.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control23(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_search2.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' The two skins starting here each set one SQL-related icon, the first for search and the
    ''' second for refresh.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control24(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_sqlserach.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control25(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_sqlrefresh.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control26(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_advancedsetting.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Sets the accepted icon; the next two skins set the closed and opened icons.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control27(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_accepted.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control28(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_closed.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control29(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_opened.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control30(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_validateform.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Takes its image from the ImgLogin folder, unlike the other image skins, which use ImgCommun
    ''' or ImgHeader.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control31(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgLogin/img_master_login.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' The image files in this and several following skins start with img_master_bo_, the same
    ''' prefix as the logout image used earlier.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control32(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_documents.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control33(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_PrevPage.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control34(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_event.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control35(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_outlook.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control36(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_tel.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' First of four navigation icons (debut, precedent, suivant, fin); the skins for control48 to
    ''' control51 point at these same four files in the same order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control37(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_debut.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control38(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_precedent.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control39(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_suivant.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control40(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_fin.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' The four skins starting here set the new, edit, cancel and save icons, each from the
    ''' non-white image set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control41(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_new.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control42(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_edit.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control43(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_cancel.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control44(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_save.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control45(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_reset.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control46(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_delete.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' The extension in this path is uppercase, unlike the other image URLs, so it must match the
    ''' file's actual name on a host with case-sensitive paths.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control47(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_export.GIF"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Points at the same file as the skin for control37, so both skins render the same icon and
    ''' replacing that file changes both.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control48(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_debut.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Same file as the skin for control38.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control49(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_precedent.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Same file as the skin for control39.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control50(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_suivant.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Same file as the skin for control40.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control51(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_fin.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Sets the page-forward icon; the next skin sets the matching page-back icon.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control52(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_page_suivant.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control53(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/Img_mn_page_precedent.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Points at the same white send-mail image as the skin for control55, so the two render
    ''' identically.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control54(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_sendmailwhite.gif"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control55(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_sendmailwhite.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Sets the calculator-named icon from the img_master_bo_ set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control56(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_calc.gif"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Sets the home-named icon, again from the img_master_bo_ set in ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Private Function __BuildControl__control57(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = CType(ctrl, System.Web.UI.WebControls.ImageButton)

        __ctrl.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_master_bo_home.gif"

        Return __ctrl

    End Function

End Class
End Namespace
