@ModelType Model.Esperanto.Prestamos
<h2>@Translation(Html, "Prestamo") @Model.PrestamoId</h2>
<p>@Translation(Html, "Titulo"): @Model.Libros.Titulo (@Model.Libros.Autor.Descripcion, @Model.Libros.Editorial.Descripcion, @Translation(Html, Model.Libros.Genero.Descripcion))</p>
<p>@Translation(Html, "Usuario"): @Model.Usuarios.NIF - @Model.Usuarios.Nombre @Model.Usuarios.Apellido1</p>
<p>@Translation(Html, "FechaPrestamo"): @GetFormat_Date((Model.FechaPrestamo)) · @Translation(Html, "FechaRetorno"): @GetFormat_Date((Model.FechaRetorno))</p>
<p>@Translation(Html, "Estado"): @Translation(Html, Model.EstadoPrestamo.Descripcion)</p>
