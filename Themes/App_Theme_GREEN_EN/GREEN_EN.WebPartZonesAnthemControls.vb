' Applies fixed appearance settings to ASP.NET Web Parts zones, Anthem controls and their nested
' style objects for the GREEN_EN page theme. Each Function method receives a Control, casts it to
' one concrete type, sets font, color, size and border properties, and returns the same instance.
' Zone and filter-box methods then pass the style objects those controls own to Sub helpers, which
' write into them in place, so the settings land on the control without any return value. Every
' method reads and writes only the object it receives and keeps no state on the class, so calls
' can come in any order. DebuggerNonUserCode on each method lets the debugger step over it by
' default.
Namespace ASP
Partial Public Class GREEN_EN
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' Fills MenuVerbHoverStyle for the zone built by __BuildControl__control119 with a light
    ''' background, a solid 1px border and dark text; __BuildControl__control136 sets the same five
    ''' values for the other zone, so change both to keep the zones alike.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control124(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(247, 246, 243)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(204, 204, 204)
        ' Without a Solid style the rendered CSS border-style stays at its default of none, and
        ' the width and color set here would draw nothing.
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        ' Unit(1, Pixel) renders as a 1px border width, independent of the font size around it.
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(51, 51, 51)
    End Sub

    ''' <summary>
    ''' Fills HeaderStyle, whose TitleStyle type is what exposes HorizontalAlign; the header text is
    ''' centered, small and light gray.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control125(ByVal __ctrl As System.Web.UI.WebControls.WebParts.TitleStyle)
        ' Em is relative to the inherited font size: 0.7! is a Single literal, so under an
        ' inherited 16px the header renders at 16 × 0.7 = 11.2px.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.7!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(204, 204, 204)
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    ''' <summary>
    ''' Fills MenuVerbStyle with the same solid 1px border as the hover style but in (93,123,157),
    ''' and white text. It sets no BackColor, so this method writes no background for menu verbs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control126(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(93, 123, 157)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Fills PartStyle, a TableStyle, with only a relative font size and dark text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control127(ByVal __ctrl As System.Web.UI.WebControls.TableStyle)
        ' 0.8em under an inherited 12px gives 12 × 0.8 = 9.6px; the result changes with whatever
        ' font size the part inherits.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(51, 51, 51)
    End Sub

    ''' <summary>
    ''' Fills TitleBarVerbStyle with small white text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control128(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!, System.Web.UI.WebControls.UnitType.Em))
        ' Assigning False stores Underline as an explicitly set value in the style, which differs
        ' from leaving the property untouched.
        __ctrl.Font.Underline = False
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Fills MenuPopupStyle. Its BackColor (93,123,157) matches the MenuVerbStyle border and the
    ''' PartTitleStyle background, so the three read as one color.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control129(ByVal __ctrl As System.Web.UI.WebControls.WebParts.WebPartMenuStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(93, 123, 157)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(204, 204, 204)
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        ' Assigning Font.Names replaces the whole family list with a new one-element array rather
        ' than adding to it.
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!, System.Web.UI.WebControls.UnitType.Em))
    End Sub

    ''' <summary>
    ''' Fills PartTitleStyle: bold white text at 0.8em on the same (93,123,157) background used by
    ''' the menu popup.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control130(ByVal __ctrl As System.Web.UI.WebControls.WebParts.TitleStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(93, 123, 157)
        __ctrl.Font.Bold = True
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Themes the first WebPartZone. CType throws InvalidCastException if ctrl is another control
    ''' type; a Nothing argument passes the cast and then fails with NullReferenceException at the
    ''' first property write.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control119(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.WebParts.WebPartZone
        __ctrl = CType(ctrl, System.Web.UI.WebControls.WebParts.WebPartZone)
        ' Padding 0 removes the zone's own spacing around the parts it contains.
        __ctrl.Padding = 0
        ' PartChromeType.None asks the zone to render its parts without a title bar or border
        ' frame.
        __ctrl.PartChromeType = System.Web.UI.WebControls.WebParts.PartChromeType.None
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(204, 204, 204)
        ' Sets the zone-wide font family; a nested style that sets its own Font.Names, such as
        ' MenuPopupStyle, overrides it for that element.
        __ctrl.Font.Names = New String() {"Verdana"}
        ' Each property read hands over a style object owned by the zone, and the helper writes
        ' into it. Every call targets a different style, so reordering these calls leaves the
        ' result the same.
        Me.__BuildControl__control120(__ctrl.PartChromeStyle)
        Me.__BuildControl__control121(__ctrl.MenuLabelHoverStyle)
        Me.__BuildControl__control122(__ctrl.EmptyZoneTextStyle)
        Me.__BuildControl__control123(__ctrl.MenuLabelStyle)
        Me.__BuildControl__control124(__ctrl.MenuVerbHoverStyle)
        Me.__BuildControl__control125(__ctrl.HeaderStyle)
        Me.__BuildControl__control126(__ctrl.MenuVerbStyle)
        Me.__BuildControl__control127(__ctrl.PartStyle)
        Me.__BuildControl__control128(__ctrl.TitleBarVerbStyle)
        Me.__BuildControl__control129(__ctrl.MenuPopupStyle)
        Me.__BuildControl__control130(__ctrl.PartTitleStyle)
        ' The same instance that came in is returned, now typed as Control again.
        ctrl = __ctrl
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills PartChromeStyle for the second zone: a light background, a border color with no width
    ''' or style, Verdana, and white text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control132(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(240, 242, 240)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(226, 222, 214)
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Sets only the text color of MenuLabelHoverStyle; everything else in that style stays unset.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control133(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(226, 222, 214)
    End Sub

    ''' <summary>
    ''' EmptyZoneTextStyle gets only a size: 0.8em, for example 9.6px under an inherited 12px.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control134(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
    End Sub

    ''' <summary>
    ''' MenuLabelStyle gets white text and nothing else.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control135(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Same values as __BuildControl__control124, applied to the second zone's MenuVerbHoverStyle.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control136(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(247, 246, 243)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(204, 204, 204)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(51, 51, 51)
    End Sub

    ''' <summary>
    ''' Same as __BuildControl__control125, for the second zone's HeaderStyle.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control137(ByVal __ctrl As System.Web.UI.WebControls.WebParts.TitleStyle)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.7!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(204, 204, 204)
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    ''' <summary>
    ''' Same as __BuildControl__control126, for the second zone's MenuVerbStyle.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control138(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(93, 123, 157)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Same as __BuildControl__control127, for the second zone's PartStyle.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control139(ByVal __ctrl As System.Web.UI.WebControls.TableStyle)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(51, 51, 51)
    End Sub

    ''' <summary>
    ''' Same as __BuildControl__control128, for the second zone's TitleBarVerbStyle.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control140(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.Font.Underline = False
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Same as __BuildControl__control129, for the second zone's MenuPopupStyle.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control141(ByVal __ctrl As System.Web.UI.WebControls.WebParts.WebPartMenuStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(93, 123, 157)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(204, 204, 204)
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!, System.Web.UI.WebControls.UnitType.Em))
    End Sub

    ''' <summary>
    ''' Same as __BuildControl__control130, for the second zone's PartTitleStyle.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control142(ByVal __ctrl As System.Web.UI.WebControls.WebParts.TitleStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(93, 123, 157)
        __ctrl.Font.Bold = True
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Themes the second WebPartZone with the same zone-level values as __BuildControl__control119
    ''' and the same cast behavior. Because the last seven helpers match the first zone's value for
    ''' value, any visible difference between the two zones can come only from PartChromeStyle,
    ''' MenuLabelHoverStyle, EmptyZoneTextStyle and MenuLabelStyle.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control131(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.WebParts.WebPartZone
        __ctrl = CType(ctrl, System.Web.UI.WebControls.WebParts.WebPartZone)
        __ctrl.Padding = 0
        __ctrl.PartChromeType = System.Web.UI.WebControls.WebParts.PartChromeType.None
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(204, 204, 204)
        __ctrl.Font.Names = New String() {"Verdana"}
        Me.__BuildControl__control132(__ctrl.PartChromeStyle)
        Me.__BuildControl__control133(__ctrl.MenuLabelHoverStyle)
        Me.__BuildControl__control134(__ctrl.EmptyZoneTextStyle)
        Me.__BuildControl__control135(__ctrl.MenuLabelStyle)
        Me.__BuildControl__control136(__ctrl.MenuVerbHoverStyle)
        Me.__BuildControl__control137(__ctrl.HeaderStyle)
        Me.__BuildControl__control138(__ctrl.MenuVerbStyle)
        Me.__BuildControl__control139(__ctrl.PartStyle)
        Me.__BuildControl__control140(__ctrl.TitleBarVerbStyle)
        Me.__BuildControl__control141(__ctrl.MenuPopupStyle)
        Me.__BuildControl__control142(__ctrl.PartTitleStyle)
        ctrl = __ctrl
        Return ctrl
    End Function

    ''' <summary>
    ''' Themes an Anthem ListBox with non-bold 11px text in (1,82,149) on a (240,242,240)
    ''' background.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control143(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ListBox
        __ctrl = CType(ctrl, Anthem.ListBox)
        ' EnabledDuringCallBack is set False here and in the DropDownList and ImageButton methods
        ' below.
        __ctrl.EnabledDuringCallBack = False
        __ctrl.Font.Bold = False
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(1, 82, 149)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        ' The browser tries these family names in order and uses the first one available, ending
        ' with the generic sans-serif.
        __ctrl.Font.Names = New String() {"Arial", "Helvetica", "sans-serif"}
        __ctrl.BackColor = System.Drawing.Color.FromArgb(240, 242, 240)
        ctrl = __ctrl
        Return ctrl
    End Function

    ''' <summary>
    ''' Themes an Anthem Panel with a background image and a fixed 20px height.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control144(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Panel
        __ctrl = CType(ctrl, Anthem.Panel)
        ' The leading ~/ is resolved against the application root, so the image path holds
        ' wherever the page sits in the site.
        __ctrl.BackImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_backgroundpanel.gif"
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl = __ctrl
        Return ctrl
    End Function

    ''' <summary>
    ''' Uses the same background image as __BuildControl__control144, but the panel is 22px tall,
    ''' 2px more.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control145(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Panel
        __ctrl = CType(ctrl, Anthem.Panel)
        __ctrl.BackImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_backgroundpanel.gif"
        __ctrl.Height = New System.Web.UI.WebControls.Unit(22, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl = __ctrl
        Return ctrl
    End Function

    ''' <summary>
    ''' Themes a panel as a bordered box: a solid 1px (226,230,225) border around a (240,242,240)
    ''' background.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control146(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Panel
        __ctrl = CType(ctrl, Anthem.Panel)
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        ' Solid is what makes the 1px width visible; without it the CSS border-style would default
        ' to none.
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(226, 230, 225)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(240, 242, 240)
        ctrl = __ctrl
        Return ctrl
    End Function

    ''' <summary>
    ''' Sets only a (10,135,190) background; size and font come from wherever else the panel gets
    ''' them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control147(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Panel
        __ctrl = CType(ctrl, Anthem.Panel)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(10, 135, 190)
        ctrl = __ctrl
        Return ctrl
    End Function

    ''' <summary>
    ''' Themes an Anthem Label with bold 11px Verdana text in (184,215,177).
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control148(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Label
        __ctrl = CType(ctrl, Anthem.Label)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        ' The lowercase family name still matches Verdana, because CSS font-family names are
        ' compared case-insensitively.
        __ctrl.Font.Names = New String() {"verdana"}
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(184, 215, 177)
        __ctrl.Font.Bold = True
        ctrl = __ctrl
        Return ctrl
    End Function

    ''' <summary>
    ''' Sets only the 11px size, leaving the label's font family and color unset by the theme.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control149(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Label
        __ctrl = CType(ctrl, Anthem.Label)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        ctrl = __ctrl
        Return ctrl
    End Function

    ''' <summary>
    ''' 11px Verdana with no color, so the label keeps whatever text color it inherits.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control150(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Label
        __ctrl = CType(ctrl, Anthem.Label)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        ctrl = __ctrl
        Return ctrl
    End Function

    ''' <summary>
    ''' 11px Verdana in white.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control151(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Label
        __ctrl = CType(ctrl, Anthem.Label)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.ForeColor = System.Drawing.Color.White
        ctrl = __ctrl
        Return ctrl
    End Function

    ''' <summary>
    ''' Themes an Anthem TextBox at a fixed 150px width with 11px Verdana; no height is set, so the
    ''' box gets its natural height.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control152(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.TextBox
        __ctrl = CType(ctrl, Anthem.TextBox)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl = __ctrl
        Return ctrl
    End Function

    ''' <summary>
    ''' Same as __BuildControl__control152 plus a fixed 19px height.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control153(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.TextBox
        __ctrl = CType(ctrl, Anthem.TextBox)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Height = New System.Web.UI.WebControls.Unit(19, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl = __ctrl
        Return ctrl
    End Function

    ''' <summary>
    ''' A 150px text box with smaller 10px text and a red background.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control154(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.TextBox
        __ctrl = CType(ctrl, Anthem.TextBox)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.BackColor = System.Drawing.Color.Red
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Fore-Color", "red")
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl = __ctrl
        Return ctrl
    End Function

    ''' <summary>
    ''' Applies the same size, font and 150px width as __BuildControl__control152 to the
    ''' AnthemExtensions TextBox type; the cast requires that exact type, so an Anthem.TextBox
    ''' passed here throws InvalidCastException.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control155(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As AnthemExtensions.TextBox
        __ctrl = CType(ctrl, AnthemExtensions.TextBox)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl = __ctrl
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the FilterTextBox FocusStyle with a (240,242,240) background.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control157(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(240, 242, 240)
    End Sub

    ''' <summary>
    ''' Fills the FilterTextBox BlurStyle with a white background, so the two states differ only in
    ''' background color.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control158(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Themes an AnthemExtensions FilterTextBox: 11px Verdana at 150×20px. It then passes the two
    ''' style objects the control owns to the helpers that fill them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control156(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As AnthemExtensions.FilterTextBox
        __ctrl = CType(ctrl, AnthemExtensions.FilterTextBox)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        ' Both helpers write into the style objects in place; nothing is returned or assigned
        ' back.
        Me.__BuildControl__control157(__ctrl.FocusStyle)
        Me.__BuildControl__control158(__ctrl.BlurStyle)
        ctrl = __ctrl
        Return ctrl
    End Function

    ''' <summary>
    ''' Themes an Anthem DropDownList with bold 11px Verdana in (1,82,149), the same color as the
    ''' ListBox. It is 155px wide, 5px wider than the themed text boxes, with the same 20px height
    ''' as the FilterTextBox.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control159(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.DropDownList
        __ctrl = CType(ctrl, Anthem.DropDownList)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.Font.Bold = True
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(1, 82, 149)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(155, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl = __ctrl
        Return ctrl
    End Function

    ''' <summary>
    ''' Themes an Anthem ImageButton with two app-relative images. ImageUrlDuringCallBack points
    ''' under the application's Images folder, outside this theme, so it is shared by any theme that
    ''' refers to it. ImageUrl points into this theme's own image folder.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control160(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl, Anthem.ImageButton)
        __ctrl.EnabledDuringCallBack = False
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/GREEN_EN/Images/ImgCommun/img_mn_decaler.gif"
        ctrl = __ctrl
        Return ctrl
    End Function

End Class
End Namespace
