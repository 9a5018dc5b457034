' Represents an EstadoPrestamo row of EsperantoModel as a tracked Entity Framework entity with an
' integer key, a non-nullable Descripcion, and the Prestamos entities related through
' FK_Prestamos_EstadoPrestamo. Scalar writes go through ReportPropertyChanging and
' ReportPropertyChanged so that an attached ObjectContext records them, and the factory reuses
' those setters. The Prestamos collection lives in the RelationshipManager and is looked up by
' association and role name on each access.
Imports System
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization


<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="EstadoPrestamo"), _
 Serializable(), _
 DataContractAttribute(IsReference:=true)> _
Public Class EstadoPrestamo
    Inherits EntityObject
    
    #Region "Factory Method"
    
    '''<summary>
    '''Create a new EstadoPrestamo object.
    '''</summary>
    '''<param name="estadoPrestamoId">Initial value of EstadoPrestamoId.</param>
    '''<param name="descripcion">Initial value of Descripcion.</param>
    Public Shared Function CreateEstadoPrestamo(ByVal estadoPrestamoId As Integer, ByVal descripcion As String) As EstadoPrestamo
        ' The factory assigns properties, not fields, so each value gets the same validation and
        ' notification as any later write.
        Dim estadoPrestamo As New EstadoPrestamo
        estadoPrestamo.EstadoPrestamoId = estadoPrestamoId
        estadoPrestamo.Descripcion = descripcion
        Return estadoPrestamo
    End Function
    #End Region
    #Region "Primitive Properties"
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property EstadoPrestamoId() As Integer
        Get
            Return Me._EstadoPrestamoId
        End Get
        Set
            ' Comparing first keeps a no-op key write silent: setting EstadoPrestamoId from 2 to 2
            ' raises nothing, while setting it from 2 to 4 raises both events.
            If (Me._EstadoPrestamoId <> value) Then
                Me.ReportPropertyChanging("EstadoPrestamoId")
                Me._EstadoPrestamoId = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("EstadoPrestamoId")
            End If
        End Set
    End Property
    Private _EstadoPrestamoId As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property Descripcion() As String
        Get
            Return Me._Descripcion
        End Get
        Set
            Me.ReportPropertyChanging("Descripcion")
            Me._Descripcion = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("Descripcion")
        End Set
    End Property
    Private _Descripcion As String
    
    #End Region
    #Region "Navigation Properties"
    
    ''' <summary>
    ''' XmlIgnore and SoapIgnore keep the collection out of XML and SOAP output. DataMember keeps it
    ''' in DataContract output, where IsReference on the class lets back-references serialize
    ''' without looping.
    ''' </summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Prestamos_EstadoPrestamo", "Prestamos")> _
    Public Property Prestamos() As EntityCollection(Of Prestamos)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Prestamos)("EsperantoModel.FK_Prestamos_EstadoPrestamo", "Prestamos")
        End Get
        Set
            ' A Nothing value is ignored rather than clearing the relationship.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Prestamos)("EsperantoModel.FK_Prestamos_EstadoPrestamo", "Prestamos", value)
            End If
        End Set
    End Property
    
    #End Region
End Class
