@ModelType Model.Esperanto.Prestamos
<h1>@Translation(Html, "BuscarPrestamos")</h1>
<form action="@Url.Action("Buscar", "Prestamos")" method="post" data-target="resultados">
    <label>@Translation(Html, "Prestamo") <input type="text" name="PrestamoId" value="@(If(Model.PrestamoId = Generales.ValorNuloINT, "", Model.PrestamoId.ToString()))" /></label>
    <label>@Translation(Html, "NIF") <input type="text" name="NIF" value="@Model.Usuarios.NIF" /></label>
    <label>@Translation(Html, "Titulo") <input type="text" name="Titulo" value="@Model.Libros.Titulo" /></label>
    <label>@Translation(Html, "Autor") @Html.DropDownAutor("AutorId", "", Model.Libros.AutorId)</label>
    <label>@Translation(Html, "ISBN") <input type="text" name="ISBN" value="@Model.Libros.ISBN" /></label>
    <label>@Translation(Html, "Estado") @Html.DropDownEstadosPrestamos("EstadoPrestamo", "", Model.EstadoPrestamoId)</label>
    <label>@Translation(Html, "FechaPrestamo") <input type="text" name="FechaPrestamoIni" value="@GetFormat_Date((Model.FechaPrestamoIni))" placeholder="dd/mm/aaaa" />
        - <input type="text" name="FechaPrestamoFin" value="@GetFormat_Date((Model.FechaPrestamoFin))" placeholder="dd/mm/aaaa" /></label>
    <label>@Translation(Html, "FechaRetorno") <input type="text" name="FechaRetornoIni" value="@GetFormat_Date((Model.FechaRetornoIni))" placeholder="dd/mm/aaaa" />
        - <input type="text" name="FechaRetornoFin" value="@GetFormat_Date((Model.FechaRetornoFin))" placeholder="dd/mm/aaaa" /></label>
    <label>@Translation(Html, "FueraPlazo") @Html.DropDownPlazo("FueraPlazo", "", Model.FueraPlazo)</label>
    <button type="submit">@Translation(Html, "Buscar")</button>
</form>
<div id="resultados"></div>
<div id="detalle"></div>
