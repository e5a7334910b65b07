' Holds the CREME_EN theme's appearance settings for Anthem grids, a details view, a data list,
' check boxes and radio buttons, plus a factory that creates the theme object. Each Function takes
' a control, casts it to one Anthem or AnthemExtensions type, sets its look and callback options,
' and returns that same instance. The two grid functions and the details view function first set
' the control's own properties. They then pass each of its sub-style objects (footer, selected or
' edit row, pager, header, row, alternating row) to a Sub that fills that TableItemStyle in place.
' No state is kept between calls: every method writes only to the object it receives or to style
' objects reached through it.
Imports ASP.Resources
Namespace Global.ASP
Partial Class CREME_EN
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' Fills the body-row style of the first grid: 18 px rows, a 1 px solid grey border and 11 px
    ''' Verdana text on a light background. It changes the passed TableItemStyle in place, so the
    ''' settings reach the grid only because the caller passes the grid's own RowStyle object.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control272(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        ' FromArgb with three values takes red, green and blue and sets full opacity. Each literal
        ' goes through Byte and back to Integer, which holds every channel in the 0 to 255 range
        ' that FromArgb accepts.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(235, Byte), Integer))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        ' FontUnit wraps a Unit, so 11 with UnitType.Pixel gives an 11px font size rather than a
        ' point or named size.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
    End Sub

    ''' <summary>
    ''' Matches the row style above except that it leaves the border settings unset. Alternating
    ''' rows therefore share the background, 18 px height and 11 px Verdana font.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control273(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(235, Byte), Integer))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
    End Sub

    ''' <summary>
    ''' Skins an Anthem.GridView: a white table with a 1 px solid border (204,204,204), black text,
    ''' no cell padding and horizontal lines only. It then styles the six row kinds through the Subs
    ''' above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control267(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        ' CType throws InvalidCastException if the control is not an Anthem.GridView or a type
        ' derived from it.
        Dim __ctrl As Anthem.GridView = CType(ctrl, Anthem.GridView)
        __ctrl.EnabledDuringCallBack = False
        ' Going through IAttributeAccessor writes a raw Style attribute onto the rendered element.
        ' position: static is the CSS default and cancels any absolute or relative placement.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "position: static")
        __ctrl.AutoGenerateColumns = False
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.CellPadding = 0
        __ctrl.ForeColor = System.Drawing.Color.Black
        __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Horizontal
        ' These calls run after the grid's own properties are set. Their order does not matter,
        ' because each call writes to a separate style object of the grid.
        Me.__BuildControl__control268(__ctrl.FooterStyle)
        Me.__BuildControl__control269(__ctrl.SelectedRowStyle)
        Me.__BuildControl__control270(__ctrl.PagerStyle)
        Me.__BuildControl__control271(__ctrl.HeaderStyle)
        Me.__BuildControl__control272(__ctrl.RowStyle)
        Me.__BuildControl__control273(__ctrl.AlternatingRowStyle)
        ' The same instance that came in is returned, now modified.
        Return __ctrl
    End Function

    ''' <summary>
    ''' Footer of the second grid: black text on (204,204,153).
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control275(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(153, Byte), Integer))
        __ctrl.ForeColor = System.Drawing.Color.Black
    End Sub

    ''' <summary>
    ''' Selected row of the second grid: bold black text on (227,205,164).
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control276(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(164, Byte), Integer))
        __ctrl.Font.Bold = True
        __ctrl.ForeColor = System.Drawing.Color.Black
    End Sub

    ''' <summary>
    ''' Pager of the second grid: right-aligned black text on white.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control277(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.ForeColor = System.Drawing.Color.Black
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub

    ''' <summary>
    ''' Header of the second grid: bold, left-aligned white 11 px Arial on (214,163,77). At 20 px
    ''' high, it is 2 px taller than the 18 px body rows.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control278(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(77, Byte), Integer))
        __ctrl.Font.Bold = True
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.ForeColor = System.Drawing.Color.White
        __ctrl.Font.Names = New String() {"Arial"}
    End Sub

    ''' <summary>
    ''' Same settings as the first grid's row style, but the font is Arial instead of Verdana.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control279(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(235, Byte), Integer))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Arial"}
    End Sub

    ''' <summary>
    ''' Same settings as the first grid's alternating style, again with Arial as the font.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control280(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(235, Byte), Integer))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Arial"}
    End Sub

    ''' <summary>
    ''' Gives an AnthemExtensions.GridView the same table-level settings as the Anthem.GridView skin
    ''' above. Its look differs only through the sub-styles it applies: Arial text, a warm header
    ''' colour and a right-aligned white pager.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control274(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As AnthemExtensions.GridView = CType(ctrl, AnthemExtensions.GridView)
        ' EnabledDuringCallBack is set through the Anthem.GridView type. The cast only changes how
        ' the same object is viewed, so the value is stored on __ctrl itself.
        CType(__ctrl, Anthem.GridView).EnabledDuringCallBack = False
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "position: static")
        __ctrl.AutoGenerateColumns = False
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.CellPadding = 0
        __ctrl.ForeColor = System.Drawing.Color.Black
        __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Horizontal
        ' As in the first grid, each call fills a distinct style object, so the order of these
        ' calls does not change the result.
        Me.__BuildControl__control275(__ctrl.FooterStyle)
        Me.__BuildControl__control276(__ctrl.SelectedRowStyle)
        Me.__BuildControl__control277(__ctrl.PagerStyle)
        Me.__BuildControl__control278(__ctrl.HeaderStyle)
        Me.__BuildControl__control279(__ctrl.RowStyle)
        Me.__BuildControl__control280(__ctrl.AlternatingRowStyle)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Footer of the details view: text (74,60,140) on (181,199,222).
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control282(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(222, Byte), Integer))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(140, Byte), Integer))
    End Sub

    ''' <summary>
    ''' Row being edited: bold text (240,242,240) on (115,138,156).
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control283(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(115, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(156, Byte), Integer))
        __ctrl.Font.Bold = True
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(240, Byte), Integer))
    End Sub

    ''' <summary>
    ''' Data rows: bold 9 px blue verdana text on (240,236,230), with a 100 px width. CSS matches
    ''' font names without regard to case, so "verdana" selects the same font as "Verdana".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control284(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Bold = True
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(9, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"verdana"}
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(230, Byte), Integer))
        __ctrl.ForeColor = System.Drawing.Color.Blue
    End Sub

    ''' <summary>
    ''' Pager: right-aligned text (74,60,140) on the same (240,236,230) background used by the rows.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control285(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(230, Byte), Integer))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(140, Byte), Integer))
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub

    ''' <summary>
    ''' Header: bold text (240,236,230) on (56,171,232), which reverses the row colours so the
    ''' header stands out.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control286(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(232, Byte), Integer))
        __ctrl.Font.Bold = True
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(230, Byte), Integer))
    End Sub

    ''' <summary>
    ''' Only the background is set, and it equals the row background (240,236,230). Alternating rows
    ''' are therefore not set apart by colour.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control287(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(230, Byte), Integer))
    End Sub

    ''' <summary>
    ''' Skins an Anthem.DetailsView as a 160 px wide table with horizontal lines and 3 px cell
    ''' padding. Its six row kinds are styled by the Subs above. Like the grid functions, it throws
    ''' on a control of another type and returns the same instance.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control281(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.DetailsView = CType(ctrl, Anthem.DetailsView)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(160, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.AutoGenerateRows = False
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(255, Byte), Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.None
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        ' A padding of 3 px here, unlike the grids' 0, leaves space inside each field cell.
        __ctrl.CellPadding = 3
        __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Horizontal
        Me.__BuildControl__control282(__ctrl.FooterStyle)
        Me.__BuildControl__control283(__ctrl.EditRowStyle)
        Me.__BuildControl__control284(__ctrl.RowStyle)
        Me.__BuildControl__control285(__ctrl.PagerStyle)
        Me.__BuildControl__control286(__ctrl.HeaderStyle)
        Me.__BuildControl__control287(__ctrl.AlternatingRowStyle)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Skins an Anthem.DataList: 165 px wide, background (240,236,230), no border and lines on both
    ''' axes. Unlike the table skins above, it applies no sub-styles.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control288(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.DataList = CType(ctrl, Anthem.DataList)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(165, System.Web.UI.WebControls.UnitType.Pixel)
        ' The names are output as one font-family list, so the browser uses the first font it has
        ' and falls back to the next ones in order.
        __ctrl.Font.Names = New String() {"Arial", "Helvetica", "sans-serif"}
        __ctrl.AutoUpdateAfterCallBack = True
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(230, Byte), Integer))
        ' NotSet combined with a width of 0 leaves the list without a visible border of its own.
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.NotSet
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.CellPadding = 0
        __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Both
        Return __ctrl
    End Function

    ''' <summary>
    ''' This function and the five after it only switch off EnabledDuringCallBack, one per control
    ''' type. Each throws if it is given a control of a different type.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control289(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.CheckBox = CType(ctrl, Anthem.CheckBox)
        __ctrl.EnabledDuringCallBack = False
        Return __ctrl
    End Function

    ''' <summary>
    ''' The AnthemExtensions.CheckBox is changed through its Anthem.CheckBox type, the same way the
    ''' extension grid is handled above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control290(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As AnthemExtensions.CheckBox = CType(ctrl, AnthemExtensions.CheckBox)
        CType(__ctrl, Anthem.CheckBox).EnabledDuringCallBack = False
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control291(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.RadioButton = CType(ctrl, Anthem.RadioButton)
        __ctrl.EnabledDuringCallBack = False
        Return __ctrl
    End Function

    ''' <summary>
    ''' The same pattern as the extension check box, applied to AnthemExtensions.RadioButton.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control292(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As AnthemExtensions.RadioButton = CType(ctrl, AnthemExtensions.RadioButton)
        CType(__ctrl, Anthem.RadioButton).EnabledDuringCallBack = False
        Return __ctrl
    End Function

    ''' <summary>
    ''' The list variants of the check box and radio button get the same single setting.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control293(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.CheckBoxList = CType(ctrl, Anthem.CheckBoxList)
        __ctrl.EnabledDuringCallBack = False
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control294(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.RadioButtonList = CType(ctrl, Anthem.RadioButtonList)
        __ctrl.EnabledDuringCallBack = False
        Return __ctrl
    End Function

    ''' <summary>
    ''' A second Anthem.CheckBox setup that sets only text: bold 10 px verdana in (214,163,77), the
    ''' colour of the second grid's header background. It does not touch EnabledDuringCallBack, so
    ''' that property keeps whatever value it already has.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control295(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.CheckBox = CType(ctrl, Anthem.CheckBox)
        __ctrl.Font.Names = New String() {"verdana"}
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(77, Byte), Integer))
        __ctrl.Font.Bold = True
        Return __ctrl
    End Function

End Class
End Namespace

Namespace Global.__ASP
    ''' <summary>
    ''' The Private constructor means the factory itself cannot be created with New from outside, so
    ''' it is used only through its Shared method.
    ''' </summary>
    Friend Class FastObjectFactory_app_theme_creme_en
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Each call returns a new CREME_EN. The return type is Object, so a caller must cast the
        ''' result before using any theme members.
        ''' </summary>
        Public Shared Function Create_ASP_CREME_EN() As Object
            Return New ASP.CREME_EN
        End Function
    End Class
End Namespace
