' Represents one Autor row of EsperantoModel as an Entity Framework EntityObject that an
' ObjectContext can materialize, track and save. Each scalar setter wraps its write in
' ReportPropertyChanging and ReportPropertyChanged so the change tracker sees it, and the factory
' goes through those same setters. The Libros collection has no backing field: it is fetched from
' the entity's RelationshipManager under FK_Libros_Autor, whose other end is the Autor reference
' on Libros.
Imports System
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization


<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="Autor"), _
 Serializable(), _
 DataContractAttribute(IsReference:=true)> _
Public Class Autor
    Inherits EntityObject
    
    #Region "Factory Method"
    
    '''<summary>
    '''Create a new Autor object.
    '''</summary>
    '''<param name="autorId">Initial value of AutorId.</param>
    '''<param name="descripcion">Initial value of Descripcion.</param>
    Public Shared Function CreateAutor(ByVal autorId As Integer, ByVal descripcion As String) As Autor
        ' Assigning through the properties rather than the fields means a Nothing descripcion
        ' fails here with the same constraint exception as any later assignment.
        Dim autor As New Autor
        autor.AutorId = autorId
        autor.Descripcion = descripcion
        Return autor
    End Function
    #End Region
    #Region "Primitive Properties"
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property AutorId() As Integer
        Get
            Return Me._AutorId
        End Get
        Set
            ' The key setter returns early when the value is unchanged, so reassigning the same
            ' AutorId raises no change notification, unlike Descripcion.
            If (Me._AutorId <> value) Then
                Me.ReportPropertyChanging("AutorId")
                Me._AutorId = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("AutorId")
            End If
        End Set
    End Property
    Private _AutorId As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property Descripcion() As String
        Get
            Return Me._Descripcion
        End Get
        Set
            ' There is no equality check here: assigning the current text still raises both
            ' notifications, and SetValidValue rejects Nothing because the column is declared
            ' non-nullable.
            Me.ReportPropertyChanging("Descripcion")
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
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_Autor", "Libros")> _
    Public Property Libros() As EntityCollection(Of Libros)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Libros)("EsperantoModel.FK_Libros_Autor", "Libros")
        End Get
        Set
            ' A Nothing value is ignored, so the getter keeps returning the collection the
            ' RelationshipManager already holds.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Libros)("EsperantoModel.FK_Libros_Autor", "Libros", value)
            End If
        End Set
    End Property
    
    #End Region
End Class
