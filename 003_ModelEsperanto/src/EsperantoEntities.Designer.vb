Option Strict On
Option Explicit On

Imports System
Imports System.Data.EntityClient
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Xml.Serialization


Public Partial Class EsperantoEntities
    Inherits ObjectContext
    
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
    
    #Region "Constructors"
    
    Public Sub New()
        MyBase.New("name=EsperantoEntities", "EsperantoEntities")
        Me.ContextOptions.LazyLoadingEnabled = true
        OnContextCreated
    End Sub
    
    Public Sub New(ByVal connectionString As String)
        MyBase.New(connectionString, "EsperantoEntities")
        Me.ContextOptions.LazyLoadingEnabled = true
        OnContextCreated
    End Sub
    
    Public Sub New(ByVal connection As EntityConnection)
        MyBase.New(connection, "EsperantoEntities")
        Me.ContextOptions.LazyLoadingEnabled = true
        OnContextCreated
    End Sub
    
    #End Region
    
    #Region "Partial Methods"
    
    Partial Private Sub OnContextCreated()
    End Sub
    
    #End Region
    
    #Region "ObjectSet Properties"
    
    Public ReadOnly Property Autor() As ObjectSet(Of Autor)
        Get
            If (Me._Autor Is Nothing) Then
                Me._Autor = MyBase.CreateObjectSet(Of Autor)("Autor")
            End If
            Return Me._Autor
        End Get
    End Property
    
    Public ReadOnly Property Editorial() As ObjectSet(Of Editorial)
        Get
            If (Me._Editorial Is Nothing) Then
                Me._Editorial = MyBase.CreateObjectSet(Of Editorial)("Editorial")
            End If
            Return Me._Editorial
        End Get
    End Property
    
    Public ReadOnly Property Genero() As ObjectSet(Of Genero)
        Get
            If (Me._Genero Is Nothing) Then
                Me._Genero = MyBase.CreateObjectSet(Of Genero)("Genero")
            End If
            Return Me._Genero
        End Get
    End Property
    
    Public ReadOnly Property Rol() As ObjectSet(Of Rol)
        Get
            If (Me._Rol Is Nothing) Then
                Me._Rol = MyBase.CreateObjectSet(Of Rol)("Rol")
            End If
            Return Me._Rol
        End Get
    End Property
    
    Public ReadOnly Property Usuarios() As ObjectSet(Of Usuarios)
        Get
            If (Me._Usuarios Is Nothing) Then
                Me._Usuarios = MyBase.CreateObjectSet(Of Usuarios)("Usuarios")
            End If
            Return Me._Usuarios
        End Get
    End Property
    
    Public ReadOnly Property vwTraducciones() As ObjectSet(Of vwTraducciones)
        Get
            If (Me._vwTraducciones Is Nothing) Then
                Me._vwTraducciones = MyBase.CreateObjectSet(Of vwTraducciones)("vwTraducciones")
            End If
            Return Me._vwTraducciones
        End Get
    End Property
    
    Public ReadOnly Property EstadoPrestamo() As ObjectSet(Of EstadoPrestamo)
        Get
            If (Me._EstadoPrestamo Is Nothing) Then
                Me._EstadoPrestamo = MyBase.CreateObjectSet(Of EstadoPrestamo)("EstadoPrestamo")
            End If
            Return Me._EstadoPrestamo
        End Get
    End Property
    
    Public ReadOnly Property EstadoReserva() As ObjectSet(Of EstadoReserva)
        Get
            If (Me._EstadoReserva Is Nothing) Then
                Me._EstadoReserva = MyBase.CreateObjectSet(Of EstadoReserva)("EstadoReserva")
            End If
            Return Me._EstadoReserva
        End Get
    End Property
    
    Public ReadOnly Property IdiomaLibro() As ObjectSet(Of IdiomaLibro)
        Get
            If (Me._IdiomaLibro Is Nothing) Then
                Me._IdiomaLibro = MyBase.CreateObjectSet(Of IdiomaLibro)("IdiomaLibro")
            End If
            Return Me._IdiomaLibro
        End Get
    End Property
    
    Public ReadOnly Property Libros() As ObjectSet(Of Libros)
        Get
            If (Me._Libros Is Nothing) Then
                Me._Libros = MyBase.CreateObjectSet(Of Libros)("Libros")
            End If
            Return Me._Libros
        End Get
    End Property
    
    Public ReadOnly Property TipoDocumento() As ObjectSet(Of TipoDocumento)
        Get
            If (Me._TipoDocumento Is Nothing) Then
                Me._TipoDocumento = MyBase.CreateObjectSet(Of TipoDocumento)("TipoDocumento")
            End If
            Return Me._TipoDocumento
        End Get
    End Property
    
    Public ReadOnly Property Reservas() As ObjectSet(Of Reservas)
        Get
            If (Me._Reservas Is Nothing) Then
                Me._Reservas = MyBase.CreateObjectSet(Of Reservas)("Reservas")
            End If
            Return Me._Reservas
        End Get
    End Property
    
    Public ReadOnly Property Prestamos() As ObjectSet(Of Prestamos)
        Get
            If (Me._Prestamos Is Nothing) Then
                Me._Prestamos = MyBase.CreateObjectSet(Of Prestamos)("Prestamos")
            End If
            Return Me._Prestamos
        End Get
    End Property
    
    #End Region
    
    #Region "AddTo Methods"
    
    '''<summary>
    '''Deprecated Method for adding a new object to the Autor EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToAutor(ByVal autor As Autor)
        MyBase.AddObject("Autor", autor)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the Editorial EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToEditorial(ByVal editorial As Editorial)
        MyBase.AddObject("Editorial", editorial)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the Genero EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToGenero(ByVal genero As Genero)
        MyBase.AddObject("Genero", genero)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the Rol EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToRol(ByVal rol As Rol)
        MyBase.AddObject("Rol", rol)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the Usuarios EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToUsuarios(ByVal usuarios As Usuarios)
        MyBase.AddObject("Usuarios", usuarios)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the vwTraducciones EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddTovwTraducciones(ByVal vwTraducciones As vwTraducciones)
        MyBase.AddObject("vwTraducciones", vwTraducciones)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the EstadoPrestamo EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToEstadoPrestamo(ByVal estadoPrestamo As EstadoPrestamo)
        MyBase.AddObject("EstadoPrestamo", estadoPrestamo)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the EstadoReserva EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToEstadoReserva(ByVal estadoReserva As EstadoReserva)
        MyBase.AddObject("EstadoReserva", estadoReserva)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the IdiomaLibro EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToIdiomaLibro(ByVal idiomaLibro As IdiomaLibro)
        MyBase.AddObject("IdiomaLibro", idiomaLibro)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the Libros EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToLibros(ByVal libros As Libros)
        MyBase.AddObject("Libros", libros)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the TipoDocumento EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToTipoDocumento(ByVal tipoDocumento As TipoDocumento)
        MyBase.AddObject("TipoDocumento", tipoDocumento)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the Reservas EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToReservas(ByVal reservas As Reservas)
        MyBase.AddObject("Reservas", reservas)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the Prestamos EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToPrestamos(ByVal prestamos As Prestamos)
        MyBase.AddObject("Prestamos", prestamos)
    End Sub
    
    #End Region
    
    #Region "Function Imports"
    
    Public Function spd_Login(ByVal nIF As String, ByVal password As String) As ObjectResult(Of Usuarios)
        Dim nIFParameter As ObjectParameter
        If (Not (nIF) Is Nothing) Then
            nIFParameter = New ObjectParameter("NIF", nIF)
        Else
            nIFParameter = New ObjectParameter("NIF", GetType(String))
        End If
        Dim passwordParameter As ObjectParameter
        If (Not (password) Is Nothing) Then
            passwordParameter = New ObjectParameter("password", password)
        Else
            passwordParameter = New ObjectParameter("password", GetType(String))
        End If
        Return MyBase.ExecuteFunction(Of Usuarios)("spd_Login", nIFParameter, passwordParameter)
    End Function
    
    Public Function spd_Login(ByVal nIF As String, ByVal password As String, ByVal mergeOption As MergeOption) As ObjectResult(Of Usuarios)
        Dim nIFParameter As ObjectParameter
        If (Not (nIF) Is Nothing) Then
            nIFParameter = New ObjectParameter("NIF", nIF)
        Else
            nIFParameter = New ObjectParameter("NIF", GetType(String))
        End If
        Dim passwordParameter As ObjectParameter
        If (Not (password) Is Nothing) Then
            passwordParameter = New ObjectParameter("password", password)
        Else
            passwordParameter = New ObjectParameter("password", GetType(String))
        End If
        Return MyBase.ExecuteFunction(Of Usuarios)("spd_Login", mergeOption, nIFParameter, passwordParameter)
    End Function
    
    Public Function spd_GetRols() As ObjectResult(Of Rol)
        Return MyBase.ExecuteFunction(Of Rol)("spd_GetRols")
    End Function
    
    Public Function spd_GetRols(ByVal mergeOption As MergeOption) As ObjectResult(Of Rol)
        Return MyBase.ExecuteFunction(Of Rol)("spd_GetRols", mergeOption)
    End Function
    
    Public Function spd_AddUser(ByVal nIF As String, ByVal nombre As String, ByVal apellido1 As String, ByVal apellido2 As String, ByVal telf As String, ByVal direccion As String, ByVal poblacion As String, ByVal email As String, ByVal password As String, ByVal rolId As Global.System.Nullable(Of Integer), ByVal fechaNacimiento As Global.System.Nullable(Of Date), ByVal fechaAlta As Global.System.Nullable(Of Date), ByVal fechaBaja As Global.System.Nullable(Of Date), ByVal estado As Global.System.Nullable(Of Boolean), ByVal idIdioma As Global.System.Nullable(Of Integer)) As ObjectResult(Of Global.System.Nullable(Of Integer))
        Dim nIFParameter As ObjectParameter
        If (Not (nIF) Is Nothing) Then
            nIFParameter = New ObjectParameter("NIF", nIF)
        Else
            nIFParameter = New ObjectParameter("NIF", GetType(String))
        End If
        Dim nombreParameter As ObjectParameter
        If (Not (nombre) Is Nothing) Then
            nombreParameter = New ObjectParameter("Nombre", nombre)
        Else
            nombreParameter = New ObjectParameter("Nombre", GetType(String))
        End If
        Dim apellido1Parameter As ObjectParameter
        If (Not (apellido1) Is Nothing) Then
            apellido1Parameter = New ObjectParameter("Apellido1", apellido1)
        Else
            apellido1Parameter = New ObjectParameter("Apellido1", GetType(String))
        End If
        Dim apellido2Parameter As ObjectParameter
        If (Not (apellido2) Is Nothing) Then
            apellido2Parameter = New ObjectParameter("Apellido2", apellido2)
        Else
            apellido2Parameter = New ObjectParameter("Apellido2", GetType(String))
        End If
        Dim telfParameter As ObjectParameter
        If (Not (telf) Is Nothing) Then
            telfParameter = New ObjectParameter("Telf", telf)
        Else
            telfParameter = New ObjectParameter("Telf", GetType(String))
        End If
        Dim direccionParameter As ObjectParameter
        If (Not (direccion) Is Nothing) Then
            direccionParameter = New ObjectParameter("Direccion", direccion)
        Else
            direccionParameter = New ObjectParameter("Direccion", GetType(String))
        End If
        Dim poblacionParameter As ObjectParameter
        If (Not (poblacion) Is Nothing) Then
            poblacionParameter = New ObjectParameter("Poblacion", poblacion)
        Else
            poblacionParameter = New ObjectParameter("Poblacion", GetType(String))
        End If
        Dim emailParameter As ObjectParameter
        If (Not (email) Is Nothing) Then
            emailParameter = New ObjectParameter("Email", email)
        Else
            emailParameter = New ObjectParameter("Email", GetType(String))
        End If
        Dim passwordParameter As ObjectParameter
        If (Not (password) Is Nothing) Then
            passwordParameter = New ObjectParameter("Password", password)
        Else
            passwordParameter = New ObjectParameter("Password", GetType(String))
        End If
        Dim rolIdParameter As ObjectParameter
        If rolId.HasValue Then
            rolIdParameter = New ObjectParameter("RolId", rolId)
        Else
            rolIdParameter = New ObjectParameter("RolId", GetType(Integer))
        End If
        Dim fechaNacimientoParameter As ObjectParameter
        If fechaNacimiento.HasValue Then
            fechaNacimientoParameter = New ObjectParameter("FechaNacimiento", fechaNacimiento)
        Else
            fechaNacimientoParameter = New ObjectParameter("FechaNacimiento", GetType(Date))
        End If
        Dim fechaAltaParameter As ObjectParameter
        If fechaAlta.HasValue Then
            fechaAltaParameter = New ObjectParameter("FechaAlta", fechaAlta)
        Else
            fechaAltaParameter = New ObjectParameter("FechaAlta", GetType(Date))
        End If
        Dim fechaBajaParameter As ObjectParameter
        If fechaBaja.HasValue Then
            fechaBajaParameter = New ObjectParameter("FechaBaja", fechaBaja)
        Else
            fechaBajaParameter = New ObjectParameter("FechaBaja", GetType(Date))
        End If
        Dim estadoParameter As ObjectParameter
        If estado.HasValue Then
            estadoParameter = New ObjectParameter("Estado", estado)
        Else
            estadoParameter = New ObjectParameter("Estado", GetType(Boolean))
        End If
        Dim idIdiomaParameter As ObjectParameter
        If idIdioma.HasValue Then
            idIdiomaParameter = New ObjectParameter("IdIdioma", idIdioma)
        Else
            idIdiomaParameter = New ObjectParameter("IdIdioma", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Global.System.Nullable(Of Integer))("spd_AddUser", nIFParameter, nombreParameter, apellido1Parameter, apellido2Parameter, telfParameter, direccionParameter, poblacionParameter, emailParameter, passwordParameter, rolIdParameter, fechaNacimientoParameter, fechaAltaParameter, fechaBajaParameter, estadoParameter, idIdiomaParameter)
    End Function
    
    Public Function spd_GetUser(ByVal id As Global.System.Nullable(Of Integer)) As ObjectResult(Of Usuarios)
        Dim idParameter As ObjectParameter
        If id.HasValue Then
            idParameter = New ObjectParameter("Id", id)
        Else
            idParameter = New ObjectParameter("Id", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Usuarios)("spd_GetUser", idParameter)
    End Function
    
    Public Function spd_GetUser(ByVal id As Global.System.Nullable(Of Integer), ByVal mergeOption As MergeOption) As ObjectResult(Of Usuarios)
        Dim idParameter As ObjectParameter
        If id.HasValue Then
            idParameter = New ObjectParameter("Id", id)
        Else
            idParameter = New ObjectParameter("Id", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Usuarios)("spd_GetUser", mergeOption, idParameter)
    End Function
    
    Public Function spd_UpdateUser(ByVal userId As Global.System.Nullable(Of Integer), ByVal nIF As String, ByVal nombre As String, ByVal apellido1 As String, ByVal apellido2 As String, ByVal telf As String, ByVal direccion As String, ByVal poblacion As String, ByVal email As String, ByVal rolId As Global.System.Nullable(Of Integer), ByVal fechaNacimiento As Global.System.Nullable(Of Date), ByVal fechaAlta As Global.System.Nullable(Of Date), ByVal fechaBaja As Global.System.Nullable(Of Date), ByVal estado As Global.System.Nullable(Of Boolean), ByVal idIdioma As Global.System.Nullable(Of Integer)) As ObjectResult(Of Global.System.Nullable(Of Integer))
        Dim userIdParameter As ObjectParameter
        If userId.HasValue Then
            userIdParameter = New ObjectParameter("UserId", userId)
        Else
            userIdParameter = New ObjectParameter("UserId", GetType(Integer))
        End If
        Dim nIFParameter As ObjectParameter
        If (Not (nIF) Is Nothing) Then
            nIFParameter = New ObjectParameter("NIF", nIF)
        Else
            nIFParameter = New ObjectParameter("NIF", GetType(String))
        End If
        Dim nombreParameter As ObjectParameter
        If (Not (nombre) Is Nothing) Then
            nombreParameter = New ObjectParameter("Nombre", nombre)
        Else
            nombreParameter = New ObjectParameter("Nombre", GetType(String))
        End If
        Dim apellido1Parameter As ObjectParameter
        If (Not (apellido1) Is Nothing) Then
            apellido1Parameter = New ObjectParameter("Apellido1", apellido1)
        Else
            apellido1Parameter = New ObjectParameter("Apellido1", GetType(String))
        End If
        Dim apellido2Parameter As ObjectParameter
        If (Not (apellido2) Is Nothing) Then
            apellido2Parameter = New ObjectParameter("Apellido2", apellido2)
        Else
            apellido2Parameter = New ObjectParameter("Apellido2", GetType(String))
        End If
        Dim telfParameter As ObjectParameter
        If (Not (telf) Is Nothing) Then
            telfParameter = New ObjectParameter("Telf", telf)
        Else
            telfParameter = New ObjectParameter("Telf", GetType(String))
        End If
        Dim direccionParameter As ObjectParameter
        If (Not (direccion) Is Nothing) Then
            direccionParameter = New ObjectParameter("Direccion", direccion)
        Else
            direccionParameter = New ObjectParameter("Direccion", GetType(String))
        End If
        Dim poblacionParameter As ObjectParameter
        If (Not (poblacion) Is Nothing) Then
            poblacionParameter = New ObjectParameter("Poblacion", poblacion)
        Else
            poblacionParameter = New ObjectParameter("Poblacion", GetType(String))
        End If
        Dim emailParameter As ObjectParameter
        If (Not (email) Is Nothing) Then
            emailParameter = New ObjectParameter("Email", email)
        Else
            emailParameter = New ObjectParameter("Email", GetType(String))
        End If
        Dim rolIdParameter As ObjectParameter
        If rolId.HasValue Then
            rolIdParameter = New ObjectParameter("RolId", rolId)
        Else
            rolIdParameter = New ObjectParameter("RolId", GetType(Integer))
        End If
        Dim fechaNacimientoParameter As ObjectParameter
        If fechaNacimiento.HasValue Then
            fechaNacimientoParameter = New ObjectParameter("FechaNacimiento", fechaNacimiento)
        Else
            fechaNacimientoParameter = New ObjectParameter("FechaNacimiento", GetType(Date))
        End If
        Dim fechaAltaParameter As ObjectParameter
        If fechaAlta.HasValue Then
            fechaAltaParameter = New ObjectParameter("FechaAlta", fechaAlta)
        Else
            fechaAltaParameter = New ObjectParameter("FechaAlta", GetType(Date))
        End If
        Dim fechaBajaParameter As ObjectParameter
        If fechaBaja.HasValue Then
            fechaBajaParameter = New ObjectParameter("FechaBaja", fechaBaja)
        Else
            fechaBajaParameter = New ObjectParameter("FechaBaja", GetType(Date))
        End If
        Dim estadoParameter As ObjectParameter
        If estado.HasValue Then
            estadoParameter = New ObjectParameter("Estado", estado)
        Else
            estadoParameter = New ObjectParameter("Estado", GetType(Boolean))
        End If
        Dim idIdiomaParameter As ObjectParameter
        If idIdioma.HasValue Then
            idIdiomaParameter = New ObjectParameter("IdIdioma", idIdioma)
        Else
            idIdiomaParameter = New ObjectParameter("IdIdioma", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Global.System.Nullable(Of Integer))("spd_UpdateUser", userIdParameter, nIFParameter, nombreParameter, apellido1Parameter, apellido2Parameter, telfParameter, direccionParameter, poblacionParameter, emailParameter, rolIdParameter, fechaNacimientoParameter, fechaAltaParameter, fechaBajaParameter, estadoParameter, idIdiomaParameter)
    End Function
    
    Public Function spd_Recover(ByVal nIF As String, ByVal email As String, ByVal fechaNacimiento As Global.System.Nullable(Of Date)) As ObjectResult(Of Usuarios)
        Dim nIFParameter As ObjectParameter
        If (Not (nIF) Is Nothing) Then
            nIFParameter = New ObjectParameter("NIF", nIF)
        Else
            nIFParameter = New ObjectParameter("NIF", GetType(String))
        End If
        Dim emailParameter As ObjectParameter
        If (Not (email) Is Nothing) Then
            emailParameter = New ObjectParameter("Email", email)
        Else
            emailParameter = New ObjectParameter("Email", GetType(String))
        End If
        Dim fechaNacimientoParameter As ObjectParameter
        If fechaNacimiento.HasValue Then
            fechaNacimientoParameter = New ObjectParameter("FechaNacimiento", fechaNacimiento)
        Else
            fechaNacimientoParameter = New ObjectParameter("FechaNacimiento", GetType(Date))
        End If
        Return MyBase.ExecuteFunction(Of Usuarios)("spd_Recover", nIFParameter, emailParameter, fechaNacimientoParameter)
    End Function
    
    Public Function spd_Recover(ByVal nIF As String, ByVal email As String, ByVal fechaNacimiento As Global.System.Nullable(Of Date), ByVal mergeOption As MergeOption) As ObjectResult(Of Usuarios)
        Dim nIFParameter As ObjectParameter
        If (Not (nIF) Is Nothing) Then
            nIFParameter = New ObjectParameter("NIF", nIF)
        Else
            nIFParameter = New ObjectParameter("NIF", GetType(String))
        End If
        Dim emailParameter As ObjectParameter
        If (Not (email) Is Nothing) Then
            emailParameter = New ObjectParameter("Email", email)
        Else
            emailParameter = New ObjectParameter("Email", GetType(String))
        End If
        Dim fechaNacimientoParameter As ObjectParameter
        If fechaNacimiento.HasValue Then
            fechaNacimientoParameter = New ObjectParameter("FechaNacimiento", fechaNacimiento)
        Else
            fechaNacimientoParameter = New ObjectParameter("FechaNacimiento", GetType(Date))
        End If
        Return MyBase.ExecuteFunction(Of Usuarios)("spd_Recover", mergeOption, nIFParameter, emailParameter, fechaNacimientoParameter)
    End Function
    
    Public Function spd_UpdatePass(ByVal id As Global.System.Nullable(Of Integer), ByVal password As String) As Integer
        Dim idParameter As ObjectParameter
        If id.HasValue Then
            idParameter = New ObjectParameter("Id", id)
        Else
            idParameter = New ObjectParameter("Id", GetType(Integer))
        End If
        Dim passwordParameter As ObjectParameter
        If (Not (password) Is Nothing) Then
            passwordParameter = New ObjectParameter("password", password)
        Else
            passwordParameter = New ObjectParameter("password", GetType(String))
        End If
        Return MyBase.ExecuteFunction("spd_UpdatePass", idParameter, passwordParameter)
    End Function
    
    Public Function spd_PI_Get_Traducciones(ByVal etiqueta As String, ByVal idiomaId As Global.System.Nullable(Of Integer)) As ObjectResult(Of vwTraducciones)
        Dim etiquetaParameter As ObjectParameter
        If (Not (etiqueta) Is Nothing) Then
            etiquetaParameter = New ObjectParameter("Etiqueta", etiqueta)
        Else
            etiquetaParameter = New ObjectParameter("Etiqueta", GetType(String))
        End If
        Dim idiomaIdParameter As ObjectParameter
        If idiomaId.HasValue Then
            idiomaIdParameter = New ObjectParameter("IdiomaId", idiomaId)
        Else
            idiomaIdParameter = New ObjectParameter("IdiomaId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of vwTraducciones)("spd_PI_Get_Traducciones", etiquetaParameter, idiomaIdParameter)
    End Function
    
    Public Function spd_PI_Get_Traducciones(ByVal etiqueta As String, ByVal idiomaId As Global.System.Nullable(Of Integer), ByVal mergeOption As MergeOption) As ObjectResult(Of vwTraducciones)
        Dim etiquetaParameter As ObjectParameter
        If (Not (etiqueta) Is Nothing) Then
            etiquetaParameter = New ObjectParameter("Etiqueta", etiqueta)
        Else
            etiquetaParameter = New ObjectParameter("Etiqueta", GetType(String))
        End If
        Dim idiomaIdParameter As ObjectParameter
        If idiomaId.HasValue Then
            idiomaIdParameter = New ObjectParameter("IdiomaId", idiomaId)
        Else
            idiomaIdParameter = New ObjectParameter("IdiomaId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of vwTraducciones)("spd_PI_Get_Traducciones", mergeOption, etiquetaParameter, idiomaIdParameter)
    End Function
    
    Public Function spd_GetAutores() As ObjectResult(Of Autor)
        Return MyBase.ExecuteFunction(Of Autor)("spd_GetAutores")
    End Function
    
    Public Function spd_GetAutores(ByVal mergeOption As MergeOption) As ObjectResult(Of Autor)
        Return MyBase.ExecuteFunction(Of Autor)("spd_GetAutores", mergeOption)
    End Function
    
    Public Function spd_GetEditoriales() As ObjectResult(Of Editorial)
        Return MyBase.ExecuteFunction(Of Editorial)("spd_GetEditoriales")
    End Function
    
    Public Function spd_GetEditoriales(ByVal mergeOption As MergeOption) As ObjectResult(Of Editorial)
        Return MyBase.ExecuteFunction(Of Editorial)("spd_GetEditoriales", mergeOption)
    End Function
    
    Public Function spd_GetGeneros() As ObjectResult(Of Genero)
        Return MyBase.ExecuteFunction(Of Genero)("spd_GetGeneros")
    End Function
    
    Public Function spd_GetGeneros(ByVal mergeOption As MergeOption) As ObjectResult(Of Genero)
        Return MyBase.ExecuteFunction(Of Genero)("spd_GetGeneros", mergeOption)
    End Function
    
    Public Function spd_GetLibro(ByVal libroId As Global.System.Nullable(Of Integer)) As ObjectResult(Of Libros)
        Dim libroIdParameter As ObjectParameter
        If libroId.HasValue Then
            libroIdParameter = New ObjectParameter("LibroId", libroId)
        Else
            libroIdParameter = New ObjectParameter("LibroId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Libros)("spd_GetLibro", libroIdParameter)
    End Function
    
    Public Function spd_GetLibro(ByVal libroId As Global.System.Nullable(Of Integer), ByVal mergeOption As MergeOption) As ObjectResult(Of Libros)
        Dim libroIdParameter As ObjectParameter
        If libroId.HasValue Then
            libroIdParameter = New ObjectParameter("LibroId", libroId)
        Else
            libroIdParameter = New ObjectParameter("LibroId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Libros)("spd_GetLibro", mergeOption, libroIdParameter)
    End Function
    
    Public Function spd_GetReservasByUserId(ByVal userId As Global.System.Nullable(Of Integer)) As ObjectResult(Of Reservas)
        Dim userIdParameter As ObjectParameter
        If userId.HasValue Then
            userIdParameter = New ObjectParameter("UserId", userId)
        Else
            userIdParameter = New ObjectParameter("UserId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Reservas)("spd_GetReservasByUserId", userIdParameter)
    End Function
    
    Public Function spd_GetReservasByUserId(ByVal userId As Global.System.Nullable(Of Integer), ByVal mergeOption As MergeOption) As ObjectResult(Of Reservas)
        Dim userIdParameter As ObjectParameter
        If userId.HasValue Then
            userIdParameter = New ObjectParameter("UserId", userId)
        Else
            userIdParameter = New ObjectParameter("UserId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Reservas)("spd_GetReservasByUserId", mergeOption, userIdParameter)
    End Function
    
    Public Function spd_GetIdiomaLibro() As ObjectResult(Of IdiomaLibro)
        Return MyBase.ExecuteFunction(Of IdiomaLibro)("spd_GetIdiomaLibro")
    End Function
    
    Public Function spd_GetIdiomaLibro(ByVal mergeOption As MergeOption) As ObjectResult(Of IdiomaLibro)
        Return MyBase.ExecuteFunction(Of IdiomaLibro)("spd_GetIdiomaLibro", mergeOption)
    End Function
    
    Public Function spd_GetTipoLibro() As ObjectResult(Of TipoDocumento)
        Return MyBase.ExecuteFunction(Of TipoDocumento)("spd_GetTipoLibro")
    End Function
    
    Public Function spd_GetTipoLibro(ByVal mergeOption As MergeOption) As ObjectResult(Of TipoDocumento)
        Return MyBase.ExecuteFunction(Of TipoDocumento)("spd_GetTipoLibro", mergeOption)
    End Function
    
    Public Function spd_AddReserva(ByVal userId As Global.System.Nullable(Of Integer), ByVal libroId As Global.System.Nullable(Of Integer)) As ObjectResult(Of Reservas)
        Dim userIdParameter As ObjectParameter
        If userId.HasValue Then
            userIdParameter = New ObjectParameter("UserId", userId)
        Else
            userIdParameter = New ObjectParameter("UserId", GetType(Integer))
        End If
        Dim libroIdParameter As ObjectParameter
        If libroId.HasValue Then
            libroIdParameter = New ObjectParameter("LibroId", libroId)
        Else
            libroIdParameter = New ObjectParameter("LibroId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Reservas)("spd_AddReserva", userIdParameter, libroIdParameter)
    End Function
    
    Public Function spd_AddReserva(ByVal userId As Global.System.Nullable(Of Integer), ByVal libroId As Global.System.Nullable(Of Integer), ByVal mergeOption As MergeOption) As ObjectResult(Of Reservas)
        Dim userIdParameter As ObjectParameter
        If userId.HasValue Then
            userIdParameter = New ObjectParameter("UserId", userId)
        Else
            userIdParameter = New ObjectParameter("UserId", GetType(Integer))
        End If
        Dim libroIdParameter As ObjectParameter
        If libroId.HasValue Then
            libroIdParameter = New ObjectParameter("LibroId", libroId)
        Else
            libroIdParameter = New ObjectParameter("LibroId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Reservas)("spd_AddReserva", mergeOption, userIdParameter, libroIdParameter)
    End Function
    
    Public Function spd_AddLibro(ByVal titulo As String, ByVal iSBN As String, ByVal tipoId As Global.System.Nullable(Of Integer), ByVal idiomaId As Global.System.Nullable(Of Integer), ByVal editorialId As Global.System.Nullable(Of Integer), ByVal autorId As Global.System.Nullable(Of Integer), ByVal generoId As Global.System.Nullable(Of Integer), ByVal stock As Global.System.Nullable(Of Integer), ByVal sinopsis As String) As ObjectResult(Of Global.System.Nullable(Of Integer))
        Dim tituloParameter As ObjectParameter
        If (Not (titulo) Is Nothing) Then
            tituloParameter = New ObjectParameter("Titulo", titulo)
        Else
            tituloParameter = New ObjectParameter("Titulo", GetType(String))
        End If
        Dim iSBNParameter As ObjectParameter
        If (Not (iSBN) Is Nothing) Then
            iSBNParameter = New ObjectParameter("ISBN", iSBN)
        Else
            iSBNParameter = New ObjectParameter("ISBN", GetType(String))
        End If
        Dim tipoIdParameter As ObjectParameter
        If tipoId.HasValue Then
            tipoIdParameter = New ObjectParameter("TipoId", tipoId)
        Else
            tipoIdParameter = New ObjectParameter("TipoId", GetType(Integer))
        End If
        Dim idiomaIdParameter As ObjectParameter
        If idiomaId.HasValue Then
            idiomaIdParameter = New ObjectParameter("IdiomaId", idiomaId)
        Else
            idiomaIdParameter = New ObjectParameter("IdiomaId", GetType(Integer))
        End If
        Dim editorialIdParameter As ObjectParameter
        If editorialId.HasValue Then
            editorialIdParameter = New ObjectParameter("EditorialId", editorialId)
        Else
            editorialIdParameter = New ObjectParameter("EditorialId", GetType(Integer))
        End If
        Dim autorIdParameter As ObjectParameter
        If autorId.HasValue Then
            autorIdParameter = New ObjectParameter("AutorId", autorId)
        Else
            autorIdParameter = New ObjectParameter("AutorId", GetType(Integer))
        End If
        Dim generoIdParameter As ObjectParameter
        If generoId.HasValue Then
            generoIdParameter = New ObjectParameter("GeneroId", generoId)
        Else
            generoIdParameter = New ObjectParameter("GeneroId", GetType(Integer))
        End If
        Dim stockParameter As ObjectParameter
        If stock.HasValue Then
            stockParameter = New ObjectParameter("Stock", stock)
        Else
            stockParameter = New ObjectParameter("Stock", GetType(Integer))
        End If
        Dim sinopsisParameter As ObjectParameter
        If (Not (sinopsis) Is Nothing) Then
            sinopsisParameter = New ObjectParameter("Sinopsis", sinopsis)
        Else
            sinopsisParameter = New ObjectParameter("Sinopsis", GetType(String))
        End If
        Return MyBase.ExecuteFunction(Of Global.System.Nullable(Of Integer))("spd_AddLibro", tituloParameter, iSBNParameter, tipoIdParameter, idiomaIdParameter, editorialIdParameter, autorIdParameter, generoIdParameter, stockParameter, sinopsisParameter)
    End Function
    
    Public Function spd_UpdateLibro(ByVal libroId As Global.System.Nullable(Of Integer), ByVal titulo As String, ByVal iSBN As String, ByVal tipoId As Global.System.Nullable(Of Integer), ByVal idiomaId As Global.System.Nullable(Of Integer), ByVal editorialId As Global.System.Nullable(Of Integer), ByVal autorId As Global.System.Nullable(Of Integer), ByVal generoId As Global.System.Nullable(Of Integer), ByVal stock As Global.System.Nullable(Of Integer), ByVal sinopsis As String) As Integer
        Dim libroIdParameter As ObjectParameter
        If libroId.HasValue Then
            libroIdParameter = New ObjectParameter("LibroId", libroId)
        Else
            libroIdParameter = New ObjectParameter("LibroId", GetType(Integer))
        End If
        Dim tituloParameter As ObjectParameter
        If (Not (titulo) Is Nothing) Then
            tituloParameter = New ObjectParameter("Titulo", titulo)
        Else
            tituloParameter = New ObjectParameter("Titulo", GetType(String))
        End If
        Dim iSBNParameter As ObjectParameter
        If (Not (iSBN) Is Nothing) Then
            iSBNParameter = New ObjectParameter("ISBN", iSBN)
        Else
            iSBNParameter = New ObjectParameter("ISBN", GetType(String))
        End If
        Dim tipoIdParameter As ObjectParameter
        If tipoId.HasValue Then
            tipoIdParameter = New ObjectParameter("TipoId", tipoId)
        Else
            tipoIdParameter = New ObjectParameter("TipoId", GetType(Integer))
        End If
        Dim idiomaIdParameter As ObjectParameter
        If idiomaId.HasValue Then
            idiomaIdParameter = New ObjectParameter("IdiomaId", idiomaId)
        Else
            idiomaIdParameter = New ObjectParameter("IdiomaId", GetType(Integer))
        End If
        Dim editorialIdParameter As ObjectParameter
        If editorialId.HasValue Then
            editorialIdParameter = New ObjectParameter("EditorialId", editorialId)
        Else
            editorialIdParameter = New ObjectParameter("EditorialId", GetType(Integer))
        End If
        Dim autorIdParameter As ObjectParameter
        If autorId.HasValue Then
            autorIdParameter = New ObjectParameter("AutorId", autorId)
        Else
            autorIdParameter = New ObjectParameter("AutorId", GetType(Integer))
        End If
        Dim generoIdParameter As ObjectParameter
        If generoId.HasValue Then
            generoIdParameter = New ObjectParameter("GeneroId", generoId)
        Else
            generoIdParameter = New ObjectParameter("GeneroId", GetType(Integer))
        End If
        Dim stockParameter As ObjectParameter
        If stock.HasValue Then
            stockParameter = New ObjectParameter("Stock", stock)
        Else
            stockParameter = New ObjectParameter("Stock", GetType(Integer))
        End If
        Dim sinopsisParameter As ObjectParameter
        If (Not (sinopsis) Is Nothing) Then
            sinopsisParameter = New ObjectParameter("Sinopsis", sinopsis)
        Else
            sinopsisParameter = New ObjectParameter("Sinopsis", GetType(String))
        End If
        Return MyBase.ExecuteFunction("spd_UpdateLibro", libroIdParameter, tituloParameter, iSBNParameter, tipoIdParameter, idiomaIdParameter, editorialIdParameter, autorIdParameter, generoIdParameter, stockParameter, sinopsisParameter)
    End Function
    
    Public Function spd_GetReservaByReservaId(ByVal reservaId As Global.System.Nullable(Of Integer)) As ObjectResult(Of Reservas)
        Dim reservaIdParameter As ObjectParameter
        If reservaId.HasValue Then
            reservaIdParameter = New ObjectParameter("ReservaId", reservaId)
        Else
            reservaIdParameter = New ObjectParameter("ReservaId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Reservas)("spd_GetReservaByReservaId", reservaIdParameter)
    End Function
    
    Public Function spd_GetReservaByReservaId(ByVal reservaId As Global.System.Nullable(Of Integer), ByVal mergeOption As MergeOption) As ObjectResult(Of Reservas)
        Dim reservaIdParameter As ObjectParameter
        If reservaId.HasValue Then
            reservaIdParameter = New ObjectParameter("ReservaId", reservaId)
        Else
            reservaIdParameter = New ObjectParameter("ReservaId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Reservas)("spd_GetReservaByReservaId", mergeOption, reservaIdParameter)
    End Function
    
    Public Function spd_GetEstadoPrestamo() As ObjectResult(Of EstadoPrestamo)
        Return MyBase.ExecuteFunction(Of EstadoPrestamo)("spd_GetEstadoPrestamo")
    End Function
    
    Public Function spd_GetEstadoPrestamo(ByVal mergeOption As MergeOption) As ObjectResult(Of EstadoPrestamo)
        Return MyBase.ExecuteFunction(Of EstadoPrestamo)("spd_GetEstadoPrestamo", mergeOption)
    End Function
    
    Public Function spd_GetEstadoReserva() As ObjectResult(Of EstadoReserva)
        Return MyBase.ExecuteFunction(Of EstadoReserva)("spd_GetEstadoReserva")
    End Function
    
    Public Function spd_GetEstadoReserva(ByVal mergeOption As MergeOption) As ObjectResult(Of EstadoReserva)
        Return MyBase.ExecuteFunction(Of EstadoReserva)("spd_GetEstadoReserva", mergeOption)
    End Function
    
    Public Function spd_SearchReservas(ByVal userId As Global.System.Nullable(Of Integer), ByVal nIF As String, ByVal reservaId As Global.System.Nullable(Of Integer), ByVal titulo As String, ByVal autor As Global.System.Nullable(Of Integer), ByVal estadoReserva As Global.System.Nullable(Of Integer), ByVal iSBN As String, ByVal fechaReservaIni As Global.System.Nullable(Of Date), ByVal fechaReservaFin As Global.System.Nullable(Of Date), ByVal fechaCancelacionIni As Global.System.Nullable(Of Date), ByVal fechaCancelacionFin As Global.System.Nullable(Of Date)) As ObjectResult(Of Reservas)
        Dim userIdParameter As ObjectParameter
        If userId.HasValue Then
            userIdParameter = New ObjectParameter("UserId", userId)
        Else
            userIdParameter = New ObjectParameter("UserId", GetType(Integer))
        End If
        Dim nIFParameter As ObjectParameter
        If (Not (nIF) Is Nothing) Then
            nIFParameter = New ObjectParameter("NIF", nIF)
        Else
            nIFParameter = New ObjectParameter("NIF", GetType(String))
        End If
        Dim reservaIdParameter As ObjectParameter
        If reservaId.HasValue Then
            reservaIdParameter = New ObjectParameter("ReservaId", reservaId)
        Else
            reservaIdParameter = New ObjectParameter("ReservaId", GetType(Integer))
        End If
        Dim tituloParameter As ObjectParameter
        If (Not (titulo) Is Nothing) Then
            tituloParameter = New ObjectParameter("Titulo", titulo)
        Else
            tituloParameter = New ObjectParameter("Titulo", GetType(String))
        End If
        Dim autorParameter As ObjectParameter
        If autor.HasValue Then
            autorParameter = New ObjectParameter("Autor", autor)
        Else
            autorParameter = New ObjectParameter("Autor", GetType(Integer))
        End If
        Dim estadoReservaParameter As ObjectParameter
        If estadoReserva.HasValue Then
            estadoReservaParameter = New ObjectParameter("EstadoReserva", estadoReserva)
        Else
            estadoReservaParameter = New ObjectParameter("EstadoReserva", GetType(Integer))
        End If
        Dim iSBNParameter As ObjectParameter
        If (Not (iSBN) Is Nothing) Then
            iSBNParameter = New ObjectParameter("ISBN", iSBN)
        Else
            iSBNParameter = New ObjectParameter("ISBN", GetType(String))
        End If
        Dim fechaReservaIniParameter As ObjectParameter
        If fechaReservaIni.HasValue Then
            fechaReservaIniParameter = New ObjectParameter("FechaReservaIni", fechaReservaIni)
        Else
            fechaReservaIniParameter = New ObjectParameter("FechaReservaIni", GetType(Date))
        End If
        Dim fechaReservaFinParameter As ObjectParameter
        If fechaReservaFin.HasValue Then
            fechaReservaFinParameter = New ObjectParameter("FechaReservaFin", fechaReservaFin)
        Else
            fechaReservaFinParameter = New ObjectParameter("FechaReservaFin", GetType(Date))
        End If
        Dim fechaCancelacionIniParameter As ObjectParameter
        If fechaCancelacionIni.HasValue Then
            fechaCancelacionIniParameter = New ObjectParameter("FechaCancelacionIni", fechaCancelacionIni)
        Else
            fechaCancelacionIniParameter = New ObjectParameter("FechaCancelacionIni", GetType(Date))
        End If
        Dim fechaCancelacionFinParameter As ObjectParameter
        If fechaCancelacionFin.HasValue Then
            fechaCancelacionFinParameter = New ObjectParameter("FechaCancelacionFin", fechaCancelacionFin)
        Else
            fechaCancelacionFinParameter = New ObjectParameter("FechaCancelacionFin", GetType(Date))
        End If
        Return MyBase.ExecuteFunction(Of Reservas)("spd_SearchReservas", userIdParameter, nIFParameter, reservaIdParameter, tituloParameter, autorParameter, estadoReservaParameter, iSBNParameter, fechaReservaIniParameter, fechaReservaFinParameter, fechaCancelacionIniParameter, fechaCancelacionFinParameter)
    End Function
    
    Public Function spd_SearchReservas(ByVal userId As Global.System.Nullable(Of Integer), ByVal nIF As String, ByVal reservaId As Global.System.Nullable(Of Integer), ByVal titulo As String, ByVal autor As Global.System.Nullable(Of Integer), ByVal estadoReserva As Global.System.Nullable(Of Integer), ByVal iSBN As String, ByVal fechaReservaIni As Global.System.Nullable(Of Date), ByVal fechaReservaFin As Global.System.Nullable(Of Date), ByVal fechaCancelacionIni As Global.System.Nullable(Of Date), ByVal fechaCancelacionFin As Global.System.Nullable(Of Date), ByVal mergeOption As MergeOption) As ObjectResult(Of Reservas)
        Dim userIdParameter As ObjectParameter
        If userId.HasValue Then
            userIdParameter = New ObjectParameter("UserId", userId)
        Else
            userIdParameter = New ObjectParameter("UserId", GetType(Integer))
        End If
        Dim nIFParameter As ObjectParameter
        If (Not (nIF) Is Nothing) Then
            nIFParameter = New ObjectParameter("NIF", nIF)
        Else
            nIFParameter = New ObjectParameter("NIF", GetType(String))
        End If
        Dim reservaIdParameter As ObjectParameter
        If reservaId.HasValue Then
            reservaIdParameter = New ObjectParameter("ReservaId", reservaId)
        Else
            reservaIdParameter = New ObjectParameter("ReservaId", GetType(Integer))
        End If
        Dim tituloParameter As ObjectParameter
        If (Not (titulo) Is Nothing) Then
            tituloParameter = New ObjectParameter("Titulo", titulo)
        Else
            tituloParameter = New ObjectParameter("Titulo", GetType(String))
        End If
        Dim autorParameter As ObjectParameter
        If autor.HasValue Then
            autorParameter = New ObjectParameter("Autor", autor)
        Else
            autorParameter = New ObjectParameter("Autor", GetType(Integer))
        End If
        Dim estadoReservaParameter As ObjectParameter
        If estadoReserva.HasValue Then
            estadoReservaParameter = New ObjectParameter("EstadoReserva", estadoReserva)
        Else
            estadoReservaParameter = New ObjectParameter("EstadoReserva", GetType(Integer))
        End If
        Dim iSBNParameter As ObjectParameter
        If (Not (iSBN) Is Nothing) Then
            iSBNParameter = New ObjectParameter("ISBN", iSBN)
        Else
            iSBNParameter = New ObjectParameter("ISBN", GetType(String))
        End If
        Dim fechaReservaIniParameter As ObjectParameter
        If fechaReservaIni.HasValue Then
            fechaReservaIniParameter = New ObjectParameter("FechaReservaIni", fechaReservaIni)
        Else
            fechaReservaIniParameter = New ObjectParameter("FechaReservaIni", GetType(Date))
        End If
        Dim fechaReservaFinParameter As ObjectParameter
        If fechaReservaFin.HasValue Then
            fechaReservaFinParameter = New ObjectParameter("FechaReservaFin", fechaReservaFin)
        Else
            fechaReservaFinParameter = New ObjectParameter("FechaReservaFin", GetType(Date))
        End If
        Dim fechaCancelacionIniParameter As ObjectParameter
        If fechaCancelacionIni.HasValue Then
            fechaCancelacionIniParameter = New ObjectParameter("FechaCancelacionIni", fechaCancelacionIni)
        Else
            fechaCancelacionIniParameter = New ObjectParameter("FechaCancelacionIni", GetType(Date))
        End If
        Dim fechaCancelacionFinParameter As ObjectParameter
        If fechaCancelacionFin.HasValue Then
            fechaCancelacionFinParameter = New ObjectParameter("FechaCancelacionFin", fechaCancelacionFin)
        Else
            fechaCancelacionFinParameter = New ObjectParameter("FechaCancelacionFin", GetType(Date))
        End If
        Return MyBase.ExecuteFunction(Of Reservas)("spd_SearchReservas", mergeOption, userIdParameter, nIFParameter, reservaIdParameter, tituloParameter, autorParameter, estadoReservaParameter, iSBNParameter, fechaReservaIniParameter, fechaReservaFinParameter, fechaCancelacionIniParameter, fechaCancelacionFinParameter)
    End Function
    
    Public Function spd_GetPrestamosByUserId(ByVal userId As Global.System.Nullable(Of Integer)) As ObjectResult(Of Prestamos)
        Dim userIdParameter As ObjectParameter
        If userId.HasValue Then
            userIdParameter = New ObjectParameter("UserId", userId)
        Else
            userIdParameter = New ObjectParameter("UserId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Prestamos)("spd_GetPrestamosByUserId", userIdParameter)
    End Function
    
    Public Function spd_GetPrestamosByUserId(ByVal userId As Global.System.Nullable(Of Integer), ByVal mergeOption As MergeOption) As ObjectResult(Of Prestamos)
        Dim userIdParameter As ObjectParameter
        If userId.HasValue Then
            userIdParameter = New ObjectParameter("UserId", userId)
        Else
            userIdParameter = New ObjectParameter("UserId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Prestamos)("spd_GetPrestamosByUserId", mergeOption, userIdParameter)
    End Function
    
    Public Function spd_AddPrestamo(ByVal reservaId As Global.System.Nullable(Of Integer)) As ObjectResult(Of Prestamos)
        Dim reservaIdParameter As ObjectParameter
        If reservaId.HasValue Then
            reservaIdParameter = New ObjectParameter("ReservaId", reservaId)
        Else
            reservaIdParameter = New ObjectParameter("ReservaId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Prestamos)("spd_AddPrestamo", reservaIdParameter)
    End Function
    
    Public Function spd_AddPrestamo(ByVal reservaId As Global.System.Nullable(Of Integer), ByVal mergeOption As MergeOption) As ObjectResult(Of Prestamos)
        Dim reservaIdParameter As ObjectParameter
        If reservaId.HasValue Then
            reservaIdParameter = New ObjectParameter("ReservaId", reservaId)
        Else
            reservaIdParameter = New ObjectParameter("ReservaId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Prestamos)("spd_AddPrestamo", mergeOption, reservaIdParameter)
    End Function
    
    Public Function spd_CancelarReserva(ByVal reservaId As Global.System.Nullable(Of Integer)) As ObjectResult(Of Reservas)
        Dim reservaIdParameter As ObjectParameter
        If reservaId.HasValue Then
            reservaIdParameter = New ObjectParameter("ReservaId", reservaId)
        Else
            reservaIdParameter = New ObjectParameter("ReservaId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Reservas)("spd_CancelarReserva", reservaIdParameter)
    End Function
    
    Public Function spd_CancelarReserva(ByVal reservaId As Global.System.Nullable(Of Integer), ByVal mergeOption As MergeOption) As ObjectResult(Of Reservas)
        Dim reservaIdParameter As ObjectParameter
        If reservaId.HasValue Then
            reservaIdParameter = New ObjectParameter("ReservaId", reservaId)
        Else
            reservaIdParameter = New ObjectParameter("ReservaId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Reservas)("spd_CancelarReserva", mergeOption, reservaIdParameter)
    End Function
    
    Public Function spd_GetPrestamoByPrestamoId(ByVal prestamoId As Global.System.Nullable(Of Integer)) As ObjectResult(Of Prestamos)
        Dim prestamoIdParameter As ObjectParameter
        If prestamoId.HasValue Then
            prestamoIdParameter = New ObjectParameter("PrestamoId", prestamoId)
        Else
            prestamoIdParameter = New ObjectParameter("PrestamoId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Prestamos)("spd_GetPrestamoByPrestamoId", prestamoIdParameter)
    End Function
    
    Public Function spd_GetPrestamoByPrestamoId(ByVal prestamoId As Global.System.Nullable(Of Integer), ByVal mergeOption As MergeOption) As ObjectResult(Of Prestamos)
        Dim prestamoIdParameter As ObjectParameter
        If prestamoId.HasValue Then
            prestamoIdParameter = New ObjectParameter("PrestamoId", prestamoId)
        Else
            prestamoIdParameter = New ObjectParameter("PrestamoId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Prestamos)("spd_GetPrestamoByPrestamoId", mergeOption, prestamoIdParameter)
    End Function
    
    Public Function spd_RetornarPestamo(ByVal prestamoId As Global.System.Nullable(Of Integer)) As ObjectResult(Of Prestamos)
        Dim prestamoIdParameter As ObjectParameter
        If prestamoId.HasValue Then
            prestamoIdParameter = New ObjectParameter("PrestamoId", prestamoId)
        Else
            prestamoIdParameter = New ObjectParameter("PrestamoId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Prestamos)("spd_RetornarPestamo", prestamoIdParameter)
    End Function
    
    Public Function spd_RetornarPestamo(ByVal prestamoId As Global.System.Nullable(Of Integer), ByVal mergeOption As MergeOption) As ObjectResult(Of Prestamos)
        Dim prestamoIdParameter As ObjectParameter
        If prestamoId.HasValue Then
            prestamoIdParameter = New ObjectParameter("PrestamoId", prestamoId)
        Else
            prestamoIdParameter = New ObjectParameter("PrestamoId", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Prestamos)("spd_RetornarPestamo", mergeOption, prestamoIdParameter)
    End Function
    
    Public Function spd_SearchPrestamos(ByVal userId As Global.System.Nullable(Of Integer), ByVal nIF As String, ByVal prestamoId As Global.System.Nullable(Of Integer), ByVal titulo As String, ByVal autor As Global.System.Nullable(Of Integer), ByVal estadoPrestamo As Global.System.Nullable(Of Integer), ByVal iSBN As String, ByVal fechaPrestamoIni As Global.System.Nullable(Of Date), ByVal fechaPrestamoFin As Global.System.Nullable(Of Date), ByVal fechaRetornoIni As Global.System.Nullable(Of Date), ByVal fechaRetornoFin As Global.System.Nullable(Of Date), ByVal fueraPlazo As Global.System.Nullable(Of Integer), ByVal fechaRetornaMax As Global.System.Nullable(Of Integer)) As ObjectResult(Of Prestamos)
        Dim userIdParameter As ObjectParameter
        If userId.HasValue Then
            userIdParameter = New ObjectParameter("UserId", userId)
        Else
            userIdParameter = New ObjectParameter("UserId", GetType(Integer))
        End If
        Dim nIFParameter As ObjectParameter
        If (Not (nIF) Is Nothing) Then
            nIFParameter = New ObjectParameter("NIF", nIF)
        Else
            nIFParameter = New ObjectParameter("NIF", GetType(String))
        End If
        Dim prestamoIdParameter As ObjectParameter
        If prestamoId.HasValue Then
            prestamoIdParameter = New ObjectParameter("PrestamoId", prestamoId)
        Else
            prestamoIdParameter = New ObjectParameter("PrestamoId", GetType(Integer))
        End If
        Dim tituloParameter As ObjectParameter
        If (Not (titulo) Is Nothing) Then
            tituloParameter = New ObjectParameter("Titulo", titulo)
        Else
            tituloParameter = New ObjectParameter("Titulo", GetType(String))
        End If
        Dim autorParameter As ObjectParameter
        If autor.HasValue Then
            autorParameter = New ObjectParameter("Autor", autor)
        Else
            autorParameter = New ObjectParameter("Autor", GetType(Integer))
        End If
        Dim estadoPrestamoParameter As ObjectParameter
        If estadoPrestamo.HasValue Then
            estadoPrestamoParameter = New ObjectParameter("EstadoPrestamo", estadoPrestamo)
        Else
            estadoPrestamoParameter = New ObjectParameter("EstadoPrestamo", GetType(Integer))
        End If
        Dim iSBNParameter As ObjectParameter
        If (Not (iSBN) Is Nothing) Then
            iSBNParameter = New ObjectParameter("ISBN", iSBN)
        Else
            iSBNParameter = New ObjectParameter("ISBN", GetType(String))
        End If
        Dim fechaPrestamoIniParameter As ObjectParameter
        If fechaPrestamoIni.HasValue Then
            fechaPrestamoIniParameter = New ObjectParameter("FechaPrestamoIni", fechaPrestamoIni)
        Else
            fechaPrestamoIniParameter = New ObjectParameter("FechaPrestamoIni", GetType(Date))
        End If
        Dim fechaPrestamoFinParameter As ObjectParameter
        If fechaPrestamoFin.HasValue Then
            fechaPrestamoFinParameter = New ObjectParameter("FechaPrestamoFin", fechaPrestamoFin)
        Else
            fechaPrestamoFinParameter = New ObjectParameter("FechaPrestamoFin", GetType(Date))
        End If
        Dim fechaRetornoIniParameter As ObjectParameter
        If fechaRetornoIni.HasValue Then
            fechaRetornoIniParameter = New ObjectParameter("FechaRetornoIni", fechaRetornoIni)
        Else
            fechaRetornoIniParameter = New ObjectParameter("FechaRetornoIni", GetType(Date))
        End If
        Dim fechaRetornoFinParameter As ObjectParameter
        If fechaRetornoFin.HasValue Then
            fechaRetornoFinParameter = New ObjectParameter("FechaRetornoFin", fechaRetornoFin)
        Else
            fechaRetornoFinParameter = New ObjectParameter("FechaRetornoFin", GetType(Date))
        End If
        Dim fueraPlazoParameter As ObjectParameter
        If fueraPlazo.HasValue Then
            fueraPlazoParameter = New ObjectParameter("FueraPlazo", fueraPlazo)
        Else
            fueraPlazoParameter = New ObjectParameter("FueraPlazo", GetType(Integer))
        End If
        Dim fechaRetornaMaxParameter As ObjectParameter
        If fechaRetornaMax.HasValue Then
            fechaRetornaMaxParameter = New ObjectParameter("FechaRetornaMax", fechaRetornaMax)
        Else
            fechaRetornaMaxParameter = New ObjectParameter("FechaRetornaMax", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Prestamos)("spd_SearchPrestamos", userIdParameter, nIFParameter, prestamoIdParameter, tituloParameter, autorParameter, estadoPrestamoParameter, iSBNParameter, fechaPrestamoIniParameter, fechaPrestamoFinParameter, fechaRetornoIniParameter, fechaRetornoFinParameter, fueraPlazoParameter, fechaRetornaMaxParameter)
    End Function
    
    Public Function spd_SearchPrestamos(ByVal userId As Global.System.Nullable(Of Integer), ByVal nIF As String, ByVal prestamoId As Global.System.Nullable(Of Integer), ByVal titulo As String, ByVal autor As Global.System.Nullable(Of Integer), ByVal estadoPrestamo As Global.System.Nullable(Of Integer), ByVal iSBN As String, ByVal fechaPrestamoIni As Global.System.Nullable(Of Date), ByVal fechaPrestamoFin As Global.System.Nullable(Of Date), ByVal fechaRetornoIni As Global.System.Nullable(Of Date), ByVal fechaRetornoFin As Global.System.Nullable(Of Date), ByVal fueraPlazo As Global.System.Nullable(Of Integer), ByVal fechaRetornaMax As Global.System.Nullable(Of Integer), ByVal mergeOption As MergeOption) As ObjectResult(Of Prestamos)
        Dim userIdParameter As ObjectParameter
        If userId.HasValue Then
            userIdParameter = New ObjectParameter("UserId", userId)
        Else
            userIdParameter = New ObjectParameter("UserId", GetType(Integer))
        End If
        Dim nIFParameter As ObjectParameter
        If (Not (nIF) Is Nothing) Then
            nIFParameter = New ObjectParameter("NIF", nIF)
        Else
            nIFParameter = New ObjectParameter("NIF", GetType(String))
        End If
        Dim prestamoIdParameter As ObjectParameter
        If prestamoId.HasValue Then
            prestamoIdParameter = New ObjectParameter("PrestamoId", prestamoId)
        Else
            prestamoIdParameter = New ObjectParameter("PrestamoId", GetType(Integer))
        End If
        Dim tituloParameter As ObjectParameter
        If (Not (titulo) Is Nothing) Then
            tituloParameter = New ObjectParameter("Titulo", titulo)
        Else
            tituloParameter = New ObjectParameter("Titulo", GetType(String))
        End If
        Dim autorParameter As ObjectParameter
        If autor.HasValue Then
            autorParameter = New ObjectParameter("Autor", autor)
        Else
            autorParameter = New ObjectParameter("Autor", GetType(Integer))
        End If
        Dim estadoPrestamoParameter As ObjectParameter
        If estadoPrestamo.HasValue Then
            estadoPrestamoParameter = New ObjectParameter("EstadoPrestamo", estadoPrestamo)
        Else
            estadoPrestamoParameter = New ObjectParameter("EstadoPrestamo", GetType(Integer))
        End If
        Dim iSBNParameter As ObjectParameter
        If (Not (iSBN) Is Nothing) Then
            iSBNParameter = New ObjectParameter("ISBN", iSBN)
        Else
            iSBNParameter = New ObjectParameter("ISBN", GetType(String))
        End If
        Dim fechaPrestamoIniParameter As ObjectParameter
        If fechaPrestamoIni.HasValue Then
            fechaPrestamoIniParameter = New ObjectParameter("FechaPrestamoIni", fechaPrestamoIni)
        Else
            fechaPrestamoIniParameter = New ObjectParameter("FechaPrestamoIni", GetType(Date))
        End If
        Dim fechaPrestamoFinParameter As ObjectParameter
        If fechaPrestamoFin.HasValue Then
            fechaPrestamoFinParameter = New ObjectParameter("FechaPrestamoFin", fechaPrestamoFin)
        Else
            fechaPrestamoFinParameter = New ObjectParameter("FechaPrestamoFin", GetType(Date))
        End If
        Dim fechaRetornoIniParameter As ObjectParameter
        If fechaRetornoIni.HasValue Then
            fechaRetornoIniParameter = New ObjectParameter("FechaRetornoIni", fechaRetornoIni)
        Else
            fechaRetornoIniParameter = New ObjectParameter("FechaRetornoIni", GetType(Date))
        End If
        Dim fechaRetornoFinParameter As ObjectParameter
        If fechaRetornoFin.HasValue Then
            fechaRetornoFinParameter = New ObjectParameter("FechaRetornoFin", fechaRetornoFin)
        Else
            fechaRetornoFinParameter = New ObjectParameter("FechaRetornoFin", GetType(Date))
        End If
        Dim fueraPlazoParameter As ObjectParameter
        If fueraPlazo.HasValue Then
            fueraPlazoParameter = New ObjectParameter("FueraPlazo", fueraPlazo)
        Else
            fueraPlazoParameter = New ObjectParameter("FueraPlazo", GetType(Integer))
        End If
        Dim fechaRetornaMaxParameter As ObjectParameter
        If fechaRetornaMax.HasValue Then
            fechaRetornaMaxParameter = New ObjectParameter("FechaRetornaMax", fechaRetornaMax)
        Else
            fechaRetornaMaxParameter = New ObjectParameter("FechaRetornaMax", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Prestamos)("spd_SearchPrestamos", mergeOption, userIdParameter, nIFParameter, prestamoIdParameter, tituloParameter, autorParameter, estadoPrestamoParameter, iSBNParameter, fechaPrestamoIniParameter, fechaPrestamoFinParameter, fechaRetornoIniParameter, fechaRetornoFinParameter, fueraPlazoParameter, fechaRetornaMaxParameter)
    End Function
    
    Public Function spd_SearchUser(ByVal nombre As String, ByVal apellido1 As String, ByVal apellido2 As String, ByVal telefono As String, ByVal nIF As String, ByVal poblacion As String, ByVal rol As Global.System.Nullable(Of Integer), ByVal estado As Global.System.Nullable(Of Integer), ByVal prestado As Global.System.Nullable(Of Integer)) As ObjectResult(Of Usuarios)
        Dim nombreParameter As ObjectParameter
        If (Not (nombre) Is Nothing) Then
            nombreParameter = New ObjectParameter("Nombre", nombre)
        Else
            nombreParameter = New ObjectParameter("Nombre", GetType(String))
        End If
        Dim apellido1Parameter As ObjectParameter
        If (Not (apellido1) Is Nothing) Then
            apellido1Parameter = New ObjectParameter("Apellido1", apellido1)
        Else
            apellido1Parameter = New ObjectParameter("Apellido1", GetType(String))
        End If
        Dim apellido2Parameter As ObjectParameter
        If (Not (apellido2) Is Nothing) Then
            apellido2Parameter = New ObjectParameter("Apellido2", apellido2)
        Else
            apellido2Parameter = New ObjectParameter("Apellido2", GetType(String))
        End If
        Dim telefonoParameter As ObjectParameter
        If (Not (telefono) Is Nothing) Then
            telefonoParameter = New ObjectParameter("Telefono", telefono)
        Else
            telefonoParameter = New ObjectParameter("Telefono", GetType(String))
        End If
        Dim nIFParameter As ObjectParameter
        If (Not (nIF) Is Nothing) Then
            nIFParameter = New ObjectParameter("NIF", nIF)
        Else
            nIFParameter = New ObjectParameter("NIF", GetType(String))
        End If
        Dim poblacionParameter As ObjectParameter
        If (Not (poblacion) Is Nothing) Then
            poblacionParameter = New ObjectParameter("Poblacion", poblacion)
        Else
            poblacionParameter = New ObjectParameter("Poblacion", GetType(String))
        End If
        Dim rolParameter As ObjectParameter
        If rol.HasValue Then
            rolParameter = New ObjectParameter("Rol", rol)
        Else
            rolParameter = New ObjectParameter("Rol", GetType(Integer))
        End If
        Dim estadoParameter As ObjectParameter
        If estado.HasValue Then
            estadoParameter = New ObjectParameter("Estado", estado)
        Else
            estadoParameter = New ObjectParameter("Estado", GetType(Integer))
        End If
        Dim prestadoParameter As ObjectParameter
        If prestado.HasValue Then
            prestadoParameter = New ObjectParameter("Prestado", prestado)
        Else
            prestadoParameter = New ObjectParameter("Prestado", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Usuarios)("spd_SearchUser", nombreParameter, apellido1Parameter, apellido2Parameter, telefonoParameter, nIFParameter, poblacionParameter, rolParameter, estadoParameter, prestadoParameter)
    End Function
    
    Public Function spd_SearchUser(ByVal nombre As String, ByVal apellido1 As String, ByVal apellido2 As String, ByVal telefono As String, ByVal nIF As String, ByVal poblacion As String, ByVal rol As Global.System.Nullable(Of Integer), ByVal estado As Global.System.Nullable(Of Integer), ByVal prestado As Global.System.Nullable(Of Integer), ByVal mergeOption As MergeOption) As ObjectResult(Of Usuarios)
        Dim nombreParameter As ObjectParameter
        If (Not (nombre) Is Nothing) Then
            nombreParameter = New ObjectParameter("Nombre", nombre)
        Else
            nombreParameter = New ObjectParameter("Nombre", GetType(String))
        End If
        Dim apellido1Parameter As ObjectParameter
        If (Not (apellido1) Is Nothing) Then
            apellido1Parameter = New ObjectParameter("Apellido1", apellido1)
        Else
            apellido1Parameter = New ObjectParameter("Apellido1", GetType(String))
        End If
        Dim apellido2Parameter As ObjectParameter
        If (Not (apellido2) Is Nothing) Then
            apellido2Parameter = New ObjectParameter("Apellido2", apellido2)
        Else
            apellido2Parameter = New ObjectParameter("Apellido2", GetType(String))
        End If
        Dim telefonoParameter As ObjectParameter
        If (Not (telefono) Is Nothing) Then
            telefonoParameter = New ObjectParameter("Telefono", telefono)
        Else
            telefonoParameter = New ObjectParameter("Telefono", GetType(String))
        End If
        Dim nIFParameter As ObjectParameter
        If (Not (nIF) Is Nothing) Then
            nIFParameter = New ObjectParameter("NIF", nIF)
        Else
            nIFParameter = New ObjectParameter("NIF", GetType(String))
        End If
        Dim poblacionParameter As ObjectParameter
        If (Not (poblacion) Is Nothing) Then
            poblacionParameter = New ObjectParameter("Poblacion", poblacion)
        Else
            poblacionParameter = New ObjectParameter("Poblacion", GetType(String))
        End If
        Dim rolParameter As ObjectParameter
        If rol.HasValue Then
            rolParameter = New ObjectParameter("Rol", rol)
        Else
            rolParameter = New ObjectParameter("Rol", GetType(Integer))
        End If
        Dim estadoParameter As ObjectParameter
        If estado.HasValue Then
            estadoParameter = New ObjectParameter("Estado", estado)
        Else
            estadoParameter = New ObjectParameter("Estado", GetType(Integer))
        End If
        Dim prestadoParameter As ObjectParameter
        If prestado.HasValue Then
            prestadoParameter = New ObjectParameter("Prestado", prestado)
        Else
            prestadoParameter = New ObjectParameter("Prestado", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Usuarios)("spd_SearchUser", mergeOption, nombreParameter, apellido1Parameter, apellido2Parameter, telefonoParameter, nIFParameter, poblacionParameter, rolParameter, estadoParameter, prestadoParameter)
    End Function
    
    Public Function spd_SearchLibros(ByVal titulo As String, ByVal editorialId As Global.System.Nullable(Of Integer), ByVal autor As Global.System.Nullable(Of Integer), ByVal genero As Global.System.Nullable(Of Integer), ByVal disponibilidad As Global.System.Nullable(Of Integer), ByVal iSBN As String, ByVal idiomaId As Global.System.Nullable(Of Integer), ByVal tipoId As Global.System.Nullable(Of Integer), ByVal prestado As Global.System.Nullable(Of Integer)) As ObjectResult(Of Libros)
        Dim tituloParameter As ObjectParameter
        If (Not (titulo) Is Nothing) Then
            tituloParameter = New ObjectParameter("Titulo", titulo)
        Else
            tituloParameter = New ObjectParameter("Titulo", GetType(String))
        End If
        Dim editorialIdParameter As ObjectParameter
        If editorialId.HasValue Then
            editorialIdParameter = New ObjectParameter("EditorialId", editorialId)
        Else
            editorialIdParameter = New ObjectParameter("EditorialId", GetType(Integer))
        End If
        Dim autorParameter As ObjectParameter
        If autor.HasValue Then
            autorParameter = New ObjectParameter("Autor", autor)
        Else
            autorParameter = New ObjectParameter("Autor", GetType(Integer))
        End If
        Dim generoParameter As ObjectParameter
        If genero.HasValue Then
            generoParameter = New ObjectParameter("Genero", genero)
        Else
            generoParameter = New ObjectParameter("Genero", GetType(Integer))
        End If
        Dim disponibilidadParameter As ObjectParameter
        If disponibilidad.HasValue Then
            disponibilidadParameter = New ObjectParameter("Disponibilidad", disponibilidad)
        Else
            disponibilidadParameter = New ObjectParameter("Disponibilidad", GetType(Integer))
        End If
        Dim iSBNParameter As ObjectParameter
        If (Not (iSBN) Is Nothing) Then
            iSBNParameter = New ObjectParameter("ISBN", iSBN)
        Else
            iSBNParameter = New ObjectParameter("ISBN", GetType(String))
        End If
        Dim idiomaIdParameter As ObjectParameter
        If idiomaId.HasValue Then
            idiomaIdParameter = New ObjectParameter("IdiomaId", idiomaId)
        Else
            idiomaIdParameter = New ObjectParameter("IdiomaId", GetType(Integer))
        End If
        Dim tipoIdParameter As ObjectParameter
        If tipoId.HasValue Then
            tipoIdParameter = New ObjectParameter("TipoId", tipoId)
        Else
            tipoIdParameter = New ObjectParameter("TipoId", GetType(Integer))
        End If
        Dim prestadoParameter As ObjectParameter
        If prestado.HasValue Then
            prestadoParameter = New ObjectParameter("Prestado", prestado)
        Else
            prestadoParameter = New ObjectParameter("Prestado", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Libros)("spd_SearchLibros", tituloParameter, editorialIdParameter, autorParameter, generoParameter, disponibilidadParameter, iSBNParameter, idiomaIdParameter, tipoIdParameter, prestadoParameter)
    End Function
    
    Public Function spd_SearchLibros(ByVal titulo As String, ByVal editorialId As Global.System.Nullable(Of Integer), ByVal autor As Global.System.Nullable(Of Integer), ByVal genero As Global.System.Nullable(Of Integer), ByVal disponibilidad As Global.System.Nullable(Of Integer), ByVal iSBN As String, ByVal idiomaId As Global.System.Nullable(Of Integer), ByVal tipoId As Global.System.Nullable(Of Integer), ByVal prestado As Global.System.Nullable(Of Integer), ByVal mergeOption As MergeOption) As ObjectResult(Of Libros)
        Dim tituloParameter As ObjectParameter
        If (Not (titulo) Is Nothing) Then
            tituloParameter = New ObjectParameter("Titulo", titulo)
        Else
            tituloParameter = New ObjectParameter("Titulo", GetType(String))
        End If
        Dim editorialIdParameter As ObjectParameter
        If editorialId.HasValue Then
            editorialIdParameter = New ObjectParameter("EditorialId", editorialId)
        Else
            editorialIdParameter = New ObjectParameter("EditorialId", GetType(Integer))
        End If
        Dim autorParameter As ObjectParameter
        If autor.HasValue Then
            autorParameter = New ObjectParameter("Autor", autor)
        Else
            autorParameter = New ObjectParameter("Autor", GetType(Integer))
        End If
        Dim generoParameter As ObjectParameter
        If genero.HasValue Then
            generoParameter = New ObjectParameter("Genero", genero)
        Else
            generoParameter = New ObjectParameter("Genero", GetType(Integer))
        End If
        Dim disponibilidadParameter As ObjectParameter
        If disponibilidad.HasValue Then
            disponibilidadParameter = New ObjectParameter("Disponibilidad", disponibilidad)
        Else
            disponibilidadParameter = New ObjectParameter("Disponibilidad", GetType(Integer))
        End If
        Dim iSBNParameter As ObjectParameter
        If (Not (iSBN) Is Nothing) Then
            iSBNParameter = New ObjectParameter("ISBN", iSBN)
        Else
            iSBNParameter = New ObjectParameter("ISBN", GetType(String))
        End If
        Dim idiomaIdParameter As ObjectParameter
        If idiomaId.HasValue Then
            idiomaIdParameter = New ObjectParameter("IdiomaId", idiomaId)
        Else
            idiomaIdParameter = New ObjectParameter("IdiomaId", GetType(Integer))
        End If
        Dim tipoIdParameter As ObjectParameter
        If tipoId.HasValue Then
            tipoIdParameter = New ObjectParameter("TipoId", tipoId)
        Else
            tipoIdParameter = New ObjectParameter("TipoId", GetType(Integer))
        End If
        Dim prestadoParameter As ObjectParameter
        If prestado.HasValue Then
            prestadoParameter = New ObjectParameter("Prestado", prestado)
        Else
            prestadoParameter = New ObjectParameter("Prestado", GetType(Integer))
        End If
        Return MyBase.ExecuteFunction(Of Libros)("spd_SearchLibros", mergeOption, tituloParameter, editorialIdParameter, autorParameter, generoParameter, disponibilidadParameter, iSBNParameter, idiomaIdParameter, tipoIdParameter, prestadoParameter)
    End Function
    
    #End Region
    
End Class
