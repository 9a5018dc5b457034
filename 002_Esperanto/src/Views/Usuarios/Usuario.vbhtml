@ModelType Model.Esperanto.Usuarios
@Code
    Dim Nuevo As Boolean = (Model.UserId = Generales.ValorNuloINT)
End Code
<h1>@Translation(Html, If(Nuevo, "Registro", "Perfil"))</h1>
<form action="@Url.Action(If(Nuevo, "AddUser", "UpdateUser"), "Usuarios")" method="post">
    <input type="hidden" name="hdnUserId" value="@Model.UserId" />
    <input type="hidden" name="hdnFechaAlta" value="@GetFormat_Date((Model.FechaAlta))" />
    <input type="hidden" name="hdnFechaBaja" value="@GetFormat_Date((Model.FechaBaja))" />
    <p><label>@Translation(Html, "NIF") <input type="text" name="txtNIF" value="@Model.NIF" /></label></p>
    @If Nuevo Then
        @<p><label>@Translation(Html, "Password") <input type="password" name="txtPassword" /></label></p>
    End If
    <p><label>@Translation(Html, "Nombre") <input type="text" name="txtNombre" value="@Model.Nombre" /></label></p>
    <p><label>@Translation(Html, "Apellido1") <input type="text" name="txtApellido1" value="@Model.Apellido1" /></label></p>
    <p><label>@Translation(Html, "Apellido2") <input type="text" name="txtApellido2" value="@Model.Apellido2" /></label></p>
    <p><label>@Translation(Html, "Email") <input type="text" name="txtEmail" value="@Model.Email" /></label></p>
    <p><label>@Translation(Html, "FechaNacimiento") <input type="text" name="txtFechaNacimiento" value="@GetFormat_Date((Model.FechaNacimiento))" placeholder="dd/mm/aaaa" /></label></p>
    <p><label>@Translation(Html, "Telefono") <input type="text" name="txtTelf" value="@Model.Telf" /></label></p>
    <p><label>@Translation(Html, "Direccion") <input type="text" name="txtDireccion" value="@Model.Direccion" /></label></p>
    <p><label>@Translation(Html, "Poblacion") <input type="text" name="txtPoblacion" value="@Model.Poblacion" /></label></p>
    <p><label>@Translation(Html, "Idioma") @Html.DropDownIdioma("ddlIdioma", "", Model.IdIdioma)</label></p>
    @If SessionHelper.User.RolId = RolEnum.Administrador Then
        @<p><label>@Translation(Html, "Rol") @Html.DropDownRol("ddlRol", "", False, Model.RolId)</label></p>
        @<p><label>@Translation(Html, "Estado") @Html.DropDownEstado("ddlEstado", "", Model.Estado)</label></p>
    Else
        @<input type="hidden" name="ddlRol" value="@Model.RolId" />
        @<input type="hidden" name="ddlEstado" value="@Model.Estado" />
    End If
    <button type="submit">@Translation(Html, "Guardar")</button>
</form>
