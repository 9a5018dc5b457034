Imports System.Net
Imports Business.Esperanto
Imports Model.Esperanto
Imports Xunit

''' <summary>The home, user and error pages, over HTTP against the site as scripts/start.sh serves it.</summary>
Public Class UsuariosSiteTests

    ''' <summary>
    ''' This fetches the registration page first, as a browser would, and then posts the form. The
    ''' response body is the new user's id as text. The password is "pw" and the birth date is
    ''' 17/05/1990. Idioma 1 gives Castilian labels and 2 gives Catalan, as J18 checks.
    ''' </summary>
    Private Shared Function Register(site As SiteClient, idioma As Integer) As (NIF As String, Id As Integer)
        Dim nif As String = TestData.NewNIF()
        site.Get("/Usuarios/Registro")
        Return (nif, CInt(site.Post("/Usuarios/AddUser", SiteClient.RegistroFields(nif, idioma, "17/05/1990"))))
    End Function

    <Fact>
    Public Sub J19_TheSiteAnswersOnItsDefaultRoute()
        Dim site As New SiteClient
        ' The root and /Home/Index must both render the login form.
        Assert.Contains("action=""/Usuarios/Login""", site.Get("/"))
        Assert.Equal(HttpStatusCode.OK, site.Status)
        Assert.Contains("action=""/Usuarios/Login""", site.Get("/Home/Index"))
    End Sub

    <Fact>
    Public Sub J1_HomePage_ResetsTheSessionAndOffersLoginGuestRegisterAndRecover()
        Dim user = Register(New SiteClient, 1)
        Dim site As SiteClient = SiteClient.LoggedIn(user.NIF, "pw")
        Assert.Contains("Buscar usuarios", site.Get("/Usuarios/Buscador"))

        ' Loading the home page must drop the logged-in user. The 500 from Perfil afterwards is
        ' how the test detects that the session no longer holds anyone.
        Dim home As String = site.Get("/")
        Assert.Contains("Benvingut a la biblioteca", home)
        Assert.Contains("name=""NIF""", home)
        Assert.Contains("name=""Pass""", home)
        Assert.Contains("data-post=""/Usuarios/Invitado""", home)
        Assert.Contains("href=""/Usuarios/Registro""", home)
        Assert.Contains("href=""/Usuarios/recover""", home)
        site.Get("/Usuarios/Perfil")
        Assert.Equal(HttpStatusCode.InternalServerError, site.Status)
    End Sub

    <Fact>
    Public Sub J2_Login_KeepsTheUserInTheSession_AndAWrongPasswordGivesFalse()
        Dim site As SiteClient = SiteClient.LoggedIn("admin", "admin")
        Assert.Contains("value=""admin""", site.Get("/Usuarios/Perfil"))
        ' Login answers with the plain text "True" or "False", not a page.
        Assert.Equal("False", New SiteClient().Post("/Usuarios/Login", "NIF", "admin", "Pass", "wrong"))
    End Sub

    <Fact>
    Public Sub J3_Guest()
        Assert.Equal("True", New SiteClient().Get("/Usuarios/Invitado"))
    End Sub

    <Fact>
    Public Sub J4_Register_AndANIFAlreadyRegistered()
        Dim site As New SiteClient
        Dim form As String = site.Get("/Usuarios/Registro")
        Assert.Contains("name=""txtPassword""", form)
        Assert.Contains("action=""/Usuarios/AddUser""", form)

        Dim user = Register(site, 2)
        Assert.True(user.Id > 0)
        ' Posting the same NIF again must give an id of zero or less. The original password still
        ' working shows that the first account was left untouched.
        Assert.True(CInt(site.Post("/Usuarios/AddUser", SiteClient.RegistroFields(user.NIF, 2, "01/01/2000"))) <= 0)
        Assert.Equal("True", New SiteClient().Post("/Usuarios/Login", "NIF", user.NIF, "Pass", "pw"))

        Dim asAdministrator As String() = SiteClient.RegistroFields(TestData.NewNIF(), 2, "01/01/2000")
        ' The value after "ddlRol" is changed, yet the stored role is still Usuario, so
        ' registration ignores the role posted by the form.
        asAdministrator(Array.IndexOf(asAdministrator, "ddlRol") + 1) = "1"
        Dim id As Integer = CInt(New SiteClient().Post("/Usuarios/AddUser", asAdministrator))
        Assert.Equal(CInt(RolEnum.Usuario), UsuariosManager.Instance.GetUser(id).RolId)
    End Sub

    <Fact>
    Public Sub J5_Profile_AndUpdate()
        Dim site As New SiteClient
        Dim user = Register(site, 2)
        Dim profile As String = site.Get("/Usuarios/Perfil")
        Assert.Contains("action=""/Usuarios/UpdateUser""", profile)
        Assert.Contains("value=""17/05/1990""", profile)

        Dim fields As String() = SiteClient.RegistroFields(user.NIF, 2, "18/05/1990")
        ' RegistroFields alternates name and value, so index 1 is the value of hdnUserId.
        fields(1) = user.Id.ToString()
        fields(Array.IndexOf(fields, "txtNombre") + 1) = "Jordi"
        fields(Array.IndexOf(fields, "ddlRol") + 1) = "1"
        Assert.Equal("1", site.Post("/Usuarios/UpdateUser", fields))
        Assert.Equal(CInt(RolEnum.Usuario), UsuariosManager.Instance.GetUser(user.Id).RolId)

        Dim other = Register(New SiteClient, 2)
        ' A non-administrator asking for another user's profile must not see that user. Posting an
        ' update with the other user's id must return "0" and leave that user's Nombre as "Joan".
        Assert.DoesNotContain(other.NIF, site.Get("/Usuarios/Perfil?Id=" & other.Id))
        fields(1) = other.Id.ToString()
        Assert.Equal("0", site.Post("/Usuarios/UpdateUser", fields))
        Assert.Equal("Joan", UsuariosManager.Instance.GetUser(other.Id).Nombre)

        ' An administrator session can open any profile. The changed name and the changed date,
        ' shown as dd/MM/yyyy, prove that the earlier update was saved.
        Dim updated As String = SiteClient.LoggedIn("admin", "admin").Get("/Usuarios/Perfil?Id=" & user.Id)
        Assert.Contains("value=""Jordi""", updated)
        Assert.Contains("value=""18/05/1990""", updated)
    End Sub

    <Fact>
    Public Sub J6_RecoverPassword_ThenLogInWithTheNewOne()
        Dim site As New SiteClient
        Dim user = Register(site, 2)
        Assert.Contains("action=""/Usuarios/RecoverPass""", site.Get("/Usuarios/recover"))
        ' UpdatePass from a fresh session, with no recovery done first, must answer "False" and
        ' leave the old password working.
        Assert.Equal("False", New SiteClient().Post("/Usuarios/UpdatePass", "UserId", user.Id.ToString(), "Password", "otra"))
        Assert.Equal("True", New SiteClient().Post("/Usuarios/Login", "NIF", user.NIF, "Pass", "pw"))

        ' A wrong email gives "0". The correct NIF, email and date return the user id as text, and
        ' UpdatePass then succeeds on the same session that did the recovery.
        Assert.Equal("0", site.Post("/Usuarios/RecoverPass", "NIF", user.NIF, "Email", "other@example.org", "FechaNacimiento", "17/05/1990"))
        Dim id As String = site.Post("/Usuarios/RecoverPass", "NIF", user.NIF, "Email", "joan@example.org", "FechaNacimiento", "17/05/1990")
        Assert.Equal(user.Id.ToString(), id)
        Assert.Equal("True", site.Post("/Usuarios/UpdatePass", "UserId", id, "Password", "nova"))

        Assert.Equal("False", New SiteClient().Post("/Usuarios/Login", "NIF", user.NIF, "Pass", "pw"))
        Assert.Equal("True", New SiteClient().Post("/Usuarios/Login", "NIF", user.NIF, "Pass", "nova"))
        ' After the password change, the registering session can still reserve a new book with
        ' stock 1 and gets a positive reservation id.
        Assert.True(CInt(site.Post("/Reservas/Reservar", "LibroId", TestData.AddLibro(1).ToString())) > 0)
    End Sub

    <Fact>
    Public Sub J7_UserSearch_AsAdministrator_KeepsTheCriteria()
        Dim user = Register(New SiteClient, 2)
        Dim site As SiteClient = SiteClient.LoggedIn("admin", "admin")
        Assert.Contains("action=""/Usuarios/Buscar""", site.Get("/Usuarios/Buscador"))

        ' Only the NIF is filled in. The empty strings and -1 values in the other fields must not
        ' exclude the user from the results.
        Dim criteria As String() = {"Nombre", "", "Apellido1", "", "Apellido2", "", "Telefono", "",
                                    "NIF", user.NIF, "Poblacion", "", "Rol", "-1", "Estado", "-1", "Prestado", "-1"}
        Dim results As String = site.Post("/Usuarios/Buscar", criteria)
        Assert.Contains(user.NIF, results)
        Assert.Contains("/Usuarios/Perfil/" & user.Id, results)
        Assert.DoesNotContain(">admin<", results)
        ' Reopening the search page must show the last NIF already filled in, so the criteria are
        ' kept between requests of the session.
        Assert.Contains("name=""NIF"" value=""" & user.NIF & """", site.Get("/Usuarios/Buscador"))
        ' The same criteria posted by a plain user must not return that user.
        Assert.DoesNotContain(user.NIF, SiteClient.LoggedIn(user.NIF, "pw").Post("/Usuarios/Buscar", criteria))
    End Sub

    <Fact>
    Public Sub J17_ErrorPage_AndAnUnhandledErrorShowsIt()
        Dim site As New SiteClient
        Assert.Contains("No s'ha pogut completar", site.Get("/Error/Index"))

        ' A date that cannot be parsed makes AddUser fail with 500. The error page then names the
        ' controller and action that failed.
        Dim page As String = site.Post("/Usuarios/AddUser", SiteClient.RegistroFields(TestData.NewNIF(), 2, "no es una fecha"))
        Assert.Equal(HttpStatusCode.InternalServerError, site.Status)
        Assert.Contains("Usuarios / AddUser", page)
    End Sub

    <Fact>
    Public Sub J18_LabelsFollowTheUsersLanguage()
        Dim castellano As New SiteClient
        Dim catala As New SiteClient
        Dim a = Register(castellano, 1)
        Dim b = Register(catala, 2)
        ' The same search page shows Castilian or Catalan labels depending on the language chosen
        ' at registration.
        Assert.Contains("Buscar usuarios", SiteClient.LoggedIn(a.NIF, "pw").Get("/Usuarios/Buscador"))
        Assert.Contains("Cercar usuaris", SiteClient.LoggedIn(b.NIF, "pw").Get("/Usuarios/Buscador"))
    End Sub

End Class
