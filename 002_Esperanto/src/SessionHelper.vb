''' <summary>
''' Typed shared wrappers over ASP.NET session keys, holding the current user, the language id, the
''' last search criteria for users, books, reservations and loans, and the lists of reservations and
''' loans. Each property reads or writes HttpContext.Current.Session under a fixed key, so it only
''' works during a request with session state enabled. Controllers write criteria when a search runs
''' and read them back when a search page reopens. Reset, called from HomeController.Index, returns
''' all these keys to their starting values. IdIdioma and User fall back to a default when their key
''' is missing; the other properties return Nothing.
''' </summary>
Public Class SessionHelper
    ''' <summary>
    ''' The language id returned when the session holds none, and the one Reset writes.
    ''' </summary>
    Const IdIdioma_Predeterminado As Integer = 2

    Public Shared Property IdIdioma() As Integer
        Get
            Dim objIdIdioma As Object = System.Web.HttpContext.Current.Session("IdIdioma")
            If (objIdIdioma Is Nothing) Then
                Return IdIdioma_Predeterminado
            Else
                ' CInt converts the stored object back from the boxed Integer that the setter
                ' writes.
                Return CInt(objIdIdioma)
            End If
        End Get
        Set(ByVal value As Integer)
            System.Web.HttpContext.Current.Session("IdIdioma") = value
        End Set
    End Property

    Public Shared Property [User]() As Model.Esperanto.Usuarios
        Get
            ' With no stored user, a new guest (Invitado role, ValorNuloINT id) is built on every
            ' read and not saved. Changes to the returned object are therefore lost, and its
            ' FechaAlta is the time of that read.
            If System.Web.HttpContext.Current.Session("User") Is Nothing Then
                Dim usuario As Model.Esperanto.Usuarios = New Model.Esperanto.Usuarios()
                usuario.UserId = Model.Esperanto.Generales.ValorNuloINT
                usuario.RolId = Model.Esperanto.RolEnum.Invitado
                usuario.Nombre = String.Empty
                usuario.Apellido1 = String.Empty
                usuario.Apellido2 = String.Empty
                usuario.Email = String.Empty
                usuario.Direccion = String.Empty
                usuario.Estado = Model.Esperanto.EstadoUsuario.Activo
                usuario.FechaAlta = Now
                usuario.Poblacion = String.Empty
                usuario.NIF = String.Empty
                usuario.Telf = String.Empty
                Return usuario
            Else
                ' The session object is converted implicitly to Usuarios.
                Return System.Web.HttpContext.Current.Session("User")
            End If
        End Get
        Set(ByVal value As Model.Esperanto.Usuarios)
            System.Web.HttpContext.Current.Session("User") = value
        End Set
    End Property

    Public Shared Property BuscadorUsuarios() As Model.Esperanto.Usuarios
        Get
            If System.Web.HttpContext.Current.Session("BuscadorUsuarios") Is Nothing Then
                ' Unlike User, the search criteria have no default: a missing key reads as
                ' Nothing, and the Libros and Prestamos search pages test for exactly that.
                Return Nothing
            Else
                Return System.Web.HttpContext.Current.Session("BuscadorUsuarios")
            End If
        End Get
        Set(ByVal value As Model.Esperanto.Usuarios)
            System.Web.HttpContext.Current.Session("BuscadorUsuarios") = value
        End Set
    End Property

    Public Shared Property BuscadorLibros() As Model.Esperanto.Libros
        Get
            If System.Web.HttpContext.Current.Session("BuscadorLibros") Is Nothing Then
                Return Nothing
            Else
                Return System.Web.HttpContext.Current.Session("BuscadorLibros")
            End If
        End Get
        Set(ByVal value As Model.Esperanto.Libros)
            System.Web.HttpContext.Current.Session("BuscadorLibros") = value
        End Set
    End Property

    Public Shared Property BuscadorReservas() As Model.Esperanto.Reservas
        Get
            If System.Web.HttpContext.Current.Session("BuscadorReservas") Is Nothing Then
                Return Nothing
            Else
                Return System.Web.HttpContext.Current.Session("BuscadorReservas")
            End If
        End Get
        Set(ByVal value As Model.Esperanto.Reservas)
            System.Web.HttpContext.Current.Session("BuscadorReservas") = value
        End Set
    End Property

    Public Shared Property BuscadorPrestamos() As Model.Esperanto.Prestamos
        Get
            If System.Web.HttpContext.Current.Session("BuscadorPrestamos") Is Nothing Then
                Return Nothing
            Else
                Return System.Web.HttpContext.Current.Session("BuscadorPrestamos")
            End If
        End Get
        Set(ByVal value As Model.Esperanto.Prestamos)
            System.Web.HttpContext.Current.Session("BuscadorPrestamos") = value
        End Set
    End Property

    Public Shared Property ReservasUser() As List(Of Model.Esperanto.Reservas)
        Get
            If System.Web.HttpContext.Current.Session("ReservasUser") Is Nothing Then
                ' A missing key reads as Nothing here, not as an empty list.
                Return Nothing
            Else
                Return System.Web.HttpContext.Current.Session("ReservasUser")
            End If
        End Get
        Set(ByVal value As List(Of Model.Esperanto.Reservas))
            System.Web.HttpContext.Current.Session("ReservasUser") = value
        End Set
    End Property

    Public Shared Property PrestamosUser() As List(Of Model.Esperanto.Prestamos)
        Get
            If System.Web.HttpContext.Current.Session("PrestamosUser") Is Nothing Then
                Return Nothing
            Else
                Return System.Web.HttpContext.Current.Session("PrestamosUser")
            End If
        End Get
        Set(ByVal value As List(Of Model.Esperanto.Prestamos))
            System.Web.HttpContext.Current.Session("PrestamosUser") = value
        End Set
    End Property

    Public Shared Sub Reset()
        ' Reset writes explicit values for every key it manages: the default language, a guest
        ' user and Nothing for all search criteria and lists.
        IdIdioma = IdIdioma_Predeterminado
        Dim usuario As Model.Esperanto.Usuarios = New Model.Esperanto.Usuarios()
        usuario.UserId = Model.Esperanto.Generales.ValorNuloINT
        usuario.RolId = Model.Esperanto.RolEnum.Invitado
        usuario.Nombre = String.Empty
        usuario.Apellido1 = String.Empty
        usuario.Apellido2 = String.Empty
        usuario.Email = String.Empty
        usuario.Direccion = String.Empty
        usuario.Estado = Model.Esperanto.EstadoUsuario.Activo
        usuario.FechaAlta = Now
        usuario.Poblacion = String.Empty
        usuario.NIF = String.Empty
        usuario.Telf = String.Empty
        ' Unlike the getter's fallback, this guest is stored in the session, so later reads return
        ' this same object.
        User = usuario
        BuscadorUsuarios = Nothing
        BuscadorLibros = Nothing
        ReservasUser = Nothing
        PrestamosUser = Nothing
        BuscadorReservas = Nothing
        BuscadorPrestamos = Nothing
    End Sub

End Class
