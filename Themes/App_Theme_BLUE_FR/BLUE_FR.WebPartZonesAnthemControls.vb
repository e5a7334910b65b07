' Sets the look of web part zones and Anthem callback controls for a page theme. Each Function
' takes a control, casts it to one concrete type, sets fonts, colors, sizes and image URLs on it,
' and returns the same instance. Each Sub fills one Style object in place. The two WebPartZone
' functions first set the zone's own padding, chrome type, border color and font, then pass each
' of eleven sub-style objects to a matching helper. The helpers control123 to control130 and
' control135 to control142 set identical values pair by pair, so a change meant for both zones
' must be made twice. The class declares no fields and keeps no state between calls.
Imports System.Drawing
Imports Anthem
Imports AnthemExtensions

Namespace ASP
Partial Public Class BLUE_FR
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' Receives the zone's MenuLabelStyle. Only the text color is assigned, so every other property
    ''' of that Style keeps the value it already had.
    ''' </summary>
    Private Sub __BuildControl__control123(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Used for MenuVerbHoverStyle: a 1-pixel solid 204,204,204 border around a 247,246,243
    ''' background with 51,51,51 text. BorderStyle is set to Solid because, in the rendered CSS, a
    ''' border with no style draws nothing whatever its width and color.
    ''' </summary>
    Private Sub __BuildControl__control124(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(247, Byte), CType(246, Byte), CType(243, Byte))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(204, Byte))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(51, Byte), CType(51, Byte), CType(51, Byte))
    End Sub

    ''' <summary>
    ''' Used for the zone HeaderStyle. The 0.7em size is relative to the inherited font size, so an
    ''' inherited 16px gives about 11.2px, centered and in 204,204,204.
    ''' </summary>
    Private Sub __BuildControl__control125(ByVal __ctrl As System.Web.UI.WebControls.WebParts.TitleStyle)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.7!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(204, Byte))
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    ''' <summary>
    ''' Used for MenuVerbStyle: white text inside a 1-pixel solid border in 93,123,157, the same
    ''' color as the part title bar background set in control130.
    ''' </summary>
    Private Sub __BuildControl__control126(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(93, Byte), CType(123, Byte), CType(157, Byte))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Takes a TableStyle because the zone's PartStyle is of that type. At 0.8em, an inherited 16px
    ''' becomes 12.8px.
    ''' </summary>
    Private Sub __BuildControl__control127(ByVal __ctrl As System.Web.UI.WebControls.TableStyle)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(51, Byte), CType(51, Byte), CType(51, Byte))
    End Sub

    ''' <summary>
    ''' Used for TitleBarVerbStyle. Underline is set to False explicitly so the verb links render
    ''' without the default link underline, at 0.6em in white.
    ''' </summary>
    Private Sub __BuildControl__control128(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.Font.Underline = False
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Used for MenuPopupStyle. Its background 93,123,157 matches the part title bar, and it names
    ''' Verdana again even though the zone already sets that font.
    ''' </summary>
    Private Sub __BuildControl__control129(ByVal __ctrl As System.Web.UI.WebControls.WebParts.WebPartMenuStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(93, Byte), CType(123, Byte), CType(157, Byte))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(204, Byte))
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!, System.Web.UI.WebControls.UnitType.Em))
    End Sub

    ''' <summary>
    ''' Used for PartTitleStyle: bold white 0.8em text on 93,123,157, so the white verbs of
    ''' control126 and control128 show against it.
    ''' </summary>
    Private Sub __BuildControl__control130(ByVal __ctrl As System.Web.UI.WebControls.WebParts.TitleStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(93, Byte), CType(123, Byte), CType(157, Byte))
        __ctrl.Font.Bold = True
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Skin for a WebPartZone. CType throws InvalidCastException if the control passed in is of any
    ''' other type. The zone's own properties are set first, and then its sub-style objects are
    ''' handed to helpers that edit them in place.
    ''' </summary>
    Private Function __BuildControl__control119(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.WebParts.WebPartZone
        __ctrl = CType(ctrl,System.Web.UI.WebControls.WebParts.WebPartZone)
        
        ' Padding is the space the zone leaves around each part it lays out; 0 places the parts
        ' flush against each other.
        __ctrl.Padding = 0
        ' With PartChromeType.None, parts in this zone render by default without a title bar or
        ' border.
        __ctrl.PartChromeType = System.Web.UI.WebControls.WebParts.PartChromeType.None
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(204, Byte))
        __ctrl.Font.Names = New System.String() {"Verdana"}
        __BuildControl__control120(__ctrl.PartChromeStyle)
        __BuildControl__control121(__ctrl.MenuLabelHoverStyle)
        __BuildControl__control122(__ctrl.EmptyZoneTextStyle)
        ' Each argument is a Style object the zone already owns, so the helper's assignments
        ' change the zone directly and nothing is assigned back.
        __BuildControl__control123(__ctrl.MenuLabelStyle)
        __BuildControl__control124(__ctrl.MenuVerbHoverStyle)
        __BuildControl__control125(__ctrl.HeaderStyle)
        __BuildControl__control126(__ctrl.MenuVerbStyle)
        __BuildControl__control127(__ctrl.PartStyle)
        __BuildControl__control128(__ctrl.TitleBarVerbStyle)
        __BuildControl__control129(__ctrl.MenuPopupStyle)
        __BuildControl__control130(__ctrl.PartTitleStyle)
        ' Returns the same instance it received, now styled, not a new control.
        Return __ctrl
    End Function

    ''' <summary>
    ''' Used for the second zone's PartChromeStyle: white Verdana text on 238,249,254, the same
    ''' background as the Anthem list box and the bordered panel further down.
    ''' </summary>
    Private Sub __BuildControl__control132(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(238, Byte), CType(249, Byte), CType(254, Byte))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(226, Byte), CType(222, Byte), CType(214, Byte))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Used for MenuLabelHoverStyle. The text color 226,222,214 is the border color set in
    ''' control132.
    ''' </summary>
    Private Sub __BuildControl__control133(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(226, Byte), CType(222, Byte), CType(214, Byte))
    End Sub

    ''' <summary>
    ''' Used for EmptyZoneTextStyle. It sets only the size, 0.8em, or 12.8px from an inherited 16px.
    ''' </summary>
    Private Sub __BuildControl__control134(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
    End Sub

    ''' <summary>
    ''' Used for MenuLabelStyle, matching control123: white text only.
    ''' </summary>
    Private Sub __BuildControl__control135(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' From here to control142, each helper repeats control124 to control130 line for line and
    ''' fills the same zone style. Keep the pairs in step if both zones should look alike.
    ''' </summary>
    Private Sub __BuildControl__control136(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(247, Byte), CType(246, Byte), CType(243, Byte))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(204, Byte))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(51, Byte), CType(51, Byte), CType(51, Byte))
    End Sub

    Private Sub __BuildControl__control137(ByVal __ctrl As System.Web.UI.WebControls.WebParts.TitleStyle)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.7!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(204, Byte))
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    Private Sub __BuildControl__control138(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(93, Byte), CType(123, Byte), CType(157, Byte))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    Private Sub __BuildControl__control139(ByVal __ctrl As System.Web.UI.WebControls.TableStyle)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(51, Byte), CType(51, Byte), CType(51, Byte))
    End Sub

    Private Sub __BuildControl__control140(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.Font.Underline = False
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    Private Sub __BuildControl__control141(ByVal __ctrl As System.Web.UI.WebControls.WebParts.WebPartMenuStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(93, Byte), CType(123, Byte), CType(157, Byte))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(204, Byte))
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!, System.Web.UI.WebControls.UnitType.Em))
    End Sub

    Private Sub __BuildControl__control142(ByVal __ctrl As System.Web.UI.WebControls.WebParts.TitleStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(93, Byte), CType(123, Byte), CType(157, Byte))
        __ctrl.Font.Bold = True
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Same structure and values as the first zone function, with the same rule that only a
    ''' WebPartZone may be passed. Its sub-styles are filled by control132 to control142.
    ''' </summary>
    Private Function __BuildControl__control131(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.WebParts.WebPartZone
        __ctrl = CType(ctrl,System.Web.UI.WebControls.WebParts.WebPartZone)
        
        __ctrl.Padding = 0
        __ctrl.PartChromeType = System.Web.UI.WebControls.WebParts.PartChromeType.None
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(204, Byte))
        __ctrl.Font.Names = New System.String() {"Verdana"}
        __BuildControl__control132(__ctrl.PartChromeStyle)
        __BuildControl__control133(__ctrl.MenuLabelHoverStyle)
        __BuildControl__control134(__ctrl.EmptyZoneTextStyle)
        __BuildControl__control135(__ctrl.MenuLabelStyle)
        __BuildControl__control136(__ctrl.MenuVerbHoverStyle)
        __BuildControl__control137(__ctrl.HeaderStyle)
        __BuildControl__control138(__ctrl.MenuVerbStyle)
        __BuildControl__control139(__ctrl.PartStyle)
        __BuildControl__control140(__ctrl.TitleBarVerbStyle)
        __BuildControl__control141(__ctrl.MenuPopupStyle)
        __BuildControl__control142(__ctrl.PartTitleStyle)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Skin for an Anthem.ListBox. EnabledDuringCallBack set to False makes Anthem disable the list
    ''' on the client while one of its callbacks is in progress.
    ''' </summary>
    Private Function __BuildControl__control143(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ListBox
        __ctrl = CType(ctrl,Anthem.ListBox)
        
        __ctrl.EnabledDuringCallBack = False
        __ctrl.Font.Bold = False
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(1, Byte), CType(82, Byte), CType(149, Byte))
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        ' A font fallback chain: the browser uses the first family it has, so a client without
        ' Arial gets Helvetica, and otherwise any sans-serif font.
        __ctrl.Font.Names = New System.String() {"Arial","Helvetica","sans-serif"}
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(238, Byte), CType(249, Byte), CType(254, Byte))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Skin for an Anthem.Panel with a 20-pixel height. The "~" in the image URL is resolved
    ''' against the application root when the panel renders. The path points into this theme's
    ''' folder, so renaming that folder means editing the URL.
    ''' </summary>
    Private Function __BuildControl__control144(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Panel
        __ctrl = CType(ctrl,Anthem.Panel)
        
        __ctrl.BackImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_backgroundpanel.gif"
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Same background image as control144, but 22 pixels high. This height is the only difference
    ''' between the two panel skins.
    ''' </summary>
    Private Function __BuildControl__control145(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Panel
        __ctrl = CType(ctrl,Anthem.Panel)
        
        __ctrl.BackImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_backgroundpanel.gif"
        __ctrl.Height = New System.Web.UI.WebControls.Unit(22, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' A bordered panel: a 1-pixel solid 209,232,240 border around the 238,249,254 background that
    ''' is also used by the list box.
    ''' </summary>
    Private Function __BuildControl__control146(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Panel
        __ctrl = CType(ctrl,Anthem.Panel)
        
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(209, Byte), CType(232, Byte), CType(240, Byte))
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(238, Byte), CType(249, Byte), CType(254, Byte))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Sets only the background color 10,135,190; size, border and image come from the panel
    ''' itself.
    ''' </summary>
    Private Function __BuildControl__control147(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Panel
        __ctrl = CType(ctrl,Anthem.Panel)
        
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(10, Byte), CType(135, Byte), CType(190, Byte))
        Return __ctrl
    End Function

    ''' <summary>
    ''' A bold 11-pixel label in 56,171,232. CSS font names are case-insensitive, so "verdana"
    ''' selects the same font as "Verdana" elsewhere in this class.
    ''' </summary>
    Private Function __BuildControl__control148(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Label
        __ctrl = CType(ctrl,Anthem.Label)
        
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New System.String() {"verdana"}
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(56, Byte), CType(171, Byte), CType(232, Byte))
        __ctrl.Font.Bold = True
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fixes only the size at 11 pixels; the font family and color are left to the label or the
    ''' page.
    ''' </summary>
    Private Function __BuildControl__control149(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Label
        __ctrl = CType(ctrl,Anthem.Label)
        
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        Return __ctrl
    End Function

    ''' <summary>
    ''' 11-pixel Verdana with no color, so the text color comes from the surrounding markup.
    ''' </summary>
    Private Function __BuildControl__control150(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Label
        __ctrl = CType(ctrl,Anthem.Label)
        
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New System.String() {"Verdana"}
        Return __ctrl
    End Function

    ''' <summary>
    ''' Same as control150 plus white text.
    ''' </summary>
    Private Function __BuildControl__control151(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Label
        __ctrl = CType(ctrl,Anthem.Label)
        
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New System.String() {"Verdana"}
        __ctrl.ForeColor = System.Drawing.Color.White
        Return __ctrl
    End Function

    ''' <summary>
    ''' Anthem text box at 11-pixel Verdana and 150 pixels wide, the width shared by every text box
    ''' skin in this class.
    ''' </summary>
    Private Function __BuildControl__control152(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.TextBox
        __ctrl = CType(ctrl,Anthem.TextBox)
        
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New System.String() {"Verdana"}
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Same as control152 plus a fixed 19-pixel height.
    ''' </summary>
    Private Function __BuildControl__control153(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.TextBox
        __ctrl = CType(ctrl,Anthem.TextBox)
        
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New System.String() {"Verdana"}
        __ctrl.Height = New System.Web.UI.WebControls.Unit(19, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' A smaller 10-pixel text box with a red background, still 150 pixels wide.
    ''' </summary>
    Private Function __BuildControl__control154(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.TextBox
        __ctrl = CType(ctrl,Anthem.TextBox)
        
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.BackColor = System.Drawing.Color.Red
        ' Written through IAttributeAccessor, so it renders as an HTML attribute literally named
        ' Fore-Color on the input element. It is separate from the ForeColor property, which this
        ' skin leaves unset.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Fore-Color", "red")
        __ctrl.Font.Names = New System.String() {"Verdana"}
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' The same three settings as control152, but the cast is to AnthemExtensions.TextBox. An
    ''' Anthem.TextBox passed here would fail the CType, and the reverse holds for control152.
    ''' </summary>
    Private Function __BuildControl__control155(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As AnthemExtensions.TextBox
        __ctrl = CType(ctrl,AnthemExtensions.TextBox)
        
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New System.String() {"Verdana"}
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Background 144,215,245, applied by control156 to the FocusStyle object.
    ''' </summary>
    Private Sub __BuildControl__control157(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(144, Byte), CType(215, Byte), CType(245, Byte))
    End Sub

    ''' <summary>
    ''' Background white, applied by control156 to the BlurStyle object.
    ''' </summary>
    Private Sub __BuildControl__control158(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Skin for an AnthemExtensions.FilterTextBox: 11-pixel Verdana, 20 by 150 pixels. Its
    ''' FocusStyle and BlurStyle are separate Style objects, and each is filled in place with only a
    ''' background color.
    ''' </summary>
    Private Function __BuildControl__control156(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As AnthemExtensions.FilterTextBox
        __ctrl = CType(ctrl,AnthemExtensions.FilterTextBox)
        
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New System.String() {"Verdana"}
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        __BuildControl__control157(__ctrl.FocusStyle)
        __BuildControl__control158(__ctrl.BlurStyle)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Bold Anthem drop-down in 1,82,149, the text color of the list box skin. At 155 pixels it is
    ''' 5 pixels wider than the text box skins. Like the list box, it is disabled while its callback
    ''' runs.
    ''' </summary>
    Private Function __BuildControl__control159(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.DropDownList
        __ctrl = CType(ctrl,Anthem.DropDownList)
        
        __ctrl.EnabledDuringCallBack = False
        __ctrl.Font.Bold = True
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(1, Byte), CType(82, Byte), CType(149, Byte))
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New System.String() {"Verdana"}
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(155, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Anthem image button that is disabled during a callback and shows ImageUrlDuringCallBack in
    ''' place of ImageUrl while the callback is pending. That waiting image lies under the
    ''' application's Images folder, outside this theme's folder, while the normal image is inside
    ''' it.
    ''' </summary>
    Private Function __BuildControl__control160(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/BLUE_FR/Images/ImgCommun/img_mn_decaler.gif"
        Return __ctrl
    End Function
End Class
End Namespace
