Option Strict On
Option Explicit On


Namespace ASP
Partial Public Class CREME_FR
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' Row style for the Anthem GridView skin, applied to its RowStyle by
    ''' __BuildControl__control267. It matches __BuildControl__control273, the alternating-row
    ''' style, except that it adds a 1px solid grey border. Both kinds of row therefore share the
    ''' cream background, the 18px height and the 11px Verdana font.
    ''' </summary>
    Private Sub __BuildControl__control272(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        ' FromArgb with three bytes leaves alpha at 255, so the colour is fully opaque. Each
        ' literal is cast to Byte and must stay within 0 to 255.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(250, Byte), CType(245, Byte), CType(235, Byte))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18.0!, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(204, Byte))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1.0!, System.Web.UI.WebControls.UnitType.Pixel)
        ' The size is a FontUnit that wraps a pixel Unit, so it is an absolute 11px rather than a
        ' named size such as Small.
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11.0!, System.Web.UI.WebControls.UnitType.Pixel))
        ' Assigning a new array replaces the whole font list. With one name and no generic family,
        ' a browser without Verdana falls back to its own default font. The DataList skin, by
        ' contrast, lists Arial, Helvetica and sans-serif.
        __ctrl.Font.Names = New String() {"Verdana"}
    End Sub

    ''' <summary>
    ''' Alternating-row style for the Anthem grid. It has the same background, height and font as
    ''' __BuildControl__control272 but sets no border.
    ''' </summary>
    Private Sub __BuildControl__control273(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(250, Byte), CType(245, Byte), CType(235, Byte))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18.0!, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11.0!, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Verdana"}
    End Sub

    ''' <summary>
    ''' Builds the skin for Anthem.GridView. ControlSkin passes in the control being skinned, and
    ''' CType narrows it; CType would throw InvalidCastException for any other type, and registering
    ''' against GetType(Anthem.GridView) keeps that from happening. Whole-grid properties are set
    ''' first, then six helper calls fill the style objects the grid owns. The method returns the
    ''' same instance it received.
    ''' </summary>
    Private Function __BuildControl__control267(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.GridView
        __ctrl = CType(ctrl, Anthem.GridView)
        ' The GridView, CheckBox, RadioButton and list builders in this file also set this Anthem
        ' flag to false, except __BuildControl__control295. The DetailsView and DataList builders
        ' leave it untouched.
        __ctrl.EnabledDuringCallBack = false
        ' The attribute goes through IAttributeAccessor because no typed property exists for
        ' arbitrary markup attributes. The string is passed on exactly as written and is not
        ' checked as CSS here.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "position: static")
        ' When this class is the page's Theme, this value overrides AutoGenerateColumns="true" in
        ' markup. The grid then shows only the columns declared in the page.
        __ctrl.AutoGenerateColumns = false
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(204, Byte))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1.0!, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.CellPadding = 0
        __ctrl.ForeColor = System.Drawing.Color.Black
        ' Horizontal draws rules between rows only. Because CellPadding is 0, cell text sits right
        ' against those rules.
        __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Horizontal
        ' Each helper changes a style object that the grid owns and exposes read-only, so the
        ' styles are changed in place rather than replaced. The six calls touch separate objects,
        ' so their order does not change the result.
        __BuildControl__control268(__ctrl.FooterStyle)
        __BuildControl__control269(__ctrl.SelectedRowStyle)
        __BuildControl__control270(__ctrl.PagerStyle)
        __BuildControl__control271(__ctrl.HeaderStyle)
        __BuildControl__control272(__ctrl.RowStyle)
        __BuildControl__control273(__ctrl.AlternatingRowStyle)
        ' Returning the argument itself fits the Control-in, Control-out shape that ControlSkin
        ' expects. No new control is created.
        Return __ctrl
    End Function

    ''' <summary>
    ''' Footer style for the AnthemExtensions grid: black text on a 204,204,153 background.
    ''' </summary>
    Private Sub __BuildControl__control275(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(153, Byte))
        __ctrl.ForeColor = System.Drawing.Color.Black
    End Sub

    Private Sub __BuildControl__control276(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(227, Byte), CType(205, Byte), CType(164, Byte))
        __ctrl.Font.Bold = true
        __ctrl.ForeColor = System.Drawing.Color.Black
    End Sub

    ''' <summary>
    ''' Pager style for the AnthemExtensions grid. Right alignment puts the page links at the right
    ''' edge of the pager row, on white.
    ''' </summary>
    Private Sub __BuildControl__control277(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.ForeColor = System.Drawing.Color.Black
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub

    ''' <summary>
    ''' Header style for the AnthemExtensions grid: white bold 11px Arial on 214,163,77,
    ''' left-aligned. The header is 20px tall, against 18px for body rows. The same 214,163,77 is
    ''' the text colour of the second Anthem CheckBox skin.
    ''' </summary>
    Private Sub __BuildControl__control278(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(214, Byte), CType(163, Byte), CType(77, Byte))
        __ctrl.Font.Bold = true
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20.0!, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11.0!, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.ForeColor = System.Drawing.Color.White
        __ctrl.Font.Names = New String() {"Arial"}
    End Sub

    ''' <summary>
    ''' Same values as __BuildControl__control272 except the font, which is Arial instead of
    ''' Verdana. Changing the shared cream or border colour means editing both helpers.
    ''' </summary>
    Private Sub __BuildControl__control279(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(250, Byte), CType(245, Byte), CType(235, Byte))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18.0!, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(204, Byte))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1.0!, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11.0!, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Arial"}
    End Sub

    ''' <summary>
    ''' Same values as __BuildControl__control273 except the font, which is Arial instead of
    ''' Verdana.
    ''' </summary>
    Private Sub __BuildControl__control280(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(250, Byte), CType(245, Byte), CType(235, Byte))
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18.0!, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(11.0!, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"Arial"}
    End Sub

    ''' <summary>
    ''' Skin for AnthemExtensions.GridView. It sets the same whole-grid values as
    ''' __BuildControl__control267, in the same order, and differs only through its six style
    ''' helpers. Lookup is by exact type, so editing one grid skin leaves the other grid type
    ''' unchanged.
    ''' </summary>
    Private Function __BuildControl__control274(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As AnthemExtensions.GridView
        __ctrl = CType(ctrl, AnthemExtensions.GridView)
        __ctrl.EnabledDuringCallBack = false
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "position: static")
        __ctrl.AutoGenerateColumns = false
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(204, Byte), CType(204, Byte), CType(204, Byte))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1.0!, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.CellPadding = 0
        __ctrl.ForeColor = System.Drawing.Color.Black
        __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Horizontal
        __BuildControl__control275(__ctrl.FooterStyle)
        __BuildControl__control276(__ctrl.SelectedRowStyle)
        __BuildControl__control277(__ctrl.PagerStyle)
        __BuildControl__control278(__ctrl.HeaderStyle)
        __BuildControl__control279(__ctrl.RowStyle)
        __BuildControl__control280(__ctrl.AlternatingRowStyle)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Footer style for the DetailsView skin. Its 74,60,140 text colour appears again in the pager
    ''' style.
    ''' </summary>
    Private Sub __BuildControl__control282(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(181, Byte), CType(199, Byte), CType(222, Byte))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(74, Byte), CType(60, Byte), CType(140, Byte))
    End Sub

    Private Sub __BuildControl__control283(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(115, Byte), CType(138, Byte), CType(156, Byte))
        __ctrl.Font.Bold = true
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(240, Byte), CType(242, Byte), CType(240, Byte))
    End Sub

    ''' <summary>
    ''' RowStyle for the DetailsView: bold 9px blue verdana on 240,236,230, in 100px-wide cells. The
    ''' text is smaller than the 11px used by the grid rows in this file.
    ''' </summary>
    Private Sub __BuildControl__control284(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(100.0!, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Bold = true
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(9.0!, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.Font.Names = New String() {"verdana"}
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(240, Byte), CType(236, Byte), CType(230, Byte))
        __ctrl.ForeColor = System.Drawing.Color.Blue
    End Sub

    Private Sub __BuildControl__control285(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(240, Byte), CType(236, Byte), CType(230, Byte))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(74, Byte), CType(60, Byte), CType(140, Byte))
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub

    Private Sub __BuildControl__control286(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(56, Byte), CType(171, Byte), CType(232, Byte))
        __ctrl.Font.Bold = true
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(240, Byte), CType(236, Byte), CType(230, Byte))
    End Sub

    ''' <summary>
    ''' Alternating DetailsView rows set only a background, the same 240,236,230 that RowStyle uses.
    ''' </summary>
    Private Sub __BuildControl__control287(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(240, Byte), CType(236, Byte), CType(230, Byte))
    End Sub

    ''' <summary>
    ''' DetailsView skin: 160px wide, rows only from fields declared in markup, CellPadding 3.
    ''' BorderStyle None is set together with a 1px width and a colour, and CSS draws no border
    ''' whose style is none. The width and colour therefore show only if the border style is
    ''' changed.
    ''' </summary>
    Private Function __BuildControl__control281(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.DetailsView
        __ctrl = CType(ctrl, Anthem.DetailsView)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(160.0!, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.AutoGenerateRows = false
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(CType(231, Byte), CType(231, Byte), CType(255, Byte))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.None
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1.0!, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.CellPadding = 3
        __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Horizontal
        __BuildControl__control282(__ctrl.FooterStyle)
        ' DetailsView has an EditRowStyle where the grids have a SelectedRowStyle, so this slot
        ' gets the bold slate 115,138,156 style.
        __BuildControl__control283(__ctrl.EditRowStyle)
        __BuildControl__control284(__ctrl.RowStyle)
        __BuildControl__control285(__ctrl.PagerStyle)
        __BuildControl__control286(__ctrl.HeaderStyle)
        __BuildControl__control287(__ctrl.AlternatingRowStyle)
        Return __ctrl
    End Function

    ''' <summary>
    ''' DataList skin. It sets only whole-list properties and calls no style helpers. The three-name
    ''' font list lets the browser fall back to Helvetica, then any sans-serif font.
    ''' </summary>
    Private Function __BuildControl__control288(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.DataList
        __ctrl = CType(ctrl, Anthem.DataList)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(165.0!, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Names = New String() {"Arial", "Helvetica", "sans-serif"}
        ' This builder is the only one in this file that sets AutoUpdateAfterCallBack.
        __ctrl.AutoUpdateAfterCallBack = true
        __ctrl.BackColor = System.Drawing.Color.FromArgb(CType(240, Byte), CType(236, Byte), CType(230, Byte))
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.NotSet
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(0.0!, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.CellPadding = 0
        __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Both
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builders __BuildControl__control289 through __BuildControl__control294 each change only the
    ''' Anthem callback flag on their own type. Nothing else about the control changes.
    ''' </summary>
    Private Function __BuildControl__control289(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.CheckBox
        __ctrl = CType(ctrl, Anthem.CheckBox)
        __ctrl.EnabledDuringCallBack = false
        Return __ctrl
    End Function

    Private Function __BuildControl__control290(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As AnthemExtensions.CheckBox
        __ctrl = CType(ctrl, AnthemExtensions.CheckBox)
        __ctrl.EnabledDuringCallBack = false
        Return __ctrl
    End Function

    Private Function __BuildControl__control291(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.RadioButton
        __ctrl = CType(ctrl, Anthem.RadioButton)
        __ctrl.EnabledDuringCallBack = false
        Return __ctrl
    End Function

    Private Function __BuildControl__control292(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As AnthemExtensions.RadioButton
        __ctrl = CType(ctrl, AnthemExtensions.RadioButton)
        __ctrl.EnabledDuringCallBack = false
        Return __ctrl
    End Function

    Private Function __BuildControl__control293(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.CheckBoxList
        __ctrl = CType(ctrl, Anthem.CheckBoxList)
        __ctrl.EnabledDuringCallBack = false
        Return __ctrl
    End Function

    Private Function __BuildControl__control294(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.RadioButtonList
        __ctrl = CType(ctrl, Anthem.RadioButtonList)
        __ctrl.EnabledDuringCallBack = false
        Return __ctrl
    End Function

    ''' <summary>
    ''' Second Anthem CheckBox skin: bold 10px verdana text in 214,163,77. Unlike
    ''' __BuildControl__control289 on the same type, it leaves EnabledDuringCallBack as the control
    ''' already has it.
    ''' </summary>
    Private Function __BuildControl__control295(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.CheckBox
        __ctrl = CType(ctrl, Anthem.CheckBox)
        __ctrl.Font.Names = New String() {"verdana"}
        __ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(10.0!, System.Web.UI.WebControls.UnitType.Pixel))
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(CType(214, Byte), CType(163, Byte), CType(77, Byte))
        __ctrl.Font.Bold = true
        Return __ctrl
    End Function

End Class
End Namespace

Namespace __ASP
''' <summary>
''' The private constructor allows no instances, so the shared function below is the only member
''' callers can use.
''' </summary>
Friend Class FastObjectFactory_app_theme_creme_fr
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Each call returns a new theme, typed as Object. The CREME_FR constructor fills the skin
    ''' table and the stylesheet list, so every returned instance has all its skins registered.
    ''' </summary>
    Public Shared Function Create_ASP_CREME_FR() As [Object]
        Return New ASP.CREME_FR()
    End Function

End Class
End Namespace
