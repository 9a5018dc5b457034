' Gives the program typed access to the EsperantoEntities model through an Entity Framework
' ObjectContext, in three layers that share this one context. Thirteen ObjectSet properties, each
' created on first read and then cached, serve LINQ queries and change tracking, and the AddTo
' methods queue new entities for SaveChanges. The spd_ methods call mapped database functions by
' name. Each of these turns its VB arguments into ObjectParameter objects, sending a typed null
' for Nothing, and runs the function through ExecuteFunction at once. Wrappers that return
' entities come in pairs, and the second of each pair takes a MergeOption.
Option Strict Off
Option Explicit On

Imports System.Data.EntityClient
Imports System.Data.Objects

''' <summary>
''' Because this class inherits ObjectContext, it carries the connection, the identity map and
''' SaveChanges. The ObjectSet properties and AddTo methods only build queries and record changes.
''' The spd_ wrappers are different: each one sends its command to the database when it is called,
''' whether or not SaveChanges is ever called, and returns an ObjectResult that reads rows from an
''' open data reader until it is read to the end or disposed.
''' </summary>
Public Class EsperantoEntities
    Inherits ObjectContext

    ''' <summary>
    ''' Backing fields for the set properties below. Each starts as Nothing and is filled the first
    ''' time its property is read. After that, the same ObjectSet instance is returned for as long
    ''' as this context lives, so every caller of a property works with one shared set object.
    ''' </summary>
    Private _Autor As ObjectSet(Of Autor)
    Private _Editorial As ObjectSet(Of Editorial)
    Private _Genero As ObjectSet(Of Genero)
    Private _Rol As ObjectSet(Of Rol)
    Private _Usuarios As ObjectSet(Of Usuarios)
    Private _vwTraducciones As ObjectSet(Of vwTraducciones)
    Private _EstadoPrestamo As ObjectSet(Of EstadoPrestamo)
    Private _EstadoReserva As ObjectSet(Of EstadoReserva)
    Private _IdiomaLibro As ObjectSet(Of IdiomaLibro)
    Private _Libros As ObjectSet(Of Libros)
    Private _TipoDocumento As ObjectSet(Of TipoDocumento)
    Private _Reservas As ObjectSet(Of Reservas)
    Private _Prestamos As ObjectSet(Of Prestamos)

    ''' <summary>
    ''' Parameterless constructor. The "name=EsperantoEntities" form makes Entity Framework resolve
    ''' a connection string with that name from the application configuration file, so creating the
    ''' context throws if that entry is absent or is not a valid entity connection string.
    ''' </summary>
    Public Sub New()
        ' The second argument is the default container name. It is what lets the plain entity set
        ' names used below, such as "Autor" or "Prestamos", be resolved without a container prefix
        ' in CreateObjectSet and AddObject.
        MyBase.New("name=EsperantoEntities", "EsperantoEntities")
        ' Every constructor switches lazy loading on. An entity returned by a set or by an spd_
        ' call therefore loads a related navigation property from the database the first time that
        ' property is read. This only works while the context is alive; after Dispose such a read
        ' throws.
        MyBase.ContextOptions.LazyLoadingEnabled = True
    End Sub

    ''' <summary>
    ''' Accepts either a complete entity connection string (metadata, provider and provider
    ''' connection string) or a "name=..." reference like the one the parameterless constructor
    ''' uses. The container name and the lazy-loading setting are fixed exactly as in the other
    ''' constructors.
    ''' </summary>
    Public Sub New(connectionString As String)
        MyBase.New(connectionString, "EsperantoEntities")
        MyBase.ContextOptions.LazyLoadingEnabled = True
    End Sub

    ''' <summary>
    ''' Builds the context over an EntityConnection the caller has already created. Since the
    ''' context did not create this connection, disposing the context does not dispose it, and the
    ''' caller stays responsible for closing and disposing it.
    ''' </summary>
    Public Sub New(connection As EntityConnection)
        MyBase.New(connection, "EsperantoEntities")
        MyBase.ContextOptions.LazyLoadingEnabled = True
    End Sub

    ''' <summary>
    ''' All thirteen set properties follow this pattern: the first read calls CreateObjectSet with
    ''' the entity set name, and later reads return the cached field. The string must equal the set
    ''' name in the model. A mismatch is not caught at compile time and only shows up as an
    ''' exception on the first read of that property.
    ''' </summary>
    Public ReadOnly Property Autor() As ObjectSet(Of Autor)
        Get
            ' Creating the ObjectSet sends nothing to the database. A query runs only when the
            ' set, or a LINQ query built on it, is enumerated, and that happens again on each
            ' enumeration.
            If _Autor Is Nothing Then _Autor = MyBase.CreateObjectSet(Of Autor)("Autor")
            Return _Autor
        End Get
    End Property

    ''' <summary>
    ''' Queries built on an ObjectSet use AppendOnly merging by default. If this context already
    ''' tracks an Editorial with the same key, a query returns that existing object and does not
    ''' overwrite its current values with the database row.
    ''' </summary>
    Public ReadOnly Property Editorial() As ObjectSet(Of Editorial)
        Get
            If _Editorial Is Nothing Then _Editorial = MyBase.CreateObjectSet(Of Editorial)("Editorial")
            Return _Editorial
        End Get
    End Property

    ''' <summary>
    ''' Genero entities read through this set and those returned by spd_GetGeneros are resolved by
    ''' entity key within the same context. Under the default merge option, one genre with a given
    ''' key is one object, whichever path loaded it first.
    ''' </summary>
    Public ReadOnly Property Genero() As ObjectSet(Of Genero)
        Get
            If _Genero Is Nothing Then _Genero = MyBase.CreateObjectSet(Of Genero)("Genero")
            Return _Genero
        End Get
    End Property

    ''' <summary>
    ''' The same Rol type is returned by spd_GetRols. A role edited after being read from this set
    ''' is saved by SaveChanges; rows obtained only from the procedure are also tracked unless
    ''' NoTracking is chosen.
    ''' </summary>
    Public ReadOnly Property Rol() As ObjectSet(Of Rol)
        Get
            If _Rol Is Nothing Then _Rol = MyBase.CreateObjectSet(Of Rol)("Rol")
            Return _Rol
        End Get
    End Property

    ''' <summary>
    ''' Usuarios is the element type of four wrappers: spd_Login, spd_GetUser, spd_Recover and
    ''' spd_SearchUser. Users obtained from any of them and from this set share one identity map in
    ''' this context.
    ''' </summary>
    Public ReadOnly Property Usuarios() As ObjectSet(Of Usuarios)
        Get
            If _Usuarios Is Nothing Then _Usuarios = MyBase.CreateObjectSet(Of Usuarios)("Usuarios")
            Return _Usuarios
        End Get
    End Property

    ''' <summary>
    ''' This set's element type, vwTraducciones, is also what spd_PI_Get_Traducciones returns. The
    ''' property is the way to query that type with LINQ on the server side, whereas the procedure's
    ''' result can only be filtered further in memory.
    ''' </summary>
    Public ReadOnly Property vwTraducciones() As ObjectSet(Of vwTraducciones)
        Get
            If _vwTraducciones Is Nothing Then _vwTraducciones = MyBase.CreateObjectSet(Of vwTraducciones)("vwTraducciones")
            Return _vwTraducciones
        End Get
    End Property

    ''' <summary>
    ''' Exposes EstadoPrestamo entities for LINQ queries. spd_GetEstadoPrestamo returns the same
    ''' type through the database function instead.
    ''' </summary>
    Public ReadOnly Property EstadoPrestamo() As ObjectSet(Of EstadoPrestamo)
        Get
            If _EstadoPrestamo Is Nothing Then _EstadoPrestamo = MyBase.CreateObjectSet(Of EstadoPrestamo)("EstadoPrestamo")
            Return _EstadoPrestamo
        End Get
    End Property

    ''' <summary>
    ''' Exposes EstadoReserva entities for LINQ queries. spd_GetEstadoReserva returns the same type
    ''' through the database function.
    ''' </summary>
    Public ReadOnly Property EstadoReserva() As ObjectSet(Of EstadoReserva)
        Get
            If _EstadoReserva Is Nothing Then _EstadoReserva = MyBase.CreateObjectSet(Of EstadoReserva)("EstadoReserva")
            Return _EstadoReserva
        End Get
    End Property

    ''' <summary>
    ''' Exposes IdiomaLibro entities. spd_GetIdiomaLibro returns the same type, so objects from the
    ''' two paths with the same key are one tracked object.
    ''' </summary>
    Public ReadOnly Property IdiomaLibro() As ObjectSet(Of IdiomaLibro)
        Get
            If _IdiomaLibro Is Nothing Then _IdiomaLibro = MyBase.CreateObjectSet(Of IdiomaLibro)("IdiomaLibro")
            Return _IdiomaLibro
        End Get
    End Property

    ''' <summary>
    ''' Exposes Libros entities. spd_GetLibro and spd_SearchLibros also produce Libros, and with
    ''' lazy loading on, related entities of a book are fetched on first access through any of these
    ''' paths.
    ''' </summary>
    Public ReadOnly Property Libros() As ObjectSet(Of Libros)
        Get
            If _Libros Is Nothing Then _Libros = MyBase.CreateObjectSet(Of Libros)("Libros")
            Return _Libros
        End Get
    End Property

    ''' <summary>
    ''' Exposes TipoDocumento entities. This is also the element type produced by spd_GetTipoLibro,
    ''' despite that function's name.
    ''' </summary>
    Public ReadOnly Property TipoDocumento() As ObjectSet(Of TipoDocumento)
        Get
            If _TipoDocumento Is Nothing Then _TipoDocumento = MyBase.CreateObjectSet(Of TipoDocumento)("TipoDocumento")
            Return _TipoDocumento
        End Get
    End Property

    ''' <summary>
    ''' Exposes Reservas entities. Several wrappers below (spd_GetReservasByUserId, spd_AddReserva,
    ''' spd_GetReservaByReservaId, spd_SearchReservas and spd_CancelarReserva) materialise the same
    ''' type into this context.
    ''' </summary>
    Public ReadOnly Property Reservas() As ObjectSet(Of Reservas)
        Get
            If _Reservas Is Nothing Then _Reservas = MyBase.CreateObjectSet(Of Reservas)("Reservas")
            Return _Reservas
        End Get
    End Property

    ''' <summary>
    ''' Exposes Prestamos entities. spd_GetPrestamosByUserId, spd_AddPrestamo,
    ''' spd_GetPrestamoByPrestamoId, spd_RetornarPestamo and spd_SearchPrestamos also return
    ''' Prestamos into this context.
    ''' </summary>
    Public ReadOnly Property Prestamos() As ObjectSet(Of Prestamos)
        Get
            If _Prestamos Is Nothing Then _Prestamos = MyBase.CreateObjectSet(Of Prestamos)("Prestamos")
            Return _Prestamos
        End Get
    End Property

    ''' <summary>
    ''' AddObject puts the entity in the Added state under the named set, and nothing is written
    ''' until SaveChanges runs on this context. Passing Nothing, or an entity already attached to
    ''' another context, makes AddObject throw.
    ''' </summary>
    Public Sub AddToAutor(autor As Autor)
        MyBase.AddObject("Autor", autor)
    End Sub

    ''' <summary>
    ''' The set name string here must stay identical to the one the Editorial property passes to
    ''' CreateObjectSet. Both refer to the same entity set, so renaming the set means changing both
    ''' places.
    ''' </summary>
    Public Sub AddToEditorial(editorial As Editorial)
        MyBase.AddObject("Editorial", editorial)
    End Sub

    ''' <summary>
    ''' AddObject adds the whole reachable graph. Any related objects hanging off the new Genero
    ''' through navigation properties that are not yet tracked are also marked Added and inserted on
    ''' SaveChanges.
    ''' </summary>
    Public Sub AddToGenero(genero As Genero)
        MyBase.AddObject("Genero", genero)
    End Sub

    ''' <summary>
    ''' A Rol added here exists only in the context until SaveChanges. spd_GetRols reads the
    ''' database, so a call made before saving does not include it.
    ''' </summary>
    Public Sub AddToRol(rol As Rol)
        MyBase.AddObject("Rol", rol)
    End Sub

    ''' <summary>
    ''' Inserting a user through this method and SaveChanges is a separate path from spd_AddUser.
    ''' The procedure writes at call time through its own function, while this path waits for
    ''' SaveChanges and uses the entity mapping.
    ''' </summary>
    Public Sub AddToUsuarios(usuarios As Usuarios)
        MyBase.AddObject("Usuarios", usuarios)
    End Sub

    ''' <summary>
    ''' Queues a vwTraducciones entity under that set name. The insert is attempted only at
    ''' SaveChanges, through whatever mapping the model defines for the set.
    ''' </summary>
    Public Sub AddTovwTraducciones(vwTraducciones As vwTraducciones)
        MyBase.AddObject("vwTraducciones", vwTraducciones)
    End Sub

    ''' <summary>
    ''' Queues a new EstadoPrestamo for the next SaveChanges. Until then, spd_GetEstadoPrestamo,
    ''' which reads the database, does not return it.
    ''' </summary>
    Public Sub AddToEstadoPrestamo(estadoPrestamo As EstadoPrestamo)
        MyBase.AddObject("EstadoPrestamo", estadoPrestamo)
    End Sub

    ''' <summary>
    ''' Queues a new EstadoReserva for the next SaveChanges. spd_GetEstadoReserva does not see it
    ''' before saving.
    ''' </summary>
    Public Sub AddToEstadoReserva(estadoReserva As EstadoReserva)
        MyBase.AddObject("EstadoReserva", estadoReserva)
    End Sub

    ''' <summary>
    ''' Queues a new IdiomaLibro. An added object is visible to later calls only through the tracked
    ''' object itself until SaveChanges has written it.
    ''' </summary>
    Public Sub AddToIdiomaLibro(idiomaLibro As IdiomaLibro)
        MyBase.AddObject("IdiomaLibro", idiomaLibro)
    End Sub

    ''' <summary>
    ''' This is a separate route from spd_AddLibro. This one inserts through SaveChanges and the
    ''' entity mapping, while the procedure writes immediately with its own nine arguments.
    ''' </summary>
    Public Sub AddToLibros(libros As Libros)
        MyBase.AddObject("Libros", libros)
    End Sub

    ''' <summary>
    ''' Queues a new TipoDocumento for the next SaveChanges, under the same set name the
    ''' TipoDocumento property uses.
    ''' </summary>
    Public Sub AddToTipoDocumento(tipoDocumento As TipoDocumento)
        MyBase.AddObject("TipoDocumento", tipoDocumento)
    End Sub

    ''' <summary>
    ''' This is a separate route from spd_AddReserva, which creates reservations through the
    ''' database function at call time rather than at SaveChanges.
    ''' </summary>
    Public Sub AddToReservas(reservas As Reservas)
        MyBase.AddObject("Reservas", reservas)
    End Sub

    ''' <summary>
    ''' This is a separate route from spd_AddPrestamo, whose only input is a ReservaId. This method
    ''' instead inserts whatever Prestamos object the caller has filled in, when SaveChanges runs.
    ''' </summary>
    Public Sub AddToPrestamos(prestamos As Prestamos)
        MyBase.AddObject("Prestamos", prestamos)
    End Sub

    ''' <summary>
    ''' Runs the spd_Login function as soon as it is called and materialises its rows as Usuarios
    ''' entities, using the default AppendOnly merge option. The wrapper itself compares nothing;
    ''' whether any rows match is decided entirely by the function. No match shows up as an empty
    ''' ObjectResult, not Nothing.
    ''' </summary>
    Public Function spd_Login(nIF As String, password As String) As ObjectResult(Of Usuarios)
        ' A Nothing argument becomes a parameter that carries only its type, String, so the
        ' function receives a null NIF instead of the call failing. For example,
        ' spd_Login(Nothing, "x") sends NIF = null and password = "x".
        Dim nIFParameter As ObjectParameter = If(nIF IsNot Nothing, New ObjectParameter("NIF", nIF), New ObjectParameter("NIF", GetType(String)))

        ' ObjectParameter names are spelled per function. Here the name is "password" in lower
        ' case, while spd_AddUser uses "Password", so a parameter line copied between wrappers
        ' needs its name checked against the function it calls.
        Dim passwordParameter As ObjectParameter = If(password IsNot Nothing, New ObjectParameter("password", password), New ObjectParameter("password", GetType(String)))

        ' The database call happens here, not when the result is enumerated. The ObjectResult
        ' streams the rows and throws if enumerated a second time, so data that is needed more
        ' than once has to be copied first, for example with ToList.
        Return MyBase.ExecuteFunction(Of Usuarios)("spd_Login", nIFParameter, passwordParameter)
    End Function

    ''' <summary>
    ''' Same call as the overload above, but with a caller-chosen merge option. OverwriteChanges
    ''' refreshes already tracked users from the returned rows, PreserveChanges keeps unsaved local
    ''' edits, and NoTracking returns objects the context does not track.
    ''' </summary>
    Public Function spd_Login(nIF As String, password As String, mergeOption As MergeOption) As ObjectResult(Of Usuarios)
        Dim nIFParameter As ObjectParameter = If(nIF IsNot Nothing, New ObjectParameter("NIF", nIF), New ObjectParameter("NIF", GetType(String)))

        Dim passwordParameter As ObjectParameter = If(password IsNot Nothing, New ObjectParameter("password", password), New ObjectParameter("password", GetType(String)))

        ' The merge option comes before the parameters because ExecuteFunction takes the
        ' ObjectParameter objects as its trailing ParamArray.
        Return MyBase.ExecuteFunction(Of Usuarios)("spd_Login", mergeOption, nIFParameter, passwordParameter)
    End Function

    ''' <summary>
    ''' Takes no arguments, so no parameters are built. The function's rows become Rol entities,
    ''' tracked with AppendOnly.
    ''' </summary>
    Public Function spd_GetRols() As ObjectResult(Of Rol)
        Return MyBase.ExecuteFunction(Of Rol)("spd_GetRols")
    End Function

    ''' <summary>
    ''' With MergeOption.NoTracking the returned roles are not attached, so editing them and calling
    ''' SaveChanges sends no update for them.
    ''' </summary>
    Public Function spd_GetRols(mergeOption As MergeOption) As ObjectResult(Of Rol)
        Return MyBase.ExecuteFunction(Of Rol)("spd_GetRols", mergeOption)
    End Function

    ''' <summary>
    ''' Writes through spd_AddUser when called, independently of SaveChanges, and returns the
    ''' function's result column as a sequence of Integer? values. The caller must enumerate the
    ''' ObjectResult, once, to read that value. There is no MergeOption overload, because scalar
    ''' results are not tracked entities.
    ''' </summary>
    Public Function spd_AddUser(nIF As String, nombre As String, apellido1 As String, apellido2 As String, telf As String, direccion As String, poblacion As String, email As String, password As String, rolId As Integer?, fechaNacimiento As Date?, fechaAlta As Date?, fechaBaja As Date?, estado As Boolean?, idIdioma As Integer?) As ObjectResult(Of Integer?)
        Dim nIFParameter As ObjectParameter = If(nIF IsNot Nothing, New ObjectParameter("NIF", nIF), New ObjectParameter("NIF", GetType(String)))

        Dim nombreParameter As ObjectParameter = If(nombre IsNot Nothing, New ObjectParameter("Nombre", nombre), New ObjectParameter("Nombre", GetType(String)))

        Dim apellido1Parameter As ObjectParameter = If(apellido1 IsNot Nothing, New ObjectParameter("Apellido1", apellido1), New ObjectParameter("Apellido1", GetType(String)))

        Dim apellido2Parameter As ObjectParameter = If(apellido2 IsNot Nothing, New ObjectParameter("Apellido2", apellido2), New ObjectParameter("Apellido2", GetType(String)))

        Dim telfParameter As ObjectParameter = If(telf IsNot Nothing, New ObjectParameter("Telf", telf), New ObjectParameter("Telf", GetType(String)))

        Dim direccionParameter As ObjectParameter = If(direccion IsNot Nothing, New ObjectParameter("Direccion", direccion), New ObjectParameter("Direccion", GetType(String)))

        Dim poblacionParameter As ObjectParameter = If(poblacion IsNot Nothing, New ObjectParameter("Poblacion", poblacion), New ObjectParameter("Poblacion", GetType(String)))

        Dim emailParameter As ObjectParameter = If(email IsNot Nothing, New ObjectParameter("Email", email), New ObjectParameter("Email", GetType(String)))

        ' The password is sent exactly as received; this wrapper applies no transformation to it.
        ' Nothing sends a null String.
        Dim passwordParameter As ObjectParameter = If(password IsNot Nothing, New ObjectParameter("Password", password), New ObjectParameter("Password", GetType(String)))

        ' Nullable arguments are tested with HasValue. When there is no value, the parameter is
        ' created from GetType(Integer), so RolId is sent as a null Int32. For rolId = 3 the
        ' parameter instead carries the boxed Integer 3.
        Dim rolIdParameter As ObjectParameter = If(rolId.HasValue, New ObjectParameter("RolId", rolId), New ObjectParameter("RolId", GetType(Integer)))

        ' Date? arguments travel as DateTime. A value is passed as given, time of day included,
        ' and Nothing sends a null DateTime for FechaNacimiento.
        Dim fechaNacimientoParameter As ObjectParameter = If(fechaNacimiento.HasValue, New ObjectParameter("FechaNacimiento", fechaNacimiento), New ObjectParameter("FechaNacimiento", GetType(Date)))

        Dim fechaAltaParameter As ObjectParameter = If(fechaAlta.HasValue, New ObjectParameter("FechaAlta", fechaAlta), New ObjectParameter("FechaAlta", GetType(Date)))

        Dim fechaBajaParameter As ObjectParameter = If(fechaBaja.HasValue, New ObjectParameter("FechaBaja", fechaBaja), New ObjectParameter("FechaBaja", GetType(Date)))

        ' In this call Estado is sent as a Boolean, while spd_SearchUser sends its Estado argument
        ' as an Integer. Each wrapper passes whatever type its own signature declares.
        Dim estadoParameter As ObjectParameter = If(estado.HasValue, New ObjectParameter("Estado", estado), New ObjectParameter("Estado", GetType(Boolean)))

        Dim idIdiomaParameter As ObjectParameter = If(idIdioma.HasValue, New ObjectParameter("IdIdioma", idIdioma), New ObjectParameter("IdIdioma", GetType(Integer)))

        ' All fifteen parameters are always sent, and none is optional at this level. Any field a
        ' caller wants stored as null has to be passed as Nothing explicitly.
        Return MyBase.ExecuteFunction(Of Integer?)("spd_AddUser", nIFParameter, nombreParameter, apellido1Parameter, apellido2Parameter, telfParameter, direccionParameter, poblacionParameter, emailParameter, passwordParameter, rolIdParameter, fechaNacimientoParameter, fechaAltaParameter, fechaBajaParameter, estadoParameter, idIdiomaParameter)
    End Function

    ''' <summary>
    ''' Calls spd_GetUser with one Id. id = Nothing still makes the call, with a null Id, and what
    ''' comes back in that case depends only on the function. The returned rows are Usuarios
    ''' entities, tracked with AppendOnly.
    ''' </summary>
    Public Function spd_GetUser(id As Integer?) As ObjectResult(Of Usuarios)
        Dim idParameter As ObjectParameter = If(id.HasValue, New ObjectParameter("Id", id), New ObjectParameter("Id", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Usuarios)("spd_GetUser", idParameter)
    End Function

    ''' <summary>
    ''' Passing MergeOption.OverwriteChanges picks up database values for a user this context
    ''' already tracks. The overload without a merge option would hand back the cached object with
    ''' its old values.
    ''' </summary>
    Public Function spd_GetUser(id As Integer?, mergeOption As MergeOption) As ObjectResult(Of Usuarios)
        Dim idParameter As ObjectParameter = If(id.HasValue, New ObjectParameter("Id", id), New ObjectParameter("Id", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Usuarios)("spd_GetUser", mergeOption, idParameter)
    End Function

    ''' <summary>
    ''' Updates through spd_UpdateUser at call time, with fifteen arguments and UserId first, and
    ''' returns the function's result as Integer? values. Unlike spd_AddUser it sends no Password;
    ''' spd_UpdatePass is the wrapper that sends a new password for an existing Id. Usuarios objects
    ''' already tracked by this context are not changed by this call.
    ''' </summary>
    Public Function spd_UpdateUser(userId As Integer?, nIF As String, nombre As String, apellido1 As String, apellido2 As String, telf As String, direccion As String, poblacion As String, email As String, rolId As Integer?, fechaNacimiento As Date?, fechaAlta As Date?, fechaBaja As Date?, estado As Boolean?, idIdioma As Integer?) As ObjectResult(Of Integer?)
        ' A userId without a value is still sent, as a null Int32 UserId. The wrapper does not
        ' reject it, and the function decides what that means.
        Dim userIdParameter As ObjectParameter = If(userId.HasValue, New ObjectParameter("UserId", userId), New ObjectParameter("UserId", GetType(Integer)))

        Dim nIFParameter As ObjectParameter = If(nIF IsNot Nothing, New ObjectParameter("NIF", nIF), New ObjectParameter("NIF", GetType(String)))

        Dim nombreParameter As ObjectParameter = If(nombre IsNot Nothing, New ObjectParameter("Nombre", nombre), New ObjectParameter("Nombre", GetType(String)))

        Dim apellido1Parameter As ObjectParameter = If(apellido1 IsNot Nothing, New ObjectParameter("Apellido1", apellido1), New ObjectParameter("Apellido1", GetType(String)))

        Dim apellido2Parameter As ObjectParameter = If(apellido2 IsNot Nothing, New ObjectParameter("Apellido2", apellido2), New ObjectParameter("Apellido2", GetType(String)))

        Dim telfParameter As ObjectParameter = If(telf IsNot Nothing, New ObjectParameter("Telf", telf), New ObjectParameter("Telf", GetType(String)))

        Dim direccionParameter As ObjectParameter = If(direccion IsNot Nothing, New ObjectParameter("Direccion", direccion), New ObjectParameter("Direccion", GetType(String)))

        Dim poblacionParameter As ObjectParameter = If(poblacion IsNot Nothing, New ObjectParameter("Poblacion", poblacion), New ObjectParameter("Poblacion", GetType(String)))

        Dim emailParameter As ObjectParameter = If(email IsNot Nothing, New ObjectParameter("Email", email), New ObjectParameter("Email", GetType(String)))

        Dim rolIdParameter As ObjectParameter = If(rolId.HasValue, New ObjectParameter("RolId", rolId), New ObjectParameter("RolId", GetType(Integer)))

        Dim fechaNacimientoParameter As ObjectParameter = If(fechaNacimiento.HasValue, New ObjectParameter("FechaNacimiento", fechaNacimiento), New ObjectParameter("FechaNacimiento", GetType(Date)))

        Dim fechaAltaParameter As ObjectParameter = If(fechaAlta.HasValue, New ObjectParameter("FechaAlta", fechaAlta), New ObjectParameter("FechaAlta", GetType(Date)))

        Dim fechaBajaParameter As ObjectParameter = If(fechaBaja.HasValue, New ObjectParameter("FechaBaja", fechaBaja), New ObjectParameter("FechaBaja", GetType(Date)))

        Dim estadoParameter As ObjectParameter = If(estado.HasValue, New ObjectParameter("Estado", estado), New ObjectParameter("Estado", GetType(Boolean)))

        Dim idIdiomaParameter As ObjectParameter = If(idIdioma.HasValue, New ObjectParameter("IdIdioma", idIdioma), New ObjectParameter("IdIdioma", GetType(Integer)))

        ' By the time this returns, the update has already run. Enumerating the result only reads
        ' the value the function produced.
        Return MyBase.ExecuteFunction(Of Integer?)("spd_UpdateUser", userIdParameter, nIFParameter, nombreParameter, apellido1Parameter, apellido2Parameter, telfParameter, direccionParameter, poblacionParameter, emailParameter, rolIdParameter, fechaNacimientoParameter, fechaAltaParameter, fechaBajaParameter, estadoParameter, idIdiomaParameter)
    End Function

    ''' <summary>
    ''' Sends NIF, Email and FechaNacimiento to spd_Recover and returns Usuarios entities from its
    ''' rows. Each argument left as Nothing is sent as null; for example, fechaNacimiento = Nothing
    ''' sends FechaNacimiento as a null DateTime.
    ''' </summary>
    Public Function spd_Recover(nIF As String, email As String, fechaNacimiento As Date?) As ObjectResult(Of Usuarios)
        Dim nIFParameter As ObjectParameter = If(nIF IsNot Nothing, New ObjectParameter("NIF", nIF), New ObjectParameter("NIF", GetType(String)))

        Dim emailParameter As ObjectParameter = If(email IsNot Nothing, New ObjectParameter("Email", email), New ObjectParameter("Email", GetType(String)))

        Dim fechaNacimientoParameter As ObjectParameter = If(fechaNacimiento.HasValue, New ObjectParameter("FechaNacimiento", fechaNacimiento), New ObjectParameter("FechaNacimiento", GetType(Date)))

        Return MyBase.ExecuteFunction(Of Usuarios)("spd_Recover", nIFParameter, emailParameter, fechaNacimientoParameter)
    End Function

    ''' <summary>
    ''' Takes the same three arguments as the overload above. Only the merge behaviour of the
    ''' returned Usuarios entities differs.
    ''' </summary>
    Public Function spd_Recover(nIF As String, email As String, fechaNacimiento As Date?, mergeOption As MergeOption) As ObjectResult(Of Usuarios)
        Dim nIFParameter As ObjectParameter = If(nIF IsNot Nothing, New ObjectParameter("NIF", nIF), New ObjectParameter("NIF", GetType(String)))

        Dim emailParameter As ObjectParameter = If(email IsNot Nothing, New ObjectParameter("Email", email), New ObjectParameter("Email", GetType(String)))

        Dim fechaNacimientoParameter As ObjectParameter = If(fechaNacimiento.HasValue, New ObjectParameter("FechaNacimiento", fechaNacimiento), New ObjectParameter("FechaNacimiento", GetType(Date)))

        Return MyBase.ExecuteFunction(Of Usuarios)("spd_Recover", mergeOption, nIFParameter, emailParameter, fechaNacimientoParameter)
    End Function

    ''' <summary>
    ''' Uses the non-generic ExecuteFunction, which discards any rows the function returns and gives
    ''' back the affected-row count reported by the provider. The Integer is therefore a count, for
    ''' example 1 when one row changed, and it can be -1 when the function reports no row count.
    ''' </summary>
    Public Function spd_UpdatePass(id As Integer?, password As String) As Integer
        Dim idParameter As ObjectParameter = If(id.HasValue, New ObjectParameter("Id", id), New ObjectParameter("Id", GetType(Integer)))

        ' A password of Nothing is sent as a null String, and the call goes ahead.
        Dim passwordParameter As ObjectParameter = If(password IsNot Nothing, New ObjectParameter("password", password), New ObjectParameter("password", GetType(String)))

        Return MyBase.ExecuteFunction("spd_UpdatePass", idParameter, passwordParameter)
    End Function

    ''' <summary>
    ''' Sends an Etiqueta string and an IdiomaId integer to the function and returns vwTraducciones
    ''' entities, the same type the vwTraducciones set exposes. etiqueta = Nothing and idiomaId =
    ''' Nothing are both sent as nulls.
    ''' </summary>
    Public Function spd_PI_Get_Traducciones(etiqueta As String, idiomaId As Integer?) As ObjectResult(Of vwTraducciones)
        Dim etiquetaParameter As ObjectParameter = If(etiqueta IsNot Nothing, New ObjectParameter("Etiqueta", etiqueta), New ObjectParameter("Etiqueta", GetType(String)))

        Dim idiomaIdParameter As ObjectParameter = If(idiomaId.HasValue, New ObjectParameter("IdiomaId", idiomaId), New ObjectParameter("IdiomaId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of vwTraducciones)("spd_PI_Get_Traducciones", etiquetaParameter, idiomaIdParameter)
    End Function

    ''' <summary>
    ''' With NoTracking, each call materialises new vwTraducciones instances instead of returning
    ''' the ones this context already tracks, so repeated calls do not share objects.
    ''' </summary>
    Public Function spd_PI_Get_Traducciones(etiqueta As String, idiomaId As Integer?, mergeOption As MergeOption) As ObjectResult(Of vwTraducciones)
        Dim etiquetaParameter As ObjectParameter = If(etiqueta IsNot Nothing, New ObjectParameter("Etiqueta", etiqueta), New ObjectParameter("Etiqueta", GetType(String)))

        Dim idiomaIdParameter As ObjectParameter = If(idiomaId.HasValue, New ObjectParameter("IdiomaId", idiomaId), New ObjectParameter("IdiomaId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of vwTraducciones)("spd_PI_Get_Traducciones", mergeOption, etiquetaParameter, idiomaIdParameter)
    End Function

    ''' <summary>
    ''' Returns the rows of spd_GetAutores as Autor entities. Any filtering or ordering is whatever
    ''' the function applies, and LINQ written against the returned ObjectResult runs in memory, not
    ''' in the database.
    ''' </summary>
    Public Function spd_GetAutores() As ObjectResult(Of Autor)
        Return MyBase.ExecuteFunction(Of Autor)("spd_GetAutores")
    End Function

    ''' <summary>
    ''' Passing MergeOption.AppendOnly here behaves the same as the parameterless overload above.
    ''' </summary>
    Public Function spd_GetAutores(mergeOption As MergeOption) As ObjectResult(Of Autor)
        Return MyBase.ExecuteFunction(Of Autor)("spd_GetAutores", mergeOption)
    End Function

    ''' <summary>
    ''' Like the other argument-free lookups, this returns an empty ObjectResult, not Nothing, when
    ''' the function yields no rows, so callers can enumerate it without a null check.
    ''' </summary>
    Public Function spd_GetEditoriales() As ObjectResult(Of Editorial)
        Return MyBase.ExecuteFunction(Of Editorial)("spd_GetEditoriales")
    End Function

    Public Function spd_GetEditoriales(mergeOption As MergeOption) As ObjectResult(Of Editorial)
        Return MyBase.ExecuteFunction(Of Editorial)("spd_GetEditoriales", mergeOption)
    End Function

    ''' <summary>
    ''' Genero entities materialised here and those read through the Genero set share identity by
    ''' key within this context under AppendOnly.
    ''' </summary>
    Public Function spd_GetGeneros() As ObjectResult(Of Genero)
        Return MyBase.ExecuteFunction(Of Genero)("spd_GetGeneros")
    End Function

    Public Function spd_GetGeneros(mergeOption As MergeOption) As ObjectResult(Of Genero)
        Return MyBase.ExecuteFunction(Of Genero)("spd_GetGeneros", mergeOption)
    End Function

    ''' <summary>
    ''' Fetches by LibroId. libroId = 7 sends LibroId = 7 as an Int32, and libroId = Nothing sends a
    ''' null LibroId. The result is a sequence even for a single book, and the wrapper places no
    ''' limit on how many rows it returns.
    ''' </summary>
    Public Function spd_GetLibro(libroId As Integer?) As ObjectResult(Of Libros)
        Dim libroIdParameter As ObjectParameter = If(libroId.HasValue, New ObjectParameter("LibroId", libroId), New ObjectParameter("LibroId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Libros)("spd_GetLibro", libroIdParameter)
    End Function

    ''' <summary>
    ''' With OverwriteChanges, a book this context already tracks has its property values replaced
    ''' by the returned row, discarding any unsaved local edits to it.
    ''' </summary>
    Public Function spd_GetLibro(libroId As Integer?, mergeOption As MergeOption) As ObjectResult(Of Libros)
        Dim libroIdParameter As ObjectParameter = If(libroId.HasValue, New ObjectParameter("LibroId", libroId), New ObjectParameter("LibroId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Libros)("spd_GetLibro", mergeOption, libroIdParameter)
    End Function

    ''' <summary>
    ''' Sends UserId and returns Reservas entities. Because lazy loading is on, reading a navigation
    ''' property of a returned reservation issues another query, which requires the context to still
    ''' be alive.
    ''' </summary>
    Public Function spd_GetReservasByUserId(userId As Integer?) As ObjectResult(Of Reservas)
        Dim userIdParameter As ObjectParameter = If(userId.HasValue, New ObjectParameter("UserId", userId), New ObjectParameter("UserId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Reservas)("spd_GetReservasByUserId", userIdParameter)
    End Function

    Public Function spd_GetReservasByUserId(userId As Integer?, mergeOption As MergeOption) As ObjectResult(Of Reservas)
        Dim userIdParameter As ObjectParameter = If(userId.HasValue, New ObjectParameter("UserId", userId), New ObjectParameter("UserId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Reservas)("spd_GetReservasByUserId", mergeOption, userIdParameter)
    End Function

    ''' <summary>
    ''' Argument-free lookup that returns IdiomaLibro entities, the element type of the IdiomaLibro
    ''' set.
    ''' </summary>
    Public Function spd_GetIdiomaLibro() As ObjectResult(Of IdiomaLibro)
        Return MyBase.ExecuteFunction(Of IdiomaLibro)("spd_GetIdiomaLibro")
    End Function

    Public Function spd_GetIdiomaLibro(mergeOption As MergeOption) As ObjectResult(Of IdiomaLibro)
        Return MyBase.ExecuteFunction(Of IdiomaLibro)("spd_GetIdiomaLibro", mergeOption)
    End Function

    ''' <summary>
    ''' The function is named spd_GetTipoLibro, but its rows are materialised as TipoDocumento
    ''' entities. The generic argument, not the function name, decides the element type.
    ''' </summary>
    Public Function spd_GetTipoLibro() As ObjectResult(Of TipoDocumento)
        Return MyBase.ExecuteFunction(Of TipoDocumento)("spd_GetTipoLibro")
    End Function

    Public Function spd_GetTipoLibro(mergeOption As MergeOption) As ObjectResult(Of TipoDocumento)
        Return MyBase.ExecuteFunction(Of TipoDocumento)("spd_GetTipoLibro", mergeOption)
    End Function

    ''' <summary>
    ''' Runs spd_AddReserva with UserId and LibroId at call time and returns Reservas entities from
    ''' its result, tracked with AppendOnly. Nothing goes through AddToReservas, so SaveChanges
    ''' plays no part.
    ''' </summary>
    Public Function spd_AddReserva(userId As Integer?, libroId As Integer?) As ObjectResult(Of Reservas)
        Dim userIdParameter As ObjectParameter = If(userId.HasValue, New ObjectParameter("UserId", userId), New ObjectParameter("UserId", GetType(Integer)))

        ' libroId = Nothing still triggers the call, with a null LibroId. Neither id is checked
        ' here.
        Dim libroIdParameter As ObjectParameter = If(libroId.HasValue, New ObjectParameter("LibroId", libroId), New ObjectParameter("LibroId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Reservas)("spd_AddReserva", userIdParameter, libroIdParameter)
    End Function

    ''' <summary>
    ''' The merge option only affects how the returned Reservas rows are attached. The function has
    ''' already run, whichever option is passed.
    ''' </summary>
    Public Function spd_AddReserva(userId As Integer?, libroId As Integer?, mergeOption As MergeOption) As ObjectResult(Of Reservas)
        Dim userIdParameter As ObjectParameter = If(userId.HasValue, New ObjectParameter("UserId", userId), New ObjectParameter("UserId", GetType(Integer)))

        Dim libroIdParameter As ObjectParameter = If(libroId.HasValue, New ObjectParameter("LibroId", libroId), New ObjectParameter("LibroId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Reservas)("spd_AddReserva", mergeOption, userIdParameter, libroIdParameter)
    End Function

    ''' <summary>
    ''' Sends nine arguments in the order Titulo, ISBN, TipoId, IdiomaId, EditorialId, AutorId,
    ''' GeneroId, Stock, Sinopsis. The function runs immediately and its result comes back as
    ''' Integer? values. Because stock is an Integer?, stock = 0 is sent as 0, which is a different
    ''' input from Nothing, which sends null.
    ''' </summary>
    Public Function spd_AddLibro(titulo As String, iSBN As String, tipoId As Integer?, idiomaId As Integer?, editorialId As Integer?, autorId As Integer?, generoId As Integer?, stock As Integer?, sinopsis As String) As ObjectResult(Of Integer?)
        Dim tituloParameter As ObjectParameter = If(titulo IsNot Nothing, New ObjectParameter("Titulo", titulo), New ObjectParameter("Titulo", GetType(String)))

        Dim iSBNParameter As ObjectParameter = If(iSBN IsNot Nothing, New ObjectParameter("ISBN", iSBN), New ObjectParameter("ISBN", GetType(String)))

        Dim tipoIdParameter As ObjectParameter = If(tipoId.HasValue, New ObjectParameter("TipoId", tipoId), New ObjectParameter("TipoId", GetType(Integer)))

        Dim idiomaIdParameter As ObjectParameter = If(idiomaId.HasValue, New ObjectParameter("IdiomaId", idiomaId), New ObjectParameter("IdiomaId", GetType(Integer)))

        Dim editorialIdParameter As ObjectParameter = If(editorialId.HasValue, New ObjectParameter("EditorialId", editorialId), New ObjectParameter("EditorialId", GetType(Integer)))

        Dim autorIdParameter As ObjectParameter = If(autorId.HasValue, New ObjectParameter("AutorId", autorId), New ObjectParameter("AutorId", GetType(Integer)))

        Dim generoIdParameter As ObjectParameter = If(generoId.HasValue, New ObjectParameter("GeneroId", generoId), New ObjectParameter("GeneroId", GetType(Integer)))

        Dim stockParameter As ObjectParameter = If(stock.HasValue, New ObjectParameter("Stock", stock), New ObjectParameter("Stock", GetType(Integer)))

        Dim sinopsisParameter As ObjectParameter = If(sinopsis IsNot Nothing, New ObjectParameter("Sinopsis", sinopsis), New ObjectParameter("Sinopsis", GetType(String)))

        Return MyBase.ExecuteFunction(Of Integer?)("spd_AddLibro", tituloParameter, iSBNParameter, tipoIdParameter, idiomaIdParameter, editorialIdParameter, autorIdParameter, generoIdParameter, stockParameter, sinopsisParameter)
    End Function

    ''' <summary>
    ''' Like spd_UpdatePass, this uses the non-generic ExecuteFunction, so it returns an
    ''' affected-row count and discards any result rows, unlike spd_AddLibro. It takes the same nine
    ''' book fields as spd_AddLibro, with LibroId in front.
    ''' </summary>
    Public Function spd_UpdateLibro(libroId As Integer?, titulo As String, iSBN As String, tipoId As Integer?, idiomaId As Integer?, editorialId As Integer?, autorId As Integer?, generoId As Integer?, stock As Integer?, sinopsis As String) As Integer
        Dim libroIdParameter As ObjectParameter = If(libroId.HasValue, New ObjectParameter("LibroId", libroId), New ObjectParameter("LibroId", GetType(Integer)))

        Dim tituloParameter As ObjectParameter = If(titulo IsNot Nothing, New ObjectParameter("Titulo", titulo), New ObjectParameter("Titulo", GetType(String)))

        Dim iSBNParameter As ObjectParameter = If(iSBN IsNot Nothing, New ObjectParameter("ISBN", iSBN), New ObjectParameter("ISBN", GetType(String)))

        Dim tipoIdParameter As ObjectParameter = If(tipoId.HasValue, New ObjectParameter("TipoId", tipoId), New ObjectParameter("TipoId", GetType(Integer)))

        Dim idiomaIdParameter As ObjectParameter = If(idiomaId.HasValue, New ObjectParameter("IdiomaId", idiomaId), New ObjectParameter("IdiomaId", GetType(Integer)))

        Dim editorialIdParameter As ObjectParameter = If(editorialId.HasValue, New ObjectParameter("EditorialId", editorialId), New ObjectParameter("EditorialId", GetType(Integer)))

        Dim autorIdParameter As ObjectParameter = If(autorId.HasValue, New ObjectParameter("AutorId", autorId), New ObjectParameter("AutorId", GetType(Integer)))

        Dim generoIdParameter As ObjectParameter = If(generoId.HasValue, New ObjectParameter("GeneroId", generoId), New ObjectParameter("GeneroId", GetType(Integer)))

        Dim stockParameter As ObjectParameter = If(stock.HasValue, New ObjectParameter("Stock", stock), New ObjectParameter("Stock", GetType(Integer)))

        Dim sinopsisParameter As ObjectParameter = If(sinopsis IsNot Nothing, New ObjectParameter("Sinopsis", sinopsis), New ObjectParameter("Sinopsis", GetType(String)))

        Return MyBase.ExecuteFunction("spd_UpdateLibro", libroIdParameter, tituloParameter, iSBNParameter, tipoIdParameter, idiomaIdParameter, editorialIdParameter, autorIdParameter, generoIdParameter, stockParameter, sinopsisParameter)
    End Function

    ''' <summary>
    ''' Fetches by ReservaId and returns Reservas entities. A reservation reached through this call,
    ''' spd_GetReservasByUserId or the Reservas set is the same tracked object within this context.
    ''' </summary>
    Public Function spd_GetReservaByReservaId(reservaId As Integer?) As ObjectResult(Of Reservas)
        Dim reservaIdParameter As ObjectParameter = If(reservaId.HasValue, New ObjectParameter("ReservaId", reservaId), New ObjectParameter("ReservaId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Reservas)("spd_GetReservaByReservaId", reservaIdParameter)
    End Function

    Public Function spd_GetReservaByReservaId(reservaId As Integer?, mergeOption As MergeOption) As ObjectResult(Of Reservas)
        Dim reservaIdParameter As ObjectParameter = If(reservaId.HasValue, New ObjectParameter("ReservaId", reservaId), New ObjectParameter("ReservaId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Reservas)("spd_GetReservaByReservaId", mergeOption, reservaIdParameter)
    End Function

    ''' <summary>
    ''' Argument-free lookup returning EstadoPrestamo entities, tracked with AppendOnly.
    ''' </summary>
    Public Function spd_GetEstadoPrestamo() As ObjectResult(Of EstadoPrestamo)
        Return MyBase.ExecuteFunction(Of EstadoPrestamo)("spd_GetEstadoPrestamo")
    End Function

    Public Function spd_GetEstadoPrestamo(mergeOption As MergeOption) As ObjectResult(Of EstadoPrestamo)
        Return MyBase.ExecuteFunction(Of EstadoPrestamo)("spd_GetEstadoPrestamo", mergeOption)
    End Function

    ''' <summary>
    ''' Argument-free lookup returning EstadoReserva entities, tracked with AppendOnly.
    ''' </summary>
    Public Function spd_GetEstadoReserva() As ObjectResult(Of EstadoReserva)
        Return MyBase.ExecuteFunction(Of EstadoReserva)("spd_GetEstadoReserva")
    End Function

    Public Function spd_GetEstadoReserva(mergeOption As MergeOption) As ObjectResult(Of EstadoReserva)
        Return MyBase.ExecuteFunction(Of EstadoReserva)("spd_GetEstadoReserva", mergeOption)
    End Function

    ''' <summary>
    ''' Sends eleven filter arguments to the function, each sent as null when left as Nothing. How a
    ''' null filter is treated, for example whether it matches every row, is decided by the
    ''' function, not here.
    ''' </summary>
    Public Function spd_SearchReservas(userId As Integer?, nIF As String, reservaId As Integer?, titulo As String, autor As Integer?, estadoReserva As Integer?, iSBN As String, fechaReservaIni As Date?, fechaReservaFin As Date?, fechaCancelacionIni As Date?, fechaCancelacionFin As Date?) As ObjectResult(Of Reservas)
        Dim userIdParameter As ObjectParameter = If(userId.HasValue, New ObjectParameter("UserId", userId), New ObjectParameter("UserId", GetType(Integer)))

        Dim nIFParameter As ObjectParameter = If(nIF IsNot Nothing, New ObjectParameter("NIF", nIF), New ObjectParameter("NIF", GetType(String)))

        Dim reservaIdParameter As ObjectParameter = If(reservaId.HasValue, New ObjectParameter("ReservaId", reservaId), New ObjectParameter("ReservaId", GetType(Integer)))

        Dim tituloParameter As ObjectParameter = If(titulo IsNot Nothing, New ObjectParameter("Titulo", titulo), New ObjectParameter("Titulo", GetType(String)))

        ' autor is an Integer? and is sent under the name Autor, so this filter carries a numeric
        ' value rather than text.
        Dim autorParameter As ObjectParameter = If(autor.HasValue, New ObjectParameter("Autor", autor), New ObjectParameter("Autor", GetType(Integer)))

        Dim estadoReservaParameter As ObjectParameter = If(estadoReserva.HasValue, New ObjectParameter("EstadoReserva", estadoReserva), New ObjectParameter("EstadoReserva", GetType(Integer)))

        Dim iSBNParameter As ObjectParameter = If(iSBN IsNot Nothing, New ObjectParameter("ISBN", iSBN), New ObjectParameter("ISBN", GetType(String)))

        ' A VB Date always includes a time of day. A Date built from only a calendar day carries
        ' midnight, and that exact DateTime is what the function receives as a range bound.
        Dim fechaReservaIniParameter As ObjectParameter = If(fechaReservaIni.HasValue, New ObjectParameter("FechaReservaIni", fechaReservaIni), New ObjectParameter("FechaReservaIni", GetType(Date)))

        Dim fechaReservaFinParameter As ObjectParameter = If(fechaReservaFin.HasValue, New ObjectParameter("FechaReservaFin", fechaReservaFin), New ObjectParameter("FechaReservaFin", GetType(Date)))

        Dim fechaCancelacionIniParameter As ObjectParameter = If(fechaCancelacionIni.HasValue, New ObjectParameter("FechaCancelacionIni", fechaCancelacionIni), New ObjectParameter("FechaCancelacionIni", GetType(Date)))

        Dim fechaCancelacionFinParameter As ObjectParameter = If(fechaCancelacionFin.HasValue, New ObjectParameter("FechaCancelacionFin", fechaCancelacionFin), New ObjectParameter("FechaCancelacionFin", GetType(Date)))

        Return MyBase.ExecuteFunction(Of Reservas)("spd_SearchReservas", userIdParameter, nIFParameter, reservaIdParameter, tituloParameter, autorParameter, estadoReservaParameter, iSBNParameter, fechaReservaIniParameter, fechaReservaFinParameter, fechaCancelacionIniParameter, fechaCancelacionFinParameter)
    End Function

    ''' <summary>
    ''' Takes the eleven filters plus mergeOption, which ExecuteFunction takes ahead of the
    ''' parameter array. The filters are built the same way as in the overload above.
    ''' </summary>
    Public Function spd_SearchReservas(userId As Integer?, nIF As String, reservaId As Integer?, titulo As String, autor As Integer?, estadoReserva As Integer?, iSBN As String, fechaReservaIni As Date?, fechaReservaFin As Date?, fechaCancelacionIni As Date?, fechaCancelacionFin As Date?, mergeOption As MergeOption) As ObjectResult(Of Reservas)
        Dim userIdParameter As ObjectParameter = If(userId.HasValue, New ObjectParameter("UserId", userId), New ObjectParameter("UserId", GetType(Integer)))

        Dim nIFParameter As ObjectParameter = If(nIF IsNot Nothing, New ObjectParameter("NIF", nIF), New ObjectParameter("NIF", GetType(String)))

        Dim reservaIdParameter As ObjectParameter = If(reservaId.HasValue, New ObjectParameter("ReservaId", reservaId), New ObjectParameter("ReservaId", GetType(Integer)))

        Dim tituloParameter As ObjectParameter = If(titulo IsNot Nothing, New ObjectParameter("Titulo", titulo), New ObjectParameter("Titulo", GetType(String)))

        Dim autorParameter As ObjectParameter = If(autor.HasValue, New ObjectParameter("Autor", autor), New ObjectParameter("Autor", GetType(Integer)))

        Dim estadoReservaParameter As ObjectParameter = If(estadoReserva.HasValue, New ObjectParameter("EstadoReserva", estadoReserva), New ObjectParameter("EstadoReserva", GetType(Integer)))

        Dim iSBNParameter As ObjectParameter = If(iSBN IsNot Nothing, New ObjectParameter("ISBN", iSBN), New ObjectParameter("ISBN", GetType(String)))

        Dim fechaReservaIniParameter As ObjectParameter = If(fechaReservaIni.HasValue, New ObjectParameter("FechaReservaIni", fechaReservaIni), New ObjectParameter("FechaReservaIni", GetType(Date)))

        Dim fechaReservaFinParameter As ObjectParameter = If(fechaReservaFin.HasValue, New ObjectParameter("FechaReservaFin", fechaReservaFin), New ObjectParameter("FechaReservaFin", GetType(Date)))

        Dim fechaCancelacionIniParameter As ObjectParameter = If(fechaCancelacionIni.HasValue, New ObjectParameter("FechaCancelacionIni", fechaCancelacionIni), New ObjectParameter("FechaCancelacionIni", GetType(Date)))

        Dim fechaCancelacionFinParameter As ObjectParameter = If(fechaCancelacionFin.HasValue, New ObjectParameter("FechaCancelacionFin", fechaCancelacionFin), New ObjectParameter("FechaCancelacionFin", GetType(Date)))

        Return MyBase.ExecuteFunction(Of Reservas)("spd_SearchReservas", mergeOption, userIdParameter, nIFParameter, reservaIdParameter, tituloParameter, autorParameter, estadoReservaParameter, iSBNParameter, fechaReservaIniParameter, fechaReservaFinParameter, fechaCancelacionIniParameter, fechaCancelacionFinParameter)
    End Function

    ''' <summary>
    ''' Sends UserId and returns Prestamos entities. Passing Nothing sends a null UserId, and the
    ''' function decides what that returns.
    ''' </summary>
    Public Function spd_GetPrestamosByUserId(userId As Integer?) As ObjectResult(Of Prestamos)
        Dim userIdParameter As ObjectParameter = If(userId.HasValue, New ObjectParameter("UserId", userId), New ObjectParameter("UserId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Prestamos)("spd_GetPrestamosByUserId", userIdParameter)
    End Function

    ''' <summary>
    ''' OverwriteChanges refreshes loans this context already tracks from the returned rows, and
    ''' NoTracking leaves them unattached.
    ''' </summary>
    Public Function spd_GetPrestamosByUserId(userId As Integer?, mergeOption As MergeOption) As ObjectResult(Of Prestamos)
        Dim userIdParameter As ObjectParameter = If(userId.HasValue, New ObjectParameter("UserId", userId), New ObjectParameter("UserId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Prestamos)("spd_GetPrestamosByUserId", mergeOption, userIdParameter)
    End Function

    ''' <summary>
    ''' The only input is a ReservaId. The function runs at call time and its rows are returned as
    ''' Prestamos entities, tracked with AppendOnly.
    ''' </summary>
    Public Function spd_AddPrestamo(reservaId As Integer?) As ObjectResult(Of Prestamos)
        Dim reservaIdParameter As ObjectParameter = If(reservaId.HasValue, New ObjectParameter("ReservaId", reservaId), New ObjectParameter("ReservaId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Prestamos)("spd_AddPrestamo", reservaIdParameter)
    End Function

    Public Function spd_AddPrestamo(reservaId As Integer?, mergeOption As MergeOption) As ObjectResult(Of Prestamos)
        Dim reservaIdParameter As ObjectParameter = If(reservaId.HasValue, New ObjectParameter("ReservaId", reservaId), New ObjectParameter("ReservaId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Prestamos)("spd_AddPrestamo", mergeOption, reservaIdParameter)
    End Function

    ''' <summary>
    ''' Runs spd_CancelarReserva for ReservaId and returns Reservas entities. If that reservation
    ''' was already tracked, the default overload returns the existing object with its old values;
    ''' the overload below with OverwriteChanges shows the values the function returns.
    ''' </summary>
    Public Function spd_CancelarReserva(reservaId As Integer?) As ObjectResult(Of Reservas)
        Dim reservaIdParameter As ObjectParameter = If(reservaId.HasValue, New ObjectParameter("ReservaId", reservaId), New ObjectParameter("ReservaId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Reservas)("spd_CancelarReserva", reservaIdParameter)
    End Function

    Public Function spd_CancelarReserva(reservaId As Integer?, mergeOption As MergeOption) As ObjectResult(Of Reservas)
        Dim reservaIdParameter As ObjectParameter = If(reservaId.HasValue, New ObjectParameter("ReservaId", reservaId), New ObjectParameter("ReservaId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Reservas)("spd_CancelarReserva", mergeOption, reservaIdParameter)
    End Function

    ''' <summary>
    ''' Fetches by PrestamoId and returns Prestamos entities. prestamoId = Nothing is sent as a null
    ''' Int32.
    ''' </summary>
    Public Function spd_GetPrestamoByPrestamoId(prestamoId As Integer?) As ObjectResult(Of Prestamos)
        Dim prestamoIdParameter As ObjectParameter = If(prestamoId.HasValue, New ObjectParameter("PrestamoId", prestamoId), New ObjectParameter("PrestamoId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Prestamos)("spd_GetPrestamoByPrestamoId", prestamoIdParameter)
    End Function

    Public Function spd_GetPrestamoByPrestamoId(prestamoId As Integer?, mergeOption As MergeOption) As ObjectResult(Of Prestamos)
        Dim prestamoIdParameter As ObjectParameter = If(prestamoId.HasValue, New ObjectParameter("PrestamoId", prestamoId), New ObjectParameter("PrestamoId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Prestamos)("spd_GetPrestamoByPrestamoId", mergeOption, prestamoIdParameter)
    End Function

    ''' <summary>
    ''' The method and the function string are both spd_RetornarPestamo as written. The string
    ''' passed to ExecuteFunction must keep that exact spelling to reach the mapped function.
    ''' </summary>
    Public Function spd_RetornarPestamo(prestamoId As Integer?) As ObjectResult(Of Prestamos)
        Dim prestamoIdParameter As ObjectParameter = If(prestamoId.HasValue, New ObjectParameter("PrestamoId", prestamoId), New ObjectParameter("PrestamoId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Prestamos)("spd_RetornarPestamo", prestamoIdParameter)
    End Function

    ''' <summary>
    ''' The function has already changed data by the time the merge option applies, so the option
    ''' only controls how the returned Prestamos rows update or attach tracked objects.
    ''' </summary>
    Public Function spd_RetornarPestamo(prestamoId As Integer?, mergeOption As MergeOption) As ObjectResult(Of Prestamos)
        Dim prestamoIdParameter As ObjectParameter = If(prestamoId.HasValue, New ObjectParameter("PrestamoId", prestamoId), New ObjectParameter("PrestamoId", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Prestamos)("spd_RetornarPestamo", mergeOption, prestamoIdParameter)
    End Function

    ''' <summary>
    ''' Sends thirteen filters; every one left as Nothing is sent as a typed null. The four date
    ''' bounds travel as DateTime, and fueraPlazo and fechaRetornaMax travel as Int32.
    ''' </summary>
    Public Function spd_SearchPrestamos(userId As Integer?, nIF As String, prestamoId As Integer?, titulo As String, autor As Integer?, estadoPrestamo As Integer?, iSBN As String, fechaPrestamoIni As Date?, fechaPrestamoFin As Date?, fechaRetornoIni As Date?, fechaRetornoFin As Date?, fueraPlazo As Integer?, fechaRetornaMax As Integer?) As ObjectResult(Of Prestamos)
        Dim userIdParameter As ObjectParameter = If(userId.HasValue, New ObjectParameter("UserId", userId), New ObjectParameter("UserId", GetType(Integer)))

        Dim nIFParameter As ObjectParameter = If(nIF IsNot Nothing, New ObjectParameter("NIF", nIF), New ObjectParameter("NIF", GetType(String)))

        Dim prestamoIdParameter As ObjectParameter = If(prestamoId.HasValue, New ObjectParameter("PrestamoId", prestamoId), New ObjectParameter("PrestamoId", GetType(Integer)))

        Dim tituloParameter As ObjectParameter = If(titulo IsNot Nothing, New ObjectParameter("Titulo", titulo), New ObjectParameter("Titulo", GetType(String)))

        Dim autorParameter As ObjectParameter = If(autor.HasValue, New ObjectParameter("Autor", autor), New ObjectParameter("Autor", GetType(Integer)))

        Dim estadoPrestamoParameter As ObjectParameter = If(estadoPrestamo.HasValue, New ObjectParameter("EstadoPrestamo", estadoPrestamo), New ObjectParameter("EstadoPrestamo", GetType(Integer)))

        Dim iSBNParameter As ObjectParameter = If(iSBN IsNot Nothing, New ObjectParameter("ISBN", iSBN), New ObjectParameter("ISBN", GetType(String)))

        Dim fechaPrestamoIniParameter As ObjectParameter = If(fechaPrestamoIni.HasValue, New ObjectParameter("FechaPrestamoIni", fechaPrestamoIni), New ObjectParameter("FechaPrestamoIni", GetType(Date)))

        Dim fechaPrestamoFinParameter As ObjectParameter = If(fechaPrestamoFin.HasValue, New ObjectParameter("FechaPrestamoFin", fechaPrestamoFin), New ObjectParameter("FechaPrestamoFin", GetType(Date)))

        Dim fechaRetornoIniParameter As ObjectParameter = If(fechaRetornoIni.HasValue, New ObjectParameter("FechaRetornoIni", fechaRetornoIni), New ObjectParameter("FechaRetornoIni", GetType(Date)))

        Dim fechaRetornoFinParameter As ObjectParameter = If(fechaRetornoFin.HasValue, New ObjectParameter("FechaRetornoFin", fechaRetornoFin), New ObjectParameter("FechaRetornoFin", GetType(Date)))

        ' fueraPlazo is an Integer?, not a Boolean. Nothing sends null and 0 sends 0, and these
        ' are different inputs to the function.
        Dim fueraPlazoParameter As ObjectParameter = If(fueraPlazo.HasValue, New ObjectParameter("FueraPlazo", fueraPlazo), New ObjectParameter("FueraPlazo", GetType(Integer)))

        ' Sent as an Int32: fechaRetornaMax = 14 reaches the function as FechaRetornaMax = 14, and
        ' Nothing sends null.
        Dim fechaRetornaMaxParameter As ObjectParameter = If(fechaRetornaMax.HasValue, New ObjectParameter("FechaRetornaMax", fechaRetornaMax), New ObjectParameter("FechaRetornaMax", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Prestamos)("spd_SearchPrestamos", userIdParameter, nIFParameter, prestamoIdParameter, tituloParameter, autorParameter, estadoPrestamoParameter, iSBNParameter, fechaPrestamoIniParameter, fechaPrestamoFinParameter, fechaRetornoIniParameter, fechaRetornoFinParameter, fueraPlazoParameter, fechaRetornaMaxParameter)
    End Function

    ''' <summary>
    ''' Takes the same thirteen filters as the overload above, plus mergeOption, which goes ahead of
    ''' the parameter array in the ExecuteFunction call.
    ''' </summary>
    Public Function spd_SearchPrestamos(userId As Integer?, nIF As String, prestamoId As Integer?, titulo As String, autor As Integer?, estadoPrestamo As Integer?, iSBN As String, fechaPrestamoIni As Date?, fechaPrestamoFin As Date?, fechaRetornoIni As Date?, fechaRetornoFin As Date?, fueraPlazo As Integer?, fechaRetornaMax As Integer?, mergeOption As MergeOption) As ObjectResult(Of Prestamos)
        Dim userIdParameter As ObjectParameter = If(userId.HasValue, New ObjectParameter("UserId", userId), New ObjectParameter("UserId", GetType(Integer)))

        Dim nIFParameter As ObjectParameter = If(nIF IsNot Nothing, New ObjectParameter("NIF", nIF), New ObjectParameter("NIF", GetType(String)))

        Dim prestamoIdParameter As ObjectParameter = If(prestamoId.HasValue, New ObjectParameter("PrestamoId", prestamoId), New ObjectParameter("PrestamoId", GetType(Integer)))

        Dim tituloParameter As ObjectParameter = If(titulo IsNot Nothing, New ObjectParameter("Titulo", titulo), New ObjectParameter("Titulo", GetType(String)))

        Dim autorParameter As ObjectParameter = If(autor.HasValue, New ObjectParameter("Autor", autor), New ObjectParameter("Autor", GetType(Integer)))

        Dim estadoPrestamoParameter As ObjectParameter = If(estadoPrestamo.HasValue, New ObjectParameter("EstadoPrestamo", estadoPrestamo), New ObjectParameter("EstadoPrestamo", GetType(Integer)))

        Dim iSBNParameter As ObjectParameter = If(iSBN IsNot Nothing, New ObjectParameter("ISBN", iSBN), New ObjectParameter("ISBN", GetType(String)))

        Dim fechaPrestamoIniParameter As ObjectParameter = If(fechaPrestamoIni.HasValue, New ObjectParameter("FechaPrestamoIni", fechaPrestamoIni), New ObjectParameter("FechaPrestamoIni", GetType(Date)))

        Dim fechaPrestamoFinParameter As ObjectParameter = If(fechaPrestamoFin.HasValue, New ObjectParameter("FechaPrestamoFin", fechaPrestamoFin), New ObjectParameter("FechaPrestamoFin", GetType(Date)))

        Dim fechaRetornoIniParameter As ObjectParameter = If(fechaRetornoIni.HasValue, New ObjectParameter("FechaRetornoIni", fechaRetornoIni), New ObjectParameter("FechaRetornoIni", GetType(Date)))

        Dim fechaRetornoFinParameter As ObjectParameter = If(fechaRetornoFin.HasValue, New ObjectParameter("FechaRetornoFin", fechaRetornoFin), New ObjectParameter("FechaRetornoFin", GetType(Date)))

        Dim fueraPlazoParameter As ObjectParameter = If(fueraPlazo.HasValue, New ObjectParameter("FueraPlazo", fueraPlazo), New ObjectParameter("FueraPlazo", GetType(Integer)))

        Dim fechaRetornaMaxParameter As ObjectParameter = If(fechaRetornaMax.HasValue, New ObjectParameter("FechaRetornaMax", fechaRetornaMax), New ObjectParameter("FechaRetornaMax", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Prestamos)("spd_SearchPrestamos", mergeOption, userIdParameter, nIFParameter, prestamoIdParameter, tituloParameter, autorParameter, estadoPrestamoParameter, iSBNParameter, fechaPrestamoIniParameter, fechaPrestamoFinParameter, fechaRetornoIniParameter, fechaRetornoFinParameter, fueraPlazoParameter, fechaRetornaMaxParameter)
    End Function

    ''' <summary>
    ''' Sends nine filters. The phone argument is named telefono and sent as Telefono, whereas
    ''' spd_AddUser and spd_UpdateUser send the phone as Telf. Rol, Estado and Prestado are sent as
    ''' Int32 values or nulls.
    ''' </summary>
    Public Function spd_SearchUser(nombre As String, apellido1 As String, apellido2 As String, telefono As String, nIF As String, poblacion As String, rol As Integer?, estado As Integer?, prestado As Integer?) As ObjectResult(Of Usuarios)
        Dim nombreParameter As ObjectParameter = If(nombre IsNot Nothing, New ObjectParameter("Nombre", nombre), New ObjectParameter("Nombre", GetType(String)))

        Dim apellido1Parameter As ObjectParameter = If(apellido1 IsNot Nothing, New ObjectParameter("Apellido1", apellido1), New ObjectParameter("Apellido1", GetType(String)))

        Dim apellido2Parameter As ObjectParameter = If(apellido2 IsNot Nothing, New ObjectParameter("Apellido2", apellido2), New ObjectParameter("Apellido2", GetType(String)))

        Dim telefonoParameter As ObjectParameter = If(telefono IsNot Nothing, New ObjectParameter("Telefono", telefono), New ObjectParameter("Telefono", GetType(String)))

        Dim nIFParameter As ObjectParameter = If(nIF IsNot Nothing, New ObjectParameter("NIF", nIF), New ObjectParameter("NIF", GetType(String)))

        Dim poblacionParameter As ObjectParameter = If(poblacion IsNot Nothing, New ObjectParameter("Poblacion", poblacion), New ObjectParameter("Poblacion", GetType(String)))

        Dim rolParameter As ObjectParameter = If(rol.HasValue, New ObjectParameter("Rol", rol), New ObjectParameter("Rol", GetType(Integer)))

        Dim estadoParameter As ObjectParameter = If(estado.HasValue, New ObjectParameter("Estado", estado), New ObjectParameter("Estado", GetType(Integer)))

        ' prestado is an Integer?, so 0 and Nothing reach the function as different values: 0 and
        ' null.
        Dim prestadoParameter As ObjectParameter = If(prestado.HasValue, New ObjectParameter("Prestado", prestado), New ObjectParameter("Prestado", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Usuarios)("spd_SearchUser", nombreParameter, apellido1Parameter, apellido2Parameter, telefonoParameter, nIFParameter, poblacionParameter, rolParameter, estadoParameter, prestadoParameter)
    End Function

    ''' <summary>
    ''' Takes the same nine filters plus mergeOption. With NoTracking, the users returned are not
    ''' attached to this context.
    ''' </summary>
    Public Function spd_SearchUser(nombre As String, apellido1 As String, apellido2 As String, telefono As String, nIF As String, poblacion As String, rol As Integer?, estado As Integer?, prestado As Integer?, mergeOption As MergeOption) As ObjectResult(Of Usuarios)
        Dim nombreParameter As ObjectParameter = If(nombre IsNot Nothing, New ObjectParameter("Nombre", nombre), New ObjectParameter("Nombre", GetType(String)))

        Dim apellido1Parameter As ObjectParameter = If(apellido1 IsNot Nothing, New ObjectParameter("Apellido1", apellido1), New ObjectParameter("Apellido1", GetType(String)))

        Dim apellido2Parameter As ObjectParameter = If(apellido2 IsNot Nothing, New ObjectParameter("Apellido2", apellido2), New ObjectParameter("Apellido2", GetType(String)))

        Dim telefonoParameter As ObjectParameter = If(telefono IsNot Nothing, New ObjectParameter("Telefono", telefono), New ObjectParameter("Telefono", GetType(String)))

        Dim nIFParameter As ObjectParameter = If(nIF IsNot Nothing, New ObjectParameter("NIF", nIF), New ObjectParameter("NIF", GetType(String)))

        Dim poblacionParameter As ObjectParameter = If(poblacion IsNot Nothing, New ObjectParameter("Poblacion", poblacion), New ObjectParameter("Poblacion", GetType(String)))

        Dim rolParameter As ObjectParameter = If(rol.HasValue, New ObjectParameter("Rol", rol), New ObjectParameter("Rol", GetType(Integer)))

        Dim estadoParameter As ObjectParameter = If(estado.HasValue, New ObjectParameter("Estado", estado), New ObjectParameter("Estado", GetType(Integer)))

        Dim prestadoParameter As ObjectParameter = If(prestado.HasValue, New ObjectParameter("Prestado", prestado), New ObjectParameter("Prestado", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Usuarios)("spd_SearchUser", mergeOption, nombreParameter, apellido1Parameter, apellido2Parameter, telefonoParameter, nIFParameter, poblacionParameter, rolParameter, estadoParameter, prestadoParameter)
    End Function

    ''' <summary>
    ''' Sends nine filters. Editorial, language and type go as ids (EditorialId, IdiomaId, TipoId),
    ''' while author and genre travel as Autor and Genero, also Integer?. Disponibilidad and
    ''' Prestado are Int32 values or nulls.
    ''' </summary>
    Public Function spd_SearchLibros(titulo As String, editorialId As Integer?, autor As Integer?, genero As Integer?, disponibilidad As Integer?, iSBN As String, idiomaId As Integer?, tipoId As Integer?, prestado As Integer?) As ObjectResult(Of Libros)
        Dim tituloParameter As ObjectParameter = If(titulo IsNot Nothing, New ObjectParameter("Titulo", titulo), New ObjectParameter("Titulo", GetType(String)))

        Dim editorialIdParameter As ObjectParameter = If(editorialId.HasValue, New ObjectParameter("EditorialId", editorialId), New ObjectParameter("EditorialId", GetType(Integer)))

        Dim autorParameter As ObjectParameter = If(autor.HasValue, New ObjectParameter("Autor", autor), New ObjectParameter("Autor", GetType(Integer)))

        Dim generoParameter As ObjectParameter = If(genero.HasValue, New ObjectParameter("Genero", genero), New ObjectParameter("Genero", GetType(Integer)))

        Dim disponibilidadParameter As ObjectParameter = If(disponibilidad.HasValue, New ObjectParameter("Disponibilidad", disponibilidad), New ObjectParameter("Disponibilidad", GetType(Integer)))

        Dim iSBNParameter As ObjectParameter = If(iSBN IsNot Nothing, New ObjectParameter("ISBN", iSBN), New ObjectParameter("ISBN", GetType(String)))

        Dim idiomaIdParameter As ObjectParameter = If(idiomaId.HasValue, New ObjectParameter("IdiomaId", idiomaId), New ObjectParameter("IdiomaId", GetType(Integer)))

        Dim tipoIdParameter As ObjectParameter = If(tipoId.HasValue, New ObjectParameter("TipoId", tipoId), New ObjectParameter("TipoId", GetType(Integer)))

        Dim prestadoParameter As ObjectParameter = If(prestado.HasValue, New ObjectParameter("Prestado", prestado), New ObjectParameter("Prestado", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Libros)("spd_SearchLibros", tituloParameter, editorialIdParameter, autorParameter, generoParameter, disponibilidadParameter, iSBNParameter, idiomaIdParameter, tipoIdParameter, prestadoParameter)
    End Function

    ''' <summary>
    ''' Takes the same nine filters plus mergeOption. OverwriteChanges replaces the values of
    ''' tracked books with the returned rows, and NoTracking returns detached Libros objects.
    ''' </summary>
    Public Function spd_SearchLibros(titulo As String, editorialId As Integer?, autor As Integer?, genero As Integer?, disponibilidad As Integer?, iSBN As String, idiomaId As Integer?, tipoId As Integer?, prestado As Integer?, mergeOption As MergeOption) As ObjectResult(Of Libros)
        Dim tituloParameter As ObjectParameter = If(titulo IsNot Nothing, New ObjectParameter("Titulo", titulo), New ObjectParameter("Titulo", GetType(String)))

        Dim editorialIdParameter As ObjectParameter = If(editorialId.HasValue, New ObjectParameter("EditorialId", editorialId), New ObjectParameter("EditorialId", GetType(Integer)))

        Dim autorParameter As ObjectParameter = If(autor.HasValue, New ObjectParameter("Autor", autor), New ObjectParameter("Autor", GetType(Integer)))

        Dim generoParameter As ObjectParameter = If(genero.HasValue, New ObjectParameter("Genero", genero), New ObjectParameter("Genero", GetType(Integer)))

        Dim disponibilidadParameter As ObjectParameter = If(disponibilidad.HasValue, New ObjectParameter("Disponibilidad", disponibilidad), New ObjectParameter("Disponibilidad", GetType(Integer)))

        Dim iSBNParameter As ObjectParameter = If(iSBN IsNot Nothing, New ObjectParameter("ISBN", iSBN), New ObjectParameter("ISBN", GetType(String)))

        Dim idiomaIdParameter As ObjectParameter = If(idiomaId.HasValue, New ObjectParameter("IdiomaId", idiomaId), New ObjectParameter("IdiomaId", GetType(Integer)))

        Dim tipoIdParameter As ObjectParameter = If(tipoId.HasValue, New ObjectParameter("TipoId", tipoId), New ObjectParameter("TipoId", GetType(Integer)))

        Dim prestadoParameter As ObjectParameter = If(prestado.HasValue, New ObjectParameter("Prestado", prestado), New ObjectParameter("Prestado", GetType(Integer)))

        Return MyBase.ExecuteFunction(Of Libros)("spd_SearchLibros", mergeOption, tituloParameter, editorialIdParameter, autorParameter, generoParameter, disponibilidadParameter, iSBNParameter, idiomaIdParameter, tipoIdParameter, prestadoParameter)
    End Function

End Class
