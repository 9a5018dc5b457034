' Represents an IdiomaLibro row of EsperantoModel as an Entity Framework EntityObject whose key
' property is named IdiomaId, with a required Descripcion and the Libros linked through
' FK_Libros_IdiomaLibro. Every scalar write, including those in the factory, is wrapped in change
' notifications for the ObjectContext tracker. The Libros collection is resolved from the
' RelationshipManager by association and role name on each access instead of being stored in a
' field.
Imports System
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization


<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="IdiomaLibro"), _
 Serializable(), _
 DataContractAttribute(IsReference:=true)> _
Public Class IdiomaLibro
    Inherits EntityObject
    
    #Region "Factory Method"
    
    '''<summary>
    '''Create a new IdiomaLibro object.
    '''</summary>
    '''<param name="idiomaId">Initial value of IdiomaId.</param>
    '''<param name="descripcion">Initial value of Descripcion.</param>
    Public Shared Function CreateIdiomaLibro(ByVal idiomaId As Integer, ByVal descripcion As String) As IdiomaLibro
        ' Writes go through the IdiomaId and Descripcion setters so that validation and
        ' notifications apply; passing Nothing for descripcion throws.
        Dim idiomaLibro As New IdiomaLibro
        idiomaLibro.IdiomaId = idiomaId
        idiomaLibro.Descripcion = descripcion
        Return idiomaLibro
    End Function
    #End Region
    #Region "Primitive Properties"
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property IdiomaId() As Integer
        Get
            Return Me._IdiomaId
        End Get
        Set
            ' Unchanged key values skip notification; for example, setting IdiomaId from 1 to 1
            ' again raises nothing.
            If (Me._IdiomaId <> value) Then
                Me.ReportPropertyChanging("IdiomaId")
                Me._IdiomaId = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("IdiomaId")
            End If
        End Set
    End Property
    Private _IdiomaId As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property Descripcion() As String
        Get
            Return Me._Descripcion
        End Get
        Set
            Me.ReportPropertyChanging("Descripcion")
            ' The column is declared non-nullable, so SetValidValue refuses Nothing, and assigning
            ' equal text still notifies.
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
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_IdiomaLibro", "Libros")> _
    Public Property Libros() As EntityCollection(Of Libros)
        Get
            ' This association string must stay in step with the relationship and role names in
            ' the attribute above.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Libros)("EsperantoModel.FK_Libros_IdiomaLibro", "Libros")
        End Get
        Set
            ' A Nothing value leaves the current collection untouched.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Libros)("EsperantoModel.FK_Libros_IdiomaLibro", "Libros", value)
            End If
        End Set
    End Property
    
    #End Region
End Class
