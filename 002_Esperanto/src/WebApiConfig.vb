Imports System.Web.Http

Public Class WebApiConfig
    ''' <summary>
    ''' Maps URLs like api/{controller}/5 to the named Web API controller. The trailing id segment
    ''' may be omitted.
    ''' </summary>
    Public Shared Sub Register(ByVal config As HttpConfiguration)
        ' Rutas de Web API
        config.Routes.MapHttpRoute(
            name:="DefaultApi",
            routeTemplate:="api/{controller}/{id}",
            defaults:=New With {.id = RouteParameter.Optional}
        )


    End Sub
End Class
