' Supplies the BLUE_FR page theme as a PageTheme subclass whose overridden properties give the
' ASP.NET theming engine three things: the theme's root folder, its skin dictionary and its list
' of linked style sheets. Each private __BuildControl method takes a control a page has already
' created and casts it to one web-control type. It then writes fixed appearance values onto that
' control, such as image URLs under ~/App_Themes/BLUE_FR/, fonts, colors and sizes, and returns
' the same instance. The methods keep no state and do not call each other, so they can run in any
' order. The base class looks skins up through the dictionary exposed by ControlSkins.
Option Strict Off
Option Explicit On

Namespace ASP
Partial Public Class [BLUE_FR]
    Inherits System.Web.UI.PageTheme
    
    ''' <summary>
    ''' Declared Shared, so it holds one value for all instances of this theme class in the
    ''' application domain, starting as False.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' HybridDictionary keeps its entries in a small list while they are few and switches to a hash
    ''' table as they grow. ControlSkins hands out this instance itself, so the base class sees
    ''' whatever it currently holds.
    ''' </summary>
    Private __controlSkins As System.Collections.Specialized.HybridDictionary
    
    ''' <summary>
    ''' Array of style-sheet paths. LinkedStyleSheets returns the array reference itself, so
    ''' anything that changes an element changes what later callers see.
    ''' </summary>
    Private __linkedStyleSheets() As String
    
    ''' <summary>
    ''' The image URLs in the build methods below repeat this folder as literal text, so moving the
    ''' theme also means editing each of those strings.
    ''' </summary>
    Protected Overrides ReadOnly Property AppRelativeTemplateSourceDirectory() As String
        Get
            ' This string is rooted at "~" and names the BLUE_FR folder. Renaming the theme
            ' folder means changing this string too.
            Return "~/App_Themes/BLUE_FR/"
        End Get
    End Property
    
    ''' <summary>
    ''' PageTheme reads this when it applies a theme, finding a skin by control type and SkinID. The
    ''' getter adds no logic: if the field is Nothing, Nothing is returned.
    ''' </summary>
    Protected Overrides ReadOnly Property ControlSkins() As System.Collections.IDictionary
        Get
            Return Me.__controlSkins
        End Get
    End Property
    
    ''' <summary>
    ''' The page adds a link to each listed sheet in its header, which needs a head element marked
    ''' runat="server" on the page.
    ''' </summary>
    Protected Overrides ReadOnly Property LinkedStyleSheets() As String()
        Get
            Return Me.__linkedStyleSheets
        End Get
    End Property
    
    ''' <summary>
    ''' Points an Image at the first header picture. CType raises InvalidCastException when ctrl is
    ''' neither an Image nor derived from one, so this skin works only with Image controls.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control2(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Image
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Image)
        
        ' The "~" prefix is resolved against the application root when the Image renders, so the
        ' same value works for pages in any subfolder.
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgHeader/header_img_01.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Same shape as control2. The two differ only in the header file name, so swapping the header
    ''' art means editing both methods.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control3(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Image
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Image)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgHeader/header_img_02.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets up a LoginStatus: both text properties are cleared and a logout image is given. While
    ''' the user is signed in, the control then shows that image in place of a text link.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control4(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.LoginStatus
        __ctrl = CType(ctrl,System.Web.UI.WebControls.LoginStatus)
        
        __ctrl.LoginText = ""
        ' The same image file is used by control5, so changing the logout picture here alone
        ' leaves the two out of step.
        __ctrl.LogoutImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_deconnect.gif"
        __ctrl.LogoutText = ""
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Gives an ImageButton the same picture as the LoginStatus logout image in control4.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control5(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_deconnect.gif"
        ' ImageButton has no LogoutText property, so the value goes through IAttributeAccessor
        ' into the control's Attributes collection. It is therefore written out as a plain HTML
        ' attribute on the rendered element, not read by any server code.
        CType(__ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("LogoutText", "")
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Styles a ListBox as bold 10-pixel Verdana, with text RGB(1,82,149), which is #015295, on a
    ''' background of RGB(249,245,250), which is #F9F5FA.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control6(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ListBox
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ListBox)
        
        __ctrl.Font.Bold = true
        ' Each channel literal goes through Byte before widening to Integer, so a value outside 0
        ' to 255 is rejected at the Byte conversion. The three-argument FromArgb sets alpha to
        ' 255, which makes the color fully opaque.
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1,Byte),Integer), CType(CType(82,Byte),Integer), CType(CType(149,Byte),Integer))
        ' Wrapping a pixel Unit in FontUnit gives a fixed size, unlike named sizes such as Small
        ' that follow the browser's setting.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(249,Byte),Integer), CType(CType(245,Byte),Integer), CType(CType(250,Byte),Integer))
        
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control7(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' Gives a Panel the tiled background picture and a fixed height of 20 pixels. Width is
        ' left to the page or the browser.
        Dim __ctrl As System.Web.UI.WebControls.Panel
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Panel)
        
        __ctrl.BackImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_backgroundpanel.gif"
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control8(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' Uses the same background picture as control7 but is 2 pixels taller, at 22. It adds a
        ' backing color of RGB(56,171,232), which is #38ABE8, shown wherever the picture is
        ' transparent or not yet loaded.
        Dim __ctrl As System.Web.UI.WebControls.Panel
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Panel)
        
        __ctrl.BackImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_backgroundpanel.gif"
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(56,Byte),Integer), CType(CType(171,Byte),Integer), CType(CType(232,Byte),Integer))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(22, System.Web.UI.WebControls.UnitType.Pixel)
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Draws a 1-pixel solid border in RGB(209,232,240), which is #D1E8F0, around a fill of
    ''' RGB(238,249,254), which is #EEF9FE. The style is set along with the width because a border
    ''' whose style is none is not drawn, whatever its width.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control9(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Panel
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Panel)
        
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(209,Byte),Integer), CType(CType(232,Byte),Integer), CType(CType(240,Byte),Integer))
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(238,Byte),Integer), CType(CType(249,Byte),Integer), CType(CType(254,Byte),Integer))
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Sets only the fill, RGB(10,135,190), which is #0A87BE. Border, size and font stay as the
    ''' page sets them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control10(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Panel
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Panel)
        
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(10,Byte),Integer), CType(CType(135,Byte),Integer), CType(CType(190,Byte),Integer))
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Bold 11-pixel Verdana label in RGB(56,171,232), the same #38ABE8 used as the background of
    ''' control8. The lower-case "verdana" still matches the font, since CSS font-family names are
    ''' not case-sensitive.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control11(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Label)
        
        __ctrl.Font.Names = New String() {"verdana"}
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(56,Byte),Integer), CType(CType(171,Byte),Integer), CType(CType(232,Byte),Integer))
        __ctrl.Font.Bold = true
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Fixes only the size at 11 pixels. Family, weight and color come from the control's own
    ''' markup or from inherited page styles.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control12(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Label)
        
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Like control12, but it also pins the family to Verdana.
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
    ''' Like control13, with the text set to Color.White, which is RGB(255,255,255).
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control14(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = CType(ctrl,System.Web.UI.WebControls.Label)
        
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.ForeColor = System.Drawing.Color.White
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' 11-pixel Verdana text box 150 pixels wide. No height is set, so the browser sizes the box
    ''' from the font.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control15(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.TextBox
        __ctrl = CType(ctrl,System.Web.UI.WebControls.TextBox)
        
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Differs from control15 only by the fixed 19-pixel height, so the two text-box skins must be
    ''' kept in step by hand.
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
    ''' Bold 11-pixel Verdana drop-down list in the same #015295 text color as the ListBox of
    ''' control6, whose font is 1 pixel smaller. At 155 pixels it is 5 pixels wider than the text
    ''' boxes of control15 and control16.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control17(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.DropDownList
        __ctrl = CType(ctrl,System.Web.UI.WebControls.DropDownList)
        
        __ctrl.Font.Bold = true
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1,Byte),Integer), CType(CType(82,Byte),Integer), CType(CType(149,Byte),Integer))
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(155, System.Web.UI.WebControls.UnitType.Pixel)
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' This and each ImageButton skin after it set only ImageUrl. Alternate text, command names and
    ''' click handlers stay as the page defines them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control18(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_decaler.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_mn_deletewhite.gif, which is not the same file as img_mn_delete.gif used in
    ''' control46.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control19(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_deletewhite.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_mn_savewhite.gif, which is not the same file as img_mn_save.gif used in
    ''' control44.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control20(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_savewhite.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_mn_cancelwhite.gif, which is not the same file as img_mn_cancel.gif used in
    ''' control43.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control21(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_cancelwhite.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' First of two search pictures; control23 uses img_mn_search2.gif.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control22(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_search1.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Second search picture, paired with img_mn_search1.gif in control22.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control23(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_search2.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' The file name is spelled "sqlserach" and must match the file in ImgCommun exactly as written
    ''' for the image to load.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control24(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_sqlserach.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_mn_sqlrefresh.gif in ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control25(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_sqlrefresh.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_mn_advancedsetting.gif in ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control26(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_advancedsetting.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_mn_accepted.gif in ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control27(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_accepted.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Uses img_mn_closed.gif, the counterpart of img_mn_opened.gif in control29.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control28(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_closed.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Uses img_mn_opened.gif, the counterpart of img_mn_closed.gif in control28.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control29(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_opened.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_mn_validateform.gif in ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control30(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_validateform.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' The only skin here that takes its picture from the ImgLogin folder; every other ImageButton
    ''' uses ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control31(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgLogin/img_master_login.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_master_bo_documents.gif in ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control32(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_documents.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_mn_PrevPage.gif, which is not the same file as Img_mn_precedent.gif used in
    ''' control38 and control49.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control33(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_PrevPage.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_master_bo_event.gif in ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control34(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_event.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_master_bo_outlook.gif in ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control35(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_outlook.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_master_bo_tel.gif in ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control36(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_tel.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' First of a four-button set, control37 to control40, that control48 to control51 repeat with
    ''' the same files. Changing one of these pictures means editing both copies.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control37(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_debut.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Same file as control49.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control38(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_precedent.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Same file as control50.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control39(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_suivant.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Same file as control51, and the last of the first four-button set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control40(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_fin.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_mn_new.gif in ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control41(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_new.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_mn_edit.gif in ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control42(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_edit.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_mn_cancel.gif in ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control43(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_cancel.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_mn_save.gif in ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control44(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_save.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_mn_reset.gif in ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control45(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_reset.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_mn_delete.gif in ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control46(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_delete.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' The only path here with an upper-case ".GIF" extension, so it must match the stored file
    ''' name as written.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control47(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_export.GIF"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Repeats control37's file and starts the second four-button set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control48(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_debut.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Repeats control38's file.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control49(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_precedent.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Repeats control39's file.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control50(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_suivant.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Repeats control40's file.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control51(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_fin.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Uses Img_mn_page_suivant.gif, which is not the same file as Img_mn_suivant.gif in control39
    ''' and control50.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control52(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_page_suivant.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Uses Img_mn_page_precedent.gif, which is not the same file as Img_mn_precedent.gif in
    ''' control38 and control49.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control53(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/Img_mn_page_precedent.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Same file as control55. The two skins are identical, so an image change must be made in
    ''' both.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control54(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_sendmailwhite.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Identical to control54.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control55(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_sendmailwhite.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_master_bo_calc.gif in ImgCommun.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control56(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_calc.gif"
        
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Image file img_master_bo_home.gif. Like each ImageButton skin above, it returns the instance
    ''' it was given after changing only ImageUrl.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control57(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(ctrl,System.Web.UI.WebControls.ImageButton)
        
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_master_bo_home.gif"
        
        Return __ctrl
    End Function
    
End Class
End Namespace
