' Sets the look of ASP.NET controls for the GREEN_FR theme by subclassing PageTheme. Each private
' builder receives a control the page has already created, casts it to one expected WebControl
' type, writes fixed values into it (image URLs, fonts, colours, sizes), and returns that same
' instance. The builders have the Function(Control) As Control shape of ControlSkinDelegate, the
' form PageTheme skin entries use. Three overridden read-only properties give the base class the
' theme folder, the skin dictionary and the linked stylesheet list. Apart from the two fields
' behind those properties, no state is shared, so the builders can run in any order and each
' touches only the control handed to it.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Namespace ASP
Partial Public Class GREEN_FR
    Inherits System.Web.UI.PageTheme
    
    Protected Overrides ReadOnly Property AppRelativeTemplateSourceDirectory() As String
        Get
            ' Relative paths resolved against the theme's template directory use this value. It
            ' is rooted at "~", so it must match only the theme folder name; renaming the folder
            ' means editing this string.
            Return "~/App_Themes/GREEN_FR/"
        End Get
    End Property
    
    ''' <summary>
    ''' Hands the PageTheme base the dictionary it searches when applying this theme to a control.
    ''' The getter returns the field itself rather than a copy, so every caller on one theme
    ''' instance sees the same dictionary.
    ''' </summary>
    Protected Overrides ReadOnly Property ControlSkins() As System.Collections.IDictionary
        Get
            Return Me.__controlSkins
        End Get
    End Property
    
    ''' <summary>
    ''' Supplies the stylesheet URLs for the theme. An array is a reference type, so returning the
    ''' field hands out the live array: a caller that changes an element changes it for every later
    ''' read on the same instance.
    ''' </summary>
    Protected Overrides ReadOnly Property LinkedStyleSheets() As String()
        Get
            Return Me.__linkedStyleSheets
        End Get
    End Property
    
    ''' <summary>
    ''' Puts the first header image on an Image control. Every builder below works the same way. A
    ''' control of another type makes CType throw InvalidCastException. Nothing passes the cast but
    ''' fails with NullReferenceException on the first property set. The DebuggerNonUserCode
    ''' attribute makes the debugger treat the method as non-user code and step over it by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control2(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Image
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Image)
        ' The leading "~" makes the URL application-relative. It is resolved against the
        ' application root at render time, so the image is found from a page in any folder.
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgHeader/header_img_01.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Same pattern as the first header builder, but with the second header image. Keeping the two
    ''' in separate methods lets either image change without touching the other.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control3(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Image
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Image)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgHeader/header_img_02.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets up a LoginStatus so that, in the logged-in state, it renders the disconnect image from
    ''' LogoutImageUrl. No LoginImageUrl is set here, so the logged-out state relies on LoginText
    ''' alone.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control4(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.LoginStatus
        __ctrl = CType(ctrl,System.Web.UI.WebControls.LoginStatus)
        __ctrl.LoginText = ""
        __ctrl.LogoutImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_deconnect.gif"
        __ctrl.LogoutText = ""
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Gives a plain ImageButton the same disconnect image as the LoginStatus skin above, so both
    ''' controls look alike. Changing one URL does not change the other.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control5(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_deconnect.gif"
        ' ImageButton has no LogoutText property, so the value goes through IAttributeAccessor. On
        ' a WebControl this stores the pair in the Attributes collection, which is written into
        ' the rendered tag as an HTML attribute.
        CType(__ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("LogoutText", "")
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Styles a ListBox with bold 10px Verdana in a dark blue. The drop-down list builder further
    ''' down uses the same colour and weight, but at 11px.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control6(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ListBox
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ListBox)
        __ctrl.Font.Bold = true
        ' FromArgb with three arguments gives a fully opaque colour with alpha 255. Here red 1,
        ' green 82, blue 149 is #015295 in hex, the same value used for the drop-down list.
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(1,Byte),CType(82,Byte),CType(149,Byte))
        ' A pixel Unit wrapped in FontUnit fixes the text at exactly 10px. Unlike em or percentage
        ' sizes, it does not follow the browser's base font size.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Gives a Panel the shared background image and a fixed height of 20px. The next builder uses
    ''' the same image at 22px.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control7(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Panel
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Panel)
        ' The image comes from the ImgCommun folder. The next builder points at the same file, so
        ' replacing the file changes both panel styles at once.
        __ctrl.BackImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_backgroundpanel.gif"
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Same background image as the previous panel builder, but 2px taller and with a fallback fill
    ''' colour.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control8(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Panel
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Panel)
        __ctrl.BackImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_backgroundpanel.gif"
        ' BackColor is rendered together with the background image and shows through wherever the
        ' image is transparent or does not cover the panel. (56,171,232) is #38ABE8 in hex.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(56,Byte),CType(171,Byte),CType(232,Byte))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(22, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Draws a light grey box: a one-pixel solid border around a near-white fill, with no
    ''' background image.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control9(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Panel
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Panel)
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        ' The border colour (226,230,225) is a little darker in every channel than the fill
        ' (240,242,240). That keeps the one-pixel border just visible against the panel body.
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(226,Byte),CType(230,Byte),CType(225,Byte))
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(240,Byte),CType(242,Byte),CType(240,Byte))
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets only a solid fill of (10,135,190), #0A87BE. Border, size and image are left as the
    ''' control already had them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control10(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Panel
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Panel)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(10,Byte),CType(135,Byte),CType(190,Byte))
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Styles a Label with bold 11px text in a pale green, (184,215,177) or #B8D7B1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control11(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Label)
        ' The font name is lower case here, while other builders use "Verdana". CSS font-family
        ' matching ignores case, so both select the same font.
        __ctrl.Font.Names = New String() {"verdana"}
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(184,Byte),CType(215,Byte),CType(177,Byte))
        __ctrl.Font.Bold = true
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Changes only the font size to 11px. Font name, colour and weight stay as the page set them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control12(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Label)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets 11px Verdana on a Label and leaves the colour and weight untouched. This differs from
    ''' the previous builder only by fixing the font family.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control13(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Label)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Same 11px Verdana as the previous builder, plus white text. It is only readable on a darker
    ''' background such as one of the coloured panels above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control14(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Label)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        ' Color.White is a named colour, equal to FromArgb(255,255,255) with full opacity.
        __ctrl.ForeColor = System.Drawing.Color.White
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets 11px Verdana on a TextBox with a fixed 150px width. The next builder adds a height.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control15(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.TextBox
        __ctrl = CType(ctrl,System.Web.UI.WebControls.TextBox)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        ' Width is given in pixels, so the box keeps 150px whatever its container's width. A
        ' percentage Unit would make it follow the parent instead.
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Same as the previous TextBox builder, but the height is also fixed at 19px. Text boxes under
    ''' this skin therefore line up with each other.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control16(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.TextBox
        __ctrl = CType(ctrl,System.Web.UI.WebControls.TextBox)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Height = New System.Web.UI.WebControls.Unit(19, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Gives a DropDownList the ListBox's bold dark-blue Verdana at 11px. It is 155px wide and 20px
    ''' high, 5px wider than the themed text boxes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control17(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.DropDownList
        __ctrl = CType(ctrl,System.Web.UI.WebControls.DropDownList)
        __ctrl.Font.Bold = true
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(1,Byte),CType(82,Byte),CType(149,Byte))
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(155, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' From here on, each builder only sets ImageUrl on an ImageButton. Every other property of the
    ''' button stays as declared on the page. This one uses the img_mn_decaler image.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control18(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_decaler.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' First of three builders using the "white" variants of the delete, save and cancel images.
    ''' Darker variants of the same actions are set further down.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control19(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_deletewhite.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' White variant of the save image. The img_mn_save builder below is a separate method, so the
    ''' two can change independently.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control20(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_savewhite.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' White variant of the cancel image, paired with the img_mn_cancel builder below.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control21(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_cancelwhite.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' First of two search images. The second builder uses img_mn_search2 from the same folder.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control22(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_search1.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Second search image. It is kept apart from the first so pages can give the two search
    ''' buttons different looks.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control23(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_search2.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets the img_mn_sqlserach image. The string must match the file name exactly as spelled in
    ''' the folder, or the button shows a broken image.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control24(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_sqlserach.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets the img_mn_sqlrefresh image, from the same folder as the other img_mn_ buttons.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control25(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_sqlrefresh.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets the img_mn_advancedsetting image on an ImageButton.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control26(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_advancedsetting.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets the img_mn_accepted image on an ImageButton.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control27(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_accepted.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets img_mn_closed. The next builder sets img_mn_opened, so a page can swap between the two
    ''' skins to show either state.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control28(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_closed.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets img_mn_opened, the counterpart of the img_mn_closed builder just above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control29(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_opened.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets the img_mn_validateform image on an ImageButton.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control30(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_validateform.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' This is the only builder that reads from the ImgLogin folder; every other button image comes
    ''' from ImgCommun. Moving that folder means editing just this string.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control31(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgLogin/img_master_login.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets img_master_bo_documents, one of the img_master_bo_ images also used by the disconnect,
    ''' event, outlook, tel, calc, home and Aganda builders.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control32(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_documents.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets img_mn_PrevPage. Unlike most names here, it has a mixed-case file part, which the
    ''' string must keep matching.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control33(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_PrevPage.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets the img_master_bo_event image on an ImageButton.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control34(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_event.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets the img_master_bo_outlook image on an ImageButton.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control35(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_outlook.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets the img_master_bo_tel image on an ImageButton.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control36(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_tel.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' First of four consecutive builders using Img_mn_debut, Img_mn_precedent, Img_mn_suivant and
    ''' Img_mn_fin. The same four URLs appear again a few builders later.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control37(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_debut.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Second of the four: the Img_mn_precedent image.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control38(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_precedent.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Third of the four: the Img_mn_suivant image.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control39(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_suivant.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Fourth of the four: the Img_mn_fin image.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control40(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_fin.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets img_mn_new. It is the first of a run of six builders (new, edit, cancel, save, reset,
    ''' delete) that use the non-white images.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control41(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_new.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets the img_mn_edit image.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control42(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_edit.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets img_mn_cancel, the non-white counterpart of img_mn_cancelwhite above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control43(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_cancel.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets img_mn_save, the non-white counterpart of img_mn_savewhite above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control44(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_save.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets the img_mn_reset image.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control45(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_reset.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets img_mn_delete, the non-white counterpart of img_mn_deletewhite above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control46(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_delete.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets the img_mn_export image. This is the only URL whose extension is written in upper case,
    ''' so it must be kept matching the file name exactly.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control47(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_mn_export.GIF"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Repeats the Img_mn_debut URL from the earlier group of four. Because the methods are
    ''' separate, editing one copy leaves the other unchanged, and both must be edited to move the
    ''' image everywhere.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control48(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_debut.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Repeats the Img_mn_precedent URL from the earlier group. Edit both copies to change the
    ''' image everywhere.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control49(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_precedent.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Repeats the Img_mn_suivant URL from the earlier group. Edit both copies to change the image
    ''' everywhere.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control50(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_suivant.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Repeats the Img_mn_fin URL from the earlier group. Edit both copies to change the image
    ''' everywhere.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control51(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_fin.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets Img_mn_page_suivant. The next builder sets Img_mn_page_precedent, and the two images
    ''' form a pair.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control52(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_page_suivant.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets Img_mn_page_precedent, the other half of the pair started just above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control53(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/Img_mn_page_precedent.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets img_master_sendmailwhite. The next builder uses the identical URL, so both must be
    ''' edited together to keep the two buttons looking the same.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control54(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_sendmailwhite.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Identical URL to the previous builder. It is a separate entry only so it can be changed on
    ''' its own.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control55(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_sendmailwhite.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets the img_master_bo_calc image on an ImageButton.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control56(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_calc.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets the img_master_bo_home image on an ImageButton.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control57(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_home.gif"
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets the img_master_bo_Aganda image. The capital letter in the file part must match the file
    ''' on disk wherever URL lookup is case-sensitive.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control58(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        __ctrl.ImageUrl = "~/App_Themes/GREEN_FR/Images/ImgCommun/img_master_bo_Aganda.gif"
        Return __ctrl
    End Function
End Class
End Namespace
