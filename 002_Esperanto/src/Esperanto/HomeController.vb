Imports System.Web.Mvc

Namespace Esperanto
    Public Class HomeController
        Inherits System.Web.Mvc.Controller

        '
        ' GET: /Home/

        Function Index() As ActionResult
            ' Returns every session value to its starting state: a guest user, the default
            ' language and no saved search filters.
            SessionHelper.Reset()
            Return View()
        End Function

    End Class
End Namespace
