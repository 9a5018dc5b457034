Imports System.Web.Mvc
Imports System.Web.Routing

Public Class RouteConfig
    Public Shared Sub RegisterRoutes(ByVal routes As RouteCollection)
        routes.IgnoreRoute("{resource}.axd/{*pathInfo}")
        ' MapRoute toma los siguientes parámetros, que se deben especificar en el orden que se indica:
        ' (1) Ruta URL
        ' (2) Valores predeterminados
        routes.MapRoute( _
         name:="Default", _
         url:="{controller}/{action}/{id}", _
         defaults:=New With {.controller = "Home", .action = "Index", .id = UrlParameter.Optional} _
        )

    End Sub
End Class
