@ModelType Model.Esperanto.Usuarios
<h1>@Translation(Html, "BuscarUsuarios")</h1>
<form action="@Url.Action("Buscar", "Usuarios")" method="post" data-target="resultados">
    <label>@Translation(Html, "Nombre") <input type="text" name="Nombre" value="@Model.Nombre" /></label>
    <label>@Translation(Html, "Apellido1") <input type="text" name="Apellido1" value="@Model.Apellido1" /></label>
    <label>@Translation(Html, "Apellido2") <input type="text" name="Apellido2" value="@Model.Apellido2" /></label>
    <label>@Translation(Html, "Telefono") <input type="text" name="Telefono" value="@Model.Telf" /></label>
    <label>@Translation(Html, "NIF") <input type="text" name="NIF" value="@Model.NIF" /></label>
    <label>@Translation(Html, "Poblacion") <input type="text" name="Poblacion" value="@Model.Poblacion" /></label>
    <label>@Translation(Html, "Rol") @Html.DropDownRol("Rol", "", False, Model.RolId)</label>
    <label>@Translation(Html, "Estado") @Html.DropDownEstado("Estado", "", Model.Estado)</label>
    <label>@Translation(Html, "Prestado") @Html.DropDownPrestamo("Prestado", "")</label>
    <button type="submit">@Translation(Html, "Buscar")</button>
</form>
<div id="resultados"></div>
