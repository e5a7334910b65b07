Imports ASP.Resources
Namespace Global.ASP
Partial Public Class Controls_Zona2_Lupa


    '''<summary>
    '''Control txtTexto.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo del archivo de código subyacente al mover de lugar la declaración del campo del ámbito del diseñador del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents txtTexto As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control btnBuscar.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Modificar la declaración del campo del archivo de código subyacente al mover de lugar la declaración del campo del ámbito del diseñador del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents btnBuscar As Global.System.Web.UI.WebControls.ImageButton

End Class
End Namespace
