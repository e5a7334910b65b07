' Applies fixed fonts, colors, sizes and image paths to web part zones and to Anthem and
' AnthemExtensions controls, as part of the CREME_EN page theme. Each Function builder takes an
' existing control, casts it to one expected type, sets its properties and returns that same
' instance. The two WebPartZone builders, control119 and control131, first set zone-wide values.
' They then pass each of the zone's style objects to a Sub builder that fills it in place. No
' builder keeps state between calls: each writes only to the object it receives. Every method
' carries DebuggerNonUserCode, so under Just My Code the debugger steps over them by default.
Imports ASP.Resources
Namespace Global.ASP


'''<summary>
'''CREME_EN class.
'''</summary>
Partial Public Class CREME_EN
    Inherits System.Web.UI.PageTheme

    '''<summary>
    '''__BuildControl__control124 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control124(ByVal __ctrl As System.Web.UI.WebControls.Style)
        ' control119 hands the zone's MenuVerbHoverStyle to this builder, which changes that
        ' object in place and returns nothing. Each color channel is an integer literal cast to
        ' Byte and back to Integer, which keeps it within 0–255; a constant such as 256 would fail
        ' the Byte conversion at compile time. The three-argument FromArgb gives a fully opaque
        ' color.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(247,Byte),Integer), CType(CType(246,Byte),Integer), CType(CType(243,Byte),Integer))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        ' Unit(1, Pixel) is an absolute width, so this border stays 1px while the em-based font
        ' sizes elsewhere in the zone scale. The Solid style on the line above is what makes the
        ' width visible, because CSS draws no border when no border style is given.
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer))
    End Sub

    '''<summary>
    '''__BuildControl__control125 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control125(ByVal __ctrl As System.Web.UI.WebControls.WebParts.TitleStyle)
        ' Em units are relative to the inherited font size, so header text scales with its
        ' container: on a 16px inherited size, 0.7em comes to 11.2px. The trailing ! makes the
        ' literal a Single.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.7!, System.Web.UI.WebControls.UnitType.Em))
        ' This 204,204,204 gray matches the zone BorderColor set in control119 and the border in
        ' control124. All three are written separately, so a palette change has to touch each of
        ' them.
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    '''<summary>
    '''__BuildControl__control126 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control126(ByVal __ctrl As System.Web.UI.WebControls.Style)
        ' The verb border uses 93,123,157, the same triple that control129 and control130 use as
        ' background. Only the border and text color are set here.
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93,Byte),Integer), CType(CType(123,Byte),Integer), CType(CType(157,Byte),Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    '''<summary>
    '''__BuildControl__control127 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control127(ByVal __ctrl As System.Web.UI.WebControls.TableStyle)
        ' PartStyle is a TableStyle, but only font size and color are written; table-specific
        ' members such as cell spacing keep their defaults. On a 16px inherited size, 0.8em is
        ' 12.8px. The 51,51,51 text matches the foreground of MenuVerbHoverStyle in control124.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer))
    End Sub

    '''<summary>
    '''__BuildControl__control128 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control128(ByVal __ctrl As System.Web.UI.WebControls.Style)
        ' At 0.6em (about 9.6px on a 16px base), this and MenuPopupStyle use the smallest font in
        ' these builders.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!, System.Web.UI.WebControls.UnitType.Em))
        ' Underline is set explicitly to False rather than left unset, so the style emits a
        ' text-decoration of none instead of inheriting underlining from links around the verb.
        __ctrl.Font.Underline = false
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    '''<summary>
    '''__BuildControl__control129 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control129(ByVal __ctrl As System.Web.UI.WebControls.WebParts.WebPartMenuStyle)
        ' Like control119 does for the zone, this builder names Verdana itself instead of relying
        ' only on the zone-level Font.Names. Its 93,123,157 background matches the part title in
        ' control130.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(93,Byte),Integer), CType(CType(123,Byte),Integer), CType(CType(157,Byte),Integer))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!, System.Web.UI.WebControls.UnitType.Em))
    End Sub

    '''<summary>
    '''__BuildControl__control130 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control130(ByVal __ctrl As System.Web.UI.WebControls.WebParts.TitleStyle)
        ' Bold white text on 93,123,157 gives part titles the same color pairing used by the menu
        ' popup. At 0.8em, titles are the same size as the part body set in control127.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(93,Byte),Integer), CType(CType(123,Byte),Integer), CType(CType(157,Byte),Integer))
        __ctrl.Font.Bold = true
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    '''<summary>
    '''__BuildControl__control119 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control119(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' The zone arrives typed as Control and is cast with CType. Any control that is not a
        ' WebPartZone or a subclass raises InvalidCastException here instead of being skipped. The
        ' returned object is the argument itself, not a copy.
        Dim __ctrl As System.Web.UI.WebControls.WebParts.WebPartZone
        __ctrl = CType(ctrl,System.Web.UI.WebControls.WebParts.WebPartZone)
        ' Padding 0 removes the cell padding of the table that lays out the zone's parts, so parts
        ' sit flush against each other.
        __ctrl.Padding = 0
        ' PartChromeType.None makes parts render without border and title-bar chrome by default. A
        ' part whose own ChromeType is set to something other than Default still uses its own
        ' setting.
        __ctrl.PartChromeType = System.Web.UI.WebControls.WebParts.PartChromeType.None
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        __ctrl.Font.Names = New String() {"Verdana"}
        ' Each call passes a different style property of this zone to its own builder. Styles are
        ' reference objects passed ByVal, so a builder's edits land on the very object the zone
        ' property returned. The zone-level values above are written before any style builder
        ' runs.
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
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control132 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control132(ByVal __ctrl As System.Web.UI.WebControls.Style)
        ' The part chrome background 240,236,230 is the same triple used by the ListBox in
        ' control143 and the bordered Panel in control146. Its border color 226,222,214 reappears
        ' as the menu label hover foreground in control133.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(230,Byte),Integer))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(226,Byte),Integer), CType(CType(222,Byte),Integer), CType(CType(214,Byte),Integer))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    '''<summary>
    '''__BuildControl__control133 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control133(ByVal __ctrl As System.Web.UI.WebControls.Style)
        ' Only the foreground is set, so hovering a menu label changes its text color and leaves
        ' background and border as they were.
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(226,Byte),Integer), CType(CType(222,Byte),Integer), CType(CType(214,Byte),Integer))
    End Sub

    '''<summary>
    '''__BuildControl__control134 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control134(ByVal __ctrl As System.Web.UI.WebControls.Style)
        ' Empty-zone text gets 0.8em of the inherited size; no color is set, so it inherits one.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
    End Sub

    '''<summary>
    '''__BuildControl__control135 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control135(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    '''<summary>
    '''__BuildControl__control136 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control136(ByVal __ctrl As System.Web.UI.WebControls.Style)
        ' control136 through control142 hold exactly the same values as control124 through
        ' control130. Because they are separate copies, editing one zone's styles does not change
        ' the other's.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(247,Byte),Integer), CType(CType(246,Byte),Integer), CType(CType(243,Byte),Integer))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer))
    End Sub

    '''<summary>
    '''__BuildControl__control137 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control137(ByVal __ctrl As System.Web.UI.WebControls.WebParts.TitleStyle)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.7!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    '''<summary>
    '''__BuildControl__control138 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control138(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93,Byte),Integer), CType(CType(123,Byte),Integer), CType(CType(157,Byte),Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    '''<summary>
    '''__BuildControl__control139 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control139(ByVal __ctrl As System.Web.UI.WebControls.TableStyle)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer))
    End Sub

    '''<summary>
    '''__BuildControl__control140 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control140(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.Font.Underline = false
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    '''<summary>
    '''__BuildControl__control141 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control141(ByVal __ctrl As System.Web.UI.WebControls.WebParts.WebPartMenuStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(93,Byte),Integer), CType(CType(123,Byte),Integer), CType(CType(157,Byte),Integer))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.6!, System.Web.UI.WebControls.UnitType.Em))
    End Sub

    '''<summary>
    '''__BuildControl__control142 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control142(ByVal __ctrl As System.Web.UI.WebControls.WebParts.TitleStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(93,Byte),Integer), CType(CType(123,Byte),Integer), CType(CType(157,Byte),Integer))
        __ctrl.Font.Bold = true
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))
        __ctrl.ForeColor = System.Drawing.Color.White
    End Sub

    '''<summary>
    '''__BuildControl__control131 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control131(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' The zone-level settings match control119: zero padding, no part chrome, a 204,204,204
        ' border and Verdana. The only difference is that the styles are filled by control132
        ' through control142.
        Dim __ctrl As System.Web.UI.WebControls.WebParts.WebPartZone
        __ctrl = CType(ctrl,System.Web.UI.WebControls.WebParts.WebPartZone)
        __ctrl.Padding = 0
        __ctrl.PartChromeType = System.Web.UI.WebControls.WebParts.PartChromeType.None
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        __ctrl.Font.Names = New String() {"Verdana"}
        ' As in control119, each style builder receives a distinct style object of this zone, so
        ' these calls do not depend on each other's order.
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
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control143 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control143(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' The cast requires an Anthem.ListBox or a subclass. EnabledDuringCallBack False keeps the
        ' list disabled while one of Anthem's callbacks is in progress.
        Dim __ctrl As Anthem.ListBox
        __ctrl = CType(ctrl,Anthem.ListBox)
        __ctrl.EnabledDuringCallBack = false
        ' Bold is written as False even though that is the usual default. This gives the value an
        ' explicit setting, whereas the DropDownList in control159 uses True with the same color
        ' and size.
        __ctrl.Font.Bold = false
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214,Byte),Integer), CType(CType(163,Byte),Integer), CType(CType(77,Byte),Integer))
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11!, System.Web.UI.WebControls.UnitType.Pixel))
        ' Browsers try the families in order: Arial, then Helvetica, then the generic sans-serif,
        ' so some sans-serif face is always used.
        __ctrl.Font.Names = New String() {"Arial", "Helvetica", "sans-serif"}
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(230,Byte),Integer))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control144 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control144(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Panel
        __ctrl = CType(ctrl,Anthem.Panel)
        ' The ~ prefix is resolved against the application root, so the path works from pages in
        ' any folder. The image sits in this theme's own Images folder.
        __ctrl.BackImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_backgroundpanel.gif"
        ' control145 uses the same background image; the only difference between the two builders
        ' is the height, 20px here and 22px there.
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control145 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control145(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Panel
        __ctrl = CType(ctrl,Anthem.Panel)
        __ctrl.BackImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_backgroundpanel.gif"
        __ctrl.Height = New System.Web.UI.WebControls.Unit(22, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control146 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control146(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Panel
        __ctrl = CType(ctrl,Anthem.Panel)
        ' Width, style and color are all set, so this 1px border actually renders. Its 237,216,178
        ' color equals the focus background used in control157.
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(237,Byte),Integer), CType(CType(216,Byte),Integer), CType(CType(178,Byte),Integer))
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(230,Byte),Integer))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control147 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control147(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Panel
        __ctrl = CType(ctrl,Anthem.Panel)
        ' Only the background is set. The 10,135,190 triple appears nowhere else in these
        ' builders.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(10,Byte),Integer), CType(CType(135,Byte),Integer), CType(CType(190,Byte),Integer))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control148 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control148(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Label
        __ctrl = CType(ctrl,Anthem.Label)
        ' 11px is an absolute size, unlike the em sizes in the zone styles, so these labels keep
        ' the same size whatever font size surrounds them.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11!, System.Web.UI.WebControls.UnitType.Pixel))
        ' The lowercase verdana works the same as Verdana elsewhere, because CSS matches
        ' font-family names case-insensitively.
        __ctrl.Font.Names = New String() {"verdana"}
        ' The foreground 214,163,77 is shared with the ListBox in control143 and the DropDownList
        ' in control159.
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214,Byte),Integer), CType(CType(163,Byte),Integer), CType(CType(77,Byte),Integer))
        __ctrl.Font.Bold = true
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control149 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control149(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Label
        __ctrl = CType(ctrl,Anthem.Label)
        ' Only the size is set here. Font family and color come from whatever the label inherits.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11!, System.Web.UI.WebControls.UnitType.Pixel))
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control150 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control150(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Label
        __ctrl = CType(ctrl,Anthem.Label)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11!, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control151 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control151(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.Label
        __ctrl = CType(ctrl,Anthem.Label)
        ' Same as control150, plus white text; the background this white sits on is not set by
        ' this builder.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11!, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.ForeColor = System.Drawing.Color.White
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control152 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control152(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.TextBox
        __ctrl = CType(ctrl,Anthem.TextBox)
        ' control152, control153 and control155 all use 11px Verdana at a 150px width. control153
        ' adds a fixed 19px height, and control156 uses 20px.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11!, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control153 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control153(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.TextBox
        __ctrl = CType(ctrl,Anthem.TextBox)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11!, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Height = New System.Web.UI.WebControls.Unit(19, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control154 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control154(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.TextBox
        __ctrl = CType(ctrl,Anthem.TextBox)
        ' This text box is 10px, one pixel smaller than the others, on a red background.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(10!, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.BackColor = System.Drawing.Color.Red
        ' The cast to IAttributeAccessor adds a plain attribute named Fore-Color with value red to
        ' the rendered tag. It is separate from the ForeColor property, which this builder leaves
        ' unset.
        CType(__ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("Fore-Color", "red")
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control155 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control155(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As AnthemExtensions.TextBox
        ' The cast requires an AnthemExtensions.TextBox or a subclass; an Anthem.TextBox that is
        ' not one of these would throw here.
        __ctrl = CType(ctrl,AnthemExtensions.TextBox)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11!, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control157 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control157(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(237,Byte),Integer), CType(CType(216,Byte),Integer), CType(CType(178,Byte),Integer))
    End Sub

    '''<summary>
    '''__BuildControl__control158 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control158(ByVal __ctrl As System.Web.UI.WebControls.Style)
        __ctrl.BackColor = System.Drawing.Color.White
    End Sub

    '''<summary>
    '''__BuildControl__control156 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control156(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As AnthemExtensions.FilterTextBox
        __ctrl = CType(ctrl,AnthemExtensions.FilterTextBox)
        ' Size and font are set first. The control's FocusStyle and BlurStyle objects are then
        ' filled in place: 237,216,178 background for FocusStyle and white for BlurStyle.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11!, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel)
        Me.__BuildControl__control157(__ctrl.FocusStyle)
        Me.__BuildControl__control158(__ctrl.BlurStyle)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control159 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control159(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.DropDownList
        __ctrl = CType(ctrl,Anthem.DropDownList)
        ' This list is 155px wide, 5px wider than the 150px text boxes, and 20px tall to match
        ' control156. It is disabled while an Anthem callback is in progress.
        __ctrl.EnabledDuringCallBack = false
        __ctrl.Font.Bold = true
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214,Byte),Integer), CType(CType(163,Byte),Integer), CType(CType(77,Byte),Integer))
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11!, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(155, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control160 builder.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control160(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.ImageButton
        __ctrl = CType(ctrl,Anthem.ImageButton)
        ' Both callback properties are set: the button is disabled during an Anthem callback, and
        ' ImageUrlDuringCallBack names the image to show meanwhile.
        __ctrl.EnabledDuringCallBack = false
        ' This image comes from the application-root Images folder, not from App_Themes/CREME_EN,
        ' so it does not change with the theme. The regular ImageUrl on the next line does sit
        ' inside the theme.
        __ctrl.ImageUrlDuringCallBack = "~/Images/waite.gif"
        __ctrl.ImageUrl = "~/App_Themes/CREME_EN/Images/ImgCommun/img_mn_decaler.gif"
        Return __ctrl
    End Function
End Class


End Namespace
