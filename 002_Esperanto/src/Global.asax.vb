Imports System.Web.Http
Imports System.Web.Mvc
Imports System.Web.Optimization
Imports System.Web.Routing

Public Class MvcApplication
    Inherits System.Web.HttpApplication

    ''' <summary>
    ''' Runs once when the application starts. It registers areas, the Web API configuration, global
    ''' filters, MVC routes and script/style bundles, in that order.
    ''' </summary>
    Sub Application_Start()
      AreaRegistration.RegisterAllAreas()

      WebApiConfig.Register(GlobalConfiguration.Configuration)
      FilterConfig.RegisterGlobalFilters(GlobalFilters.Filters)
      RouteConfig.RegisterRoutes(RouteTable.Routes)
      BundleConfig.RegisterBundles(BundleTable.Bundles)
    End Sub
  End Class
