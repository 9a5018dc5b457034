Imports System.Web.Mvc

Namespace Esperanto
    Public Class ErrorController
        Inherits System.Web.Mvc.Controller

        '
        ' GET: /Error/

        Function Index() As ActionResult
            ' Renders the shared "Error" view by name rather than a view named after this action.
            Return View("Error")
        End Function

    End Class
End Namespace
