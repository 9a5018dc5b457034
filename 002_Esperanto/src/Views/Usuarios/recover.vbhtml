<h1>@Translation(Html, "RecuperarPassword")</h1>
<form action="@Url.Action("RecoverPass", "Usuarios")" method="post" data-target="UserId">
    <p><label>@Translation(Html, "NIF") <input type="text" name="NIF" /></label></p>
    <p><label>@Translation(Html, "Email") <input type="text" name="Email" /></label></p>
    <p><label>@Translation(Html, "FechaNacimiento") <input type="text" name="FechaNacimiento" placeholder="dd/mm/aaaa" /></label></p>
    <button type="submit">@Translation(Html, "Comprobar")</button>
</form>
<form action="@Url.Action("UpdatePass", "Usuarios")" method="post">
    <p><label>@Translation(Html, "Usuario") <input type="text" id="UserId" name="UserId" readonly="readonly" /></label></p>
    <p><label>@Translation(Html, "NuevaPassword") <input type="password" name="Password" /></label></p>
    <button type="submit">@Translation(Html, "Guardar")</button>
</form>
