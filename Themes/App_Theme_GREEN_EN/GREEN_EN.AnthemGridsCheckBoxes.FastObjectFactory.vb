' Sets look-and-behaviour defaults on Anthem and AnthemExtensions grid, detail, list and input
' controls for a green theme, and supplies a factory that creates that theme object. Each function
' that takes a Control casts it to one exact control type, writes control-level properties, hands
' the control's footer, header, row and other style objects to small Subs that fill them in place,
' and returns the same instance. The style Subs share no state and return nothing; their only
' effect is on the TableItemStyle they receive. The factory class creates a new GREEN_EN on each
' call.
Imports Microsoft.VisualBasic
Imports Anthem.GridView
Imports Anthem
Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class GREEN_EN

    Inherits System.Web.UI.PageTheme
    ''' <summary>
    ''' Fills the header style passed in by the Anthem.GridView function: an opaque light green
    ''' background, bold white 11px Verdana, left aligned, 20 pixels tall. FromArgb gets only red,
    ''' green and blue here, so alpha is 255; for example (184, 215, 177) is fully opaque.
    ''' </summary>
    Private Sub __BuildControl__control271(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(184, 215, 177)
        __ctrl.Font.Bold = True
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        ' FontUnit.Parse turns the text "11px" into a pixel font size, so the string must keep a
        ' form FontUnit accepts or styling fails when this runs.
        __ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("11px")
        __ctrl.ForeColor = System.Drawing.Color.White
        ' Assigning a new array replaces the whole font list instead of adding Verdana to names
        ' already present.
        __ctrl.Font.Names = New String() {"Verdana"}
    End Sub
    ''' <summary>
    ''' Ordinary grid rows get the same grey as alternating rows, plus a 1px solid light grey
    ''' border; changing the background here alone makes rows visibly alternate.
    ''' </summary>
    Private Sub __BuildControl__control272(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(226, 230, 225)
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(204, 204, 204)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("11px")
        __ctrl.Font.Names = New String() {"Verdana"}
    End Sub
    ''' <summary>
    ''' Alternating rows match the ordinary row colour, height and font but set no border, so any
    ''' border change made in the Sub above does not reach every second row.
    ''' </summary>
    Private Sub __BuildControl__control273(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(226, 230, 225)
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("11px")
        __ctrl.Font.Names = New String() {"Verdana"}
    End Sub
    ''' <summary>
    ''' CType throws InvalidCastException when the control is not an Anthem.GridView. The same
    ''' object is returned after its properties and six style objects are set.
    ''' </summary>
    Private Function __BuildControl__control267(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.GridView
        __ctrl = CType(ctrl, Anthem.GridView)
        __ctrl.EnabledDuringCallBack = False
        ' WebControl implements IAttributeAccessor explicitly, so the cast is needed to call
        ' SetAttribute; the pair is kept as a raw attribute named Style rather than going through
        ' the typed style properties.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "position: static")
        __ctrl.AutoGenerateColumns = False
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(204, 204, 204)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.CellPadding = 0
        __ctrl.ForeColor = System.Drawing.Color.Black
        ' With zero cell padding and horizontal grid lines, only lines between rows are drawn and
        ' cell text sits against those lines.
        __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Horizontal
        ' Each style object belongs to the grid, so these calls change it in place; the Subs'
        ' return values are not used because they have none.
        __BuildControl__control268(__ctrl.FooterStyle)
        __BuildControl__control269(__ctrl.SelectedRowStyle)
        __BuildControl__control270(__ctrl.PagerStyle)
        __BuildControl__control271(__ctrl.HeaderStyle)
        __BuildControl__control272(__ctrl.RowStyle)
        __BuildControl__control273(__ctrl.AlternatingRowStyle)
        Return __ctrl
    End Function

    ''' <summary>
    ''' The footer of the AnthemExtensions grid uses a khaki background with black text, unlike the
    ''' Anthem grid, whose footer Sub is not shown.
    ''' </summary>
    Private Sub __BuildControl__control275(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(204, 204, 153)
        __ctrl.ForeColor = System.Drawing.Color.Black
    End Sub
    Private Sub __BuildControl__control276(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(184, 215, 177)
        __ctrl.Font.Bold = True
        __ctrl.ForeColor = System.Drawing.Color.Black
    End Sub
    ''' <summary>
    ''' The pager row for the AnthemExtensions grid is white with black text and right-aligned page
    ''' links.
    ''' </summary>
    Private Sub __BuildControl__control277(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.ForeColor = System.Drawing.Color.Black
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub
    ''' <summary>
    ''' Same header settings as the Anthem grid's header Sub, except the font is Arial instead of
    ''' Verdana.
    ''' </summary>
    Private Sub __BuildControl__control278(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(184, 215, 177)
        __ctrl.Font.Bold = True
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        __ctrl.Height = New System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("11px")
        __ctrl.ForeColor = System.Drawing.Color.White
        __ctrl.Font.Names = New String() {"Arial"}
    End Sub
    Private Sub __BuildControl__control279(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(226, 230, 225)
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(204, 204, 204)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("11px")
        __ctrl.Font.Names = New String() {"Arial"}
    End Sub
    Private Sub __BuildControl__control280(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(226, 230, 225)
        __ctrl.Height = New System.Web.UI.WebControls.Unit(18, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("11px")
        __ctrl.Font.Names = New String() {"Arial"}
    End Sub
    ''' <summary>
    ''' Repeats every grid-level setting of the Anthem.GridView function for
    ''' AnthemExtensions.GridView, but calls its own style Subs (Arial fonts, different footer
    ''' colours). The two functions share no code, so a change to common grid settings must be made
    ''' in both to keep them alike.
    ''' </summary>
    Private Function __BuildControl__control274(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As AnthemExtensions.GridView
        __ctrl = CType(ctrl, AnthemExtensions.GridView)
        __ctrl.EnabledDuringCallBack = False
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "position: static")
        __ctrl.AutoGenerateColumns = False
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(204, 204, 204)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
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

    Private Sub __BuildControl__control282(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(181, 199, 222)
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(74, 60, 140)
    End Sub
    ''' <summary>
    ''' The edit row of the details view gets a slate background with bold near-white text.
    ''' </summary>
    Private Sub __BuildControl__control283(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(115, 138, 156)
        __ctrl.Font.Bold = True
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(240, 242, 240)
    End Sub
    ''' <summary>
    ''' Data rows are fixed at 100 pixels wide with bold 9px blue text; the lowercase font name
    ''' still matches because CSS font family names are case-insensitive.
    ''' </summary>
    Private Sub __BuildControl__control284(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Font.Bold = True
        __ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("9px")
        __ctrl.Font.Names = New String() {"verdana"}
        __ctrl.BackColor = System.Drawing.Color.FromArgb(240, 242, 240)
        __ctrl.ForeColor = System.Drawing.Color.Blue
    End Sub
    Private Sub __BuildControl__control285(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(240, 242, 240)
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(74, 60, 140)
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub
    Private Sub __BuildControl__control286(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(56, 171, 232)
        __ctrl.Font.Bold = True
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(240, 242, 240)
    End Sub
    Private Sub __BuildControl__control287(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.BackColor = System.Drawing.Color.FromArgb(240, 242, 240)
    End Sub
    ''' <summary>
    ''' Sizes the details view to 160 pixels and turns off row generation, so only explicitly
    ''' defined fields are shown. Six style Subs are applied, and the cast throws for any other
    ''' control type.
    ''' </summary>
    Private Function __BuildControl__control281(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.DetailsView
        __ctrl = CType(ctrl, Anthem.DetailsView)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(160, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.AutoGenerateRows = False
        __ctrl.BackColor = System.Drawing.Color.White
        __ctrl.BorderColor = System.Drawing.Color.FromArgb(231, 231, 255)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.None
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(1, System.Web.UI.WebControls.UnitType.Pixel)
        ' Three pixels of cell padding give detail rows more room than the grids, which use zero.
        __ctrl.CellPadding = 3
        __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Horizontal
        __BuildControl__control282(__ctrl.FooterStyle)
        __BuildControl__control283(__ctrl.EditRowStyle)
        __BuildControl__control284(__ctrl.RowStyle)
        __BuildControl__control285(__ctrl.PagerStyle)
        __BuildControl__control286(__ctrl.HeaderStyle)
        __BuildControl__control287(__ctrl.AlternatingRowStyle)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Sets only control-level properties on the data list and calls no style Subs, so its item and
    ''' header styles keep whatever values they had.
    ''' </summary>
    Private Function __BuildControl__control288(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.DataList
        __ctrl = CType(ctrl, Anthem.DataList)
        __ctrl.Width = New System.Web.UI.WebControls.Unit(165, System.Web.UI.WebControls.UnitType.Pixel)
        ' The browser takes the first of these three fonts that it has, ending with the generic
        ' sans-serif family.
        __ctrl.Font.Names = New String() {"Arial", "Helvetica", "sans-serif"}
        __ctrl.AutoUpdateAfterCallBack = True
        __ctrl.BackColor = System.Drawing.Color.FromArgb(240, 242, 240)
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.NotSet
        ' A zero-pixel border width together with NotSet style leaves the outer border effectively
        ' invisible while GridLines.Both still asks for cell lines.
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.CellPadding = 0
        __ctrl.GridLines = System.Web.UI.WebControls.GridLines.Both
        Return __ctrl
    End Function

    ''' <summary>
    ''' This and the next five functions each cast to one input control type and only turn off
    ''' EnabledDuringCallBack; Anthem and AnthemExtensions variants get separate functions even
    ''' though the body is the same.
    ''' </summary>
    Private Function __BuildControl__control289(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.CheckBox
        __ctrl = CType(ctrl, Anthem.CheckBox)
        __ctrl.EnabledDuringCallBack = False
        Return __ctrl
    End Function

    Private Function __BuildControl__control290(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As AnthemExtensions.CheckBox
        __ctrl = CType(ctrl, AnthemExtensions.CheckBox)
        __ctrl.EnabledDuringCallBack = False
        Return __ctrl
    End Function

    Private Function __BuildControl__control291(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.RadioButton
        __ctrl = CType(ctrl, Anthem.RadioButton)
        __ctrl.EnabledDuringCallBack = False
        Return __ctrl
    End Function

    Private Function __BuildControl__control292(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As AnthemExtensions.RadioButton
        __ctrl = CType(ctrl, AnthemExtensions.RadioButton)
        __ctrl.EnabledDuringCallBack = False
        Return __ctrl
    End Function

    Private Function __BuildControl__control293(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.CheckBoxList
        __ctrl = CType(ctrl, Anthem.CheckBoxList)
        __ctrl.EnabledDuringCallBack = False
        Return __ctrl
    End Function

    Private Function __BuildControl__control294(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.RadioButtonList
        __ctrl = CType(ctrl, Anthem.RadioButtonList)
        __ctrl.EnabledDuringCallBack = False
        Return __ctrl
    End Function

    ''' <summary>
    ''' A second function for Anthem.CheckBox sets a bold 10px Verdana font in light green and
    ''' leaves EnabledDuringCallBack untouched, so a checkbox styled only by this function keeps its
    ''' own setting for that flag.
    ''' </summary>
    Private Function __BuildControl__control295(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control
        Dim __ctrl As Anthem.CheckBox
        __ctrl = CType(ctrl, Anthem.CheckBox)
        __ctrl.Font.Names = New String() {"verdana"}
        __ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px")
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(184, 215, 177)
        __ctrl.Font.Bold = True
        Return __ctrl
    End Function

End Class
End Namespace

Namespace __ASP
''' <summary>
''' Holds one shared creation method; its private empty constructor means no instance of this class
''' can be made from outside it.
''' </summary>
Friend Class FastObjectFactory_app_theme_green_en

    ' Methods
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Returns a new GREEN_EN on each call, typed as Object, so the caller must cast it to
    ''' PageTheme or GREEN_EN before using theme members.
    ''' </summary>
    Public Shared Function Create_ASP_GREEN_EN() As Object
        Return New ASP.GREEN_EN
    End Function


End Class
End Namespace
