Imports System.Web
Imports System.Web.Mvc
Imports System.Collections.Generic

Namespace Esperanto
    ''' <summary>
    ''' MVC controller for searching, creating and editing books. Pages render the Libro or search
    ''' views, while the save actions answer with plain text: the numeric result of the business
    ''' call, or "Error".
    ''' </summary>
    Public Class LibrosController
        Inherits System.Web.Mvc.Controller

        '
        ' GET: /Libros/Buscador     

        Function Buscador() As ActionResult

            Dim Criterios As Model.Esperanto.Libros

            ' Reopening the search page restores the filters of the last search. Without them it
            ' starts with empty text and the ValorNuloINT placeholder in each id filter.
            If SessionHelper.BuscadorLibros IsNot Nothing Then
                Criterios = SessionHelper.BuscadorLibros
            Else
                Criterios = New Model.Esperanto.Libros
                Criterios.AutorId = Model.Esperanto.Generales.ValorNuloINT
                Criterios.EditorialId = Model.Esperanto.Generales.ValorNuloINT
                Criterios.GeneroId = Model.Esperanto.Generales.ValorNuloINT
                Criterios.ISBN = String.Empty
                Criterios.Titulo = String.Empty
                Criterios.Disponible = Model.Esperanto.Generales.ValorNuloINT
                Criterios.IdiomaId = Model.Esperanto.Generales.ValorNuloINT
                Criterios.TipoId = Model.Esperanto.Generales.ValorNuloINT
            End If

            Return View(Criterios)
        End Function

        Function Nuevo() As ActionResult
            ' Each related object gets an empty Descripcion and each id gets ValorNuloINT, giving
            ' the shared Libro view a fully populated blank book.
            Dim Libro As Model.Esperanto.Libros = New Model.Esperanto.Libros()
            Libro.Autor = New Model.Esperanto.Autor
            Libro.Autor.Descripcion = String.Empty
            Libro.AutorId = Model.Esperanto.Generales.ValorNuloINT
            Libro.Editorial = New Model.Esperanto.Editorial
            Libro.Editorial.Descripcion = String.Empty
            Libro.EditorialId = Model.Esperanto.Generales.ValorNuloINT
            Libro.Genero = New Model.Esperanto.Genero
            Libro.Genero.Descripcion = String.Empty
            Libro.GeneroId = Model.Esperanto.Generales.ValorNuloINT
            Libro.TipoDocumento = New Model.Esperanto.TipoDocumento
            Libro.TipoDocumento.Descripcion = String.Empty
            Libro.TipoId = Model.Esperanto.Generales.ValorNuloINT
            Libro.IdiomaLibro = New Model.Esperanto.IdiomaLibro
            Libro.IdiomaLibro.Descripcion = String.Empty
            Libro.IdiomaId = Model.Esperanto.Generales.ValorNuloINT

            Libro.ISBN = String.Empty
            Libro.Titulo = String.Empty
            Libro.Stock = 0
            Return View("Libro", Libro)
        End Function

        Function Editar(ByVal LibroId As Integer) As ActionResult
            Dim Libro As Model.Esperanto.Libros
            Try
                ' Any failure loading the book, including the exception rethrown by GetLibroBBDD,
                ' shows the Error view.
                Libro = GetLibroBBDD(LibroId)
            Catch ex As Exception
                Return View("Error")
            End Try

            Return View("Libro", Libro)
        End Function

        ''' <summary>
        ''' Turning off request validation lets the posted form carry markup-like text, such as the
        ''' synopsis field, without ASP.NET rejecting the request.
        ''' </summary>
        <ValidateInputAttribute(False)>
        Function NuevoLibro(KeysCollections As FormCollection) As ActionResult
            Dim Libro As Model.Esperanto.Libros
            Dim returnValue As Integer

            Try
                Libro = GetLibro(KeysCollections)
                ' On success the response body is AddLibro's integer result as text. A conversion
                ' or save failure yields the literal "Error".
                returnValue = Business.Esperanto.LibrosManager.Instance.AddLibro(Libro)
            Catch ex As Exception
                Return Content("Error")
            End Try

            Return Content(returnValue.ToString())

        End Function

        <ValidateInputAttribute(False)>
        Function EditarLibro(KeysCollections As FormCollection) As ActionResult
            Dim Libro As Model.Esperanto.Libros
            Dim returnValue As Integer

            Try
                Libro = GetLibro(KeysCollections)
                returnValue = Business.Esperanto.LibrosManager.Instance.EditLibro(Libro)
            Catch ex As Exception
                ' Unlike NuevoLibro, a failure here returns the full Error view rather than plain
                ' text.
                Return View("Error")
            End Try

            Return Content(returnValue.ToString())
        End Function

        <HttpPost>
        Function Buscar(Titulo As String, EditorialId As Integer, AutorId As Integer, GeneroId As Integer,
                        Disponibilidad As Integer, ISBN As String, IdiomaId As Integer, TipoId As Integer,
                        Prestado As Integer) As ActionResult

            Dim Libros As List(Of Model.Esperanto.Libros)

            Try
                Dim Criterios As Model.Esperanto.Libros = New Model.Esperanto.Libros
                Criterios.Titulo = Titulo
                Criterios.EditorialId = EditorialId
                Criterios.AutorId = AutorId
                Criterios.GeneroId = GeneroId
                Criterios.ISBN = ISBN
                Criterios.Disponible = Disponibilidad
                Criterios.IdiomaId = IdiomaId
                Criterios.TipoId = TipoId

                ' The criteria go into the session before the search runs, so Buscador restores
                ' them even if the search throws.
                SessionHelper.BuscadorLibros = Criterios

                Libros = Business.Esperanto.LibrosManager.Instance.Buscar(Titulo, EditorialId, AutorId,
                                                                          GeneroId, Disponibilidad, ISBN, IdiomaId,
                                                                          TipoId, Prestado)
            Catch ex As Exception
                Return View("Error")
            End Try

            ' The result list is rendered as a partial view, for insertion into the already loaded
            ' search page.
            Return PartialView("_PartialResultadoLibros", Libros)
        End Function


        'DETAIL
        <ValidateInputAttribute(False)>
        <HttpGet>
        Function Detail(ByVal LibroId As Integer) As ActionResult
            Dim Libro As Model.Esperanto.Libros
            Try
                ' Detail shows the same Libro view as Editar. It differs only in accepting GET
                ' explicitly.
                Libro = GetLibroBBDD(LibroId)
            Catch ex As Exception
                Return View("Error")
            End Try
            Return View("Libro", Libro)
        End Function

        'GET BBDD
        Private Function GetLibroBBDD(ByVal LibroId As Integer) As Model.Esperanto.Libros
            Dim Libro As Model.Esperanto.Libros
            Try
                Libro = Business.Esperanto.LibrosManager.Instance.GetLibro(LibroId)
            Catch ex As Exception
                ' Throw ex rethrows the same exception object, but its stack trace restarts at
                ' this line.
                Throw ex
            End Try
            Return Libro
        End Function

        'Get Formulario
        Private Function GetLibro(KeysCollections As FormCollection) As Model.Esperanto.Libros
            Dim Libro As Model.Esperanto.Libros = New Model.Esperanto.Libros

            ' The hidden id is absent when a new book is posted, so LibroId keeps its default.
            ' When editing, it carries the id of the book being saved.
            If KeysCollections("hdnLibroId") IsNot Nothing Then
                Libro.LibroId = KeysCollections("hdnLibroId")
            End If
            ' Each value arrives as a form string and is converted implicitly to the property's
            ' type. A value that cannot be converted throws, and the calling action turns that
            ' into its error response.
            Libro.Titulo = KeysCollections("txtTitulo")
            Libro.EditorialId = KeysCollections("ddlEditorial")
            Libro.AutorId = KeysCollections("ddlAutor")
            Libro.GeneroId = KeysCollections("ddlGenero")
            Libro.IdiomaId = KeysCollections("ddlIdiomaLibro")
            Libro.TipoId = KeysCollections("ddlTipoDocumento")
            Libro.ISBN = KeysCollections("txtISBN")
            Libro.Sinopsis = KeysCollections("hdnSinopsis")
            Libro.Stock = KeysCollections("txtStock")

            Return Libro
        End Function


    End Class
End Namespace
