Imports System.Web
Imports System.Web.Mvc
Imports System.Configuration

Namespace Esperanto
    ''' <summary>
    ''' Controller for loans: the search page, creating a loan from a reservation, returning a loan,
    ''' and showing its detail. Results come back as partial views or as the loan id in plain text,
    ''' with "Error" on failure.
    ''' </summary>
    Public Class PrestamosController
        Inherits System.Web.Mvc.Controller

        '
        ' GET: /Prestamos/

        Function Index() As ActionResult

            Dim Criterios As Model.Esperanto.Prestamos = New Model.Esperanto.Prestamos

            ' Reuses the loan filters saved by the last Buscar. Otherwise it builds empty criteria
            ' with the nested Libros and Usuarios objects created and all four date bounds left
            ' unset.
            If SessionHelper.BuscadorPrestamos IsNot Nothing Then
                Criterios = SessionHelper.BuscadorPrestamos
            Else
                With Criterios
                    .Libros = New Model.Esperanto.Libros
                    .Libros.Titulo = String.Empty
                    .Libros.AutorId = Model.Esperanto.Generales.ValorNuloINT
                    .Libros.EditorialId = Model.Esperanto.Generales.ValorNuloINT
                    .Libros.GeneroId = Model.Esperanto.Generales.ValorNuloINT
                    .Libros.ISBN = String.Empty
                    .PrestamoId = Model.Esperanto.Generales.ValorNuloINT
                    .Usuarios = New Model.Esperanto.Usuarios
                    .Usuarios.NIF = String.Empty
                    .EstadoPrestamoId = Model.Esperanto.Generales.ValorNuloINT
                    .FechaPrestamoIni = Nothing
                    .FechaPrestamoFin = Nothing
                    .FechaRetornoIni = Nothing
                    .FechaRetornoFin = Nothing
                    .FueraPlazo = Model.Esperanto.Generales.ValorNuloINT
                End With
            End If

            Return View(Criterios)

        End Function

        <HttpPost()>
        Function Prestar(ReservaId As Integer) As ActionResult
            Dim Prestamo As Model.Esperanto.Prestamos

            Try
                ' AddPrestamo turns reservation ReservaId into a loan. A Nothing result is
                ' reported as "Error", just like an exception.
                Prestamo = Business.Esperanto.PrestamosManager.Instance.AddPrestamo(ReservaId)
                If Prestamo Is Nothing Then Return Content("Error")
                ' The new loan is appended to the session's PrestamosUser list, and the response
                ' is its id as text, e.g. "17".
                SessionHelper.PrestamosUser.Add(Prestamo)
            Catch ex As Exception
                Return Content("Error")
            End Try

            Return Content(Prestamo.PrestamoId.ToString)

        End Function

        <HttpPost()>
        Function Retornar(PrestamoId As Integer) As ActionResult
            Dim Retorno As Model.Esperanto.Prestamos

            Try
                Retorno = Business.Esperanto.PrestamosManager.Instance.RetornarPrestamo(PrestamoId)
                ' Rebuilds the session list without the returned loan, rather than removing it in
                ' place. For example, ids 3, 5 and 8 minus 5 leave 3 and 8.
                SessionHelper.PrestamosUser = (From p In SessionHelper.PrestamosUser
                                            Where p.PrestamoId <> Retorno.PrestamoId
                                            Select p).ToList
            Catch ex As Exception
                Return Content("Error")
            End Try

            Return Content(Retorno.PrestamoId.ToString)

        End Function

        <HttpPost()>
        Function Detail(ByVal PrestamoId As Integer) As ActionResult

            Dim Prestamo As Model.Esperanto.Prestamos
            Try
                Prestamo = Business.Esperanto.PrestamosManager.Instance.GetPrestamo(PrestamoId)
            Catch ex As Exception
                Return View("Error")
            End Try
            ' A loan that is not found shows the Error view, the same as an exception.
            If Prestamo Is Nothing Then Return View("Error")

            Return PartialView("_PartialPrestamo", Prestamo)

        End Function

        <HttpPost()>
        Function Buscar(PrestamoId As String, NIF As String, Titulo As String, AutorId As Integer,
                        ISBN As String, EstadoPrestamo As Model.Esperanto.EstadoPrestamoEnum,
                        FechaPrestamoIni As Date?, FechaPrestamoFin As Date?,
                        FechaRetornoIni As Date?, FechaRetornoFin As Date?,
                        FueraPlazo As Integer) As ActionResult

            Dim Prestamos As List(Of Model.Esperanto.Prestamos)
            Dim CriteriosBusqueda As Model.Esperanto.Prestamos = New Model.Esperanto.Prestamos
            ' The app setting string is converted implicitly to Integer and passed to Buscar as
            ' its last argument.
            Dim DiasRetornaMax As Integer = ConfigurationManager.AppSettings("FechaRetornaMax")
            Dim UserId As Integer?

            ' Administrators search with ValorNuloINT as the user id, while plain users are
            ' limited to their own UserId. Any other role, such as the guest default from
            ' SessionHelper.User, leaves UserId as Nothing.
            If SessionHelper.User.RolId = Model.Esperanto.RolEnum.Administrador Then
                UserId = Model.Esperanto.Generales.ValorNuloINT
            ElseIf SessionHelper.User.RolId = Model.Esperanto.RolEnum.Usuario Then
                UserId = SessionHelper.User.UserId
            End If

            Try
                With CriteriosBusqueda
                    .Libros = New Model.Esperanto.Libros
                    .Libros.Titulo = Titulo
                    .Libros.AutorId = AutorId
                    .Libros.ISBN = ISBN
                    .EstadoPrestamoId = EstadoPrestamo
                    .FechaPrestamoIni = FechaPrestamoIni
                    .FechaPrestamoFin = FechaPrestamoFin
                    .FechaRetornoIni = FechaRetornoIni
                    .FechaRetornoFin = FechaRetornoFin
                    ' Empty PrestamoId text becomes ValorNuloINT. Otherwise the string is
                    ' converted, e.g. "42" to 42, and non-numeric text throws inside the Try and
                    ' returns "Error". The same expression is evaluated again in the Buscar call
                    ' below.
                    .PrestamoId = If(PrestamoId <> String.Empty, PrestamoId, Model.Esperanto.Generales.ValorNuloINT)
                    .Usuarios = New Model.Esperanto.Usuarios
                    .Usuarios.NIF = NIF
                    .FueraPlazo = FueraPlazo
                End With

                ' Saved before searching, so Index restores these filters even if the search
                ' fails.
                SessionHelper.BuscadorPrestamos = CriteriosBusqueda

                Prestamos = Business.Esperanto.PrestamosManager.Instance.Buscar(If(PrestamoId <> String.Empty, PrestamoId, Model.Esperanto.Generales.ValorNuloINT), UserId, NIF, Titulo, AutorId, ISBN, EstadoPrestamo, FechaPrestamoIni, FechaPrestamoFin,
                                                                               FechaRetornoIni, FechaRetornoFin, FueraPlazo, DiasRetornaMax)

            Catch ex As Exception
                Return Content("Error")
            End Try

            Return PartialView("_PartialResultadoPrestamos", Prestamos)

        End Function

    End Class
End Namespace
