Imports Model.Esperanto
Imports Xunit

' The tests share one database and one site: they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Users for the tests, each with a NIF of its own, built as UsuariosController.GetUser builds them.
''' </summary>
Public Module TestData

    Public Function NewNIF() As String
        Return Guid.NewGuid().ToString("N").Substring(0, 12)
    End Function

    Public Function NewUser(Optional idIdioma As Integer = IdiomaEnum.Castellano) As Usuarios
        Return New Usuarios With {
            .UserId = -1, .NIF = NewNIF(), .Nombre = "Ada", .Apellido1 = "Lovelace", .Apellido2 = "Byron",
            .Telf = "600000000", .Direccion = "Carrer Major 1", .Poblacion = "Girona", .Email = "ada@example.org",
            .Password = "secret", .RolId = RolEnum.Usuario, .FechaNacimiento = New Date(1990, 5, 17),
            .FechaAlta = Now, .Estado = EstadoUsuario.Activo, .IdIdioma = idIdioma}
    End Function

    ''' <summary>Registers a new user through UsuariosManager.AddUser and returns it with its id.</summary>
    Public Function AddUser(Optional idIdioma As Integer = IdiomaEnum.Castellano) As Usuarios
        Dim user As Usuarios = NewUser(idIdioma)
        user.UserId = Business.Esperanto.UsuariosManager.Instance.AddUser(user)
        Return user
    End Function

End Module
