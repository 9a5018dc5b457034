Imports Model.Esperanto

''' <summary>
''' User operations. Like the other managers, this one opens and disposes one context per call.
''' </summary>
Public Class UsuariosManager

    Private Shared _instance As New UsuariosManager

    Public Shared ReadOnly Property Instance() As UsuariosManager
        Get
            If _instance Is Nothing Then
                _instance = New UsuariosManager
            End If
            Return _instance
        End Get
    End Property

    Private Sub New()
    End Sub

    Public Function Login(ByVal NIF As String, ByVal Pass As String) As Usuarios

        Dim _usuario As Usuarios

        Dim context As New EsperantoEntities

        Try

            ' Nothing is returned when NIF and Pass match no user, because the matching is done
            ' inside the procedure.
            _usuario = context.spd_Login(NIF, Pass).SingleOrDefault

        Catch ex As Exception

            Throw ex

        Finally
            context.Dispose()
        End Try

        Return _usuario
    End Function

    Public Function AddUser(user As Usuarios) As Integer
        Dim UserId As Integer

        Dim context As New EsperantoEntities

        Try
            With user
                ' The active flag is always passed as True, so new users start active. If the
                ' procedure returns no row, UserId stays 0.
                UserId = context.spd_AddUser(.NIF, .Nombre, .Apellido1, .Apellido2, .Telf, .Direccion, .Poblacion, .Email, .Password, .RolId, .FechaNacimiento, .FechaAlta, .FechaBaja, True, .IdIdioma).SingleOrDefault
            End With

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

        Return UserId
    End Function

    Public Function GetUser(ByVal Id As Integer) As Usuarios
        Dim context As New EsperantoEntities

        Dim user As Usuarios

        Try

            ' Returns Nothing for an unknown Id.
            user = context.spd_GetUser(Id).SingleOrDefault

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

        Return user

    End Function
    Public Function UpdateUser(user As Usuarios) As Integer
        Dim usercontext As New EsperantoEntities


        Try
            ' This changes the caller's own object. For example, Estado 0 stamps FechaBaja with
            ' the current time and sends active as False, while Estado 1 sends True and leaves
            ' FechaBaja as it is.
            If user.Estado = 0 Then
                user.FechaBaja = Now
            End If
            With user
                ' Password is not sent here, so it changes only through UpdatePass.
                Return usercontext.spd_UpdateUser(.UserId, .NIF, .Nombre, .Apellido1, .Apellido2, .Telf, .Direccion, .Poblacion, .Email, .RolId, .FechaNacimiento, .FechaAlta,
                                                  .FechaBaja, (.Estado <> 0), .IdIdioma).SingleOrDefault
            End With

        Catch ex As Exception
            Throw ex
        Finally
            usercontext.Dispose()
        End Try
    End Function

    Public Function Buscar(ByVal Nombre As String, ByVal Apellido1 As String, ByVal Apellido2 As String, ByVal Telefono As String, ByVal NIF As String, ByVal Poblacion As String, ByVal Rol As RolEnum, ByVal Estado As Integer, ByVal Prestado As Integer) As List(Of Usuarios)
        Dim context As New EsperantoEntities

        Try

            ' Arguments are passed straight through, and any filtering by them is done by
            ' spd_SearchUser.
            Return context.spd_SearchUser(Nombre, Apellido1, Apellido2, Telefono, NIF, Poblacion, Rol, Estado, Prestado).ToList

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

    End Function

    Public Function Recover(ByVal NIF As String, ByVal Email As String, FechaNacimiento As Date) As Usuarios
        Dim context As New EsperantoEntities

        Try

            ' Returns Nothing when the procedure finds no user for these three values.
            Return context.spd_Recover(NIF, Email, FechaNacimiento).SingleOrDefault
        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try
    End Function

    Public Sub UpdatePass(ByVal UserId As Integer, ByVal Password As String)
        Dim context As New EsperantoEntities
        Try

            ' Runs only for its effect, and the procedure's result is not read.
            context.spd_UpdatePass(UserId, Password)

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try
    End Sub

    Public Function Get_Rol() As List(Of Rol)
        Dim RolList As List(Of Rol) = Nothing

        Dim cont As New EsperantoEntities
        Try

            ' ToList materialises the roles before the context is disposed, so the list stays
            ' usable afterwards.
            RolList = cont.spd_GetRols().ToList

        Catch ex As Exception
            Throw ex
        Finally
            cont.Dispose()
        End Try

        Return RolList
    End Function

End Class
