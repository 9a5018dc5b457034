Imports Business.Esperanto
Imports Model.Esperanto
Imports Xunit

''' <summary>The book, reservation and loan pages, over HTTP against the site as scripts/start.sh serves it.</summary>
Public Class LibrosSiteTests

    ''' <summary>
    ''' These are the form fields of the new and edit pages as name/value pairs. hdnLibroId carries
    ''' the book being edited, and ddlAutor carries the author id.
    ''' </summary>
    Private Shared Function LibroFields(libroId As Integer, titulo As String, autorId As Integer) As String()
        Return {"hdnLibroId", libroId.ToString(), "txtTitulo", titulo, "ddlEditorial", "2", "ddlAutor", autorId.ToString(),
                "ddlGenero", "1", "ddlIdiomaLibro", "1", "ddlTipoDocumento", "1", "txtISBN", "978-84", "hdnSinopsis", "<p>Sinopsis</p>", "txtStock", "2"}
    End Function

    ''' <summary>
    ''' Each call registers a fresh user through TestData and logs in with its NIF, so tests share
    ''' no reservations or loans.
    ''' </summary>
    Private Shared Function NewReader() As (Site As SiteClient, User As Usuarios)
        Dim user As Usuarios = TestData.AddUser()
        Return (SiteClient.LoggedIn(user.NIF, "secret"), user)
    End Function

    ''' <summary>
    ''' Only the title and a reservation start date of today (dd/MM/yyyy) narrow the search. -1 and
    ''' empty text leave the other criteria open.
    ''' </summary>
    Private Shared Function BuscarReservas(site As SiteClient, titulo As String) As String
        Return site.Post("/Reservas/Buscar", "ReservaId", "", "NIF", "", "Titulo", titulo, "AutorId", "-1", "ISBN", "", "EstadoReserva", "-1",
                         "FechaReservaIni", Today.ToString("dd/MM/yyyy"), "FechaReservaFin", "", "FechaCancelacionIni", "", "FechaCancelacionFin", "")
    End Function

    ''' <summary>
    ''' As J16 shows, FueraPlazo 1 keeps overdue loans, 2 keeps loans still in time, and -1 keeps
    ''' both.
    ''' </summary>
    Private Shared Function BuscarPrestamos(site As SiteClient, nif As String, fueraPlazo As Integer) As String
        Return site.Post("/Prestamos/Buscar", "PrestamoId", "", "NIF", nif, "Titulo", "", "AutorId", "-1", "ISBN", "", "EstadoPrestamo", "-1",
                         "FechaPrestamoIni", "", "FechaPrestamoFin", "", "FechaRetornoIni", "", "FechaRetornoFin", "", "FueraPlazo", fueraPlazo.ToString())
    End Function

    <Fact>
    Public Sub J8_BookSearch_KeepsTheCriteria()
        Dim site As SiteClient = SiteClient.LoggedIn("admin", "admin")
        Assert.Contains("action=""/Libros/Buscar""", site.Get("/Libros/Buscador"))

        Dim results As String = site.Post("/Libros/Buscar", "Titulo", "quijote", "EditorialId", "-1", "AutorId", "2", "GeneroId", "-1",
                                          "Disponibilidad", "-1", "ISBN", "", "IdiomaId", "-1", "TipoId", "-1", "Prestado", "-1")
        Assert.Contains("Don Quijote de la Mancha", results)
        Assert.Contains("Miguel de Cervantes", results)
        ' Each result row carries a reservation button whose posted body holds the book id, here
        ' 2.
        Assert.Contains("data-post=""/Reservas/Reservar"" data-body=""LibroId=2""", results)
        Assert.DoesNotContain("Diamant", results)

        ' Loading the search page again shows the last criteria filled in, so the site keeps them
        ' between requests.
        Dim form As String = site.Get("/Libros/Buscador")
        Assert.Contains("name=""Titulo"" value=""quijote""", form)
        Assert.Contains("<option selected=""selected"" value=""2"">Miguel de Cervantes</option>", form)
    End Sub

    <Fact>
    Public Sub J9_NewBook_AndABookWithNoAuthorGivesError()
        Dim site As SiteClient = SiteClient.LoggedIn("admin", "admin")
        Dim form As String = site.Get("/Libros/Nuevo")
        Assert.Contains("action=""/Libros/NuevoLibro""", form)
        Assert.Contains("name=""txtTitulo"" value=""""", form)

        ' A successful post answers with the new book's id as plain text, which is parsed here and
        ' read back through the manager.
        Dim id As Integer = CInt(site.Post("/Libros/NuevoLibro", LibroFields(0, "Tirant lo Blanc", 3)))
        Assert.Equal("Tirant lo Blanc", LibrosManager.Instance.GetLibro(id).Titulo)
        ' With author -1 the page answers the text "Error" instead of an id.
        Assert.Equal("Error", site.Post("/Libros/NuevoLibro", LibroFields(0, "Sin autor", -1)))
    End Sub

    <Fact>
    Public Sub J10_EditAndDetail()
        Dim site As SiteClient = SiteClient.LoggedIn("admin", "admin")
        Dim id As Integer = TestData.AddLibro(1, "Aloma")
        Dim form As String = site.Get("/Libros/Editar?LibroId=" & id)
        Assert.Contains("action=""/Libros/EditarLibro""", form)
        ' The edit page shows the lookup descriptions translated, unlike the values LibrosManager
        ' returns, and HTML-encodes è as &#232;.
        Assert.Contains("Merc&#232; Rodoreda · Edicions 62 · Novel·la · Català · Llibre", form)

        ' Editing answers "1" and sets the editorial to 2 from LibroFields. Detail then shows the
        ' new title and that editorial's name.
        Assert.Equal("1", site.Post("/Libros/EditarLibro", LibroFields(id, "Aloma (1969)", 1)))
        Dim detail As String = site.Get("/Libros/Detail?LibroId=" & id)
        Assert.Contains("value=""Aloma (1969)""", detail)
        Assert.Contains("Alfaguara", detail)
    End Sub

    <Fact>
    Public Sub J11_Reserve_AndErrorWithNoCopyLeftOrNobodyLoggedIn()
        Dim libroId As Integer = TestData.AddLibro(1)
        Dim reader = NewReader()
        ' Reservar answers with the new reservation id as text.
        Dim reservaId As Integer = CInt(reader.Site.Post("/Reservas/Reservar", "LibroId", libroId.ToString()))
        Assert.Equal(reader.User.UserId, ReservasManager.Instance.GetReserva(reservaId).UserId)

        ' The same request for the same book gives "Error" the second time; the test name puts
        ' this down to no copy being left.
        Assert.Equal("Error", reader.Site.Post("/Reservas/Reservar", "LibroId", libroId.ToString()))
        Dim guest As New SiteClient
        ' A guest session, opened by visiting /Usuarios/Invitado, cannot reserve either.
        guest.Get("/Usuarios/Invitado")
        Assert.Equal("Error", guest.Post("/Reservas/Reservar", "LibroId", TestData.AddLibro(1).ToString()))

        Dim registered As New SiteClient
        registered.Get("/")
        ' A visitor who registers through AddUser can reserve straight afterwards without a
        ' separate login, and gets a positive id.
        registered.Post("/Usuarios/AddUser", SiteClient.RegistroFields(TestData.NewNIF(), 2, "17/05/1990"))
        Assert.True(CInt(registered.Post("/Reservas/Reservar", "LibroId", TestData.AddLibro(1).ToString())) > 0)
    End Sub

    <Fact>
    Public Sub J12_ReservationSearchAndDetail()
        ' A title made unique with a new NIF lets the searches below see only this test's
        ' reservations.
        Dim titulo As String = "Cercar " & TestData.NewNIF()
        Dim libroId As Integer = TestData.AddLibro(3, titulo)
        Dim other = NewReader()
        ' Another reader reserves the same book first, so the admin search sees two reservations.
        other.Site.Post("/Reservas/Reservar", "LibroId", libroId.ToString())
        Dim reader = NewReader()
        Dim reservaId As String = reader.Site.Post("/Reservas/Reservar", "LibroId", libroId.ToString())
        Assert.Contains("action=""/Reservas/Buscar""", reader.Site.Get("/Reservas/Index"))

        Dim results As String = BuscarReservas(reader.Site, titulo)
        Assert.Contains("<td>" & reservaId & "</td>", results)
        ' Splitting on a marker gives one more piece than there are occurrences. The reader's page
        ' holds exactly one lend button, while the admin search lists two rows as Reservada.
        Assert.Equal(1, results.Split({"data-post=""/Prestamos/Prestar"""}, StringSplitOptions.None).Length - 1)
        Assert.Equal(2, BuscarReservas(SiteClient.LoggedIn("admin", "admin"), titulo).Split({"<td>Reservada</td>"}, StringSplitOptions.None).Length - 1)
        ' The reservation search page keeps the last title searched.
        Assert.Contains("name=""Titulo"" value=""" & titulo & """", reader.Site.Get("/Reservas/Index"))

        ' Detail takes the reservation id by POST and shows the title and the reader's NIF.
        Dim detail As String = reader.Site.Post("/Reservas/Detail", "ReservaId", reservaId)
        Assert.Contains(titulo, detail)
        Assert.Contains(reader.User.NIF, detail)
    End Sub

    <Fact>
    Public Sub J13_Cancel()
        Dim reader = NewReader()
        Dim reservaId As String = reader.Site.Post("/Reservas/Reservar", "LibroId", TestData.AddLibro(1).ToString())
        ' A POST by another reader answers "Error", and a GET of the cancel URL does not answer
        ' the id. After both, the state is still Reservada.
        Assert.Equal("Error", NewReader().Site.Post("/Reservas/Cancelar", "ReservaId", reservaId))
        Assert.NotEqual(reservaId, reader.Site.Get("/Reservas/Cancelar?ReservaId=" & reservaId))
        Assert.Equal(CInt(EstadoReservaEnum.Reservada), ReservasManager.Instance.GetReserva(CInt(reservaId)).EstadoReservaId)

        ' The owner's POST answers the id and moves the reservation to Cancelada.
        Assert.Equal(reservaId, reader.Site.Post("/Reservas/Cancelar", "ReservaId", reservaId))
        Assert.Equal(CInt(EstadoReservaEnum.Cancelada), ReservasManager.Instance.GetReserva(CInt(reservaId)).EstadoReservaId)
    End Sub

    <Fact>
    Public Sub J14_Lend_J15_Return()
        Dim reader = NewReader()
        Dim reservaId As String = reader.Site.Post("/Reservas/Reservar", "LibroId", TestData.AddLibro(1).ToString())
        Dim admin As SiteClient = SiteClient.LoggedIn("admin", "admin")

        ' The admin's Prestar answers the loan id and moves the reservation to EnPrestamo. The
        ' loan belongs to the reader, not to the admin who made it.
        Dim prestamoId As String = admin.Post("/Prestamos/Prestar", "ReservaId", reservaId)
        Assert.Equal(CInt(EstadoReservaEnum.EnPrestamo), ReservasManager.Instance.GetReserva(CInt(reservaId)).EstadoReservaId)
        Assert.Equal(reader.User.UserId, PrestamosManager.Instance.GetPrestamo(CInt(prestamoId)).UserId)

        ' Retornar answers the loan id and marks the loan returned, both in its flag and in its
        ' state.
        Assert.Equal(prestamoId, admin.Post("/Prestamos/Retornar", "PrestamoId", prestamoId))
        Dim returned As Prestamos = PrestamosManager.Instance.GetPrestamo(CInt(prestamoId))
        Assert.True(returned.Retornado)
        Assert.Equal(CInt(EstadoPrestamoEnum.Retornado), returned.EstadoPrestamoId)
    End Sub

    <Fact>
    Public Sub J16_LoanSearch_WithTheOverdueFilter_AndDetail()
        Dim reader = NewReader()
        Dim admin As SiteClient = SiteClient.LoggedIn("admin", "admin")
        Dim prestamoId As String = admin.Post("/Prestamos/Prestar", "ReservaId", reader.Site.Post("/Reservas/Reservar", "LibroId", TestData.AddLibro(1).ToString()))
        Assert.Contains("action=""/Prestamos/Buscar""", admin.Get("/Prestamos/Index"))

        ' A loan made just now counts as in time: filter 2 finds it and the overdue filter 1 does
        ' not.
        Assert.Contains("<td>" & prestamoId & "</td>", BuscarPrestamos(admin, reader.User.NIF, 2))
        Assert.DoesNotContain("<td>" & prestamoId & "</td>", BuscarPrestamos(admin, reader.User.NIF, 1))
        ' Moving FechaPrestamo 16 days back makes the site treat the loan as overdue, so filter 1
        ' now finds it.
        TestData.Sql("UPDATE Prestamos SET FechaPrestamo = @p0 WHERE PrestamoId = @p1", Now.AddDays(-16), CInt(prestamoId))
        Assert.Contains("<td>" & prestamoId & "</td>", BuscarPrestamos(admin, reader.User.NIF, 1))
        ' The reader's own search, with an empty NIF and filter -1, still lists the loan.
        Assert.Contains("<td>" & prestamoId & "</td>", BuscarPrestamos(reader.Site, "", -1))

        Dim detail As String = admin.Post("/Prestamos/Detail", "PrestamoId", prestamoId)
        Assert.Contains(reader.User.NIF, detail)
        ' The detail page shows the loan state in Catalan.
        Assert.Contains("Formalitzat", detail)
    End Sub

End Class
