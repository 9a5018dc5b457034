Imports System.Web.Mvc
Imports Business.Esperanto
Imports Model.Esperanto

Namespace Esperanto
''' <summary>
''' Handles the reservation screens: the search form, booking a book, searching, cancelling and
''' showing one reservation's detail. Search criteria and the signed-in user's reservation list are
''' kept in SessionHelper so they carry over between requests.
''' </summary>
Public Class ReservasController
    Inherits System.Web.Mvc.Controller

    ' GET: /Reservas/
    Function Index() As ActionResult
      Dim _criterios As New Reservas
      ' Reopens the form with the criteria that Buscar last saved. Otherwise it builds blank
      ' criteria.
      If Not SessionHelper.BuscadorReservas Is Nothing Then

        _criterios = SessionHelper.BuscadorReservas
      Else


        ' Empty strings and ValorNuloINT mark each field as unfiltered. Libros and Usuarios are
        ' created here so the nested members are non-null when the model reaches the view.
        With _criterios
          .Libros = New Libros
          .Libros.Titulo = String.Empty
          .Libros.AutorId = Generales.ValorNuloINT
          .Libros.EditorialId = Generales.ValorNuloINT
          .Libros.GeneroId = Generales.ValorNuloINT
          .Libros.ISBN = String.Empty
          .ReservaId = Generales.ValorNuloINT
          .Usuarios = New Usuarios
          .Usuarios.NIF = String.Empty
          .EstadoReservaId = Generales.ValorNuloINT
          .FechaReservaIni = Nothing
          .FechaReservaFin = Nothing
          .FechaCancelacionIni = Nothing
          .FechaCancelacionFin = Nothing
        End With
      End If
      Return View(_criterios)
    End Function
#Region " Other Actions "
    <HttpPost>
    Function Reservar(ByVal LibroId As Integer) As ActionResult
      Dim _objReserva As Reservas
      ' Reads the user from the session. A guest set up by UsuariosController.Invitado has UserId
      ' ValorNuloINT.
      Dim _userId As Integer = SessionHelper.User.UserId
      Try
        ' Both a Nothing result and any exception give the same plain "Error" reply. On success
        ' the new reservation is appended to the cached session list, so ReservasUser includes it
        ' without reloading.
        _objReserva = ReservasManager.Instance().AddReserva(_userId, LibroId)
        If _objReserva Is Nothing Then Return Content("Error")
        SessionHelper.ReservasUser.Add(_objReserva)

      Catch ex As Exception
        Return Content("Error")

      End Try
      ' The reply body is the new ReservaId as text, which the caller tells apart from the literal
      ' "Error".
      Return Content(_objReserva.ReservaId.ToString)
    End Function
    <HttpPost>
    Function Buscar(ByVal ReservaId As String, ByVal NIF As String, ByVal Titulo As String, ByVal AutorId As Integer, ByVal ISBN As String,
                    ByVal EstadoReserva As EstadoReservaEnum,
                    ByVal FechaReservaIni As Nullable(Of Date),
                    ByVal FechaReservaFin As Nullable(Of Date),
                    ByVal FechaCancelacionIni As Nullable(Of Date),
                    ByVal FechaCancelacionFin As Nullable(Of Date)) As ActionResult

      Dim _criterios As New Reservas
      Dim _Reservas As List(Of Reservas)
      Dim _UserId As Integer
      ' Administrators pass ValorNuloINT as the user filter, while ordinary users pass their own
      ' UserId. Any other role leaves _UserId at the Integer default of 0.
      If (SessionHelper.User.RolId = RolEnum.Administrador) Then
        _UserId = Generales.ValorNuloINT
      ElseIf (SessionHelper.User.RolId = RolEnum.Usuario) Then
        _UserId = SessionHelper.User.UserId
      End If
      Try

        With _criterios
          .Libros = New Libros
          .Libros.Titulo = Titulo
          .Libros.AutorId = AutorId
          .Libros.ISBN = ISBN
          .EstadoReservaId = EstadoReserva
          .FechaReservaIni = FechaReservaIni
          .FechaReservaFin = FechaReservaFin
          .FechaCancelacionIni = FechaCancelacionIni
          .FechaCancelacionFin = FechaCancelacionFin
          ' An empty ReservaId means no filter. Nothing also compares equal to String.Empty under
          ' VB string comparison, so it means no filter too. A non-numeric string makes CInt
          ' throw, which the Catch turns into "Error".
          .ReservaId = If(ReservaId <> String.Empty, CInt(ReservaId), Generales.ValorNuloINT)
          .Usuarios = New Usuarios
          .Usuarios.NIF = NIF
        End With
        ' The criteria are stored before the search runs, so Index refills the form with them even
        ' if the search then fails.
        SessionHelper.BuscadorReservas = _criterios


        ' The manager takes the values as separate arguments rather than the _criterios object, so
        ' ReservaId is converted a second time here.
        _Reservas = ReservasManager.Instance().Buscar(If(ReservaId <> String.Empty, CInt(ReservaId), Generales.ValorNuloINT), _UserId, NIF, Titulo, AutorId, ISBN, EstadoReserva,
                                                      FechaReservaIni, FechaReservaFin, FechaCancelacionIni, FechaCancelacionFin)

      Catch ex As Exception
        Return Content("Error")

      End Try
      Return PartialView("_PartialResultadoReservas", _Reservas)
    End Function
    <HttpPost>
    Function Cancelar(ByVal ReservaId As Integer) As ActionResult
      Try
        Dim _objReserva As Reservas = ReservasManager.Instance().GetReserva(ReservaId)
        ' Non-administrators may cancel only a reservation that exists and whose UserId is their
        ' own. Administrators skip this check.
        If SessionHelper.User.RolId <> RolEnum.Administrador AndAlso (_objReserva Is Nothing OrElse _objReserva.UserId <> SessionHelper.User.UserId) Then Return Content("Error")
        ReservasManager.Instance().Cancelar(ReservaId)
        ' Rebuilds the session list without any entry carrying the cancelled ReservaId. This keeps
        ' it consistent with the entry that Reservar added.
        SessionHelper.ReservasUser = (From _reserva As Reservas In SessionHelper.ReservasUser
                                      Where Not _reserva.ReservaId = ReservaId
                                      Select _reserva).ToList

      Catch ex As Exception
        Return Content("Error")

      End Try
      Return Content(ReservaId.ToString)
    End Function

    <HttpPost>
    Function Detail(ByVal ReservaId As Integer) As ActionResult
      Dim _Reserva As Reservas
      Try
        ' Unlike the other actions, both an exception and a missing reservation return the full
        ' Error view rather than "Error" text.
        _Reserva = ReservasManager.Instance.GetReserva(ReservaId)
      Catch ex As Exception
        Return View("Error")
      End Try
      If _Reserva Is Nothing Then Return View("Error")

      Return PartialView("_PartialReserva", _Reserva)
    End Function

#End Region

  End Class
End Namespace
