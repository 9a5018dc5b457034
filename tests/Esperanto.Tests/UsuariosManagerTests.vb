Imports Business.Esperanto
Imports Model.Esperanto
Imports Xunit

''' <summary>
''' Each test calls UsuariosManager.Instance directly against the shared test database, and each
''' test user comes from TestData.AddUser with a fresh random NIF, so repeated runs do not collide
''' on existing rows.
''' </summary>
Public Class UsuariosManagerTests

    <Fact>
    Public Sub Login_RightAndWrongPassword()
        ' An account with NIF and password "admin" must already exist in the database. The second
        ' call differs only in the case of one letter, so its null result shows that password
        ' matching is case-sensitive.
        Dim user As Usuarios = UsuariosManager.Instance.Login("admin", "admin")
        Assert.Equal(RolEnum.Administrador, CType(user.RolId, RolEnum))
        Assert.Null(UsuariosManager.Instance.Login("admin", "Admin"))
    End Sub

    <Fact>
    Public Sub AddUser_ThenGetUser_AndTheSameNIFAgainIsRefused()
        Dim added As Usuarios = TestData.AddUser()
        Assert.True(added.UserId > 0)

        Dim read As Usuarios = UsuariosManager.Instance.GetUser(added.UserId)
        Assert.Equal(added.NIF, read.NIF)
        Assert.Equal(New Date(1990, 5, 17), read.FechaNacimiento)
        Assert.Equal(CInt(EstadoUsuario.Activo), read.Estado)
        Assert.Null(read.FechaBaja)

        ' Adding the same object again, with the same NIF, must give an id of zero or less instead
        ' of a second row.
        Assert.True(UsuariosManager.Instance.AddUser(added) <= 0)
    End Sub

    <Fact>
    Public Sub UpdateUser_EstadoZeroSetsFechaBaja()
        Dim user As Usuarios = TestData.AddUser()
        user.Nombre = "Augusta"
        user.Estado = EstadoUsuario.Inactivo

        Assert.Equal(1, UsuariosManager.Instance.UpdateUser(user))

        Dim read As Usuarios = UsuariosManager.Instance.GetUser(user.UserId)
        Assert.Equal("Augusta", read.Nombre)
        ' Setting Estado to Inactivo must fill FechaBaja and block login, even with the right
        ' password.
        Assert.Equal(0, read.Estado)
        Assert.NotNull(read.FechaBaja)
        Assert.Null(UsuariosManager.Instance.Login(user.NIF, "secret"))
    End Sub

    <Fact>
    Public Sub Recover_UpdatePass_ThenLoginWithTheNewPassword()
        Dim user As Usuarios = TestData.AddUser()
        Assert.Null(UsuariosManager.Instance.Recover(user.NIF, "other@example.org", user.FechaNacimiento))

        ' A birth date shifted by 13 hours is still accepted, so Recover does not compare the time
        ' part.
        Dim recovered As Usuarios = UsuariosManager.Instance.Recover(user.NIF, user.Email, user.FechaNacimiento.AddHours(13))
        Assert.Equal(user.UserId, recovered.UserId)

        UsuariosManager.Instance.UpdatePass(recovered.UserId, "new-secret")
        Assert.Null(UsuariosManager.Instance.Login(user.NIF, "secret"))
        Assert.Equal(user.UserId, UsuariosManager.Instance.Login(user.NIF, "new-secret").UserId)
    End Sub

    <Fact>
    Public Sub Get_Rol_ListsTheRoles()
        Dim roles As List(Of Rol) = UsuariosManager.Instance.Get_Rol()
        ' Ordering by RolId must give this order, so the role ids rise from Administrador through
        ' Usuario to Invitado.
        Assert.Equal({"Administrador", "Usuario", "Invitado"}, roles.OrderBy(Function(r) r.RolId).Select(Function(r) r.Descripcion))
    End Sub

End Class
