@ModelType Model.Esperanto.Reservas
<h1>@Translation(Html, "BuscarReservas")</h1>
<form action="@Url.Action("Buscar", "Reservas")" method="post" data-target="resultados">
    <label>@Translation(Html, "Reserva") <input type="text" name="ReservaId" value="@(If(Model.ReservaId = Generales.ValorNuloINT, "", Model.ReservaId.ToString()))" /></label>
    <label>@Translation(Html, "NIF") <input type="text" name="NIF" value="@Model.Usuarios.NIF" /></label>
    <label>@Translation(Html, "Titulo") <input type="text" name="Titulo" value="@Model.Libros.Titulo" /></label>
    <label>@Translation(Html, "Autor") @Html.DropDownAutor("AutorId", "", Model.Libros.AutorId)</label>
    <label>@Translation(Html, "ISBN") <input type="text" name="ISBN" value="@Model.Libros.ISBN" /></label>
    <label>@Translation(Html, "Estado") @Html.DropDownEstadosReserva("EstadoReserva", "", Model.EstadoReservaId)</label>
    <label>@Translation(Html, "FechaReserva") <input type="text" name="FechaReservaIni" value="@GetFormat_Date((Model.FechaReservaIni))" placeholder="dd/mm/aaaa" />
        - <input type="text" name="FechaReservaFin" value="@GetFormat_Date((Model.FechaReservaFin))" placeholder="dd/mm/aaaa" /></label>
    <label>@Translation(Html, "FechaCancelacion") <input type="text" name="FechaCancelacionIni" value="@GetFormat_Date((Model.FechaCancelacionIni))" placeholder="dd/mm/aaaa" />
        - <input type="text" name="FechaCancelacionFin" value="@GetFormat_Date((Model.FechaCancelacionFin))" placeholder="dd/mm/aaaa" /></label>
    <button type="submit">@Translation(Html, "Buscar")</button>
</form>
<div id="resultados"></div>
<div id="detalle"></div>
