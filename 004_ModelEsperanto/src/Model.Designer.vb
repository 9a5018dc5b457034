Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data.EntityClient
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

<Assembly: EdmSchemaAttribute()>
<Assembly: EdmRelationshipAttribute("EsperantoModel", "FK_Libros_Autor", "Autor", RelationshipMultiplicity.One, GetType(Autor), "Libros", RelationshipMultiplicity.Many, GetType(Libros), True)>
<Assembly: EdmRelationshipAttribute("EsperantoModel", "FK_Libros_Editorial", "Editorial", RelationshipMultiplicity.One, GetType(Editorial), "Libros", RelationshipMultiplicity.Many, GetType(Libros), True)>
<Assembly: EdmRelationshipAttribute("EsperantoModel", "FK_Libros_Genero", "Genero", RelationshipMultiplicity.One, GetType(Genero), "Libros", RelationshipMultiplicity.Many, GetType(Libros), True)>
<Assembly: EdmRelationshipAttribute("EsperantoModel", "FK_Libros_IdiomaLibro", "IdiomaLibro", RelationshipMultiplicity.One, GetType(IdiomaLibro), "Libros", RelationshipMultiplicity.Many, GetType(Libros), True)>
<Assembly: EdmRelationshipAttribute("EsperantoModel", "FK_Libros_TipoDocumento", "TipoDocumento", RelationshipMultiplicity.One, GetType(TipoDocumento), "Libros", RelationshipMultiplicity.Many, GetType(Libros), True)>
<Assembly: EdmRelationshipAttribute("EsperantoModel", "FK_Reservas_Libros", "Libros", RelationshipMultiplicity.One, GetType(Libros), "Reservas", RelationshipMultiplicity.Many, GetType(Reservas), True)>
<Assembly: EdmRelationshipAttribute("EsperantoModel", "FK_Reservas_Usuarios", "Usuarios", RelationshipMultiplicity.One, GetType(Usuarios), "Reservas", RelationshipMultiplicity.Many, GetType(Reservas), True)>
<Assembly: EdmRelationshipAttribute("EsperantoModel", "FK_Reservas_EstadoReserva", "EstadoReserva", RelationshipMultiplicity.One, GetType(EstadoReserva), "Reservas", RelationshipMultiplicity.Many, GetType(Reservas), True)>
<Assembly: EdmRelationshipAttribute("EsperantoModel", "FK_Prestamos_Libros", "Libros", RelationshipMultiplicity.One, GetType(Libros), "Prestamos", RelationshipMultiplicity.Many, GetType(Prestamos), True)>
<Assembly: EdmRelationshipAttribute("EsperantoModel", "FK_Prestamos_Usuarios", "Usuarios", RelationshipMultiplicity.One, GetType(Usuarios), "Prestamos", RelationshipMultiplicity.Many, GetType(Prestamos), True)>
<Assembly: EdmRelationshipAttribute("EsperantoModel", "FK_Prestamos_Reservas", "Reservas", RelationshipMultiplicity.One, GetType(Reservas), "Prestamos", RelationshipMultiplicity.Many, GetType(Prestamos), True)>
<Assembly: EdmRelationshipAttribute("EsperantoModel", "FK_Prestamos_EstadoPrestamo", "EstadoPrestamo", RelationshipMultiplicity.One, GetType(EstadoPrestamo), "Prestamos", RelationshipMultiplicity.Many, GetType(Prestamos), True)>
<Assembly: EdmRelationshipAttribute("EsperantoModel", "FK_Usuarios_Rol", "Rol", RelationshipMultiplicity.One, GetType(Rol), "Usuarios", RelationshipMultiplicity.Many, GetType(Usuarios), True)>

'''<summary>
'''No hay documentación disponible.
'''</summary>
<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="Prestamos"),  _
 Serializable(),  _
 DataContractAttribute(IsReference:=true)>  _
Partial Public Class Prestamos
    Inherits EntityObject
    
    '''<summary>
    '''Crear un nuevo objeto Prestamos.
    '''</summary>
    '''<param name="prestamoId">Valor inicial de la propiedad PrestamoId.</param>
    '''<param name="libroId">Valor inicial de la propiedad LibroId.</param>
    '''<param name="userId">Valor inicial de la propiedad UserId.</param>
    '''<param name="fechaPrestamo">Valor inicial de la propiedad FechaPrestamo.</param>
    '''<param name="retornado">Valor inicial de la propiedad Retornado.</param>
    '''<param name="reservaId">Valor inicial de la propiedad ReservaId.</param>
    '''<param name="estadoPrestamoId">Valor inicial de la propiedad EstadoPrestamoId.</param>
    Public Shared Function CreatePrestamos(ByVal prestamoId As Global.System.Int32, ByVal libroId As Global.System.Int32, ByVal userId As Global.System.Int32, ByVal fechaPrestamo As Global.System.DateTime, ByVal retornado As Global.System.Boolean, ByVal reservaId As Global.System.Int32, ByVal estadoPrestamoId As Global.System.Int32) As Prestamos
        Dim nuevoPrestamo As Prestamos = New Prestamos()
        nuevoPrestamo.PrestamoId = prestamoId
        nuevoPrestamo.LibroId = libroId
        nuevoPrestamo.UserId = userId
        nuevoPrestamo.FechaPrestamo = fechaPrestamo
        nuevoPrestamo.Retornado = retornado
        nuevoPrestamo.ReservaId = reservaId
        nuevoPrestamo.EstadoPrestamoId = estadoPrestamoId
        Return nuevoPrestamo
    End Function
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property PrestamoId() As Int32
        Get
            Return Me._PrestamoId
        End Get
        Set
            If (Me._PrestamoId <> value) Then
                Me.OnPrestamoIdChanging(value)
                Me.ReportPropertyChanging("PrestamoId")
                Me._PrestamoId = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("PrestamoId")
                Me.OnPrestamoIdChanged
            End If
        End Set
    End Property
    Private _PrestamoId As Int32
    Private Partial Sub OnPrestamoIdChanging(ByVal value As Int32)
    End Sub
    Private Partial Sub OnPrestamoIdChanged()
    End Sub
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property LibroId() As Int32
        Get
            Return Me._LibroId
        End Get
        Set
            Me.OnLibroIdChanging(value)
            Me.ReportPropertyChanging("LibroId")
            Me._LibroId = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("LibroId")
            Me.OnLibroIdChanged
        End Set
    End Property
    Private _LibroId As Int32
    Private Partial Sub OnLibroIdChanging(ByVal value As Int32)
    End Sub
    Private Partial Sub OnLibroIdChanged()
    End Sub
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property UserId() As Int32
        Get
            Return Me._UserId
        End Get
        Set
            Me.OnUserIdChanging(value)
            Me.ReportPropertyChanging("UserId")
            Me._UserId = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("UserId")
            Me.OnUserIdChanged
        End Set
    End Property
    Private _UserId As Int32
    Private Partial Sub OnUserIdChanging(ByVal value As Int32)
    End Sub
    Private Partial Sub OnUserIdChanged()
    End Sub
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property FechaPrestamo() As Date
        Get
            Return Me._FechaPrestamo
        End Get
        Set
            Me.OnFechaPrestamoChanging(value)
            Me.ReportPropertyChanging("FechaPrestamo")
            Me._FechaPrestamo = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("FechaPrestamo")
            Me.OnFechaPrestamoChanged
        End Set
    End Property
    Private _FechaPrestamo As Date
    Private Partial Sub OnFechaPrestamoChanging(ByVal value As Date)
    End Sub
    Private Partial Sub OnFechaPrestamoChanged()
    End Sub
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property FechaRetorno() As Nullable(Of Date)
        Get
            Return Me._FechaRetorno
        End Get
        Set
            Me.OnFechaRetornoChanging(value)
            Me.ReportPropertyChanging("FechaRetorno")
            Me._FechaRetorno = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("FechaRetorno")
            Me.OnFechaRetornoChanged
        End Set
    End Property
    Private _FechaRetorno As Nullable(Of Date)
    Private Partial Sub OnFechaRetornoChanging(ByVal value As Nullable(Of Date))
    End Sub
    Private Partial Sub OnFechaRetornoChanged()
    End Sub
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property Retornado() As Boolean
        Get
            Return Me._Retornado
        End Get
        Set
            Me.OnRetornadoChanging(value)
            Me.ReportPropertyChanging("Retornado")
            Me._Retornado = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("Retornado")
            Me.OnRetornadoChanged
        End Set
    End Property
    Private _Retornado As Boolean
    Private Partial Sub OnRetornadoChanging(ByVal value As Boolean)
    End Sub
    Private Partial Sub OnRetornadoChanged()
    End Sub
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property ReservaId() As Int32
        Get
            Return Me._ReservaId
        End Get
        Set
            Me.OnReservaIdChanging(value)
            Me.ReportPropertyChanging("ReservaId")
            Me._ReservaId = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("ReservaId")
            Me.OnReservaIdChanged
        End Set
    End Property
    Private _ReservaId As Int32
    Private Partial Sub OnReservaIdChanging(ByVal value As Int32)
    End Sub
    Private Partial Sub OnReservaIdChanged()
    End Sub
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property EstadoPrestamoId() As Int32
        Get
            Return Me._EstadoPrestamoId
        End Get
        Set
            Me.OnEstadoPrestamoIdChanging(value)
            Me.ReportPropertyChanging("EstadoPrestamoId")
            Me._EstadoPrestamoId = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("EstadoPrestamoId")
            Me.OnEstadoPrestamoIdChanged
        End Set
    End Property
    Private _EstadoPrestamoId As Int32
    Private Partial Sub OnEstadoPrestamoIdChanging(ByVal value As Int32)
    End Sub
    Private Partial Sub OnEstadoPrestamoIdChanged()
    End Sub
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Prestamos_EstadoPrestamo", "EstadoPrestamo")>  _
    Public Property EstadoPrestamo() As EstadoPrestamo
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of EstadoPrestamo)("EsperantoModel.FK_Prestamos_EstadoPrestamo", "EstadoPrestamo").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of EstadoPrestamo)("EsperantoModel.FK_Prestamos_EstadoPrestamo", "EstadoPrestamo").Value = value
        End Set
    End Property
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property EstadoPrestamoReference() As EntityReference(Of EstadoPrestamo)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of EstadoPrestamo)("EsperantoModel.FK_Prestamos_EstadoPrestamo", "EstadoPrestamo")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of EstadoPrestamo)("EsperantoModel.FK_Prestamos_EstadoPrestamo", "EstadoPrestamo", value)
            End If
        End Set
    End Property
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Prestamos_Libros", "Libros")>  _
    Public Property Libros() As Libros
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Libros)("EsperantoModel.FK_Prestamos_Libros", "Libros").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Libros)("EsperantoModel.FK_Prestamos_Libros", "Libros").Value = value
        End Set
    End Property
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property LibrosReference() As EntityReference(Of Libros)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Libros)("EsperantoModel.FK_Prestamos_Libros", "Libros")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of Libros)("EsperantoModel.FK_Prestamos_Libros", "Libros", value)
            End If
        End Set
    End Property
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Prestamos_Reservas", "Reservas")>  _
    Public Property Reservas() As Reservas
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Reservas)("EsperantoModel.FK_Prestamos_Reservas", "Reservas").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Reservas)("EsperantoModel.FK_Prestamos_Reservas", "Reservas").Value = value
        End Set
    End Property
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property ReservasReference() As EntityReference(Of Reservas)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Reservas)("EsperantoModel.FK_Prestamos_Reservas", "Reservas")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of Reservas)("EsperantoModel.FK_Prestamos_Reservas", "Reservas", value)
            End If
        End Set
    End Property
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Prestamos_Usuarios", "Usuarios")>  _
    Public Property Usuarios() As Usuarios
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Usuarios)("EsperantoModel.FK_Prestamos_Usuarios", "Usuarios").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Usuarios)("EsperantoModel.FK_Prestamos_Usuarios", "Usuarios").Value = value
        End Set
    End Property
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property UsuariosReference() As EntityReference(Of Usuarios)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Usuarios)("EsperantoModel.FK_Prestamos_Usuarios", "Usuarios")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of Usuarios)("EsperantoModel.FK_Prestamos_Usuarios", "Usuarios", value)
            End If
        End Set
    End Property
    
End Class

'''<summary>
'''No hay documentación disponible.
'''</summary>
<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="Reservas"),  _
 Serializable(),  _
 DataContractAttribute(IsReference:=true)>  _
Partial Public Class Reservas
    Inherits EntityObject
    
    '''<summary>
    '''Crear un nuevo objeto Reservas.
    '''</summary>
    '''<param name="reservaId">Valor inicial de la propiedad ReservaId.</param>
    '''<param name="userId">Valor inicial de la propiedad UserId.</param>
    '''<param name="libroId">Valor inicial de la propiedad LibroId.</param>
    '''<param name="fechaReserva">Valor inicial de la propiedad FechaReserva.</param>
    '''<param name="estadoReservaId">Valor inicial de la propiedad EstadoReservaId.</param>
    Public Shared Function CreateReservas(ByVal reservaId As Global.System.Int32, ByVal userId As Global.System.Int32, ByVal libroId As Global.System.Int32, ByVal fechaReserva As Global.System.DateTime, ByVal estadoReservaId As Global.System.Int32) As Reservas
        Dim nuevaReserva As Reservas = New Reservas()
        nuevaReserva.ReservaId = reservaId
        nuevaReserva.UserId = userId
        nuevaReserva.LibroId = libroId
        nuevaReserva.FechaReserva = fechaReserva
        nuevaReserva.EstadoReservaId = estadoReservaId
        Return nuevaReserva
    End Function
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property ReservaId() As Int32
        Get
            Return Me._ReservaId
        End Get
        Set
            If (Me._ReservaId <> value) Then
                Me.OnReservaIdChanging(value)
                Me.ReportPropertyChanging("ReservaId")
                Me._ReservaId = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("ReservaId")
                Me.OnReservaIdChanged
            End If
        End Set
    End Property
    Private _ReservaId As Int32
    Private Partial Sub OnReservaIdChanging(ByVal value As Int32)
    End Sub
    Private Partial Sub OnReservaIdChanged()
    End Sub
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property UserId() As Int32
        Get
            Return Me._UserId
        End Get
        Set
            Me.OnUserIdChanging(value)
            Me.ReportPropertyChanging("UserId")
            Me._UserId = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("UserId")
            Me.OnUserIdChanged
        End Set
    End Property
    Private _UserId As Int32
    Private Partial Sub OnUserIdChanging(ByVal value As Int32)
    End Sub
    Private Partial Sub OnUserIdChanged()
    End Sub
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property LibroId() As Int32
        Get
            Return Me._LibroId
        End Get
        Set
            Me.OnLibroIdChanging(value)
            Me.ReportPropertyChanging("LibroId")
            Me._LibroId = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("LibroId")
            Me.OnLibroIdChanged
        End Set
    End Property
    Private _LibroId As Int32
    Private Partial Sub OnLibroIdChanging(ByVal value As Int32)
    End Sub
    Private Partial Sub OnLibroIdChanged()
    End Sub
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property FechaReserva() As Date
        Get
            Return Me._FechaReserva
        End Get
        Set
            Me.OnFechaReservaChanging(value)
            Me.ReportPropertyChanging("FechaReserva")
            Me._FechaReserva = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("FechaReserva")
            Me.OnFechaReservaChanged
        End Set
    End Property
    Private _FechaReserva As Date
    Private Partial Sub OnFechaReservaChanging(ByVal value As Date)
    End Sub
    Private Partial Sub OnFechaReservaChanged()
    End Sub
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property FechaCancelacion() As Nullable(Of Date)
        Get
            Return Me._FechaCancelacion
        End Get
        Set
            Me.OnFechaCancelacionChanging(value)
            Me.ReportPropertyChanging("FechaCancelacion")
            Me._FechaCancelacion = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("FechaCancelacion")
            Me.OnFechaCancelacionChanged
        End Set
    End Property
    Private _FechaCancelacion As Nullable(Of Date)
    Private Partial Sub OnFechaCancelacionChanging(ByVal value As Nullable(Of Date))
    End Sub
    Private Partial Sub OnFechaCancelacionChanged()
    End Sub
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property EstadoReservaId() As Int32
        Get
            Return Me._EstadoReservaId
        End Get
        Set
            Me.OnEstadoReservaIdChanging(value)
            Me.ReportPropertyChanging("EstadoReservaId")
            Me._EstadoReservaId = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("EstadoReservaId")
            Me.OnEstadoReservaIdChanged
        End Set
    End Property
    Private _EstadoReservaId As Int32
    Private Partial Sub OnEstadoReservaIdChanging(ByVal value As Int32)
    End Sub
    Private Partial Sub OnEstadoReservaIdChanged()
    End Sub
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Reservas_EstadoReserva", "EstadoReserva")>  _
    Public Property EstadoReserva() As EstadoReserva
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of EstadoReserva)("EsperantoModel.FK_Reservas_EstadoReserva", "EstadoReserva").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of EstadoReserva)("EsperantoModel.FK_Reservas_EstadoReserva", "EstadoReserva").Value = value
        End Set
    End Property
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property EstadoReservaReference() As EntityReference(Of EstadoReserva)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of EstadoReserva)("EsperantoModel.FK_Reservas_EstadoReserva", "EstadoReserva")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of EstadoReserva)("EsperantoModel.FK_Reservas_EstadoReserva", "EstadoReserva", value)
            End If
        End Set
    End Property
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Reservas_Libros", "Libros")>  _
    Public Property Libros() As Libros
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Libros)("EsperantoModel.FK_Reservas_Libros", "Libros").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Libros)("EsperantoModel.FK_Reservas_Libros", "Libros").Value = value
        End Set
    End Property
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property LibrosReference() As EntityReference(Of Libros)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Libros)("EsperantoModel.FK_Reservas_Libros", "Libros")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of Libros)("EsperantoModel.FK_Reservas_Libros", "Libros", value)
            End If
        End Set
    End Property
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Reservas_Usuarios", "Usuarios")>  _
    Public Property Usuarios() As Usuarios
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Usuarios)("EsperantoModel.FK_Reservas_Usuarios", "Usuarios").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Usuarios)("EsperantoModel.FK_Reservas_Usuarios", "Usuarios").Value = value
        End Set
    End Property
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property UsuariosReference() As EntityReference(Of Usuarios)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Usuarios)("EsperantoModel.FK_Reservas_Usuarios", "Usuarios")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of Usuarios)("EsperantoModel.FK_Reservas_Usuarios", "Usuarios", value)
            End If
        End Set
    End Property
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Prestamos_Reservas", "Prestamos"),  _
     XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute()>  _
    Public Property Prestamos() As EntityCollection(Of Prestamos)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Prestamos)("EsperantoModel.FK_Prestamos_Reservas", "Prestamos")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Prestamos)("EsperantoModel.FK_Prestamos_Reservas", "Prestamos", value)
            End If
        End Set
    End Property
    
End Class

'''<summary>
'''No hay documentación disponible.
'''</summary>
<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="Rol"),  _
 Serializable(),  _
 DataContractAttribute(IsReference:=true)>  _
Partial Public Class Rol
    Inherits EntityObject
    
    '''<summary>
    '''Crear un nuevo objeto Rol.
    '''</summary>
    '''<param name="rolId">Valor inicial de la propiedad RolId.</param>
    '''<param name="descripcion">Valor inicial de la propiedad Descripcion.</param>
    Public Shared Function CreateRol(ByVal rolId As Global.System.Int32, ByVal descripcion As Global.System.String) As Rol
        Dim nuevoRol As Rol = New Rol()
        nuevoRol.RolId = rolId
        nuevoRol.Descripcion = descripcion
        Return nuevoRol
    End Function
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property RolId() As Int32
        Get
            Return Me._RolId
        End Get
        Set
            If (Me._RolId <> value) Then
                Me.OnRolIdChanging(value)
                Me.ReportPropertyChanging("RolId")
                Me._RolId = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("RolId")
                Me.OnRolIdChanged
            End If
        End Set
    End Property
    Private _RolId As Int32
    Private Partial Sub OnRolIdChanging(ByVal value As Int32)
    End Sub
    Private Partial Sub OnRolIdChanged()
    End Sub
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property Descripcion() As String
        Get
            Return Me._Descripcion
        End Get
        Set
            Me.OnDescripcionChanging(value)
            Me.ReportPropertyChanging("Descripcion")
            Me._Descripcion = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("Descripcion")
            Me.OnDescripcionChanged
        End Set
    End Property
    Private _Descripcion As String
    Private Partial Sub OnDescripcionChanging(ByVal value As String)
    End Sub
    Private Partial Sub OnDescripcionChanged()
    End Sub
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Usuarios_Rol", "Usuarios")>  _
    Public Property Usuarios() As EntityCollection(Of Usuarios)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Usuarios)("EsperantoModel.FK_Usuarios_Rol", "Usuarios")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Usuarios)("EsperantoModel.FK_Usuarios_Rol", "Usuarios", value)
            End If
        End Set
    End Property
    
End Class

'''<summary>
'''No hay documentación disponible.
'''</summary>
<Serializable(),  _
 DataContractAttribute(IsReference:=true),  _
 EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="TipoDocumento")>  _
Partial Public Class TipoDocumento
    Inherits EntityObject
    
    '''<summary>
    '''Crear un nuevo objeto TipoDocumento.
    '''</summary>
    '''<param name="tipoId">Valor inicial de la propiedad TipoId.</param>
    '''<param name="descripcion">Valor inicial de la propiedad Descripcion.</param>
    Public Shared Function CreateTipoDocumento(ByVal tipoId As Global.System.Int32, ByVal descripcion As Global.System.String) As TipoDocumento
        Dim nuevoTipoDocumento As TipoDocumento = New TipoDocumento()
        nuevoTipoDocumento.TipoId = tipoId
        nuevoTipoDocumento.Descripcion = descripcion
        Return nuevoTipoDocumento
    End Function
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property TipoId() As Int32
        Get
            Return Me._TipoId
        End Get
        Set
            If (Me._TipoId <> value) Then
                Me.OnTipoIdChanging(value)
                Me.ReportPropertyChanging("TipoId")
                Me._TipoId = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("TipoId")
                Me.OnTipoIdChanged
            End If
        End Set
    End Property
    Private _TipoId As Int32
    Private Partial Sub OnTipoIdChanging(ByVal value As Int32)
    End Sub
    Private Partial Sub OnTipoIdChanged()
    End Sub
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property Descripcion() As String
        Get
            Return Me._Descripcion
        End Get
        Set
            Me.OnDescripcionChanging(value)
            Me.ReportPropertyChanging("Descripcion")
            Me._Descripcion = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("Descripcion")
            Me.OnDescripcionChanged
        End Set
    End Property
    Private _Descripcion As String
    Private Partial Sub OnDescripcionChanging(ByVal value As String)
    End Sub
    Private Partial Sub OnDescripcionChanged()
    End Sub
    
    '''<summary>
    '''No hay documentación disponible.
    '''</summary>
    <EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_TipoDocumento", "Libros"),  _
     XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute()>  _
    Public Property Libros() As EntityCollection(Of Libros)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Libros)("EsperantoModel.FK_Libros_TipoDocumento", "Libros")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Libros)("EsperantoModel.FK_Libros_TipoDocumento", "Libros", value)
            End If
        End Set
    End Property
    
End Class
