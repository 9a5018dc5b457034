Imports System.Web.Mvc
Imports Business.Esperanto
Imports Model.Esperanto

Namespace Esperanto
''' <summary>
''' Handles account actions: login, guest access, registration, profile viewing and editing,
''' password recovery and an administrator-only user search. These actions fill SessionHelper with
''' the user and their reservation and loan lists, which ReservasController later reads and
''' modifies.
''' </summary>
Public Class UsuariosController
    Inherits System.Web.Mvc.Controller
#Region "User Security"
    Function Login(ByVal NIF As String, ByVal Pass As String) As ActionResult
      Try
        ' A returned user is logged in by loading the session with the user, their language and
        ' their reservation and loan lists.
        Dim _User As Usuarios = UsuariosManager.Instance.Login(NIF, Pass)
        If _User IsNot Nothing Then
          SessionHelper.User = _User
          SessionHelper.IdIdioma = _User.IdIdioma
          SessionHelper.ReservasUser = ReservasManager.Instance.GetReservasByUserId(_User.UserId)
          SessionHelper.PrestamosUser = PrestamosManager.Instance.GetPrestamosByUserId(_User.UserId)

        Else
          ' A failed login replies with the text "False", but an exception returns the Error view,
          ' so the caller must handle both.
          Return Content("False")

        End If

      Catch ex As Exception
        Return View("Error")
      End Try
      Return Content("True")
    End Function
    ''' <summary>
    ''' Logs in an anonymous guest with UserId ValorNuloINT and the Invitado role. ReservasUser and
    ''' PrestamosUser are not set here.
    ''' </summary>
    Function Invitado() As ActionResult
      Dim _User As New Usuarios
      With _User
        .UserId = Generales.ValorNuloINT
        .RolId = RolEnum.Invitado
        .Nombre = String.Empty
        .Apellido1 = String.Empty
        .Apellido2 = String.Empty
        .Email = String.Empty
        .Direccion = String.Empty
        .Estado = EstadoUsuario.Activo
        .FechaAlta = Now
        .Poblacion = String.Empty
        .NIF = String.Empty
        .Telf = String.Empty
      End With
      SessionHelper.User = _User
      Return Content("True")

    End Function
#End Region

    Function Registro() As ActionResult
      ' ValorNuloINT as UserId marks the record as new. When the posted hdnUserId equals
      ' ValorNuloINT, GetUser sets FechaAlta to Now and forces the Usuario role.
      Dim _objUser As Usuarios = New Usuarios With {
        .UserId = Generales.ValorNuloINT,
        .RolId = Generales.ValorNuloINT,
        .Nombre = String.Empty,
        .Apellido1 = String.Empty,
        .Apellido2 = String.Empty,
        .Email = String.Empty,
        .Direccion = String.Empty,
        .Estado = EstadoUsuario.Activo,
        .FechaAlta = Now,
        .Poblacion = String.Empty,
        .NIF = String.Empty,
        .Telf = String.Empty}
      Return View("Usuario", _objUser)
    End Function

    Function Perfil(ByVal Id As Nullable(Of Integer)) As ActionResult
      Dim _objUser As Usuarios
      ' With no Id the action shows the current user's own profile. Any other Id is allowed only
      ' for administrators.
      If Not Id.HasValue Then Id = SessionHelper.User.UserId
      If Id.Value <> SessionHelper.User.UserId AndAlso SessionHelper.User.RolId <> RolEnum.Administrador Then Return View("Error")

      Try
        _objUser = UsuariosManager.Instance.GetUser(Id.Value)
      Catch ex As Exception
        Return View("Error")
      End Try
      Return View("Usuario", _objUser)
    End Function

    <HttpPost>
    Function AddUser(ByVal KeysCollections As FormCollection) As ActionResult

      ' The password is read only here and not in GetUser, so UpdateUser never carries a password.
      ' Password changes go through UpdatePass.
      Dim _objUser As Usuarios = GetUser(KeysCollections)
      _objUser.Password = KeysCollections("txtPassword")

      Dim _Id As Integer

      Try
        _Id = UsuariosManager.Instance.AddUser(_objUser)
        ' Only a positive id changes the session: the new user becomes the signed-in user with
        ' empty reservation and loan lists. The id is returned as text either way.
        If _Id > 0 Then
          _objUser.UserId = _Id
          SessionHelper.User = _objUser
          SessionHelper.ReservasUser = New List(Of Reservas)
          SessionHelper.PrestamosUser = New List(Of Prestamos)
        End If
      Catch ex As Exception
        Return View("Error")
      End Try

      Return Content(_Id.ToString)

    End Function
    Function UpdateUser(ByVal KeysCollections As FormCollection) As ActionResult

      Dim _objUser As Usuarios = GetUser(KeysCollections)
      ' Users may update only their own record unless they are an administrator. A refusal replies
      ' with "0".
      If _objUser.UserId <> SessionHelper.User.UserId AndAlso SessionHelper.User.RolId <> RolEnum.Administrador Then Return Content("0")
      Dim _result As Integer
      Try
        _result = UsuariosManager.Instance.UpdateUser(_objUser)
      Catch ex As Exception
        Return View("Error")
      End Try

      Return Content(_result.ToString)
    End Function

#Region "Recover Password"
    Function recover() As ActionResult
      Return View
    End Function

    Function RecoverPass(ByVal NIF As String, ByVal Email As String, ByVal FechaNacimiento As Date) As ActionResult
      Dim _usuario As Usuarios
      Try
        ' When Recover returns a user, the session is loaded exactly as in Login. The reply is
        ' that user's UserId, or "0" when Recover returns Nothing.
        _usuario = UsuariosManager.Instance.Recover(NIF, Email, FechaNacimiento)
        If _usuario IsNot Nothing Then
          SessionHelper.User = _usuario
          SessionHelper.ReservasUser = ReservasManager.Instance.GetReservasByUserId(_usuario.UserId)
          SessionHelper.PrestamosUser = PrestamosManager.Instance.GetPrestamosByUserId(_usuario.UserId)
        Else
          Return Content("0")
        End If

      Catch ex As Exception
        Return View("Error")
      End Try
      Return Content(_usuario.UserId.ToString)

    End Function
    <HttpPost>
    Function UpdatePass(ByVal UserId As Integer, ByVal Password As String) As ActionResult
      ' The UserId must be the session user's own id. Unlike UpdateUser, administrators get no
      ' exception here.
      If UserId <> SessionHelper.User.UserId Then Return Content("False")
      Try
        UsuariosManager.Instance.UpdatePass(UserId, Password)
      Catch ex As Exception
        Return View("Error")
      End Try
      Return Content("True")
    End Function
#End Region

    <HttpPost>
    Function Buscar(ByVal Nombre As String,
                    ByVal Apellido1 As String,
                    ByVal Apellido2 As String,
                    ByVal Telefono As String,
                    ByVal NIF As String,
                    ByVal Poblacion As String,
                    ByVal Rol As RolEnum,
                    ByVal Estado As Integer,
                    ByVal Prestado As Integer) As ActionResult

      Dim _Criterios As Usuarios
      Dim _Usuarios As List(Of Usuarios)
      ' Only administrators may search. The criteria are saved so Buscador can refill the form,
      ' but Prestado is not stored among them.
      If SessionHelper.User.RolId <> RolEnum.Administrador Then Return View("Error")
      Try
        If SessionHelper.User.RolId = RolEnum.Administrador Then
          _Criterios = New Usuarios
          With _Criterios
            .Nombre = Nombre
            .Apellido1 = Apellido1
            .Apellido2 = Apellido2
            .Telf = Telefono
            .NIF = NIF
            .Poblacion = Poblacion
            .RolId = Rol
            .Estado = Estado
          End With
          SessionHelper.BuscadorUsuarios = _Criterios
        End If
        _Usuarios = UsuariosManager.Instance.Buscar(Nombre, Apellido1, Apellido2, Telefono, NIF, Poblacion, Rol, Estado, Prestado)

      Catch ex As Exception
        Return View("Error")
      End Try
      Return PartialView("_PartialResultadoUsuarios", _Usuarios)
    End Function
    Function Buscador() As ActionResult
      Dim _criterios As Usuarios
      ' Mirrors ReservasController.Index: it restores the saved criteria or builds blank ones.
      If Not SessionHelper.BuscadorUsuarios Is Nothing Then
        _criterios = SessionHelper.BuscadorUsuarios
      Else


        _criterios = New Usuarios
        With _criterios
          .UserId = Generales.ValorNuloINT
          .RolId = Generales.ValorNuloINT
          .Nombre = String.Empty
          .Apellido1 = String.Empty
          .Apellido2 = String.Empty
          .Email = String.Empty
          .Direccion = String.Empty
          ' Estado is set to Ninguno here, whereas Registro uses Activo for a new account.
          .Estado = EstadoUsuario.Ninguno
          .FechaAlta = Now
          .Poblacion = String.Empty
          .NIF = String.Empty
          .Telf = String.Empty
        End With
      End If

      Return View(_criterios)
    End Function

    ''' <summary>
    ''' Maps the posted form fields, by key, onto a Usuarios object. AddUser and UpdateUser both
    ''' call it before their Try, so a CInt failure on hdnUserId is not caught by their handlers.
    ''' </summary>
    Private Function GetUser(ByVal KeysCollections As FormCollection) As Usuarios
      Dim _objUser As New Usuarios
      With _objUser
        .UserId = CInt(KeysCollections("hdnUserId"))
        .Nombre = KeysCollections("txtNombre")
        .Apellido1 = KeysCollections("txtApellido1")
        .Apellido2 = KeysCollections("txtApellido2")
        .NIF = KeysCollections("txtNIF")
        .Email = KeysCollections("txtEmail")
        .FechaNacimiento = KeysCollections("txtFechaNacimiento")
        .FechaAlta = KeysCollections("hdnFechaAlta")
        Dim _FechaBaja As String = KeysCollections("hdnFechaBaja")
        Dim _FechaDateBaja As Date = Nothing
        ' FechaBaja is assigned only when hdnFechaBaja parses as a date. An empty or invalid value
        ' leaves the default untouched.
        If Date.TryParse(_FechaBaja, _FechaDateBaja) Then
          .FechaBaja = KeysCollections("hdnFechaBaja")
        End If

        .Poblacion = KeysCollections("txtPoblacion")
        .IdIdioma = KeysCollections("ddlIdioma")
        ' For a new user (id ValorNuloINT), FechaAlta becomes Now, overriding the posted
        ' hdnFechaAlta.
        If .UserId = Generales.ValorNuloINT Then .FechaAlta = Now
        .Direccion = KeysCollections("txtDireccion")
        .Telf = KeysCollections("txtTelf")
        .Estado = KeysCollections("ddlEstado")
        .RolId = KeysCollections("ddlRol")
        ' An unset role becomes Usuario. For a non-administrator session, new records always get
        ' Usuario and existing records take the session user's own role. For example, a Usuario
        ' posting ddlRol=Administrador for their own record still ends with RolId Usuario.
        If .RolId = Generales.ValorNuloINT Then .RolId = RolEnum.Usuario
        If SessionHelper.User.RolId <> RolEnum.Administrador Then .RolId = If(.UserId = Generales.ValorNuloINT, RolEnum.Usuario, SessionHelper.User.RolId)
      End With
      Return _objUser
    End Function

  End Class
End Namespace
