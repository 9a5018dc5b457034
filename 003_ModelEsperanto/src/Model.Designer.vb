Option Strict On
Option Explicit On

Imports System
Imports System.Data.Objects.DataClasses
Imports System.Data.EntityClient
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Runtime.Serialization

''' <summary>
''' No Metadata Documentation available.
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="Prestamos"),  _
 Serializable(),  _
 DataContract(IsReference:=true)>  _
Partial Public Class Prestamos
    Inherits EntityObject
    #Region "Factory Method"
    
    ''' <summary>
    ''' Create a new Prestamos object.
    ''' </summary>
    ''' <param name="prestamoId">Initial value of the PrestamoId property.</param>
    ''' <param name="libroId">Initial value of the LibroId property.</param>
    ''' <param name="userId">Initial value of the UserId property.</param>
    ''' <param name="fechaPrestamo">Initial value of the FechaPrestamo property.</param>
    ''' <param name="retornado">Initial value of the Retornado property.</param>
    ''' <param name="reservaId">Initial value of the ReservaId property.</param>
    ''' <param name="estadoPrestamoId">Initial value of the EstadoPrestamoId property.</param>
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

    #End Region

    #Region "Primitive Properties"
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property PrestamoId() As Global.System.Int32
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
    Private _PrestamoId As Global.System.Int32
    Partial Private Sub OnPrestamoIdChanging(ByVal value As Global.System.Int32)
    End Sub
    Partial Private Sub OnPrestamoIdChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property LibroId() As Global.System.Int32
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
    Private _LibroId As Global.System.Int32
    Partial Private Sub OnLibroIdChanging(ByVal value As Global.System.Int32)
    End Sub
    Partial Private Sub OnLibroIdChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property UserId() As Global.System.Int32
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
    Private _UserId As Global.System.Int32
    Partial Private Sub OnUserIdChanging(ByVal value As Global.System.Int32)
    End Sub
    Partial Private Sub OnUserIdChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property FechaPrestamo() As Global.System.DateTime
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
    Private _FechaPrestamo As Global.System.DateTime
    Partial Private Sub OnFechaPrestamoChanging(ByVal value As Global.System.DateTime)
    End Sub
    Partial Private Sub OnFechaPrestamoChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property FechaRetorno() As Global.System.Nullable(Of Global.System.DateTime)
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
    Private _FechaRetorno As Global.System.Nullable(Of Global.System.DateTime)
    Partial Private Sub OnFechaRetornoChanging(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
    End Sub
    Partial Private Sub OnFechaRetornoChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property Retornado() As Global.System.Boolean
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
    Private _Retornado As Global.System.Boolean
    Partial Private Sub OnRetornadoChanging(ByVal value As Global.System.Boolean)
    End Sub
    Partial Private Sub OnRetornadoChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property ReservaId() As Global.System.Int32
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
    Private _ReservaId As Global.System.Int32
    Partial Private Sub OnReservaIdChanging(ByVal value As Global.System.Int32)
    End Sub
    Partial Private Sub OnReservaIdChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property EstadoPrestamoId() As Global.System.Int32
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
    Private _EstadoPrestamoId As Global.System.Int32
    Partial Private Sub OnEstadoPrestamoIdChanging(ByVal value As Global.System.Int32)
    End Sub
    Partial Private Sub OnEstadoPrestamoIdChanged()
    End Sub

    #End Region

    #Region "Navigation Properties"
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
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
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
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
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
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
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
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
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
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
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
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
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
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
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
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

    #End Region

End Class

''' <summary>
''' No Metadata Documentation available.
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="Reservas"),  _
 Serializable(),  _
 DataContract(IsReference:=true)>  _
Partial Public Class Reservas
    Inherits EntityObject
    #Region "Factory Method"
    
    ''' <summary>
    ''' Create a new Reservas object.
    ''' </summary>
    ''' <param name="reservaId">Initial value of the ReservaId property.</param>
    ''' <param name="userId">Initial value of the UserId property.</param>
    ''' <param name="libroId">Initial value of the LibroId property.</param>
    ''' <param name="fechaReserva">Initial value of the FechaReserva property.</param>
    ''' <param name="estadoReservaId">Initial value of the EstadoReservaId property.</param>
    Public Shared Function CreateReservas(ByVal reservaId As Global.System.Int32, ByVal userId As Global.System.Int32, ByVal libroId As Global.System.Int32, ByVal fechaReserva As Global.System.DateTime, ByVal estadoReservaId As Global.System.Int32) As Reservas
        Dim nuevaReserva As Reservas = New Reservas()
        nuevaReserva.ReservaId = reservaId
        nuevaReserva.UserId = userId
        nuevaReserva.LibroId = libroId
        nuevaReserva.FechaReserva = fechaReserva
        nuevaReserva.EstadoReservaId = estadoReservaId
        Return nuevaReserva
    End Function

    #End Region

    #Region "Primitive Properties"
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property ReservaId() As Global.System.Int32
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
    Private _ReservaId As Global.System.Int32
    Partial Private Sub OnReservaIdChanging(ByVal value As Global.System.Int32)
    End Sub
    Partial Private Sub OnReservaIdChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property UserId() As Global.System.Int32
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
    Private _UserId As Global.System.Int32
    Partial Private Sub OnUserIdChanging(ByVal value As Global.System.Int32)
    End Sub
    Partial Private Sub OnUserIdChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property LibroId() As Global.System.Int32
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
    Private _LibroId As Global.System.Int32
    Partial Private Sub OnLibroIdChanging(ByVal value As Global.System.Int32)
    End Sub
    Partial Private Sub OnLibroIdChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property FechaReserva() As Global.System.DateTime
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
    Private _FechaReserva As Global.System.DateTime
    Partial Private Sub OnFechaReservaChanging(ByVal value As Global.System.DateTime)
    End Sub
    Partial Private Sub OnFechaReservaChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property FechaCancelacion() As Global.System.Nullable(Of Global.System.DateTime)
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
    Private _FechaCancelacion As Global.System.Nullable(Of Global.System.DateTime)
    Partial Private Sub OnFechaCancelacionChanging(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
    End Sub
    Partial Private Sub OnFechaCancelacionChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property EstadoReservaId() As Global.System.Int32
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
    Private _EstadoReservaId As Global.System.Int32
    Partial Private Sub OnEstadoReservaIdChanging(ByVal value As Global.System.Int32)
    End Sub
    Partial Private Sub OnEstadoReservaIdChanged()
    End Sub

    #End Region

    #Region "Navigation Properties"
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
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
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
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
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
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
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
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
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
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
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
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
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Prestamos_Reservas", "Prestamos")>  _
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

    #End Region

End Class

''' <summary>
''' No Metadata Documentation available.
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="Rol"),  _
 Serializable(),  _
 DataContract(IsReference:=true)>  _
Partial Public Class Rol
    Inherits EntityObject
    #Region "Factory Method"
    
    ''' <summary>
    ''' Create a new Rol object.
    ''' </summary>
    ''' <param name="rolId">Initial value of the RolId property.</param>
    ''' <param name="descripcion">Initial value of the Descripcion property.</param>
    Public Shared Function CreateRol(ByVal rolId As Global.System.Int32, ByVal descripcion As Global.System.String) As Rol
        Dim nuevoRol As Rol = New Rol()
        nuevoRol.RolId = rolId
        nuevoRol.Descripcion = descripcion
        Return nuevoRol
    End Function

    #End Region

    #Region "Primitive Properties"
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property RolId() As Global.System.Int32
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
    Private _RolId As Global.System.Int32
    Partial Private Sub OnRolIdChanging(ByVal value As Global.System.Int32)
    End Sub
    Partial Private Sub OnRolIdChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property Descripcion() As Global.System.String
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
    Private _Descripcion As Global.System.String
    Partial Private Sub OnDescripcionChanging(ByVal value As Global.System.String)
    End Sub
    Partial Private Sub OnDescripcionChanged()
    End Sub

    #End Region

    #Region "Navigation Properties"
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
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

    #End Region

End Class

''' <summary>
''' No Metadata Documentation available.
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="TipoDocumento"),  _
 Serializable(),  _
 DataContract(IsReference:=true)>  _
Partial Public Class TipoDocumento
    Inherits EntityObject
    #Region "Factory Method"
    
    ''' <summary>
    ''' Create a new TipoDocumento object.
    ''' </summary>
    ''' <param name="tipoId">Initial value of the TipoId property.</param>
    ''' <param name="descripcion">Initial value of the Descripcion property.</param>
    Public Shared Function CreateTipoDocumento(ByVal tipoId As Global.System.Int32, ByVal descripcion As Global.System.String) As TipoDocumento
        Dim nuevoTipoDocumento As TipoDocumento = New TipoDocumento()
        nuevoTipoDocumento.TipoId = tipoId
        nuevoTipoDocumento.Descripcion = descripcion
        Return nuevoTipoDocumento
    End Function

    #End Region

    #Region "Primitive Properties"
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property TipoId() As Global.System.Int32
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
    Private _TipoId As Global.System.Int32
    Partial Private Sub OnTipoIdChanging(ByVal value As Global.System.Int32)
    End Sub
    Partial Private Sub OnTipoIdChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property Descripcion() As Global.System.String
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
    Private _Descripcion As Global.System.String
    Partial Private Sub OnDescripcionChanging(ByVal value As Global.System.String)
    End Sub
    Partial Private Sub OnDescripcionChanged()
    End Sub

    #End Region

    #Region "Navigation Properties"
    
    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_TipoDocumento", "Libros")>  _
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

    #End Region

End Class
