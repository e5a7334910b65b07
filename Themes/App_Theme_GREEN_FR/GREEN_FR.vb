Option Strict On
Option Explicit On

Imports System.Collections.Specialized

Namespace ASP
<Global.System.Runtime.CompilerServices.CompilerGlobalScope()> _
Partial Public Class GREEN_FR
    Inherits System.Web.UI.PageTheme
    
    ''' <summary>
    ''' Shared, so one value serves every instance of this theme class.
    ''' </summary>
    Private Shared __initialized As Boolean
    
#Region "Control Skin Registration"
    
    ''' <summary>
    ''' HybridDictionary starts as a small list and switches to a hashtable as entries grow.
    ''' </summary>
    Private __controlSkins As HybridDictionary
    
#End Region

#Region "Stylesheet Registration"
    
    ''' <summary>
    ''' Array of strings, Nothing until assigned.
    ''' </summary>
    Private __linkedStyleSheets() As String
    
#End Region
    
End Class
End Namespace
