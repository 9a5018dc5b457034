' Represents an EstadoReserva row of EsperantoModel as an Entity Framework entity with an integer
' key, a required Descripcion, and the Reservas related through FK_Reservas_EstadoReserva. Both
' scalar setters report changes to the context's change tracker before and after writing their
' fields, and the factory relies on them instead of touching the fields. Reservas is not stored on
' the object; each read asks the RelationshipManager for the related end by association and role
' name.
Imports System
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization


<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="EstadoReserva"), _
 Serializable(), _
 DataContractAttribute(IsReference:=true)> _
Public Class EstadoReserva
    Inherits EntityObject
    
    #Region "Factory Method"
    
    '''<summary>
    '''Create a new EstadoReserva object.
    '''</summary>
    '''<param name="estadoReservaId">Initial value of EstadoReservaId.</param>
    '''<param name="descripcion">Initial value of Descripcion.</param>
    Public Shared Function CreateEstadoReserva(ByVal estadoReservaId As Integer, ByVal descripcion As String) As EstadoReserva
        ' A Nothing descripcion makes the factory throw when SetValidValue runs inside the
        ' Descripcion setter, so no half-built entity is returned.
        Dim estadoReserva As New EstadoReserva
        estadoReserva.EstadoReservaId = estadoReservaId
        estadoReserva.Descripcion = descripcion
        Return estadoReserva
    End Function
    #End Region
    #Region "Primitive Properties"
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property EstadoReservaId() As Integer
        Get
            Return Me._EstadoReservaId
        End Get
        Set
            ' Equal key values skip the notification pair; Descripcion below has no such check.
            If (Me._EstadoReservaId <> value) Then
                Me.ReportPropertyChanging("EstadoReservaId")
                Me._EstadoReservaId = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("EstadoReservaId")
            End If
        End Set
    End Property
    Private _EstadoReservaId As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property Descripcion() As String
        Get
            Return Me._Descripcion
        End Get
        Set
            Me.ReportPropertyChanging("Descripcion")
            ' SetValidValue(value, false) enforces the non-nullable column declared in the
            ' attribute above.
            Me._Descripcion = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("Descripcion")
        End Set
    End Property
    Private _Descripcion As String
    
    #End Region
    #Region "Navigation Properties"
    
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Reservas_EstadoReserva", "Reservas")> _
    Public Property Reservas() As EntityCollection(Of Reservas)
        Get
            ' GetRelatedCollection returns the same collection on later reads and creates an empty
            ' one the first time.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Reservas)("EsperantoModel.FK_Reservas_EstadoReserva", "Reservas")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                ' Only a non-null collection is installed; passing Nothing leaves the existing one
                ' in place.
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Reservas)("EsperantoModel.FK_Reservas_EstadoReserva", "Reservas", value)
            End If
        End Set
    End Property
    
    #End Region
End Class
