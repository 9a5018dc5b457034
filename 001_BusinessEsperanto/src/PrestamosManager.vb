Imports Model.Esperanto

''' <summary>
''' Loan operations. Each method opens its own EsperantoEntities context and disposes it in Finally,
''' so callers get entities that are no longer tied to a live context.
''' </summary>
Public Class PrestamosManager

    ''' <summary>
    ''' This instance is created when the class is first used. The private constructor makes
    ''' Instance the only way to reach it.
    ''' </summary>
    Private Shared _instance As New PrestamosManager

    Public Shared ReadOnly Property Instance() As PrestamosManager
        Get
            If _instance Is Nothing Then
                _instance = New PrestamosManager
            End If
            Return _instance
        End Get
    End Property

    Private Sub New()
    End Sub

    Public Function GetEstadoPrestamo() As List(Of EstadoPrestamo)

        Dim context As New EsperantoEntities

        Try

            ' ToList runs the procedure while the context is still open, and Finally disposes the
            ' context only after the list has been built.
            Return context.spd_GetEstadoPrestamo().ToList

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

    End Function

    Public Function AddPrestamo(ReservaId As Integer) As Prestamos

        Dim context As New EsperantoEntities

        Try

            ' SingleOrDefault yields Nothing when the procedure returns no row and throws if it
            ' returns more than one.
            Return context.spd_AddPrestamo(ReservaId).SingleOrDefault

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

    End Function

    Public Function GetPrestamosByUserId(ByVal UserId As Integer) As List(Of Prestamos)

        Dim context As New EsperantoEntities

        Try

            Dim r As List(Of Prestamos) = context.spd_GetPrestamosByUserId(UserId).ToList

            ' Related rows must be loaded here, before Finally disposes the context. Libros is
            ' loaded first because the author is reached through it, so every loan returned needs
            ' a book row.
            For Each p As Prestamos In r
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

    Public Function Buscar(ByVal PrestamoId As Integer, ByVal UserId As Integer, ByVal NIF As String, ByVal Titulo As String, ByVal AutorId As Integer, ByVal ISBN As String, ByVal EstadoPrestamo As Model.Esperanto.EstadoPrestamoEnum, ByVal FechaPrestamoIni As DateTime?, ByVal FechaPrestamoFin As DateTime?, ByVal FechaRetornoIni As DateTime?, ByVal FechaRetornoFin As DateTime?, ByVal FueraPlazo As Integer, ByVal FechaRetornaMax As Integer) As List(Of Prestamos)

        Dim context As New Model.Esperanto.EsperantoEntities

        Try
            ' The arguments follow the procedure's own order (UserId, NIF, then PrestamoId, with
            ' EstadoPrestamo before ISBN), not this method's parameter order, so keep this mapping
            ' when either side changes.
            Dim r As List(Of Prestamos) = context.spd_SearchPrestamos(UserId, NIF, PrestamoId, Titulo, AutorId, EstadoPrestamo, ISBN, FechaPrestamoIni, FechaPrestamoFin,
                                                                    FechaRetornoIni, FechaRetornoFin, FueraPlazo, FechaRetornaMax).ToList
            For Each p As Prestamos In r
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
    Public Function RetornarPrestamo(ByVal PrestamoId As Integer) As Prestamos

        Dim context As New Model.Esperanto.EsperantoEntities

        Try
            ' Nothing comes back when the procedure returns no row for PrestamoId.
            Dim r As Prestamos = context.spd_RetornarPestamo(PrestamoId).SingleOrDefault

            Return r

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try
    End Function

    Public Function GetPrestamo(ByVal PrestamoId As Integer) As Prestamos

        Dim context As New Model.Esperanto.EsperantoEntities
        Try

            Dim r As Prestamos = context.spd_GetPrestamoByPrestamoId(PrestamoId).SingleOrDefault
            ' Returning early skips the Load calls, which need an existing loan to work on.
            If r Is Nothing Then Return Nothing
            ' Loads the book and, through it, the author, publisher and genre, plus the loan state
            ' and the user. Callers can then read all of them after the context is disposed.
            r.LibrosReference.Load()
            r.Libros.AutorReference.Load()
            r.Libros.EditorialReference.Load()
            r.Libros.GeneroReference.Load()
            r.EstadoPrestamoReference.Load()
            r.UsuariosReference.Load()

            Return r

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

    End Function

End Class
