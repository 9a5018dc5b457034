Imports System.Runtime.CompilerServices
Imports System.Web.Mvc

Public Module UrlExtensions

    <Extension()>
    Function Image(ByRef helper As UrlHelper, ByVal fileName As String) As String
        ' Resolves the app-relative path under ~/Images into a URL usable in the page, inserting
        ' fileName unchanged.
        Return helper.Content(String.Format("~/Images/{0}", fileName))
    End Function

    <Extension()>
    Function ContentImage(ByRef helper As UrlHelper, ByVal fileName As String) As String
        ' Produces exactly the same URL as Image.
        Return helper.Content(String.Format("~/Images/{0}", fileName))
    End Function

End Module
