@ModelType Model.Esperanto.Libros
<h1>@Translation(Html, "BuscarLibros")</h1>
<form action="@Url.Action("Buscar", "Libros")" method="post" data-target="resultados">
    <label>@Translation(Html, "Titulo") <input type="text" name="Titulo" value="@Model.Titulo" /></label>
    <label>@Translation(Html, "Editorial") @Html.DropDownEditorial("EditorialId", "", Model.EditorialId)</label>
    <label>@Translation(Html, "Autor") @Html.DropDownAutor("AutorId", "", Model.AutorId)</label>
    <label>@Translation(Html, "Genero") @Html.DropDownGenero("GeneroId", "", Model.GeneroId)</label>
    <label>@Translation(Html, "Disponibilidad") @Html.DropDownDisponibilidad("Disponibilidad", "", Model.Disponible)</label>
    <label>@Translation(Html, "ISBN") <input type="text" name="ISBN" value="@Model.ISBN" /></label>
    <label>@Translation(Html, "Idioma") @Html.DropDownIdiomaLibro("IdiomaId", "", Model.IdiomaId)</label>
    <label>@Translation(Html, "Tipo") @Html.DropDownTipoDocumento("TipoId", "", Model.TipoId)</label>
    <label>@Translation(Html, "Prestado") @Html.DropDownPrestamo("Prestado", "")</label>
    <button type="submit">@Translation(Html, "Buscar")</button>
</form>
<div id="resultados"></div>
