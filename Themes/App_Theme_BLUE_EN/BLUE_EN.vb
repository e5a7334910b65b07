' Page theme class that holds linked style sheet paths and a dictionary of control skins.
Option Strict Off
Option Explicit On

Namespace ASP


<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Partial Public Class BLUE_EN
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' Shared, so one flag is common to every instance of this theme.
    ''' </summary>
    Private Shared __initialized As Boolean

    Private __linkedStyleSheets() As String

    Private __controlSkins As System.Collections.Specialized.HybridDictionary

End Class

End Namespace
