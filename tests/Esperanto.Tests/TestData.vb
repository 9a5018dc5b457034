Imports System.Configuration
Imports System.Data.EntityClient
Imports Model.Esperanto
Imports MySqlConnector
Imports Xunit

' The tests share one database and one site: they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Users and books for the tests, each user with a NIF of its own, built as the controllers build them.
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

    ''' <summary>Adds a book through LibrosManager.AddLibro and returns its id.</summary>
    Public Function AddLibro(stock As Integer, Optional titulo As String = Nothing) As Integer
        Return Business.Esperanto.LibrosManager.Instance.AddLibro(New Libros With {
            .Titulo = If(titulo, "Libro " & NewNIF()), .ISBN = NewNIF(), .TipoId = 1, .IdiomaId = 2, .EditorialId = 1,
            .AutorId = 1, .GeneroId = 1, .Stock = stock, .Sinopsis = "Sinopsis"})
    End Function

    ''' <summary>Runs one statement on the test database, its values given as parameters @p0, @p1, ...</summary>
    Public Sub Sql(text As String, ParamArray values As Object())
        Dim entity As New EntityConnectionStringBuilder(ConfigurationManager.ConnectionStrings("EsperantoEntities").ConnectionString)
        Using connection As New MySqlConnection(entity.ProviderConnectionString), command As New MySqlCommand(text, connection)
            For i As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            connection.Open()
            command.ExecuteNonQuery()
        End Using
    End Sub

End Module
