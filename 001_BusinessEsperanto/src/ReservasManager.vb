Imports Model.Esperanto

''' <summary>
''' Reservation operations built the same way as the loan ones: one EsperantoEntities context per
''' call, disposed in Finally, with related rows loaded before disposal.
''' </summary>
Public Class ReservasManager

    Private Shared _instance As New ReservasManager

    Public Shared ReadOnly Property Instance() As ReservasManager
        Get
            If _instance Is Nothing Then
                _instance = New ReservasManager
            End If
            Return _instance
        End Get
    End Property

    Private Sub New()
    End Sub

    Public Function AddReserva(ByVal UserId As Integer, ByVal LibroId As Integer) As Reservas

        Dim context As New EsperantoEntities

        Try

            ' Returns Nothing when the procedure gives no row, and throws if it gives more than
            ' one.
            Return context.spd_AddReserva(UserId, LibroId).SingleOrDefault

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try
    End Function

    Public Function GetReservasByUserId(ByVal UserId As Integer) As List(Of Reservas)

        Dim context As New EsperantoEntities

        Try

            Dim r As List(Of Reservas) = context.spd_GetReservasByUserId(UserId).ToList

            ' The book and its author must be loaded before the context is disposed. Libros comes
            ' first because AutorReference is reached through it.
            For Each p As Reservas In r
                p.LibrosReference.Load()
                p.Libros.AutorReference.Load()
            Next

            Return r

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

    End Function


    Public Function GetEstadosReserva() As List(Of EstadoReserva)

        Dim context As New EsperantoEntities

        Try

            ' ToList materialises the states before the context is disposed, so the list stays
            ' usable afterwards.
            Return context.spd_GetEstadoReserva().ToList

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

    End Function

    Public Sub Cancelar(ReservaId As Integer)
        Dim context As New EsperantoEntities

        Try

            ' Runs the cancellation procedure only for its effect, and any result it returns is
            ' discarded.
            context.spd_CancelarReserva(ReservaId)

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try
    End Sub

    Public Function Buscar(ByVal ReservaId As Integer, ByVal UserId As Integer, ByVal NIF As String, ByVal Titulo As String, ByVal AutorId As Integer, ByVal ISBN As String, ByVal EstadoReserva As Model.Esperanto.EstadoReservaEnum, ByVal FechaReservaIni As DateTime?, ByVal FechaReservaFin As DateTime?, ByVal FechaCancelacionIni As DateTime?, ByVal FechaCancelacionFin As DateTime?) As List(Of Reservas)


        Dim context As New Model.Esperanto.EsperantoEntities

        Try
            ' The procedure's argument order differs from this method's: UserId and NIF come
            ' before ReservaId, and EstadoReserva sits before ISBN.
            Dim r As List(Of Reservas) = context.spd_SearchReservas(UserId, NIF, ReservaId, Titulo, AutorId, EstadoReserva, ISBN, FechaReservaIni, FechaReservaFin,
                                                FechaCancelacionIni, FechaCancelacionFin).ToList
            For Each p As Reservas In r
                p.LibrosReference.Load()
                p.Libros.AutorReference.Load()
            Next

            Return r

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

    End Function

    Public Function GetReserva(ByVal ReservaId As Integer) As Reservas

        Dim context As New Model.Esperanto.EsperantoEntities

        Try
            Dim r As Reservas = context.spd_GetReservaByReservaId(ReservaId).SingleOrDefault
            ' A missing reservation returns Nothing before any Load call is made on it.
            If r Is Nothing Then Return Nothing
            ' Loads everything a detail view may read while the context is still open: the book
            ' with its author, publisher and genre, the reservation state and the user.
            r.LibrosReference.Load()
            r.Libros.AutorReference.Load()
            r.Libros.EditorialReference.Load()
            r.Libros.GeneroReference.Load()
            r.EstadoReservaReference.Load()
            r.UsuariosReference.Load()

            Return r

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

    End Function

End Class
