' Provides one shared method that returns a new BLUE_FR theme object; the private constructor
' stops the factory class itself from being created.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace __ASP
Friend Class FastObjectFactory_app_theme_blue_fr

  Private Sub New()
    ' This class cannot be instantiated.
  End Sub

  Public Shared Function Create_ASP_BLUE_FR() As System.Object
    Return New ASP.BLUE_FR()
  End Function
End Class
End Namespace
