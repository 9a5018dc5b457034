' Represents a Genero row of EsperantoModel as a change-tracked Entity Framework entity with an
' integer key, a non-nullable description, and the Libros linked through FK_Libros_Genero. Scalar
' assignments, including those made by CreateGenero, notify the tracker through
' ReportPropertyChanging and ReportPropertyChanged. The Libros collection is owned and resolved by
' the RelationshipManager rather than held in a field.
Imports System
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization


<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="Genero"), _
 Serializable(), _
 DataContractAttribute(IsReference:=true)> _
Public Class Genero
    Inherits EntityObject
    
    #Region "Factory Method"
    
    '''<summary>
    '''Create a new Genero object.
    '''</summary>
    '''<param name="generoId">Initial value of GeneroId.</param>
    '''<param name="descripcion">Initial value of Descripcion.</param>
    Public Shared Function CreateGenero(ByVal generoId As Integer, ByVal descripcion As String) As Genero
        ' Setting GeneroId to 0, its field default, raises no notification, but the Descripcion
        ' assignment always raises its notification pair.
        Dim genero As New Genero
        genero.GeneroId = generoId
        genero.Descripcion = descripcion
        Return genero
    End Function
    #End Region
    #Region "Primitive Properties"
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property GeneroId() As Integer
        Get
            Return Me._GeneroId
        End Get
        Set
            ' Key writes notify only when the value actually changes.
            If (Me._GeneroId <> value) Then
                Me.ReportPropertyChanging("GeneroId")
                Me._GeneroId = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("GeneroId")
            End If
        End Set
    End Property
    Private _GeneroId As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property Descripcion() As String
        Get
            Return Me._Descripcion
        End Get
        Set
            ' There is no equality check, so identical text still raises both events.
            ' SetValidValue rejects Nothing because IsNullable is false.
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
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_Genero", "Libros")> _
    Public Property Libros() As EntityCollection(Of Libros)
        Get
            ' Resolves the FK_Libros_Genero end named Libros. The Genero property on Libros is the
            ' opposite end, so adding a book here updates it there.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Libros)("EsperantoModel.FK_Libros_Genero", "Libros")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Libros)("EsperantoModel.FK_Libros_Genero", "Libros", value)
            End If
        End Set
    End Property
    
    #End Region
End Class
