@ModelType System.Web.Mvc.HandleErrorInfo
<h1>@Translation(Html, "Error")</h1>
<p>@Translation(Html, "ErrorTexto")</p>
@If Model IsNot Nothing Then
    @<p>@Model.ControllerName / @Model.ActionName</p>
End If
