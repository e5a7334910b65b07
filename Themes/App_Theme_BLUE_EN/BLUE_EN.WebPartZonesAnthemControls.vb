' Applies the BLUE_EN look to web part zones and to Anthem and AnthemExtensions lists, panels,
' labels, text boxes, a drop-down and an image button by setting fonts, colours, borders, sizes
' and image paths. Each Function receives a plain Control, narrows it to one concrete type,
' changes properties on that same instance and returns it, so no new control is made. The two zone
' functions first set zone-wide values, then pass each style object the zone exposes to a small
' Sub that edits it in place. No fields are kept between calls, so the functions do not depend on
' one another's order and running one twice leaves the same result.
Namespace ASP

Partial Public Class BLUE_EN
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' DebuggerNonUserCodeAttribute, present on each member of this class, marks the member as
    ''' non-user code, so a debugger running with Just My Code steps over it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control123(ByVal __ctrl as System.Web.UI.WebControls.Style)
        ' Receives the first zone's MenuLabelStyle. Only the text colour is set, and every other
        ' style value is left for the zone or page to supply.
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control124(ByVal __ctrl as System.Web.UI.WebControls.Style)
        ' Receives MenuVerbHoverStyle. Both this and the MenuVerbStyle helper set a 1px solid
        ' border, so the verb box keeps its size on hover and only the fill, border colour and
        ' text colour change.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(247,246,243)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(204,204,204)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(51,51,51)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control125(ByVal __ctrl as System.Web.UI.WebControls.WebParts.TitleStyle)
        ' 0.7! is a Single literal. As an Em unit, the header text scales with the enclosing font:
        ' for example, a 16px surrounding size gives 0.7 × 16 = 11.2px.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.7!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(204,204,204)
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control126(ByVal __ctrl as System.Web.UI.WebControls.Style)
        ' MenuVerbStyle: the resting verb has this 93,123,157 border and no background of its own,
        ' and the hover helper above swaps in the 204,204,204 border and a filled background.
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(93,123,157)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control127(ByVal __ctrl as System.Web.UI.WebControls.TableStyle)
        ' Receives PartStyle, a TableStyle for the part's content table. 0.8em of a 16px
        ' surrounding size gives 12.8px.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(51,51,51)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control128(ByVal __ctrl as System.Web.UI.WebControls.Style)
        ' Receives TitleBarVerbStyle. At 0.6em, a 16px surrounding size gives 9.6px, the smallest
        ' size the zone uses.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!, System.Web.UI.WebControls.UnitType.Em))
        ' Setting Underline explicitly to false makes the style render text-decoration none,
        ' rather than leaving the decoration to inherited CSS.
        __ctrl.Font.Underline = false
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control129(ByVal __ctrl as System.Web.UI.WebControls.WebParts.WebPartMenuStyle)
        ' MenuPopupStyle shares its 93,123,157 background with PartTitleStyle, so the popup menu
        ' matches the part title bar. Verdana is named here as well as on the zone itself.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(93,123,157)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(204,204,204)
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!, System.Web.UI.WebControls.UnitType.Em))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control130(ByVal __ctrl as System.Web.UI.WebControls.WebParts.TitleStyle)
        ' PartTitleStyle: bold white text on the 93,123,157 fill, and 0.8em, the same relative
        ' size as the part content.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(93,123,157)
        __ctrl.Font.Bold = true
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control119(ByVal ctrl as System.Web.UI.Control) as System.Web.UI.Control
        Dim cb As System.Web.UI.WebControls.WebParts.WebPartZone
        cb = ctrl
        ' Padding is the cell padding of the table that lays out the zone's parts; 0 puts the
        ' parts flush against each other.
        cb.Padding = 0
        ' Parts whose ChromeType is Default take the zone's setting, so they render without title
        ' bar and border. The title and title-bar verb styles set below apply to parts that choose
        ' their own chrome type.
        cb.PartChromeType = System.Web.UI.WebControls.WebParts.PartChromeType.None
        cb.BorderColor = System.Drawing.Color.FromArgb(204,204,204)
        ' Verdana set on the zone is inherited by content that does not name its own font.
        cb.Font.Names = New String() {"Verdana"}
        ' These style properties are read-only, so each helper edits the object the zone returns
        ' in place instead of assigning a new one. Each call touches a different style object, so
        ' their order does not matter.
        __BuildControl__control120(cb.PartChromeStyle)
        __BuildControl__control121(cb.MenuLabelHoverStyle)
        __BuildControl__control122(cb.EmptyZoneTextStyle)
        __BuildControl__control123(cb.MenuLabelStyle)
        __BuildControl__control124(cb.MenuVerbHoverStyle)
        __BuildControl__control125(cb.HeaderStyle)
        __BuildControl__control126(cb.MenuVerbStyle)
        __BuildControl__control127(cb.PartStyle)
        __BuildControl__control128(cb.TitleBarVerbStyle)
        __BuildControl__control129(cb.MenuPopupStyle)
        __BuildControl__control130(cb.PartTitleStyle)
        ' Returns the same instance it was given, now styled.
        Return cb
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control132(ByVal __ctrl as System.Web.UI.WebControls.Style)
        ' Second zone's PartChromeStyle. Its 238,249,254 background is the same value used for the
        ' list box and the bordered panel further down, so a change of that shade has to be made
        ' in each place.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(238,249,254)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(226,222,214)
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control133(ByVal __ctrl as System.Web.UI.WebControls.Style)
        ' MenuLabelHoverStyle text takes the 226,222,214 value that the chrome style above uses
        ' for its border.
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(226,222,214)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control134(ByVal __ctrl as System.Web.UI.WebControls.Style)
        ' Receives EmptyZoneTextStyle. At 0.8em, the empty-zone message scales with the
        ' surrounding font, e.g. 12.8px of 16px.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control135(ByVal __ctrl as System.Web.UI.WebControls.Style)
        ' From this helper through the PartTitleStyle helper, the values repeat those of the first
        ' zone's helpers one for one. A change meant for both zones must therefore be made in both
        ' sets.
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control136(ByVal __ctrl as System.Web.UI.WebControls.Style)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(247,246,243)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(204,204,204)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(51,51,51)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control137(ByVal __ctrl as System.Web.UI.WebControls.WebParts.TitleStyle)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.7!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(204,204,204)
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control138(ByVal __ctrl as System.Web.UI.WebControls.Style)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(93,123,157)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control139(ByVal __ctrl as System.Web.UI.WebControls.TableStyle)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(51,51,51)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control140(ByVal __ctrl as System.Web.UI.WebControls.Style)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.Font.Underline = false
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control141(ByVal __ctrl as System.Web.UI.WebControls.WebParts.WebPartMenuStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(93,123,157)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(204,204,204)
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!, System.Web.UI.WebControls.UnitType.Em))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control142(ByVal __ctrl as System.Web.UI.WebControls.WebParts.TitleStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(93,123,157)
        __ctrl.Font.Bold = true
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control131(ByVal ctrl as System.Web.UI.Control) as System.Web.UI.Control
        Dim cb As System.Web.UI.WebControls.WebParts.WebPartZone
        cb = ctrl
        cb.Padding = 0
        cb.PartChromeType = System.Web.UI.WebControls.WebParts.PartChromeType.None
        cb.BorderColor = System.Drawing.Color.FromArgb(204,204,204)
        cb.Font.Names = New String() {"Verdana"}
        __BuildControl__control132(cb.PartChromeStyle)
        __BuildControl__control133(cb.MenuLabelHoverStyle)
        __BuildControl__control134(cb.EmptyZoneTextStyle)
        __BuildControl__control135(cb.MenuLabelStyle)
        __BuildControl__control136(cb.MenuVerbHoverStyle)
        __BuildControl__control137(cb.HeaderStyle)
        __BuildControl__control138(cb.MenuVerbStyle)
        __BuildControl__control139(cb.PartStyle)
        __BuildControl__control140(cb.TitleBarVerbStyle)
        __BuildControl__control141(cb.MenuPopupStyle)
        __BuildControl__control142(cb.PartTitleStyle)
        Return cb
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control143(ByVal ctrl as System.Web.UI.Control) as System.Web.UI.Control
        ' Same narrowing rule as the zone functions: ctrl must be an Anthem.ListBox, or the
        ' assignment throws InvalidCastException.
        Dim c As Anthem.ListBox
        c = ctrl
        ' The DropDownList and ListBox helpers both set EnabledDuringCallBack to false, while the
        ' image button below pairs the same setting with ImageUrlDuringCallBack.
        c.EnabledDuringCallBack = false
        ' An explicit false renders font-weight normal, so the list is not bold even inside bold
        ' surrounding markup, unlike the drop-down, which sets Bold true.
        c.Font.Bold = false
        c.ForeColor = System.Drawing.Color.FromArgb(1,82,149)
        c.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        ' The names render as a font-family list in order, so Helvetica and then any sans-serif
        ' font are used when Arial is absent.
        c.Font.Names = New String() {"Arial","Helvetica","sans-serif"}
        c.BackColor = System.Drawing.Color.FromArgb(238,249,254)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control144(ByVal ctrl as System.Web.UI.Control) as System.Web.UI.Control
        Dim c As Anthem.Panel
        c = ctrl
        ' The tilde resolves against the application root, and the path names the BLUE_EN theme
        ' folder explicitly. The image must therefore exist there, and copying this theme under
        ' another name needs this path edited.
        c.BackImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_backgroundpanel.gif"
        ' This helper and the next differ only in height, 20px against 22px, and share the same
        ' background image.
        c.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control145(ByVal ctrl as System.Web.UI.Control) as System.Web.UI.Control
        Dim c As Anthem.Panel
        c = ctrl
        c.BackImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_backgroundpanel.gif"
        c.Height = New System.Web.UI.WebControls.Unit(22, System.Web.UI.WebControls.UnitType.Pixel)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control146(ByVal ctrl as System.Web.UI.Control) as System.Web.UI.Control
        Dim c As Anthem.Panel
        c = ctrl
        ' A thin solid border in 209,232,240 around the same 238,249,254 fill used by the list
        ' box.
        c.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        c.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        c.BorderColor = System.Drawing.Color.FromArgb(209,232,240)
        c.BackColor = System.Drawing.Color.FromArgb(238,249,254)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control147(ByVal ctrl as System.Web.UI.Control) as System.Web.UI.Control
        Dim c As Anthem.Panel
        c = ctrl
        ' Only the background colour is set; border, size and font come from elsewhere.
        c.BackColor = System.Drawing.Color.FromArgb(10,135,190)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control148(ByVal ctrl as System.Web.UI.Control) as System.Web.UI.Control
        Dim c As Anthem.Label
        c = ctrl
        ' Label sizes here use absolute 11px units, so unlike the em sizes in the zone styles they
        ' do not scale with the surrounding font. The lowercase "verdana" still matches, because
        ' CSS font-family names are case-insensitive.
        c.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        c.Font.Names = New String() {"verdana"}
        c.ForeColor = System.Drawing.Color.FromArgb(56,171,232)
        c.Font.Bold = true
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control149(ByVal ctrl as System.Web.UI.Control) as System.Web.UI.Control
        Dim c As Anthem.Label
        c = ctrl
        ' Only the size is set, so the font family and colour are inherited from the page.
        c.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control150(ByVal ctrl as System.Web.UI.Control) as System.Web.UI.Control
        Dim c As Anthem.Label
        c = ctrl
        c.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        c.Font.Names = New String() {"Verdana"}
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control151(ByVal ctrl as System.Web.UI.Control) as System.Web.UI.Control
        Dim c As Anthem.Label
        c = ctrl
        c.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        c.Font.Names = New String() {"Verdana"}
        ' White text: readable only on a background set elsewhere, such as the 10,135,190 panel
        ' above.
        c.ForeColor = System.Drawing.Color.White
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control152(ByVal ctrl as System.Web.UI.Control) as System.Web.UI.Control
        Dim c As Anthem.TextBox
        c = ctrl
        ' Text boxes share an 11px Verdana font and a 150px width; the helpers that follow vary
        ' height, size or colour on top of this.
        c.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        c.Font.Names = New String() {"Verdana"}
        c.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control153(ByVal ctrl as System.Web.UI.Control) as System.Web.UI.Control
        Dim c As Anthem.TextBox
        c = ctrl
        c.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        c.Font.Names = New String() {"Verdana"}
        ' Same as the previous text box, plus a fixed 19px height.
        c.Height = New System.Web.UI.WebControls.Unit(19, System.Web.UI.WebControls.UnitType.Pixel)
        c.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control154(ByVal ctrl as System.Web.UI.Control) as System.Web.UI.Control
        Dim c As Anthem.TextBox
        c = ctrl
        ' 10px text, one pixel smaller than the other text boxes, on a red background.
        c.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel))
        c.BackColor = System.Drawing.Color.Red
        ' Going through IAttributeAccessor stores "Fore-Color" as a raw attribute, rendered with
        ' the name and value given. It is separate from the ForeColor property, which stays unset
        ' here.
        CType(c, System.Web.UI.IAttributeAccessor).SetAttribute("Fore-Color", "red")
        c.Font.Names = New String() {"Verdana"}
        c.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control155(ByVal ctrl as System.Web.UI.Control) as System.Web.UI.Control
        Dim c As AnthemExtensions.TextBox
        c = ctrl
        ' Same font, size and width as the plain Anthem text box, applied to the
        ' AnthemExtensions.TextBox type instead.
        c.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        c.Font.Names = New String() {"Verdana"}
        c.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control157(ByVal __ctrl as System.Web.UI.WebControls.Style)
        ' Applied to the filter box's FocusStyle; the BlurStyle helper below sets White, so the
        ' background changes between the two states.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(144,215,245)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control158(ByVal __ctrl as System.Web.UI.WebControls.Style)
        __ctrl.BackColor = System.Drawing.Color.White
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control156(ByVal ctrl as System.Web.UI.Control) as System.Web.UI.Control
        Dim c As AnthemExtensions.FilterTextBox
        ' ctrl must be an AnthemExtensions.FilterTextBox. The box's own font and size are set
        ' first, then FocusStyle and BlurStyle are edited in place through the two helpers.
        c = ctrl
        c.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        c.Font.Names = New String() {"Verdana"}
        c.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        c.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        __BuildControl__control157(c.FocusStyle)
        __BuildControl__control158(c.BlurStyle)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control159(ByVal ctrl as System.Web.UI.Control) as System.Web.UI.Control
        Dim c As Anthem.DropDownList
        c = ctrl
        ' Bold, with the same 1,82,149 text colour as the list box, and 155px wide, 5px wider than
        ' the 150px text boxes.
        c.EnabledDuringCallBack = false
        c.Font.Bold = true
        c.ForeColor = System.Drawing.Color.FromArgb(1,82,149)
        c.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        c.Font.Names = New String() {"Verdana"}
        c.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        c.Width = New System.Web.UI.WebControls.Unit(155, System.Web.UI.WebControls.UnitType.Pixel)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control160(ByVal ctrl as System.Web.UI.Control) as System.Web.UI.Control
        Dim cb As Anthem.ImageButton
        ' ctrl must be an Anthem.ImageButton, or the narrowing assignment throws
        ' InvalidCastException.
        cb = ctrl
        cb.EnabledDuringCallBack = false
        ' ImageUrlDuringCallBack points under the application's Images folder, not the theme
        ' folder, so every theme that uses this path shares that image. ImageUrl on the next line
        ' is specific to BLUE_EN.
        cb.ImageUrlDuringCallBack = "~/Images/waite.gif"
        cb.ImageUrl = "~/App_Themes/BLUE_EN/Images/ImgCommun/img_mn_decaler.gif"
        Return cb
    End Function


End Class

End Namespace
