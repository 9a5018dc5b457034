Imports Business.Esperanto
Imports Model.Esperanto
Imports Xunit

Public Class ReservasPrestamosTests

    ''' <summary>
    ''' This is true when a search with only the availability criterion set to valor lists the book.
    ''' The checks in EveryCopyOut show 1 means available and 2 means not available.
    ''' </summary>
    Private Shared Function Disponibilidad(libroId As Integer, valor As Integer) As Boolean
        Return LibrosManager.Instance.Buscar("", -1, -1, -1, valor, "", -1, -1, -1).Any(Function(l) l.LibroId = libroId)
    End Function

    <Fact>
    Public Sub Reserva_Add_GetByUser_Get_Buscar_Cancelar()
        Dim user As Usuarios = TestData.AddUser()
        Dim libroId As Integer = TestData.AddLibro(1)

        ' AddReserva returns the stored reservation, whose state starts as Reservada.
        Dim reserva As Reservas = ReservasManager.Instance.AddReserva(user.UserId, libroId)
        Assert.Equal(CInt(EstadoReservaEnum.Reservada), reserva.EstadoReservaId)

        Dim mine As List(Of Reservas) = ReservasManager.Instance.GetReservasByUserId(user.UserId)
        Assert.Equal(reserva.ReservaId, mine.Single().ReservaId)
        ' GetReservasByUserId loads each reservation's book together with its author.
        Assert.Equal("Mercè Rodoreda", mine.Single().Libros.Autor.Descripcion)

        Dim read As Reservas = ReservasManager.Instance.GetReserva(reserva.ReservaId)
        Assert.Equal(user.NIF, read.Usuarios.NIF)
        Assert.Equal("Reservada", read.EstadoReserva.Descripcion)
        Assert.Equal("Edicions 62", read.Libros.Editorial.Descripcion)

        ' -1 and empty text leave a criterion open, and Nothing leaves each of the four dates
        ' open. Only the user and the state Reservada filter here.
        Dim found As List(Of Reservas) = ReservasManager.Instance.Buscar(-1, user.UserId, "", "", -1, "", EstadoReservaEnum.Reservada, Nothing, Nothing, Nothing, Nothing)
        Assert.Equal(reserva.ReservaId, found.Single().ReservaId)

        ReservasManager.Instance.Cancelar(reserva.ReservaId)
        Dim cancelled As Reservas = ReservasManager.Instance.GetReserva(reserva.ReservaId)
        Assert.Equal(CInt(EstadoReservaEnum.Cancelada), cancelled.EstadoReservaId)
        Assert.NotNull(cancelled.FechaCancelacion)
        ' A cancelled reservation drops out of the user's list, though GetReserva still reads it
        ' with its cancellation date.
        Assert.Empty(ReservasManager.Instance.GetReservasByUserId(user.UserId))
    End Sub

    <Fact>
    Public Sub Prestamo_Add_GetByUser_Get_Retornar_Buscar()
        Dim user As Usuarios = TestData.AddUser()
        Dim reserva As Reservas = ReservasManager.Instance.AddReserva(user.UserId, TestData.AddLibro(1))

        ' Lending from a reservation creates a loan that is Formalizado and not returned, and
        ' moves the reservation to EnPrestamo.
        Dim prestamo As Prestamos = PrestamosManager.Instance.AddPrestamo(reserva.ReservaId)
        Assert.Equal(CInt(EstadoPrestamoEnum.Formalizado), prestamo.EstadoPrestamoId)
        Assert.False(prestamo.Retornado)
        Assert.Equal(CInt(EstadoReservaEnum.EnPrestamo), ReservasManager.Instance.GetReserva(reserva.ReservaId).EstadoReservaId)

        Assert.Equal(prestamo.PrestamoId, PrestamosManager.Instance.GetPrestamosByUserId(user.UserId).Single().PrestamoId)

        Dim read As Prestamos = PrestamosManager.Instance.GetPrestamo(prestamo.PrestamoId)
        Assert.Equal(user.NIF, read.Usuarios.NIF)
        Assert.Equal("Formalizado", read.EstadoPrestamo.Descripcion)
        Assert.Equal("Novela", read.Libros.Genero.Descripcion)

        Dim returned As Prestamos = PrestamosManager.Instance.RetornarPrestamo(prestamo.PrestamoId)
        Assert.True(returned.Retornado)
        Assert.Equal(CInt(EstadoPrestamoEnum.Retornado), returned.EstadoPrestamoId)
        Assert.NotNull(returned.FechaRetorno)
        ' After the return the loan leaves GetPrestamosByUserId, yet Buscar with state Retornado
        ' still finds it. The last two arguments are the overdue filter (-1 means open) and the
        ' loan period in days.
        Assert.Empty(PrestamosManager.Instance.GetPrestamosByUserId(user.UserId))

        Dim found As List(Of Prestamos) = PrestamosManager.Instance.Buscar(-1, user.UserId, "", "", -1, "", EstadoPrestamoEnum.Retornado, Nothing, Nothing, Nothing, Nothing, -1, 15)
        Assert.Equal(prestamo.PrestamoId, found.Single().PrestamoId)
        Assert.Equal("Mercè Rodoreda", found.Single().Libros.Autor.Descripcion)
    End Sub

    <Fact>
    Public Sub EveryCopyOut_CantBeReservedAndSearchesAsNotAvailable()
        Dim user As Usuarios = TestData.AddUser()
        Dim libroId As Integer = TestData.AddLibro(2)
        ' With one copy lent, the book added with 2 still searches as available.
        PrestamosManager.Instance.AddPrestamo(ReservasManager.Instance.AddReserva(user.UserId, libroId).ReservaId)
        Assert.True(Disponibilidad(libroId, 1))

        Assert.NotNull(ReservasManager.Instance.AddReserva(user.UserId, libroId))
        ' The next reservation is accepted and the one after gives Nothing. From then on the book
        ' matches 2 and no longer 1, so reservations count against the copies as loans do.
        Assert.Null(ReservasManager.Instance.AddReserva(user.UserId, libroId))
        Assert.True(Disponibilidad(libroId, 2))
        Assert.False(Disponibilidad(libroId, 1))
    End Sub

    <Fact>
    Public Sub CancelledReservation_CantBeLent_AndReturnedLoan_CantBeReturnedAgain()
        Dim user As Usuarios = TestData.AddUser()
        Dim cancelled As Reservas = ReservasManager.Instance.AddReserva(user.UserId, TestData.AddLibro(2))
        ReservasManager.Instance.Cancelar(cancelled.ReservaId)
        ' AddPrestamo gives Nothing for a cancelled reservation instead of throwing.
        Assert.Null(PrestamosManager.Instance.AddPrestamo(cancelled.ReservaId))

        Dim prestamo As Prestamos = PrestamosManager.Instance.AddPrestamo(ReservasManager.Instance.AddReserva(user.UserId, TestData.AddLibro(1)).ReservaId)
        Assert.NotNull(PrestamosManager.Instance.RetornarPrestamo(prestamo.PrestamoId))
        ' Returning the same loan a second time gives Nothing.
        Assert.Null(PrestamosManager.Instance.RetornarPrestamo(prestamo.PrestamoId))
    End Sub

    <Fact>
    Public Sub FueraPlazo_ComparesTheLoanDaysWithFechaRetornaMax()
        Dim user As Usuarios = TestData.AddUser()
        Dim prestamo As Prestamos = PrestamosManager.Instance.AddPrestamo(ReservasManager.Instance.AddReserva(user.UserId, TestData.AddLibro(1)).ReservaId)
        ' The loan is moved 20 days back so that the period passed to Buscar decides the result.
        TestData.Sql("UPDATE Prestamos SET FechaPrestamo = @p0 WHERE PrestamoId = @p1", Now.AddDays(-20), prestamo.PrestamoId)

        Dim plazo = Function(fueraPlazo As Integer, dias As Integer) PrestamosManager.Instance.Buscar(-1, user.UserId, "", "", -1, "", -1, Nothing, Nothing, Nothing, Nothing, fueraPlazo, dias).Count
        ' At 20 days, a period of 15 makes the loan overdue (1 finds it, 2 does not), while a
        ' period of 20 keeps it in time (1 misses it, 2 finds it). A loan is therefore overdue
        ' only when its days exceed the period, and -1 ignores the filter.
        Assert.Equal(1, plazo(1, 15))
        Assert.Equal(0, plazo(2, 15))
        Assert.Equal(0, plazo(1, 20))
        Assert.Equal(1, plazo(2, 20))
        Assert.Equal(1, plazo(-1, 15))
    End Sub

    <Fact>
    Public Sub Prestado_FiltersBooksAndUsersWithALoanInForce()
        Dim user As Usuarios = TestData.AddUser()
        Dim libroId As Integer = TestData.AddLibro(3)
        ' prestado filters books by whether a loan is in force, with 1 for yes and 2 for no.
        ' usuario applies the same flag to users found by the new user's NIF.
        Dim prestado = Function(valor As Integer) LibrosManager.Instance.Buscar("", -1, -1, -1, -1, "", -1, -1, valor).Any(Function(l) l.LibroId = libroId)
        Dim usuario = Function(valor As Integer) UsuariosManager.Instance.Buscar("", "", "", "", user.NIF, "", RolEnum.Buscador, -1, valor).Count

        ' Before any loan, both the book and the user match 2 and not 1.
        Assert.False(prestado(1))
        Assert.True(prestado(2))
        Assert.Equal(0, usuario(1))
        Assert.Equal(1, usuario(2))

        ' Once the book is lent, both results flip: they match 1 and no longer 2.
        PrestamosManager.Instance.AddPrestamo(ReservasManager.Instance.AddReserva(user.UserId, libroId).ReservaId)
        Assert.True(prestado(1))
        Assert.False(prestado(2))
        Assert.Equal(1, usuario(1))
        Assert.Equal(0, usuario(2))
    End Sub

    <Fact>
    Public Sub Buscar_UserIdMinusOneSeesEveryUser_AndDateRangesKeepWholeDays()
        Dim ana As Usuarios = TestData.AddUser()
        Dim joan As Usuarios = TestData.AddUser()
        Dim titulo As String = "Rango " & TestData.NewNIF()
        Dim libroId As Integer = TestData.AddLibro(5, titulo)
        ' Two users reserve the same uniquely titled book.
        ReservasManager.Instance.AddReserva(ana.UserId, libroId)
        ReservasManager.Instance.AddReserva(joan.UserId, libroId)

        Dim buscar = Function(userId As Integer, ini As Date?, fin As Date?) ReservasManager.Instance.Buscar(-1, userId, "", titulo, -1, "", -1, ini, fin, Nothing, Nothing).Count
        ' UserId -1 sees both reservations, while a real id sees only its own.
        Assert.Equal(2, buscar(-1, Nothing, Nothing))
        Assert.Equal(1, buscar(joan.UserId, Nothing, Nothing))
        ' A range from today to today still holds reservations made today, so the end date covers
        ' the whole day. Starting tomorrow or ending yesterday leaves none.
        Assert.Equal(2, buscar(-1, Today, Today))
        Assert.Equal(0, buscar(-1, Today.AddDays(1), Nothing))
        Assert.Equal(0, buscar(-1, Nothing, Today.AddDays(-1)))
    End Sub

    <Fact>
    Public Sub UsuariosManager_Buscar_FiltersByTextRolAndEstado()
        Dim user As Usuarios = TestData.AddUser()
        ' The text criteria match parts of the user's values. The last two checks show that a role
        ' or state the user does not have gives no row.
        Dim found As List(Of Usuarios) = UsuariosManager.Instance.Buscar("ad", "love", "", "", user.NIF, "gir", RolEnum.Usuario, EstadoUsuario.Activo, -1)
        Assert.Equal(user.UserId, found.Single().UserId)
        Assert.Empty(UsuariosManager.Instance.Buscar("", "", "", "", user.NIF, "", RolEnum.Administrador, -1, -1))
        Assert.Empty(UsuariosManager.Instance.Buscar("", "", "", "", user.NIF, "", RolEnum.Buscador, EstadoUsuario.Inactivo, -1))
    End Sub

End Class
