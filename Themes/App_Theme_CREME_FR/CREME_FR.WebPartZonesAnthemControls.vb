Option Strict On
Option Explicit On

Namespace ASP
Partial Public Class CREME_FR
    Inherits System.Web.UI.PageTheme

    '''<summary>
    '''Construction du contrôle Ctl:control119.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control119(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        ' The builder takes and returns the base Control type so it matches the signature the
        ' theme uses to apply skins. Result ends up as the same instance that was passed in, now
        ' styled, and no new control is created.
        Dim result As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.WebParts.WebPartZone

        ' CType on a reference type throws InvalidCastException when the control handed in is not
        ' a WebPartZone, so this builder must only be applied to zones.
        __ctrl = CType(ctrl,System.Web.UI.WebControls.WebParts.WebPartZone)

        ' Zero padding removes the gap between parts. The zone-level chrome type of None applies
        ' to each part whose own ChromeType is left at Default, so those parts render with no
        ' title bar or border.
        __ctrl.Padding = 0
        ' Because of the None chrome above, the title and title-bar verb styles set further down
        ' only show on parts that set their own chrome type to one with a title.
        __ctrl.PartChromeType = System.Web.UI.WebControls.WebParts.PartChromeType.None

        ' FromArgb with three components yields an opaque color (alpha 255). Each literal passes
        ' through Byte first, so every component must stay within 0 to 255. Equal components such
        ' as 204,204,204 give a grey.
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        ' Assigning Font.Names replaces the whole family list. Font.Name then reads back as its
        ' first entry, here Verdana.
        __ctrl.Font.Names = New String() {"Verdana"}
        ' Each style property hands back the style object the zone already owns. The helper subs
        ' therefore change it in place and return nothing. Every call touches a different style
        ' object, so their order does not affect the result.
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
        ' Result is the same reference as ctrl. The caller gets back the control it passed, with
        ' the zone properties and all eleven sub-styles now set.
        result = __ctrl

        Return result
    End Function

    '''<summary>
    '''Construction du contrôle Ctl:control124.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control124(ByVal __ctrl As System.Web.UI.WebControls.Style)

        ' This is the hover counterpart of the menu verb style built in
        ' __BuildControl__control126. Hovering gives the verb a light background, a 1px grey solid
        ' border and dark grey 51,51,51 text in place of the normal white text.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(247,Byte),Integer), CType(CType(246,Byte),Integer), CType(CType(243,Byte),Integer))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1,System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer))
    End Sub

    '''<summary>
    '''Construction du contrôle Ctl:control125.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control125(ByVal __ctrl As System.Web.UI.WebControls.WebParts.TitleStyle)

        ' An Em size is relative to the parent's font size. Under a 10px parent, 0.7em renders at
        ' 7px, and under 16px it renders at 11.2px.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.7!,System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        ' Centering applies only to the zone's header row. Part titles get their own alignment
        ' through PartTitleStyle.
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    '''<summary>
    '''Construction du contrôle Ctl:control126.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control126(ByVal __ctrl As System.Web.UI.WebControls.Style)

        ' The border component values 93,123,157 equal the background of the menu popup and part
        ' title styles below. The verb's border therefore matches the title bar it sits on.
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93,Byte),Integer), CType(CType(123,Byte),Integer), CType(CType(157,Byte),Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1,System.Web.UI.WebControls.UnitType.Pixel)
        ' White text for menu verbs is readable against that same 93,123,157 title background.
        ' Change the two together.
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    '''<summary>
    '''Construction du contrôle Ctl:control127.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control127(ByVal __ctrl As System.Web.UI.WebControls.TableStyle)

        ' PartStyle is a TableStyle because each part's body is laid out as a table. Only font
        ' size and text color are set here, so borders and spacing keep their defaults.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!,System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer))
    End Sub

    '''<summary>
    '''Construction du contrôle Ctl:control128.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control128(ByVal __ctrl As System.Web.UI.WebControls.Style)

        ' The title-bar verbs are the smallest text in the zone at 0.6em. Under a 10px parent that
        ' gives 6px.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!,System.Web.UI.WebControls.UnitType.Em))
        ' Setting Underline to false marks the property as explicitly set, not merely left at its
        ' default. That lets it be rendered for the verb text.
        __ctrl.Font.Underline = false
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    '''<summary>
    '''Construction du contrôle Ctl:control129.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control129(ByVal __ctrl As System.Web.UI.WebControls.WebParts.WebPartMenuStyle)

        ' The popup menu shares the part title background (93,123,157). It also shares the 0.6em
        ' size of the title-bar verbs, so the menu opened from the title bar matches it.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(93,Byte),Integer), CType(CType(123,Byte),Integer), CType(CType(157,Byte),Integer))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1,System.Web.UI.WebControls.UnitType.Pixel)
        ' Verdana is set again on the popup even though the zone sets it. This lets the popup keep
        ' the font wherever it is not nested inside the zone's markup.
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!,System.Web.UI.WebControls.UnitType.Em))
    End Sub

    '''<summary>
    '''Construction du contrôle Ctl:control130.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control130(ByVal __ctrl As System.Web.UI.WebControls.WebParts.TitleStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(93,Byte),Integer), CType(CType(123,Byte),Integer), CType(CType(157,Byte),Integer))
        ' Bold, 0.8em white text on the 93,123,157 background makes the part title the most
        ' prominent text in the zone. Under a 10px parent, 0.8em is 8px.
        __ctrl.Font.Bold = true
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!,System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    '''<summary>
    '''Construction du contrôle Ctl:control131.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control131(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim result As System.Web.UI.Control
        Dim __ctrl As System.Web.UI.WebControls.WebParts.WebPartZone

        ' This second zone builder works like __BuildControl__control119 but fills its sub-styles
        ' through __BuildControl__control132 to __BuildControl__control142. A change meant for
        ' both zone skins has to be made in both sets of helpers.
        __ctrl = CType(ctrl,System.Web.UI.WebControls.WebParts.WebPartZone)

        __ctrl.Padding = 0
        __ctrl.PartChromeType = System.Web.UI.WebControls.WebParts.PartChromeType.None

        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        __ctrl.Font.Names = New String() {"Verdana"}
        ' Helpers 136 to 142 carry the same values as 124 to 130. Only the chrome, label-hover,
        ' empty-text and label styles (132 to 135) can differ between the two zone skins in what
        ' is shown here.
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
        result = __ctrl

        Return result
    End Function

    '''<summary>
    '''Construction du contrôle Ctl:control132.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control132(ByVal __ctrl As System.Web.UI.WebControls.Style)

        ' The part chrome here has a light background (240,236,230) and a slightly darker border
        ' (226,222,214). The white fore color sits on that light background, so text drawn
        ' directly with this style has little contrast.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(230,Byte),Integer))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(226,Byte),Integer), CType(CType(222,Byte),Integer), CType(CType(214,Byte),Integer))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    '''<summary>
    '''Construction du contrôle Ctl:control133.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control133(ByVal __ctrl As System.Web.UI.WebControls.Style)

        ' The label hover color reuses the chrome border value 226,222,214. Hovering a menu label
        ' turns its text from white to that tone.
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(226,Byte),Integer), CType(CType(222,Byte),Integer), CType(CType(214,Byte),Integer))
    End Sub

    '''<summary>
    '''Construction du contrôle Ctl:control134.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control134(ByVal __ctrl As System.Web.UI.WebControls.Style)

        ' Only the size of the empty-zone message is set. Its color and font family come from the
        ' zone, so it shows in Verdana.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!,System.Web.UI.WebControls.UnitType.Em))
    End Sub

    '''<summary>
    '''Construction du contrôle Ctl:control135.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control135(ByVal __ctrl As System.Web.UI.WebControls.Style)

        ' Menu labels are white by default. Their hover state is set in
        ' __BuildControl__control133.
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    '''<summary>
    '''Construction du contrôle Ctl:control136.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control136(ByVal __ctrl As System.Web.UI.WebControls.Style)

        ' Identical to __BuildControl__control124. The menu verb hover look is the same in both
        ' zone skins.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(247,Byte),Integer), CType(CType(246,Byte),Integer), CType(CType(243,Byte),Integer))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1,System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer))
    End Sub

    '''<summary>
    '''Construction du contrôle Ctl:control137.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control137(ByVal __ctrl As System.Web.UI.WebControls.WebParts.TitleStyle)

        ' Identical to __BuildControl__control125: 0.7em grey header text, centered.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.7!,System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    '''<summary>
    '''Construction du contrôle Ctl:control138.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control138(ByVal __ctrl As System.Web.UI.WebControls.Style)

        ' Identical to __BuildControl__control126. The verb border matches the 93,123,157 title
        ' background set in __BuildControl__control142.
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93,Byte),Integer), CType(CType(123,Byte),Integer), CType(CType(157,Byte),Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1,System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    '''<summary>
    '''Construction du contrôle Ctl:control139.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control139(ByVal __ctrl As System.Web.UI.WebControls.TableStyle)

        ' Identical to __BuildControl__control127. Part bodies use 0.8em dark grey text.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!,System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer))
    End Sub

    '''<summary>
    '''Construction du contrôle Ctl:control140.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control140(ByVal __ctrl As System.Web.UI.WebControls.Style)

        ' Identical to __BuildControl__control128. Title-bar verbs use 0.6em white text with the
        ' underline explicitly off.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!,System.Web.UI.WebControls.UnitType.Em))
        __ctrl.Font.Underline = false
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    '''<summary>
    '''Construction du contrôle Ctl:control141.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control141(ByVal __ctrl As System.Web.UI.WebControls.WebParts.WebPartMenuStyle)

        ' Identical to __BuildControl__control129. The popup menu shares the part title
        ' background.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(93,Byte),Integer), CType(CType(123,Byte),Integer), CType(CType(157,Byte),Integer))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1,System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!,System.Web.UI.WebControls.UnitType.Em))
    End Sub

    '''<summary>
    '''Construction du contrôle Ctl:control142.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control142(ByVal __ctrl As System.Web.UI.WebControls.WebParts.TitleStyle)

        ' Identical to __BuildControl__control130. Part titles are bold, 0.8em and white.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(93,Byte),Integer), CType(CType(123,Byte),Integer), CType(CType(157,Byte),Integer))
        __ctrl.Font.Bold = true
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!,System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    '''<summary>
    '''Construction du contrôle ctl:Listbox1.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control143(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim result As System.Web.UI.Control
        Dim __ctrl As Global.Anthem.ListBox

        ' The cast requires an Anthem.ListBox. Applying this skin to another list type throws at
        ' the CType.
        __ctrl = CType(ctrl,Global.Anthem.ListBox)

        ' With EnabledDuringCallBack false, the Anthem list box is disabled while one of its
        ' callbacks runs. This keeps the user from changing the selection until the callback
        ' finishes.
        __ctrl.EnabledDuringCallBack = false
        ' Bold is set explicitly to false so that it counts as set, unlike the bold drop-down skin
        ' further down that shares this text color.
        __ctrl.Font.Bold = false
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214,Byte),Integer), CType(CType(163,Byte),Integer), CType(CType(77,Byte),Integer))
        ' A FontUnit built from a pixel Unit is absolute. Unlike the Em sizes in the zone styles,
        ' 11px does not scale with the parent font.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11,System.Web.UI.WebControls.UnitType.Pixel))
        ' The three names are written out as one font-family list in this order. The browser uses
        ' the first one available.
        __ctrl.Font.Names = New String() {"Arial", "Helvetica", "sans-serif"}
        ' Background 240,236,230 is the same value as the zone chrome background in
        ' __BuildControl__control132 and the Panel4 background below.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(230,Byte),Integer))
        result = __ctrl

        Return result
    End Function

    '''<summary>
    '''Construction du contrôle ctl:Panel3.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control144(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim result As System.Web.UI.Control
        Dim __ctrl As Global.Anthem.Panel

        __ctrl = CType(ctrl,Global.Anthem.Panel)

        ' The tilde marks an application-relative URL that is resolved against the application
        ' root when rendered. The path points inside this theme's own folder, so renaming the
        ' theme folder or image means updating it here and in __BuildControl__control145.
        __ctrl.BackImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_backgroundpanel.gif"
        ' This skin and Panel5 share the same background image and differ only in height: 20px
        ' here against 22px there.
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20,System.Web.UI.WebControls.UnitType.Pixel)
        result = __ctrl

        Return result
    End Function

    '''<summary>
    '''Construction du contrôle ctl:Panel5.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control145(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim result As System.Web.UI.Control
        Dim __ctrl As Global.Anthem.Panel

        __ctrl = CType(ctrl,Global.Anthem.Panel)

        __ctrl.BackImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_backgroundpanel.gif"
        __ctrl.Height = New System.Web.UI.WebControls.Unit(22,System.Web.UI.WebControls.UnitType.Pixel)
        result = __ctrl

        Return result
    End Function

    '''<summary>
    '''Construction du contrôle ctl:Panel4.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control146(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim result As System.Web.UI.Control
        Dim __ctrl As Global.Anthem.Panel

        __ctrl = CType(ctrl,Global.Anthem.Panel)

        ' Width, style and color are all set, so the 1px border renders solid. Its color
        ' 237,216,178 is also the focus background of the filter text box in
        ' __BuildControl__control157.
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1,System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(237,Byte),Integer), CType(CType(216,Byte),Integer), CType(CType(178,Byte),Integer))
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(230,Byte),Integer))
        result = __ctrl

        Return result
    End Function

    '''<summary>
    '''Construction du contrôle ctl:Panel6.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control147(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim result As System.Web.UI.Control
        Dim __ctrl As Global.Anthem.Panel

        __ctrl = CType(ctrl,Global.Anthem.Panel)

        ' The only property set is the background color. Border, height and background image are
        ' left at the panel's own values.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(10,Byte),Integer), CType(CType(135,Byte),Integer), CType(CType(190,Byte),Integer))
        result = __ctrl

        Return result
    End Function

    '''<summary>
    '''Construction du contrôle ctl:Label3.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control148(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim result As System.Web.UI.Control
        Dim __ctrl As Global.Anthem.Label

        ' The cast requires an Anthem.Label. The four label skins that follow each cast the same
        ' way.
        __ctrl = CType(ctrl,Global.Anthem.Label)

        ' Label3 combines the 11px size with the 214,163,77 text color used by the list box and
        ' drop-down skins. It is also bold, making it the most emphasised label skin.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11,System.Web.UI.WebControls.UnitType.Pixel))
        ' Font-family names are matched without regard to case, so lowercase verdana selects the
        ' same font as Verdana elsewhere.
        __ctrl.Font.Names = New String() {"verdana"}
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214,Byte),Integer), CType(CType(163,Byte),Integer), CType(CType(77,Byte),Integer))
        __ctrl.Font.Bold = true
        result = __ctrl

        Return result
    End Function

    '''<summary>
    '''Construction du contrôle ctl:Label4.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control149(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim result As System.Web.UI.Control
        Dim __ctrl As Global.Anthem.Label

        __ctrl = CType(ctrl,Global.Anthem.Label)

        ' Label4 sets only the size. Its family and color come from the page or container.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11,System.Web.UI.WebControls.UnitType.Pixel))
        result = __ctrl

        Return result
    End Function

    '''<summary>
    '''Construction du contrôle ctl:Label5.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control150(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim result As System.Web.UI.Control
        Dim __ctrl As Global.Anthem.Label

        __ctrl = CType(ctrl,Global.Anthem.Label)

        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11,System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        result = __ctrl

        Return result
    End Function

    '''<summary>
    '''Construction du contrôle ctl:Label6.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control151(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim result As System.Web.UI.Control
        Dim __ctrl As Global.Anthem.Label

        __ctrl = CType(ctrl,Global.Anthem.Label)

        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11,System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        ' Label6 is the same as Label5 with white text added. Its text is only readable on a
        ' background darker than the page.
        __ctrl.ForeColor = System.Drawing.Color.White
        result = __ctrl

        Return result
    End Function

    '''<summary>
    '''Construction du contrôle ctl:TextBox2.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control152(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim result As System.Web.UI.Control
        Dim __ctrl As Global.Anthem.TextBox

        __ctrl = CType(ctrl,Global.Anthem.TextBox)

        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11,System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        ' A width of 150px is shared by every text box skin here. The drop-down skin below is
        ' 155px.
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150,System.Web.UI.WebControls.UnitType.Pixel)
        result = __ctrl

        Return result
    End Function

    '''<summary>
    '''Construction du contrôle ctl:TextBoxQuantite1.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control153(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim result As System.Web.UI.Control
        Dim __ctrl As Global.Anthem.TextBox

        __ctrl = CType(ctrl,Global.Anthem.TextBox)

        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11,System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        ' TextBoxQuantite1 is the TextBox2 skin with a fixed 19px height added.
        __ctrl.Height = New System.Web.UI.WebControls.Unit(19,System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150,System.Web.UI.WebControls.UnitType.Pixel)
        result = __ctrl

        Return result
    End Function

    '''<summary>
    '''Construction du contrôle ctl:TextBoxQuantite2.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control154(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim result As System.Web.UI.Control
        Dim __ctrl As Global.Anthem.TextBox

        __ctrl = CType(ctrl,Global.Anthem.TextBox)

        ' At 10px, this skin's font is one pixel smaller than the other text box skins.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(10,System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.BackColor = System.Drawing.Color.Red
        ' The Attributes collection writes its key and value as a raw HTML attribute on the
        ' rendered element, outside the style attribute that ForeColor and BackColor feed.
        __ctrl.Attributes("Fore-Color") = "red"
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150,System.Web.UI.WebControls.UnitType.Pixel)
        result = __ctrl

        Return result
    End Function

    '''<summary>
    '''Construction du contrôle ctl:TextBoxRestitutionCaracteres.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control155(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim result As System.Web.UI.Control
        Dim __ctrl As Global.AnthemExtensions.TextBox

        ' This builder and __BuildControl__control156 carry the same name in their summaries but
        ' cast to different types. Each one can only be applied to its own control type.
        __ctrl = CType(ctrl,Global.AnthemExtensions.TextBox)

        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11,System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150,System.Web.UI.WebControls.UnitType.Pixel)
        result = __ctrl

        Return result
    End Function

    '''<summary>
    '''Construction du contrôle Ctl:control157.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control157(ByVal __ctrl As System.Web.UI.WebControls.Style)

        ' This value, 237,216,178, goes into FilterTextBox.FocusStyle through
        ' __BuildControl__control156. It is the same color as the Panel4 border.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(237,Byte),Integer), CType(CType(216,Byte),Integer), CType(CType(178,Byte),Integer))
    End Sub

    '''<summary>
    '''Construction du contrôle Ctl:control158.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control158(ByVal __ctrl As System.Web.UI.WebControls.Style)

        ' This white background goes into FilterTextBox.BlurStyle through
        ' __BuildControl__control156. It is the counterpart of the focus background set in
        ' __BuildControl__control157.
        __ctrl.BackColor = System.Drawing.Color.White
    End Sub

    '''<summary>
    '''Construction du contrôle ctl:TextBoxRestitutionCaracteres.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control156(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim result As System.Web.UI.Control
        Dim __ctrl As Global.AnthemExtensions.FilterTextBox

        ' The cast requires an AnthemExtensions.FilterTextBox. Only that type exposes the
        ' FocusStyle and BlurStyle objects filled below.
        __ctrl = CType(ctrl,Global.AnthemExtensions.FilterTextBox)

        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11,System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20,System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150,System.Web.UI.WebControls.UnitType.Pixel)
        ' Like the zone sub-styles, FocusStyle and BlurStyle are objects owned by the text box
        ' that the helpers change in place. __BuildControl__control157 and
        ' __BuildControl__control158 are called only from here.
        Me.__BuildControl__control157(__ctrl.FocusStyle)
        Me.__BuildControl__control158(__ctrl.BlurStyle)
        result = __ctrl

        Return result
    End Function

    '''<summary>
    '''Construction du contrôle ctl:DropDownArrondis.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control159(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim result As System.Web.UI.Control
        Dim __ctrl As Global.Anthem.DropDownList

        __ctrl = CType(ctrl,Global.Anthem.DropDownList)

        ' As with the list box, the Anthem drop-down is disabled while its callback runs, so the
        ' selection cannot change mid-request.
        __ctrl.EnabledDuringCallBack = false
        __ctrl.Font.Bold = true
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214,Byte),Integer), CType(CType(163,Byte),Integer), CType(CType(77,Byte),Integer))
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11,System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20,System.Web.UI.WebControls.UnitType.Pixel)
        ' At 155px the drop-down is 5px wider than the 150px text boxes. Its 20px height matches
        ' the filter text box.
        __ctrl.Width = New System.Web.UI.WebControls.Unit(155,System.Web.UI.WebControls.UnitType.Pixel)
        result = __ctrl

        Return result
    End Function

    '''<summary>
    '''Construction du contrôle ctl:btnRazFiltreGrille.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control160(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim result As System.Web.UI.Control
        Dim __ctrl As Global.Anthem.ImageButton

        __ctrl = CType(ctrl,Global.Anthem.ImageButton)

        ' The button is disabled during its callback. During that time its image is swapped for
        ' the ImageUrlDuringCallBack image.
        __ctrl.EnabledDuringCallBack = false
        ' This wait image lies under the application's own Images folder, not under the theme. It
        ' therefore stays the same whichever theme is active, while ImageUrl on the next line
        ' follows this theme.
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_FR/Images/ImgCommun/img_mn_decaler.gif"
        result = __ctrl

        Return result
    End Function

End Class
End Namespace
