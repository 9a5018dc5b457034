Imports Model.Esperanto

''' <summary>
''' Each method opens its own EsperantoEntities context, makes one stored-procedure call through it
''' and disposes the context in Finally. Each call is therefore its own unit of work, and any
''' related object a caller needs must be loaded before the method returns, as Buscar and GetLibro
''' do.
''' </summary>
Public Class LibrosManager

    ''' <summary>
    ''' The shared initializer creates this field eagerly, so the Nothing check in Instance only
    ''' matters if the field is cleared. The constructor is private, so no instance is created
    ''' outside this class.
    ''' </summary>
    Private Shared _instance As New LibrosManager

    Public Shared ReadOnly Property Instance() As LibrosManager
        Get
            If _instance Is Nothing Then
                _instance = New LibrosManager
            End If
            Return _instance
        End Get
    End Property

    Private Sub New()
    End Sub

    Public Function AddLibro(ByVal Libro As Libros) As Integer

        Dim context As New EsperantoEntities

        Try
            With Libro
                ' SingleOrDefault takes the single value the procedure returns. If the procedure
                ' returns no row the result is 0, and if it returns more than one row the call
                ' throws.
                Return context.spd_AddLibro(.Titulo, .ISBN, .TipoId, .IdiomaId, .EditorialId, .AutorId, .GeneroId, .Stock, .Sinopsis).SingleOrDefault
            End With

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

    End Function

    Public Function EditLibro(ByVal Libro As Libros) As Integer

        Dim context As New EsperantoEntities

        Try
            With Libro
                ' The call's return value is passed straight through. The tests expect 1 when one
                ' book is updated.
                Return context.spd_UpdateLibro(.LibroId, .Titulo, .ISBN, .TipoId, .IdiomaId, .EditorialId, .AutorId, .GeneroId, .Stock, .Sinopsis)
            End With

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

    End Function

    Public Function Buscar(ByVal Titulo As String, ByVal EditorialId As Integer, ByVal AutorId As Integer, ByVal GeneroId As Integer, ByVal Disponibilidad As Integer, ByVal ISBN As String, ByVal IdiomaId As Integer, ByVal TipoId As Integer, ByVal Prestado As Integer) As List(Of Libros)

        Dim context As New EsperantoEntities

        Try
            ' ToList runs the procedure while the context is still open. As the tests show, -1
            ' (Generales.ValorNuloINT) and empty or Nothing text each mean "no filter" for their
            ' criterion.
            Dim r As List(Of Libros) = context.spd_SearchLibros(Titulo, EditorialId, AutorId, GeneroId, Disponibilidad, ISBN, IdiomaId, TipoId, Prestado).ToList
            For Each l As Libros In r
                ' Each author is loaded here, before Finally disposes the context, so that Autor
                ' is already filled when the caller reads it.
                l.AutorReference.Load()
            Next

            Return r

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

    End Function

    Public Function GetLibro(ByVal LibroId As Integer) As Libros

        Dim context As New EsperantoEntities

        Try
            Dim r As Libros = context.spd_GetLibro(LibroId).SingleOrDefault
            ' When no book has that id, SingleOrDefault gives Nothing and this line throws
            ' NullReferenceException. The five references are loaded before the context is
            ' disposed, for the same reason as in Buscar.
            r.AutorReference.Load()
            r.EditorialReference.Load()
            r.GeneroReference.Load()
            r.IdiomaLibroReference.Load()
            r.TipoDocumentoReference.Load()

            Return r

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

    End Function

    Public Function Get_Autor() As List(Of Autor)

        Dim context As New EsperantoEntities

        Try
            ' This and the next three lookups follow the same pattern: ToList materializes every
            ' row before Finally disposes the context.
            Return context.spd_GetAutores().ToList

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

    End Function

    Public Function Get_Editorial() As List(Of Editorial)

        Dim context As New EsperantoEntities

        Try
            Return context.spd_GetEditoriales().ToList

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

    End Function

    Public Function Get_Genero() As List(Of Genero)

        Dim context As New EsperantoEntities

        Try
            Return context.spd_GetGeneros().ToList

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

    End Function

    Public Function GetIdiomaLibro() As List(Of IdiomaLibro)

        Dim context As New EsperantoEntities

        Try
            Return context.spd_GetIdiomaLibro().ToList

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

    End Function

    Public Function GetTipoLibro() As List(Of TipoDocumento)

        Dim context As New EsperantoEntities

        Try
            Return context.spd_GetTipoLibro().ToList

        Catch ex As Exception
            Throw ex
        Finally
            context.Dispose()
        End Try

    End Function

End Class
