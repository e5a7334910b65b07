' Sets up control skins for this partial theme class. Each builder function receives a control
' that already exists, casts it to one concrete grid, list or input type, assigns fixed appearance
' and callback settings, and returns the same instance. The two GridView builders and the
' DetailsView builder first set grid-level properties. They then pass each table section's style
' object to a small Sub that edits that object in place, so no new style objects are created. The
' header, row and alternating-row styles of the two GridView skins are the same except that one
' uses Verdana and the other Arial. No state is shared between builders except the controls passed
' in.
Namespace ASP
Partial Public Class [GREEN_FR]
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' Header style for the Anthem.GridView skin, applied in place to the grid's HeaderStyle: bold
    ''' white text, left-aligned, in a 20-pixel row. Wrapping a pixel Unit in FontUnit gives a fixed
    ''' 11px size rather than a named size such as Small.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control271(ByVal __ctrl as System.Web.UI.WebControls.TableItemStyle)

        ' The three-argument Color.FromArgb takes red, green and blue, with alpha fixed at 255.
        ' Each literal passes through Byte first, so a constant outside 0–255, such as 256, fails
        ' to compile as an overflow. The triple 184, 215, 177 appears again below as the text
        ' color of the last checkbox skin.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(184,Byte),Integer), CType(CType(215,Byte),Integer), CType(CType(177,Byte),Integer))
        __ctrl.Font.Bold = true
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.ForeColor = System.Drawing.Color.White
        ' Font.Names replaces the whole family list with this single entry, so any earlier list on
        ' this style is discarded.
        __ctrl.Font.Names = New String() {"Verdana"}
    End Sub

    ''' <summary>
    ''' Ordinary row style for the first GridView skin: 18-pixel rows, 2 pixels shorter than the
    ''' header. It adds a 1-pixel solid border in the same gray (204,204,204) that the grid uses for
    ''' its outer border.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control272(ByVal __ctrl as System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(226,Byte),Integer), CType(CType(230,Byte),Integer), CType(CType(225,Byte),Integer))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
    End Sub

    ''' <summary>
    ''' Alternating-row style with the same background, height and font as the ordinary row. It sets
    ''' no border properties, so only the ordinary row style carries the per-row border.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control273(ByVal __ctrl as System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(226,Byte),Integer), CType(CType(230,Byte),Integer), CType(CType(225,Byte),Integer))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
    End Sub

    ''' <summary>
    ''' Skin for Anthem.GridView. CType throws InvalidCastException if the control passed in is of
    ''' another type, so this builder must only be used for that type. Grid-level properties are set
    ''' first, and then each section style goes to its own Sub. Each Sub writes to a different style
    ''' property, so their order among themselves does not change the result.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control267(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As Anthem.GridView = CType(ctrl,Anthem.GridView)
        __ctrl.EnabledDuringCallBack = false
        ' The CSS text is written as a raw attribute named Style through IAttributeAccessor, not
        ' through the typed style properties set below.
        CType(__ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("Style", "position: static")
        CType(__ctrl,System.Web.UI.WebControls.GridView).AutoGenerateColumns = false
        CType(__ctrl,System.Web.UI.WebControls.WebControl).BackColor = System.Drawing.Color.White
        CType(__ctrl,System.Web.UI.WebControls.WebControl).BorderColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        CType(__ctrl,System.Web.UI.WebControls.WebControl).BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        CType(__ctrl,System.Web.UI.WebControls.WebControl).BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        CType(__ctrl,System.Web.UI.WebControls.GridView).CellPadding = 0
        CType(__ctrl,System.Web.UI.WebControls.WebControl).ForeColor = System.Drawing.Color.Black
        ' CellPadding 0 together with GridLines.Horizontal draws separators between rows only,
        ' with no vertical cell lines.
        CType(__ctrl,System.Web.UI.WebControls.GridView).GridLines = System.Web.UI.WebControls.GridLines.Horizontal
        __BuildControl__control268(CType(__ctrl,System.Web.UI.WebControls.GridView).FooterStyle)
        __BuildControl__control269(CType(__ctrl,System.Web.UI.WebControls.GridView).SelectedRowStyle)
        __BuildControl__control270(CType(__ctrl,System.Web.UI.WebControls.GridView).PagerStyle)
        ' HeaderStyle, RowStyle and AlternatingRowStyle are objects the grid already owns. The
        ' Subs change them directly and return nothing.
        __BuildControl__control271(CType(__ctrl,System.Web.UI.WebControls.GridView).HeaderStyle)
        __BuildControl__control272(CType(__ctrl,System.Web.UI.WebControls.GridView).RowStyle)
        __BuildControl__control273(CType(__ctrl,System.Web.UI.WebControls.GridView).AlternatingRowStyle)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Footer style for the AnthemExtensions.GridView skin. Only colors are set, so font, height
    ''' and alignment are left unchanged.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control275(ByVal __ctrl as System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(153,Byte),Integer))
        __ctrl.ForeColor = System.Drawing.Color.Black
    End Sub

    ''' <summary>
    ''' Selected-row style: bold black text on the same background the header uses.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control276(ByVal __ctrl as System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(184,Byte),Integer), CType(CType(215,Byte),Integer), CType(CType(177,Byte),Integer))
        __ctrl.Font.Bold = true
        __ctrl.ForeColor = System.Drawing.Color.Black
    End Sub

    ''' <summary>
    ''' Pager style: pager links aligned right on white, the same white as the grid's own
    ''' background.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control277(ByVal __ctrl as System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.ForeColor = System.Drawing.Color.Black
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub

    ''' <summary>
    ''' Header for the second grid skin. It matches the first skin's header except that Font.Names
    ''' is Arial instead of Verdana.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control278(ByVal __ctrl as System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(184,Byte),Integer), CType(CType(215,Byte),Integer), CType(CType(177,Byte),Integer))
        __ctrl.Font.Bold = true
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.ForeColor = System.Drawing.Color.White
        __ctrl.Font.Names = New String() {"Arial"}
    End Sub

    ''' <summary>
    ''' Row style for the second skin. It is the Arial counterpart of the first skin's row style,
    ''' including the 1-pixel gray border.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control279(ByVal __ctrl as System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(226,Byte),Integer), CType(CType(230,Byte),Integer), CType(CType(225,Byte),Integer))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Arial"}
    End Sub

    ''' <summary>
    ''' Alternating-row style for the second skin, again matching the first skin's version apart
    ''' from the Arial font.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control280(ByVal __ctrl as System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(226,Byte),Integer), CType(CType(230,Byte),Integer), CType(CType(225,Byte),Integer))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Arial"}
    End Sub

    ''' <summary>
    ''' Skin for AnthemExtensions.GridView. Its grid-level settings are the same as the
    ''' Anthem.GridView skin's, value for value. The same cast precondition applies, here for the
    ''' extension type.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control274(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As AnthemExtensions.GridView = CType(ctrl,AnthemExtensions.GridView)
        ' EnabledDuringCallBack is set through a cast to Anthem.GridView. This compiles only while
        ' AnthemExtensions.GridView converts to that type.
        CType(__ctrl,Anthem.GridView).EnabledDuringCallBack = false
        CType(__ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("Style", "position: static")
        CType(__ctrl,System.Web.UI.WebControls.GridView).AutoGenerateColumns = false
        CType(__ctrl,System.Web.UI.WebControls.WebControl).BackColor = System.Drawing.Color.White
        CType(__ctrl,System.Web.UI.WebControls.WebControl).BorderColor = System.Drawing.Color.FromArgb(CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(204,Byte),Integer))
        CType(__ctrl,System.Web.UI.WebControls.WebControl).BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        CType(__ctrl,System.Web.UI.WebControls.WebControl).BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        CType(__ctrl,System.Web.UI.WebControls.GridView).CellPadding = 0
        CType(__ctrl,System.Web.UI.WebControls.WebControl).ForeColor = System.Drawing.Color.Black
        CType(__ctrl,System.Web.UI.WebControls.GridView).GridLines = System.Web.UI.WebControls.GridLines.Horizontal
        ' These section-style Subs are the Arial set and its colors, not the Subs used by the
        ' first grid skin.
        __BuildControl__control275(CType(__ctrl,System.Web.UI.WebControls.GridView).FooterStyle)
        __BuildControl__control276(CType(__ctrl,System.Web.UI.WebControls.GridView).SelectedRowStyle)
        __BuildControl__control277(CType(__ctrl,System.Web.UI.WebControls.GridView).PagerStyle)
        __BuildControl__control278(CType(__ctrl,System.Web.UI.WebControls.GridView).HeaderStyle)
        __BuildControl__control279(CType(__ctrl,System.Web.UI.WebControls.GridView).RowStyle)
        __BuildControl__control280(CType(__ctrl,System.Web.UI.WebControls.GridView).AlternatingRowStyle)
        Return __ctrl
    End Function

    ''' <summary>
    ''' DetailsView footer: text in (74,60,140) on a (181,199,222) background. The pager below
    ''' reuses the same text color.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control282(ByVal __ctrl as System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(181,Byte),Integer), CType(CType(199,Byte),Integer), CType(CType(222,Byte),Integer))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(74,Byte),Integer), CType(CType(60,Byte),Integer), CType(CType(140,Byte),Integer))
    End Sub

    ''' <summary>
    ''' Edit-row style, which neither GridView skin sets: bold text in (240,242,240) on a darker
    ''' (115,138,156) background.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control283(ByVal __ctrl as System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(115,Byte),Integer), CType(CType(138,Byte),Integer), CType(CType(156,Byte),Integer))
        __ctrl.Font.Bold = true
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(242,Byte),Integer), CType(CType(240,Byte),Integer))
    End Sub

    ''' <summary>
    ''' Data-row style for the DetailsView. A 100-pixel width applies to the rows this style covers,
    ''' inside a control that is set to 160 pixels below. The bold 9px font is smaller than the 11px
    ''' used on the grids.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control284(ByVal __ctrl as System.Web.UI.WebControls.TableItemStyle)

        __ctrl.Width = New System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Bold = true
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(9, System.Web.UI.WebControls.UnitType.Pixel))
        ' The family name is lowercase. CSS family matching ignores case, so this renders the same
        ' as "Verdana".
        __ctrl.Font.Names = New String() {"verdana"}
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(242,Byte),Integer), CType(CType(240,Byte),Integer))
        __ctrl.ForeColor = System.Drawing.Color.Blue
    End Sub

    ''' <summary>
    ''' Pager style: aligned right, on the same (240,242,240) background as the data rows.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control285(ByVal __ctrl as System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(242,Byte),Integer), CType(CType(240,Byte),Integer))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(74,Byte),Integer), CType(CType(60,Byte),Integer), CType(CType(140,Byte),Integer))
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub

    ''' <summary>
    ''' Header: bold text in (240,242,240), the color the data rows use as their background.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control286(ByVal __ctrl as System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(56,Byte),Integer), CType(CType(171,Byte),Integer), CType(CType(232,Byte),Integer))
        __ctrl.Font.Bold = true
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(242,Byte),Integer), CType(CType(240,Byte),Integer))
    End Sub

    ''' <summary>
    ''' Alternating rows get only a background, and it equals the data-row background, so the rows
    ''' show no alternating color bands.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control287(ByVal __ctrl as System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(242,Byte),Integer), CType(CType(240,Byte),Integer))
    End Sub

    ''' <summary>
    ''' Skin for Anthem.DetailsView, 160 pixels wide. AutoGenerateRows is false, so only rows
    ''' declared on the control appear. It uses padding 3 and horizontal lines. Unlike the grid
    ''' skins, it does not touch EnabledDuringCallBack, so the control keeps its starting value. A
    ''' control of another type makes the cast throw.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control281(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As Anthem.DetailsView = CType(ctrl,Anthem.DetailsView)
        CType(__ctrl,System.Web.UI.WebControls.WebControl).Width = New System.Web.UI.WebControls.Unit(160, System.Web.UI.WebControls.UnitType.Pixel)
        CType(__ctrl,System.Web.UI.WebControls.DetailsView).AutoGenerateRows = false
        CType(__ctrl,System.Web.UI.WebControls.WebControl).BackColor = System.Drawing.Color.White
        CType(__ctrl,System.Web.UI.WebControls.WebControl).BorderColor = System.Drawing.Color.FromArgb(CType(CType(231,Byte),Integer), CType(CType(231,Byte),Integer), CType(CType(255,Byte),Integer))
        CType(__ctrl,System.Web.UI.WebControls.WebControl).BorderStyle = System.Web.UI.WebControls.BorderStyle.None
        CType(__ctrl,System.Web.UI.WebControls.WebControl).BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        CType(__ctrl,System.Web.UI.WebControls.DetailsView).CellPadding = 3
        CType(__ctrl,System.Web.UI.WebControls.DetailsView).GridLines = System.Web.UI.WebControls.GridLines.Horizontal
        ' EditRowStyle is styled here as well as the usual sections, and each style object is
        ' changed in place, as in the grid builders.
        __BuildControl__control282(CType(__ctrl,System.Web.UI.WebControls.DetailsView).FooterStyle)
        __BuildControl__control283(CType(__ctrl,System.Web.UI.WebControls.DetailsView).EditRowStyle)
        __BuildControl__control284(CType(__ctrl,System.Web.UI.WebControls.DetailsView).RowStyle)
        __BuildControl__control285(CType(__ctrl,System.Web.UI.WebControls.DetailsView).PagerStyle)
        __BuildControl__control286(CType(__ctrl,System.Web.UI.WebControls.DetailsView).HeaderStyle)
        __BuildControl__control287(CType(__ctrl,System.Web.UI.WebControls.DetailsView).AlternatingRowStyle)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Skin for Anthem.DataList, 165 pixels wide. The font list is Arial, then Helvetica, then
    ''' sans-serif, so the browser falls back in that order. Its background is the same
    ''' (240,242,240) used on the DetailsView rows.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control288(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As Anthem.DataList = CType(ctrl,Anthem.DataList)
        CType(__ctrl,System.Web.UI.WebControls.WebControl).Width = New System.Web.UI.WebControls.Unit(165, System.Web.UI.WebControls.UnitType.Pixel)
        CType(__ctrl,System.Web.UI.WebControls.WebControl).Font.Names = New String() {"Arial","Helvetica","sans-serif"}
        ' This is the only builder in the class that sets AutoUpdateAfterCallBack. The DataList
        ' skin leaves EnabledDuringCallBack alone.
        __ctrl.AutoUpdateAfterCallBack = true
        CType(__ctrl,System.Web.UI.WebControls.WebControl).BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(242,Byte),Integer), CType(CType(240,Byte),Integer))
        ' BorderStyle NotSet with a zero width gives no explicit outer border. GridLines.Both
        ' still requests cell lines in both directions.
        CType(__ctrl,System.Web.UI.WebControls.WebControl).BorderStyle = System.Web.UI.WebControls.BorderStyle.NotSet
        CType(__ctrl,System.Web.UI.WebControls.WebControl).BorderWidth = New System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel)
        CType(__ctrl,System.Web.UI.WebControls.BaseDataList).CellPadding = 0
        CType(__ctrl,System.Web.UI.WebControls.DataList).GridLines = System.Web.UI.WebControls.GridLines.Both
        Return __ctrl
    End Function

    ''' <summary>
    ''' Checkbox skin that changes only the callback flag and leaves appearance to the page. The
    ''' cast throws for any other control type.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control289(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As Anthem.CheckBox = CType(ctrl,Anthem.CheckBox)
        __ctrl.EnabledDuringCallBack = false
        Return __ctrl
    End Function

    ''' <summary>
    ''' The extension checkbox gets the same flag through a cast to Anthem.CheckBox, the same
    ''' pattern as the extension GridView skin.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control290(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As AnthemExtensions.CheckBox = CType(ctrl,AnthemExtensions.CheckBox)
        CType(__ctrl,Anthem.CheckBox).EnabledDuringCallBack = false
        Return __ctrl
    End Function

    ''' <summary>
    ''' Radio button skin with the same single setting.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control291(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As Anthem.RadioButton = CType(ctrl,Anthem.RadioButton)
        __ctrl.EnabledDuringCallBack = false
        Return __ctrl
    End Function

    ''' <summary>
    ''' Extension radio button, set through a cast to Anthem.RadioButton.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control292(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As AnthemExtensions.RadioButton = CType(ctrl,AnthemExtensions.RadioButton)
        CType(__ctrl,Anthem.RadioButton).EnabledDuringCallBack = false
        Return __ctrl
    End Function

    ''' <summary>
    ''' CheckBoxList skin: only EnabledDuringCallBack is set to false.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control293(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As Anthem.CheckBoxList = CType(ctrl,Anthem.CheckBoxList)
        __ctrl.EnabledDuringCallBack = false
        Return __ctrl
    End Function

    ''' <summary>
    ''' RadioButtonList skin, same single setting.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control294(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As Anthem.RadioButtonList = CType(ctrl,Anthem.RadioButtonList)
        __ctrl.EnabledDuringCallBack = false
        Return __ctrl
    End Function

    ''' <summary>
    ''' A second builder for Anthem.CheckBox, separate from the earlier one. This one sets font and
    ''' color but not the callback flag, so a control styled by it keeps EnabledDuringCallBack at
    ''' its starting value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control295(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As Anthem.CheckBox = CType(ctrl,Anthem.CheckBox)
        CType(__ctrl,System.Web.UI.WebControls.WebControl).Font.Names = New String() {"verdana"}
        CType(__ctrl,System.Web.UI.WebControls.WebControl).Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel))
        ' The text color reuses (184,215,177), the grid header background, shown bold at 10px.
        CType(__ctrl,System.Web.UI.WebControls.WebControl).ForeColor = System.Drawing.Color.FromArgb(CType(CType(184,Byte),Integer), CType(CType(215,Byte),Integer), CType(CType(177,Byte),Integer))
        CType(__ctrl,System.Web.UI.WebControls.WebControl).Font.Bold = true
        Return __ctrl
    End Function
End Class
End Namespace
