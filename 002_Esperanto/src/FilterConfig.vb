Imports System.Web.Mvc

Public Class FilterConfig
    Public Shared Sub RegisterGlobalFilters(ByVal filters As GlobalFilterCollection)
        ' Applies HandleErrorAttribute to every controller action, so unhandled exceptions render
        ' the Error view when custom errors are enabled.
        filters.Add(New HandleErrorAttribute())
    End Sub
End Class
