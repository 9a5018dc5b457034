' Represents a Libros book in EsperantoModel as a change-tracked Entity Framework entity. It holds
' a key, a title, an ISBN, a synopsis, a stock count, and integer ids for type, language,
' publisher, author and genre. Every mapped scalar setter notifies the change tracker through
' ReportPropertyChanging and ReportPropertyChanged around the write to its backing field. Each
' single-valued navigation comes as a pair: one property reads or writes the related entity, and
' an XxxReference property exposes the EntityReference itself, both resolved through the
' RelationshipManager by association name and role. The Reservas and Prestamos collections are
' resolved the same way. Disponible is the one member outside the mapped model.
Imports System
Imports System.ComponentModel
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization


<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="Libros"), _
 Serializable(), _
 DataContractAttribute(IsReference:=true)> _
Public Class Libros
    Inherits EntityObject
    
    #Region "Factory Method"
    
    '''<summary>
    '''Create a new Libros object.
    '''</summary>
    '''<param name="libroId">Initial value of LibroId.</param>
    '''<param name="titulo">Initial value of Titulo.</param>
    '''<param name="iSBN">Initial value of ISBN.</param>
    '''<param name="tipoId">Initial value of TipoId.</param>
    '''<param name="idiomaId">Initial value of IdiomaId.</param>
    '''<param name="editorialId">Initial value of EditorialId.</param>
    '''<param name="autorId">Initial value of AutorId.</param>
    '''<param name="generoId">Initial value of GeneroId.</param>
    '''<param name="stock">Initial value of Stock.</param>
    '''<param name="sinopsis">Initial value of Sinopsis.</param>
    Public Shared Function CreateLibros(ByVal libroId As Integer, ByVal titulo As String, ByVal iSBN As String, ByVal tipoId As Integer, ByVal idiomaId As Integer, ByVal editorialId As Integer, ByVal autorId As Integer, ByVal generoId As Integer, ByVal stock As Integer, ByVal sinopsis As String) As Libros
        ' The factory requires every non-nullable column. The three strings pass through
        ' SetValidValue, so a Nothing titulo, iSBN or sinopsis throws and the partly filled object
        ' is never returned. Navigation properties are left unset, so at this point only the
        ' integer ids point at related rows.
        Dim libros As New Libros
        libros.LibroId = libroId
        libros.Titulo = titulo
        libros.ISBN = iSBN
        libros.TipoId = tipoId
        libros.IdiomaId = idiomaId
        libros.EditorialId = editorialId
        libros.AutorId = autorId
        libros.GeneroId = generoId
        libros.Stock = stock
        libros.Sinopsis = sinopsis
        Return libros
    End Function
    #End Region
    #Region "Primitive Properties"
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property LibroId() As Integer
        Get
            Return Me._LibroId
        End Get
        Set
            ' Only the key compares before notifying. Setting LibroId from 7 to 7 leaves the
            ' tracker untouched, while setting it to 8 reports a change.
            If (Me._LibroId <> value) Then
                Me.ReportPropertyChanging("LibroId")
                Me._LibroId = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("LibroId")
            End If
        End Set
    End Property
    Private _LibroId As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property Titulo() As String
        Get
            Return Me._Titulo
        End Get
        Set
            ' Titulo, ISBN and Sinopsis are declared non-nullable, so SetValidValue(value, false)
            ' throws on Nothing.
            Me.ReportPropertyChanging("Titulo")
            Me._Titulo = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("Titulo")
        End Set
    End Property
    Private _Titulo As String
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property ISBN() As String
        Get
            Return Me._ISBN
        End Get
        Set
            Me.ReportPropertyChanging("ISBN")
            ' ISBN follows the same non-nullable rule as Titulo; its format is not checked here.
            Me._ISBN = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("ISBN")
        End Set
    End Property
    Private _ISBN As String
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property TipoId() As Integer
        Get
            Return Me._TipoId
        End Get
        Set
            ' Non-key setters notify even when the value is unchanged, so reassigning TipoId still
            ' raises both events.
            Me.ReportPropertyChanging("TipoId")
            Me._TipoId = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("TipoId")
        End Set
    End Property
    Private _TipoId As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property IdiomaId() As Integer
        Get
            Return Me._IdiomaId
        End Get
        Set
            ' IdiomaId, EditorialId, AutorId and GeneroId are plain scalars, and nothing in these
            ' setters updates the matching IdiomaLibro, Editorial, Autor or Genero reference.
            Me.ReportPropertyChanging("IdiomaId")
            Me._IdiomaId = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("IdiomaId")
        End Set
    End Property
    Private _IdiomaId As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property EditorialId() As Integer
        Get
            Return Me._EditorialId
        End Get
        Set
            Me.ReportPropertyChanging("EditorialId")
            Me._EditorialId = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("EditorialId")
        End Set
    End Property
    Private _EditorialId As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property AutorId() As Integer
        Get
            Return Me._AutorId
        End Get
        Set
            ' This setter touches only _AutorId; the AutorReference below is a separate member
            ' reached through the RelationshipManager.
            Me.ReportPropertyChanging("AutorId")
            Me._AutorId = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("AutorId")
        End Set
    End Property
    Private _AutorId As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property GeneroId() As Integer
        Get
            Return Me._GeneroId
        End Get
        Set
            Me.ReportPropertyChanging("GeneroId")
            Me._GeneroId = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("GeneroId")
        End Set
    End Property
    Private _GeneroId As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property Stock() As Integer
        Get
            Return Me._Stock
        End Get
        Set
            ' Stock accepts any Integer, negatives included; the setter applies no range check.
            Me.ReportPropertyChanging("Stock")
            Me._Stock = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("Stock")
        End Set
    End Property
    Private _Stock As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property Sinopsis() As String
        Get
            Return Me._Sinopsis
        End Get
        Set
            Me.ReportPropertyChanging("Sinopsis")
            ' Sinopsis follows the same non-nullable string rule as Titulo and ISBN.
            Me._Sinopsis = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("Sinopsis")
        End Set
    End Property
    Private _Sinopsis As String
    
    ''' <summary>
    ''' Disponible carries no EdmScalarProperty or DataMember attribute. The context therefore
    ''' neither loads nor saves it, DataContract serialization skips it, and writes to it raise no
    ''' notification. A new instance holds -1 until code sets it.
    ''' </summary>
    Public Property Disponible() As Integer = -1
    
    #End Region
    #Region "Navigation Properties"
    
    ''' <summary>
    ''' This is the single-valued end of FK_Libros_Autor; the Libros collection on Autor is the
    ''' other end.
    ''' </summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_Autor", "Autor")> _
    Public Property Autor() As Autor
        Get
            ' Value returns the related Autor, or Nothing when there is none.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Autor)("EsperantoModel.FK_Libros_Autor", "Autor").Value
        End Get
        Set
            ' Assigning Nothing removes the relationship. Assigning an entity replaces the current
            ' one, and relationship fix-up adds this book to that author's Libros collection.
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Autor)("EsperantoModel.FK_Libros_Autor", "Autor").Value = value
        End Set
    End Property
    
    <DataMemberAttribute(),  _
     BrowsableAttribute(false)> _
    Public Property AutorReference() As EntityReference(Of Autor)
        Get
            ' Exposes the EntityReference itself, hidden from designer property grids, so callers
            ' can call Load or check IsLoaded before reading Autor.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Autor)("EsperantoModel.FK_Libros_Autor", "Autor")
        End Get
        Set
            ' A Nothing value is ignored. A non-null one is installed through
            ' InitializeRelatedReference, which DataContract deserialization can reach because the
            ' property is a DataMember.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of Autor)("EsperantoModel.FK_Libros_Autor", "Autor", value)
            End If
        End Set
    End Property
    
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_Editorial", "Editorial")> _
    Public Property Editorial() As Editorial
        Get
            ' Same pattern for the publisher: Value is read from the FK_Libros_Editorial reference
            ' on every access rather than cached in a field.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Editorial)("EsperantoModel.FK_Libros_Editorial", "Editorial").Value
        End Get
        Set
            ' Assigning Nothing detaches the book from its Editorial on the relationship side;
            ' this setter does not touch EditorialId.
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Editorial)("EsperantoModel.FK_Libros_Editorial", "Editorial").Value = value
        End Set
    End Property
    
    <DataMemberAttribute(),  _
     BrowsableAttribute(false)> _
    Public Property EditorialReference() As EntityReference(Of Editorial)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Editorial)("EsperantoModel.FK_Libros_Editorial", "Editorial")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of Editorial)("EsperantoModel.FK_Libros_Editorial", "Editorial", value)
            End If
        End Set
    End Property
    
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_Genero", "Genero")> _
    Public Property Genero() As Genero
        Get
            ' Genero follows the same reference pattern over FK_Libros_Genero.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Genero)("EsperantoModel.FK_Libros_Genero", "Genero").Value
        End Get
        Set
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Genero)("EsperantoModel.FK_Libros_Genero", "Genero").Value = value
        End Set
    End Property
    
    <DataMemberAttribute(),  _
     BrowsableAttribute(false)> _
    Public Property GeneroReference() As EntityReference(Of Genero)
        Get
            ' Browsable(false) hides GeneroReference from property grids, but it stays a
            ' DataMember, so it is included in DataContract output.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Genero)("EsperantoModel.FK_Libros_Genero", "Genero")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of Genero)("EsperantoModel.FK_Libros_Genero", "Genero", value)
            End If
        End Set
    End Property
    
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_IdiomaLibro", "IdiomaLibro")> _
    Public Property IdiomaLibro() As IdiomaLibro
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of IdiomaLibro)("EsperantoModel.FK_Libros_IdiomaLibro", "IdiomaLibro").Value
        End Get
        Set
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of IdiomaLibro)("EsperantoModel.FK_Libros_IdiomaLibro", "IdiomaLibro").Value = value
        End Set
    End Property
    
    <DataMemberAttribute(),  _
     BrowsableAttribute(false)> _
    Public Property IdiomaLibroReference() As EntityReference(Of IdiomaLibro)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of IdiomaLibro)("EsperantoModel.FK_Libros_IdiomaLibro", "IdiomaLibro")
        End Get
        Set
            ' As with the other Reference setters, Nothing is ignored rather than clearing the
            ' link; to clear it, assign Nothing to IdiomaLibro.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of IdiomaLibro)("EsperantoModel.FK_Libros_IdiomaLibro", "IdiomaLibro", value)
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The relationship string passed to GetRelatedReference must match the association and role
    ''' named in this attribute, or the RelationshipManager cannot resolve the end.
    ''' </summary>
    <DataMemberAttribute(),  _
     XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_TipoDocumento", "TipoDocumento")> _
    Public Property TipoDocumento() As TipoDocumento
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of TipoDocumento)("EsperantoModel.FK_Libros_TipoDocumento", "TipoDocumento").Value
        End Get
        Set
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of TipoDocumento)("EsperantoModel.FK_Libros_TipoDocumento", "TipoDocumento").Value = value
        End Set
    End Property
    
    <DataMemberAttribute(),  _
     BrowsableAttribute(false)> _
    Public Property TipoDocumentoReference() As EntityReference(Of TipoDocumento)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of TipoDocumento)("EsperantoModel.FK_Libros_TipoDocumento", "TipoDocumento")
        End Get
        Set
            ' TipoDocumentoReference gives access to Load and IsLoaded for this end, since
            ' TipoDocumento returns only the entity.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of TipoDocumento)("EsperantoModel.FK_Libros_TipoDocumento", "TipoDocumento", value)
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Many Reservas point at one book through FK_Reservas_Libros. The RelationshipManager creates
    ''' the collection on first access, and it starts empty for a new book.
    ''' </summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Reservas_Libros", "Reservas")> _
    Public Property Reservas() As EntityCollection(Of Reservas)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Reservas)("EsperantoModel.FK_Reservas_Libros", "Reservas")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Reservas)("EsperantoModel.FK_Reservas_Libros", "Reservas", value)
            End If
        End Set
    End Property
    
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Prestamos_Libros", "Prestamos")> _
    Public Property Prestamos() As EntityCollection(Of Prestamos)
        Get
            ' Entries appear once they are loaded or added; the collection object is the same one
            ' on every read.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Prestamos)("EsperantoModel.FK_Prestamos_Libros", "Prestamos")
        End Get
        Set
            ' Non-null values are installed through InitializeRelatedCollection; Nothing leaves
            ' the current Prestamos collection as it is.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Prestamos)("EsperantoModel.FK_Prestamos_Libros", "Prestamos", value)
            End If
        End Set
    End Property
    
    #End Region
End Class
