@ModelType Model.Esperanto.Reservas
<h2>@Translation(Html, "Reserva") @Model.ReservaId</h2>
<p>@Translation(Html, "Titulo"): @Model.Libros.Titulo (@Model.Libros.Autor.Descripcion, @Model.Libros.Editorial.Descripcion, @Translation(Html, Model.Libros.Genero.Descripcion))</p>
<p>@Translation(Html, "Usuario"): @Model.Usuarios.NIF - @Model.Usuarios.Nombre @Model.Usuarios.Apellido1</p>
<p>@Translation(Html, "FechaReserva"): @GetFormat_Date((Model.FechaReserva)) · @Translation(Html, "FechaCancelacion"): @GetFormat_Date((Model.FechaCancelacion))</p>
<p>@Translation(Html, "Estado"): @Translation(Html, Model.EstadoReserva.Descripcion)</p>
