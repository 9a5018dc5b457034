<h1>@Translation(Html, "Bienvenida")</h1>
<form action="@Url.Action("Login", "Usuarios")" method="post" data-next="@Url.Action("Buscador", "Libros")">
    <label>@Translation(Html, "NIF") <input type="text" name="NIF" /></label>
    <label>@Translation(Html, "Password") <input type="password" name="Pass" /></label>
    <button type="submit">@Translation(Html, "Entrar")</button>
</form>
<p>
    <button type="button" data-post="@Url.Action("Invitado", "Usuarios")" data-next="@Url.Action("Buscador", "Libros")">@Translation(Html, "EntrarInvitado")</button>
</p>
<p>
    <a href="@Url.Action("Registro", "Usuarios")">@Translation(Html, "Registro")</a> |
    <a href="@Url.Action("recover", "Usuarios")">@Translation(Html, "RecuperarPassword")</a>
</p>
