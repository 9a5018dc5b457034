@ModelType List(Of Model.Esperanto.Usuarios)
<table>
    <tr>
        <th>@Translation(Html, "NIF")</th>
        <th>@Translation(Html, "Nombre")</th>
        <th>@Translation(Html, "Email")</th>
        <th>@Translation(Html, "Poblacion")</th>
        <th></th>
    </tr>
    @For Each Usuario As Model.Esperanto.Usuarios In Model
        @<tr>
            <td>@Usuario.NIF</td>
            <td>@Usuario.Nombre @Usuario.Apellido1 @Usuario.Apellido2</td>
            <td>@Usuario.Email</td>
            <td>@Usuario.Poblacion</td>
            <td><a href="@Url.Action("Perfil", "Usuarios", New With {.Id = Usuario.UserId})">@Translation(Html, "Perfil")</a></td>
        </tr>
    Next
</table>
