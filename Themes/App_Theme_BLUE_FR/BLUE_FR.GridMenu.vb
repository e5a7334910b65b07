' Sets the look of a GridView and a Menu for the BLUE_FR theme, and holds three further Subs that
' each write a few values into a Style. The grid function casts the control and sets its own table
' appearance. It then hands each of its six row and section style objects to a small Sub that
' writes colors, fonts, sizes and alignment into that object in place. The menu function does the
' same for its static and dynamic menu styles, using CSS class names rather than inline values. No
' fields are shared; each function works only on the control or style passed to it.
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Namespace ASP
Partial Public Class BLUE_FR
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' Footer row style. Each nested CType pair converts a literal to Byte and back to Integer, so
    ''' 204 stays 204 and FromArgb receives red, green and blue in the 0 to 255 range. A literal
    ''' above 255 would fail the constant Byte conversion at compile time.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control109(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(153, Byte), Integer))
        __ctrl.ForeColor = System.Drawing.Color.Black

    End Sub

    ''' <summary>
    ''' Selected row style. Setting Bold to False explicitly marks the value as set, so a bold from
    ''' any style merged beneath it does not carry through to the selected row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control110(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(245, Byte), Integer))
        __ctrl.Font.Bold = False
        __ctrl.ForeColor = System.Drawing.Color.White

    End Sub

    ''' <summary>
    ''' Pager style. Right alignment places the page links at the right edge of the pager row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control111(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.ForeColor = System.Drawing.Color.Black
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right

    End Sub

    ''' <summary>
    ''' Header style. The 20 pixel height and 11 pixel Verdana bold text apply only to the header
    ''' row, not to data rows.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control112(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(232, Byte), Integer))
        __ctrl.Font.Bold = True
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        ' A FontUnit built from a pixel Unit is an absolute 11px size, unlike the em size in
        ' control122, which scales with the parent font.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.ForeColor = System.Drawing.Color.White
        __ctrl.Font.Names = New String() {"Verdana"}

    End Sub

    ''' <summary>
    ''' Data row style. The 18 pixel height acts as a minimum for a table row, so taller cell
    ''' content still grows the row. This is the only row style here with a 1 pixel solid border.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control113(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(235, Byte), Integer))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}

    End Sub

    ''' <summary>
    ''' Alternating row style. GridView merges it over RowStyle, so values left unset here, such as
    ''' the border, come from control113 and alternating rows differ only where this Sub sets a
    ''' value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control114(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(235, Byte), Integer))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}

    End Sub

    ''' <summary>
    ''' The cast throws InvalidCastException when ctrl is not a GridView or a class derived from it.
    ''' The same instance is returned, with the page's own settings kept unless overwritten below.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control108(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.GridView = CType(ctrl, System.Web.UI.WebControls.GridView)

        ' The attribute is written through IAttributeAccessor as a literal CSS string rather than
        ' through a typed property.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "position: static")
        __ctrl.AutoGenerateColumns = False
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        ' Zero cell padding keeps cells tight. Horizontal grid lines draw rules between rows only,
        ' with no vertical lines between columns.
        __ctrl.CellPadding = 0
        __ctrl.ForeColor = System.Drawing.Color.Black
        __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Horizontal
        ' The helpers return nothing. They work because each property getter returns the grid's
        ' own style object, so the values are written straight into the grid.
        __BuildControl__control109(__ctrl.FooterStyle)
        __BuildControl__control110(__ctrl.SelectedRowStyle)
        __BuildControl__control111(__ctrl.PagerStyle)
        __BuildControl__control112(__ctrl.HeaderStyle)
        __BuildControl__control113(__ctrl.RowStyle)
        __BuildControl__control114(__ctrl.AlternatingRowStyle)
        Return __ctrl

    End Function

    ''' <summary>
    ''' The three class names here only take effect if a stylesheet in the theme defines them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control116(ByVal __ctrl As System.Web.UI.WebControls.SubMenuStyle)

        __ctrl.CssClass = "menu"

    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control117(ByVal __ctrl As System.Web.UI.WebControls.SubMenuStyle)

        __ctrl.CssClass = "menuPopup"

    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control118(ByVal __ctrl As System.Web.UI.WebControls.MenuItemStyle)

        __ctrl.CssClass = "menuPopupItem"
        ' Strikeout is set to False explicitly so popup items override any strikeout inherited
        ' from a containing style.
        __ctrl.Font.Strikeout = False

    End Sub

    ''' <summary>
    ''' Same pattern as the grid: the cast throws when ctrl is not a Menu, and the received instance
    ''' is returned.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control115(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As System.Web.UI.WebControls.Menu = CType(ctrl, System.Web.UI.WebControls.Menu)

        ' Both pop-out flags are False, so items with children show no built-in arrow image,
        ' either statically or in popups.
        __ctrl.DynamicEnableDefaultPopOutImage = False
        ' Up to two levels below the static level open as popups, and deeper items are not shown.
        ' A negative value would make the Menu throw ArgumentOutOfRangeException.
        __ctrl.MaximumDynamicDisplayLevels = 2
        __ctrl.Orientation = System.Web.UI.WebControls.Orientation.Vertical
        __ctrl.StaticEnableDefaultPopOutImage = False
        __BuildControl__control116(__ctrl.StaticMenuStyle)
        __BuildControl__control117(__ctrl.DynamicMenuStyle)
        __BuildControl__control118(__ctrl.DynamicMenuItemStyle)
        Return __ctrl

    End Function

    ''' <summary>
    ''' Writes background, border color, font family and white text into any Style. It leaves border
    ''' width and style untouched.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control120(ByVal __ctrl As System.Web.UI.WebControls.Style)

        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(254, Byte), Integer))
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(214, Byte), Integer))
        __ctrl.Font.Names = New String() {"Verdana"}
        __ctrl.ForeColor = System.Drawing.Color.White

    End Sub

    ''' <summary>
    ''' Sets only the text color and leaves every other property of the style unchanged.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control121(ByVal __ctrl As System.Web.UI.WebControls.Style)

        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(214, Byte), Integer))

    End Sub

    ''' <summary>
    ''' 0.8 em scales with the parent font, for example an 11px parent gives about 8.8px text. The !
    ''' suffix makes 0.8 a Single literal.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control122(ByVal __ctrl As System.Web.UI.WebControls.Style)

        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(0.8!, System.Web.UI.WebControls.UnitType.Em))

    End Sub

End Class
End Namespace
