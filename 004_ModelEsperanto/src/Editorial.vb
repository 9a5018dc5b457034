' Maps an Editorial row of EsperantoModel onto an Entity Framework EntityObject with an integer
' key, a required description and the set of Libros linked through FK_Libros_Editorial. Writes to
' EditorialId and Descripcion are bracketed by change notifications to the tracker, and
' CreateEditorial uses those setters rather than the fields. The Libros property holds no field of
' its own; the RelationshipManager owns the collection and keeps it consistent with the Editorial
' reference on each Libros.
Imports System
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization


<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="Editorial"), _
 Serializable(), _
 DataContractAttribute(IsReference:=true)> _
Public Class Editorial
    Inherits EntityObject
    
    #Region "Factory Method"
    
    '''<summary>
    '''Create a new Editorial object.
    '''</summary>
    '''<param name="editorialId">Initial value of EditorialId.</param>
    '''<param name="descripcion">Initial value of Descripcion.</param>
    Public Shared Function CreateEditorial(ByVal editorialId As Integer, ByVal descripcion As String) As Editorial
        ' Because the setters run, CreateEditorial(3, Nothing) throws on the description.
        ' CreateEditorial(0, "x") leaves EditorialId at its default of 0 and raises no key
        ' notification.
        Dim editorial As New Editorial
        editorial.EditorialId = editorialId
        editorial.Descripcion = descripcion
        Return editorial
    End Function
    #End Region
    #Region "Primitive Properties"
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property EditorialId() As Integer
        Get
            Return Me._EditorialId
        End Get
        Set
            If (Me._EditorialId <> value) Then
                Me.ReportPropertyChanging("EditorialId")
                Me._EditorialId = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("EditorialId")
            End If
        End Set
    End Property
    Private _EditorialId As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property Descripcion() As String
        Get
            Return Me._Descripcion
        End Get
        Set
            Me.ReportPropertyChanging("Descripcion")
            ' This setter always notifies, even for an identical string, and the false argument
            ' makes SetValidValue reject Nothing.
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
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_Editorial", "Libros")> _
    Public Property Libros() As EntityCollection(Of Libros)
        Get
            ' The qualified association name and the role must match the
            ' EdmRelationshipNavigationPropertyAttribute above, or the lookup cannot find this
            ' end.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Libros)("EsperantoModel.FK_Libros_Editorial", "Libros")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Libros)("EsperantoModel.FK_Libros_Editorial", "Libros", value)
            End If
        End Set
    End Property
    
    #End Region
End Class
