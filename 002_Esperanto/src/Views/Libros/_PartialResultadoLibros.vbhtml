@ModelType List(Of Model.Esperanto.Libros)
<table>
    <tr>
        <th>@Translation(Html, "Titulo")</th>
        <th>@Translation(Html, "Autor")</th>
        <th>@Translation(Html, "ISBN")</th>
        <th></th>
    </tr>
    @For Each Libro As Model.Esperanto.Libros In Model
        @<tr>
            <td title="@Libro.Titulo">@EllipsisText(Html, Libro.Titulo, 40)</td>
            <td>@Libro.Autor.Descripcion</td>
            <td>@Libro.ISBN</td>
            <td>
                <a href="@Url.Action("Detail", "Libros", New With {.LibroId = Libro.LibroId})">@Translation(Html, "Detalle")</a>
                <a href="@Url.Action("Editar", "Libros", New With {.LibroId = Libro.LibroId})">@Translation(Html, "Editar")</a>
                <button type="button" data-post="@Url.Action("Reservar", "Reservas")" data-body="LibroId=@Libro.LibroId">@Translation(Html, "Reservar")</button>
            </td>
        </tr>
    Next
</table>
