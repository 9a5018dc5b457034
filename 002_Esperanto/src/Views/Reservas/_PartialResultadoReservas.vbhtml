@ModelType List(Of Model.Esperanto.Reservas)
<table>
    <tr>
        <th>@Translation(Html, "Reserva")</th>
        <th>@Translation(Html, "Titulo")</th>
        <th>@Translation(Html, "Autor")</th>
        <th>@Translation(Html, "FechaReserva")</th>
        <th>@Translation(Html, "FechaCancelacion")</th>
        <th>@Translation(Html, "Estado")</th>
        <th></th>
    </tr>
    @For Each Reserva As Model.Esperanto.Reservas In Model
        @<tr>
            <td>@Reserva.ReservaId</td>
            <td title="@Reserva.Libros.Titulo">@EllipsisText(Html, Reserva.Libros.Titulo, 40)</td>
            <td>@Reserva.Libros.Autor.Descripcion</td>
            <td>@GetFormat_Date((Reserva.FechaReserva))</td>
            <td>@GetFormat_Date((Reserva.FechaCancelacion))</td>
            <td>@Translation(Html, CType(Reserva.EstadoReservaId, EstadoReservaEnum).ToString())</td>
            <td>
                <button type="button" data-post="@Url.Action("Detail", "Reservas")" data-body="ReservaId=@Reserva.ReservaId" data-target="detalle">@Translation(Html, "Detalle")</button>
                <button type="button" data-post="@Url.Action("Cancelar", "Reservas")" data-body="ReservaId=@Reserva.ReservaId">@Translation(Html, "Cancelar")</button>
                <button type="button" data-post="@Url.Action("Prestar", "Prestamos")" data-body="ReservaId=@Reserva.ReservaId">@Translation(Html, "Prestar")</button>
            </td>
        </tr>
    Next
</table>
