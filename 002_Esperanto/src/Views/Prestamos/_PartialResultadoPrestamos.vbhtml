@ModelType List(Of Model.Esperanto.Prestamos)
<table>
    <tr>
        <th>@Translation(Html, "Prestamo")</th>
        <th>@Translation(Html, "Titulo")</th>
        <th>@Translation(Html, "Autor")</th>
        <th>@Translation(Html, "FechaPrestamo")</th>
        <th>@Translation(Html, "FechaRetorno")</th>
        <th>@Translation(Html, "Estado")</th>
        <th></th>
    </tr>
    @For Each Prestamo As Model.Esperanto.Prestamos In Model
        @<tr>
            <td>@Prestamo.PrestamoId</td>
            <td title="@Prestamo.Libros.Titulo">@EllipsisText(Html, Prestamo.Libros.Titulo, 40)</td>
            <td>@Prestamo.Libros.Autor.Descripcion</td>
            <td>@GetFormat_Date((Prestamo.FechaPrestamo))</td>
            <td>@GetFormat_Date((Prestamo.FechaRetorno))</td>
            <td>@Translation(Html, CType(Prestamo.EstadoPrestamoId, EstadoPrestamoEnum).ToString())</td>
            <td>
                <button type="button" data-post="@Url.Action("Detail", "Prestamos")" data-body="PrestamoId=@Prestamo.PrestamoId" data-target="detalle">@Translation(Html, "Detalle")</button>
                <button type="button" data-post="@Url.Action("Retornar", "Prestamos")" data-body="PrestamoId=@Prestamo.PrestamoId">@Translation(Html, "Retornar")</button>
            </td>
        </tr>
    Next
</table>
