@ModelType Model.Esperanto.Libros
@Code
    Dim Nuevo As Boolean = (Model.LibroId = 0)
End Code
<h1>@Translation(Html, If(Nuevo, "NuevoLibro", "Libro"))</h1>
<p>@Model.Autor.Descripcion · @Model.Editorial.Descripcion · @Translation(Html, Model.Genero.Descripcion) · @Translation(Html, Model.IdiomaLibro.Descripcion) · @Translation(Html, Model.TipoDocumento.Descripcion)</p>
<form action="@Url.Action(If(Nuevo, "NuevoLibro", "EditarLibro"), "Libros")" method="post">
    <input type="hidden" name="hdnLibroId" value="@Model.LibroId" />
    <p><label>@Translation(Html, "Titulo") <input type="text" name="txtTitulo" value="@Model.Titulo" /></label></p>
    <p><label>@Translation(Html, "Autor") @Html.DropDownAutor("ddlAutor", "", Model.AutorId)</label></p>
    <p><label>@Translation(Html, "Editorial") @Html.DropDownEditorial("ddlEditorial", "", Model.EditorialId)</label></p>
    <p><label>@Translation(Html, "Genero") @Html.DropDownGenero("ddlGenero", "", Model.GeneroId)</label></p>
    <p><label>@Translation(Html, "Idioma") @Html.DropDownIdiomaLibro("ddlIdiomaLibro", "", Model.IdiomaId)</label></p>
    <p><label>@Translation(Html, "Tipo") @Html.DropDownTipoDocumento("ddlTipoDocumento", "", Model.TipoId)</label></p>
    <p><label>@Translation(Html, "ISBN") <input type="text" name="txtISBN" value="@Model.ISBN" /></label></p>
    <p><label>@Translation(Html, "Stock") <input type="text" name="txtStock" value="@Model.Stock" /></label></p>
    <p><label>@Translation(Html, "Sinopsis") <textarea name="hdnSinopsis" rows="4" cols="60">@Model.Sinopsis</textarea></label></p>
    <button type="submit">@Translation(Html, "Guardar")</button>
</form>
