' The skin builders this theme registers (BLUE_EN.SkinTable.vb) but whose bodies were not among
' the shipped pieces: control267 and 271 to 295. The grid style builders 268 to 270 are in
' BLUE_EN.AnthemImageButtonsImages.vb. Written after the same builders of BLUE_FR, whose colours
' equal this theme's in every builder both themes hold.
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class BLUE_EN
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' Header-row style for the grid built by control267. It fills the TableItemStyle it is given
    ''' in place, so the grid's own HeaderStyle object ends up holding these values. FromArgb with
    ''' three arguments gives an opaque colour (alpha 255). The same 56,171,232 is used again as the
    ''' DetailsView header background in control286 and as the checkbox text colour in control295.
    ''' </summary>
    Private Sub __BuildControl__control271(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
    __ctrl.BackColor = System.Drawing.Color.FromArgb(56,171,232)
    __ctrl.Font.Bold = true
    __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
    __ctrl.Height = New System.Web.UI.WebControls.Unit(20.0, System.Web.UI.WebControls.UnitType.Pixel)
    ' The size wraps a pixel Unit, so it renders as a fixed 11px rather than a relative named
    ' size. Every grid row style here uses 11 px; only the DetailsView row style in control284
    ' uses 9.
    __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11.0, System.Web.UI.WebControls.UnitType.Pixel))
    __ctrl.ForeColor = System.Drawing.Color.White
    __ctrl.Font.Names = New String() {"Verdana"}
    
End Sub

    ''' <summary>
    ''' Body-row style: rows 18 px high with a 1 px solid border in 204,204,204, the same colour as
    ''' the outer border control267 puts on the grid itself.
    ''' </summary>
    Private Sub __BuildControl__control272(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
    __ctrl.BackColor = System.Drawing.Color.FromArgb(173,214,235)
    __ctrl.Height = New System.Web.UI.WebControls.Unit(18.0, System.Web.UI.WebControls.UnitType.Pixel)
    __ctrl.BorderColor = System.Drawing.Color.FromArgb(204,204,204)
    __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
    __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1.0, System.Web.UI.WebControls.UnitType.Pixel)
    __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11.0, System.Web.UI.WebControls.UnitType.Pixel))
    __ctrl.Font.Names = New String() {"Verdana"}
    
End Sub

    ''' <summary>
    ''' Repeats control272's back colour, height and font and adds nothing of its own, so these
    ''' values give alternating rows no look of their own.
    ''' </summary>
    Private Sub __BuildControl__control273(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
    __ctrl.BackColor = System.Drawing.Color.FromArgb(173,214,235)
    __ctrl.Height = New System.Web.UI.WebControls.Unit(18.0, System.Web.UI.WebControls.UnitType.Pixel)
    __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11.0, System.Web.UI.WebControls.UnitType.Pixel))
    __ctrl.Font.Names = New String() {"Verdana"}
    
End Sub

    ''' <summary>
    ''' Skins an Anthem.GridView and returns the same instance, typed as Control, to the caller.
    ''' </summary>
    Private Function __BuildControl__control267(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
    Dim __ctrlParser1 As System.Web.UI.Control
    Dim __ctrl as Anthem.GridView
    ' This is a narrowing conversion from Control, so a control that is not an Anthem.GridView
    ' raises InvalidCastException here before any property is set.
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    ' Goes through IAttributeAccessor to write a raw attribute on the control instead of a typed
    ' property, so this value bypasses the Style object set by the lines below.
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "position: static")
    ' With automatic generation off, the columns have to come from the page's own column
    ' declarations.
    __ctrl.AutoGenerateColumns = false
    __ctrl.BackColor = System.Drawing.Color.White
    __ctrl.BorderColor = System.Drawing.Color.FromArgb(204,204,204)
    __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
    __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1.0, System.Web.UI.WebControls.UnitType.Pixel)
    ' With zero padding, the vertical spacing in cells comes from the 18 and 20 px row heights set
    ' by the row and header builders.
    __ctrl.CellPadding = 0
    __ctrl.ForeColor = System.Drawing.Color.Black
    __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Horizontal
    ' Each call fills a separate style object owned by the grid, so the six calls do not overwrite
    ' one another's values.
    __BuildControl__control268(__ctrl.FooterStyle)
    __BuildControl__control269(__ctrl.SelectedRowStyle)
    __BuildControl__control270(__ctrl.PagerStyle)
    __BuildControl__control271(__ctrl.HeaderStyle)
    __BuildControl__control272(__ctrl.RowStyle)
    __BuildControl__control273(__ctrl.AlternatingRowStyle)
    ' The caller gets back the very instance it passed in, not a copy.
    __ctrlParser1 = __ctrl
    Return __ctrlParser1
    
End Function

    Private Sub __BuildControl__control275(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
    __ctrl.BackColor = System.Drawing.Color.FromArgb(204,204,153)
    __ctrl.ForeColor = System.Drawing.Color.Black
    
End Sub

    Private Sub __BuildControl__control276(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
    __ctrl.BackColor = System.Drawing.Color.FromArgb(151,218,243)
    __ctrl.Font.Bold = true
    __ctrl.ForeColor = System.Drawing.Color.Black
    
End Sub

    Private Sub __BuildControl__control277(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
    __ctrl.BackColor = System.Drawing.Color.White
    __ctrl.ForeColor = System.Drawing.Color.Black
    __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
    
End Sub

    Private Sub __BuildControl__control278(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
    ' This header background differs from control271's, and control277's pager is right-aligned on
    ' white. These sub-styles are the only differences from control267's grid.
    __ctrl.BackColor = System.Drawing.Color.FromArgb(10,135,190)
    __ctrl.Font.Bold = true
    __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
    __ctrl.Height = New System.Web.UI.WebControls.Unit(20.0, System.Web.UI.WebControls.UnitType.Pixel)
    __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11.0, System.Web.UI.WebControls.UnitType.Pixel))
    __ctrl.ForeColor = System.Drawing.Color.White
    ' This grid skin uses Arial throughout, while control271 to 273 use Verdana. The two grid
    ' skins therefore differ in font as well as in colour.
    __ctrl.Font.Names = New String() {"Arial"}
    
End Sub

    Private Sub __BuildControl__control279(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
    __ctrl.BackColor = System.Drawing.Color.FromArgb(217,235,242)
    __ctrl.Height = New System.Web.UI.WebControls.Unit(18.0, System.Web.UI.WebControls.UnitType.Pixel)
    __ctrl.BorderColor = System.Drawing.Color.FromArgb(204,204,204)
    __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
    __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1.0, System.Web.UI.WebControls.UnitType.Pixel)
    __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11.0, System.Web.UI.WebControls.UnitType.Pixel))
    __ctrl.Font.Names = New String() {"Arial"}
    
End Sub

    Private Sub __BuildControl__control280(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
    __ctrl.BackColor = System.Drawing.Color.FromArgb(217,235,242)
    __ctrl.Height = New System.Web.UI.WebControls.Unit(18.0, System.Web.UI.WebControls.UnitType.Pixel)
    __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11.0, System.Web.UI.WebControls.UnitType.Pixel))
    __ctrl.Font.Names = New String() {"Arial"}
    
End Sub

    ''' <summary>
    ''' Applies the same grid-level settings as control267, but to AnthemExtensions.GridView, and
    ''' passes its sub-styles to builders 275 to 280. The conversion below throws
    ''' InvalidCastException for any control that is not an AnthemExtensions.GridView.
    ''' </summary>
    Private Function __BuildControl__control274(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
    Dim __ctrlParser1 As System.Web.UI.Control
    Dim __ctrl as AnthemExtensions.GridView
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "position: static")
    __ctrl.AutoGenerateColumns = false
    __ctrl.BackColor = System.Drawing.Color.White
    __ctrl.BorderColor = System.Drawing.Color.FromArgb(204,204,204)
    __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
    __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1.0, System.Web.UI.WebControls.UnitType.Pixel)
    __ctrl.CellPadding = 0
    __ctrl.ForeColor = System.Drawing.Color.Black
    __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Horizontal
    __BuildControl__control275(__ctrl.FooterStyle)
    __BuildControl__control276(__ctrl.SelectedRowStyle)
    __BuildControl__control277(__ctrl.PagerStyle)
    __BuildControl__control278(__ctrl.HeaderStyle)
    __BuildControl__control279(__ctrl.RowStyle)
    __BuildControl__control280(__ctrl.AlternatingRowStyle)
    __ctrlParser1 = __ctrl
    Return __ctrlParser1
    
End Function

    Private Sub __BuildControl__control282(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
    __ctrl.BackColor = System.Drawing.Color.FromArgb(181,199,222)
    __ctrl.ForeColor = System.Drawing.Color.FromArgb(74,60,140)
    
End Sub

    Private Sub __BuildControl__control283(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
    __ctrl.BackColor = System.Drawing.Color.FromArgb(115,138,156)
    __ctrl.Font.Bold = true
    __ctrl.ForeColor = System.Drawing.Color.FromArgb(247,247,247)
    
End Sub

    ''' <summary>
    ''' Row style for the DetailsView: the rows are 100 px wide, inside the 160 px overall width
    ''' that control281 sets. CSS matches font family names without regard to case, so "verdana"
    ''' renders the same as "Verdana".
    ''' </summary>
    Private Sub __BuildControl__control284(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
    __ctrl.Width = New System.Web.UI.WebControls.Unit(100.0, System.Web.UI.WebControls.UnitType.Pixel)
    __ctrl.Font.Bold = true
    ' At 9 px this is the smallest text size in these builders, two pixels below the grid rows.
    __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(9.0, System.Web.UI.WebControls.UnitType.Pixel))
    __ctrl.Font.Names = New String() {"verdana"}
    __ctrl.BackColor = System.Drawing.Color.FromArgb(231,231,255)
    __ctrl.ForeColor = System.Drawing.Color.Blue
    
End Sub

    ''' <summary>
    ''' Pager cells are right-aligned on the same 231,231,255 background that control284 gives the
    ''' rows.
    ''' </summary>
    Private Sub __BuildControl__control285(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
    __ctrl.BackColor = System.Drawing.Color.FromArgb(231,231,255)
    __ctrl.ForeColor = System.Drawing.Color.FromArgb(74,60,140)
    __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
    
End Sub

    Private Sub __BuildControl__control286(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
    __ctrl.BackColor = System.Drawing.Color.FromArgb(56,171,232)
    __ctrl.Font.Bold = true
    __ctrl.ForeColor = System.Drawing.Color.FromArgb(247,247,247)
    
End Sub

    ''' <summary>
    ''' Sets only a back colour. The DetailsView merges its alternating style over RowStyle, so
    ''' alternating rows keep control284's bold 9 px blue text and change only the background.
    ''' </summary>
    Private Sub __BuildControl__control287(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
    __ctrl.BackColor = System.Drawing.Color.FromArgb(247,247,247)
    
End Sub

    ''' <summary>
    ''' Skins an Anthem.DetailsView. Footer, edit-row, row, pager, header and alternating styles
    ''' come from builders 282 to 287.
    ''' </summary>
    Private Function __BuildControl__control281(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
    Dim __ctrlParser1 As System.Web.UI.Control
    Dim __ctrl as Anthem.DetailsView
    __ctrl = ctrl
    __ctrl.Width = New System.Web.UI.WebControls.Unit(160.0, System.Web.UI.WebControls.UnitType.Pixel)
    __ctrl.AutoGenerateRows = false
    __ctrl.BackColor = System.Drawing.Color.White
    __ctrl.BorderColor = System.Drawing.Color.FromArgb(231,231,255)
    ' With the border style at None no border is drawn, even though a width and a colour are set
    ' above.
    __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.None
    __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1.0, System.Web.UI.WebControls.UnitType.Pixel)
    ' Padding of 3 here, against 0 in both grid skins, so the DetailsView cells carry their own
    ' inner spacing.
    __ctrl.CellPadding = 3
    __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Horizontal
    __BuildControl__control282(__ctrl.FooterStyle)
    ' EditRowStyle applies only while the DetailsView is in edit mode, and gives the row bold text
    ' in 247,247,247 on 115,138,156.
    __BuildControl__control283(__ctrl.EditRowStyle)
    __BuildControl__control284(__ctrl.RowStyle)
    __BuildControl__control285(__ctrl.PagerStyle)
    __BuildControl__control286(__ctrl.HeaderStyle)
    __BuildControl__control287(__ctrl.AlternatingRowStyle)
    __ctrlParser1 = __ctrl
    Return __ctrlParser1
    
End Function

    ''' <summary>
    ''' Skins an Anthem.DataList at the control level only. No item styles are passed to other
    ''' builders, so item appearance comes from the page.
    ''' </summary>
    Private Function __BuildControl__control288(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
    Dim __ctrlParser1 As System.Web.UI.Control
    Dim __ctrl as Anthem.DataList
    __ctrl = ctrl
    __ctrl.Width = New System.Web.UI.WebControls.Unit(165.0, System.Web.UI.WebControls.UnitType.Pixel)
    ' The three names render as one font-family list, so the browser falls back from Arial to
    ' Helvetica and then to its generic sans-serif face.
    __ctrl.Font.Names = New String() {"Arial", "Helvetica", "sans-serif"}
    __ctrl.AutoUpdateAfterCallBack = true
    __ctrl.BackColor = System.Drawing.Color.FromArgb(238,249,254)
    ' NotSet leaves the border style out of the rendered style and the width is 0 px. The outer
    ' table border therefore stays off while GridLines below still draws the cell rules.
    __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.NotSet
    __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(0.0, System.Web.UI.WebControls.UnitType.Pixel)
    __ctrl.CellPadding = 0
    __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Both
    __ctrlParser1 = __ctrl
    Return __ctrlParser1
    
End Function

    ''' <summary>
    ''' Builders 289 to 294 share one pattern: convert the control to a single Anthem or
    ''' AnthemExtensions type and set only EnabledDuringCallBack to false. A control of any other
    ''' type raises InvalidCastException on the conversion.
    ''' </summary>
    Private Function __BuildControl__control289(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
    Dim __ctrlParser1 As System.Web.UI.Control
    Dim __ctrl as Anthem.CheckBox
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrlParser1 = __ctrl
    Return __ctrlParser1
    
End Function

    Private Function __BuildControl__control290(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
    Dim __ctrlParser1 As System.Web.UI.Control
    Dim __ctrl as AnthemExtensions.CheckBox
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrlParser1 = __ctrl
    Return __ctrlParser1
    
End Function

    Private Function __BuildControl__control291(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
    Dim __ctrlParser1 As System.Web.UI.Control
    Dim __ctrl as Anthem.RadioButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrlParser1 = __ctrl
    Return __ctrlParser1
    
End Function

    Private Function __BuildControl__control292(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
    Dim __ctrlParser1 As System.Web.UI.Control
    Dim __ctrl as AnthemExtensions.RadioButton
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrlParser1 = __ctrl
    Return __ctrlParser1
    
End Function

    Private Function __BuildControl__control293(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
    Dim __ctrlParser1 As System.Web.UI.Control
    Dim __ctrl as Anthem.CheckBoxList
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrlParser1 = __ctrl
    Return __ctrlParser1
    
End Function

    Private Function __BuildControl__control294(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
    Dim __ctrlParser1 As System.Web.UI.Control
    Dim __ctrl as Anthem.RadioButtonList
    __ctrl = ctrl
    __ctrl.EnabledDuringCallBack = false
    __ctrlParser1 = __ctrl
    Return __ctrlParser1
    
End Function

    ''' <summary>
    ''' A second builder for Anthem.CheckBox. Unlike control289, it sets font and text colour and
    ''' leaves EnabledDuringCallBack untouched.
    ''' </summary>
    Private Function __BuildControl__control295(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
    Dim __ctrlParser1 As System.Web.UI.Control
    Dim __ctrl as Anthem.CheckBox
    __ctrl = ctrl
    __ctrl.Font.Names = New String() {"verdana"}
    ' 10 px bold Verdana in 56,171,232, the colour of the grid header background in control271.
    __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(10.0, System.Web.UI.WebControls.UnitType.Pixel))
    __ctrl.ForeColor = System.Drawing.Color.FromArgb(56,171,232)
    __ctrl.Font.Bold = true
    __ctrlParser1 = __ctrl
    Return __ctrlParser1
    
End Function

End Class
End Namespace
