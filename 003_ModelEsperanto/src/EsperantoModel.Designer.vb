Imports System.ComponentModel
Imports System.Data.EntityClient
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

#Region "Entities"

'''<summary>
''' No Metadata Documentation available.
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="Autor")>  _
<DataContractAttribute(IsReference:=true)>  _
<Serializable()>  _
Partial Public Class Autor
	Inherits EntityObject
	#Region "Factory Method"
	
	'''<summary>
	''' Create a new Autor object.
	''' </summary>
	''' <param name="autorId">Initial value of the AutorId property.</param>
	''' <param name="descripcion">Initial value of the Descripcion property.</param>
	Public Shared Function CreateAutor(autorId As Integer, descripcion As String) As Autor
		Dim newAutor As Autor = New Autor()
		newAutor.AutorId = autorId
		newAutor.Descripcion = descripcion
		Return newAutor
	End Function
	#End Region
	#Region "Primitive Properties"
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property AutorId() As Integer
		Get
			Return _AutorId
		End Get
		Set
			If (_AutorId <> value) Then
				ReportPropertyChanging("AutorId")
				_AutorId = StructuralObject.SetValidValue(value)
				ReportPropertyChanged("AutorId")
			End If
		End Set
	End Property
	Private _AutorId As Integer
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property Descripcion() As String
		Get
			Return _Descripcion
		End Get
		Set
			ReportPropertyChanging("Descripcion")
			_Descripcion = StructuralObject.SetValidValue(value, false)
			ReportPropertyChanged("Descripcion")
		End Set
	End Property
	Private _Descripcion As String
	#End Region
	#Region "Navigation Properties"
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<XmlIgnoreAttribute(),  _
	SoapIgnoreAttribute(),  _
	DataMemberAttribute(),  _
	EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_Autor", "Libros")>  _
	Public Property Libros() As EntityCollection(Of Libros)
		Get
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Libros)("EsperantoModel.FK_Libros_Autor", "Libros")
		End Get
		Set
			If (value IsNot Nothing) Then
				CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Libros)("EsperantoModel.FK_Libros_Autor", "Libros", value)
			End If
		End Set
	End Property
	#End Region
End Class

'''<summary>
''' No Metadata Documentation available.
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="Editorial")>  _
<DataContractAttribute(IsReference:=true)>  _
<Serializable()>  _
Partial Public Class Editorial
	Inherits EntityObject
	#Region "Factory Method"
	
	'''<summary>
	''' Create a new Editorial object.
	''' </summary>
	''' <param name="editorialId">Initial value of the EditorialId property.</param>
	''' <param name="descripcion">Initial value of the Descripcion property.</param>
	Public Shared Function CreateEditorial(editorialId As Integer, descripcion As String) As Editorial
		Dim newEditorial As Editorial = New Editorial()
		newEditorial.EditorialId = editorialId
		newEditorial.Descripcion = descripcion
		Return newEditorial
	End Function
	#End Region
	#Region "Primitive Properties"
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property EditorialId() As Integer
		Get
			Return _EditorialId
		End Get
		Set
			If (_EditorialId <> value) Then
				ReportPropertyChanging("EditorialId")
				_EditorialId = StructuralObject.SetValidValue(value)
				ReportPropertyChanged("EditorialId")
			End If
		End Set
	End Property
	Private _EditorialId As Integer
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property Descripcion() As String
		Get
			Return _Descripcion
		End Get
		Set
			ReportPropertyChanging("Descripcion")
			_Descripcion = StructuralObject.SetValidValue(value, false)
			ReportPropertyChanged("Descripcion")
		End Set
	End Property
	Private _Descripcion As String
	#End Region
	#Region "Navigation Properties"
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<XmlIgnoreAttribute(),  _
	SoapIgnoreAttribute(),  _
	DataMemberAttribute(),  _
	EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_Editorial", "Libros")>  _
	Public Property Libros() As EntityCollection(Of Libros)
		Get
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Libros)("EsperantoModel.FK_Libros_Editorial", "Libros")
		End Get
		Set
			If (value IsNot Nothing) Then
				CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Libros)("EsperantoModel.FK_Libros_Editorial", "Libros", value)
			End If
		End Set
	End Property
	#End Region
End Class

'''<summary>
''' No Metadata Documentation available.
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="EstadoPrestamo")>  _
<DataContractAttribute(IsReference:=true)>  _
<Serializable()>  _
Partial Public Class EstadoPrestamo
	Inherits EntityObject
	#Region "Factory Method"
	
	'''<summary>
	''' Create a new EstadoPrestamo object.
	''' </summary>
	''' <param name="estadoPrestamoId">Initial value of the EstadoPrestamoId property.</param>
	''' <param name="descripcion">Initial value of the Descripcion property.</param>
	Public Shared Function CreateEstadoPrestamo(estadoPrestamoId As Integer, descripcion As String) As EstadoPrestamo
		Dim newEstadoPrestamo As EstadoPrestamo = New EstadoPrestamo()
		newEstadoPrestamo.EstadoPrestamoId = estadoPrestamoId
		newEstadoPrestamo.Descripcion = descripcion
		Return newEstadoPrestamo
	End Function
	#End Region
	#Region "Primitive Properties"
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property EstadoPrestamoId() As Integer
		Get
			Return _EstadoPrestamoId
		End Get
		Set
			If (_EstadoPrestamoId <> value) Then
				ReportPropertyChanging("EstadoPrestamoId")
				_EstadoPrestamoId = StructuralObject.SetValidValue(value)
				ReportPropertyChanged("EstadoPrestamoId")
			End If
		End Set
	End Property
	Private _EstadoPrestamoId As Integer
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property Descripcion() As String
		Get
			Return _Descripcion
		End Get
		Set
			ReportPropertyChanging("Descripcion")
			_Descripcion = StructuralObject.SetValidValue(value, false)
			ReportPropertyChanged("Descripcion")
		End Set
	End Property
	Private _Descripcion As String
	#End Region
	#Region "Navigation Properties"
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<XmlIgnoreAttribute(),  _
	SoapIgnoreAttribute(),  _
	DataMemberAttribute(),  _
	EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Prestamos_EstadoPrestamo", "Prestamos")>  _
	Public Property Prestamos() As EntityCollection(Of Prestamos)
		Get
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Prestamos)("EsperantoModel.FK_Prestamos_EstadoPrestamo", "Prestamos")
		End Get
		Set
			If (value IsNot Nothing) Then
				CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Prestamos)("EsperantoModel.FK_Prestamos_EstadoPrestamo", "Prestamos", value)
			End If
		End Set
	End Property
	#End Region
End Class

'''<summary>
''' No Metadata Documentation available.
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="EstadoReserva")>  _
<DataContractAttribute(IsReference:=true)>  _
<Serializable()>  _
Partial Public Class EstadoReserva
	Inherits EntityObject
	#Region "Factory Method"
	
	'''<summary>
	''' Create a new EstadoReserva object.
	''' </summary>
	''' <param name="estadoReservaId">Initial value of the EstadoReservaId property.</param>
	''' <param name="descripcion">Initial value of the Descripcion property.</param>
	Public Shared Function CreateEstadoReserva(estadoReservaId As Integer, descripcion As String) As EstadoReserva
		Dim newEstadoReserva As EstadoReserva = New EstadoReserva()
		newEstadoReserva.EstadoReservaId = estadoReservaId
		newEstadoReserva.Descripcion = descripcion
		Return newEstadoReserva
	End Function
	#End Region
	#Region "Primitive Properties"
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property EstadoReservaId() As Integer
		Get
			Return _EstadoReservaId
		End Get
		Set
			If (_EstadoReservaId <> value) Then
				ReportPropertyChanging("EstadoReservaId")
				_EstadoReservaId = StructuralObject.SetValidValue(value)
				ReportPropertyChanged("EstadoReservaId")
			End If
		End Set
	End Property
	Private _EstadoReservaId As Integer
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property Descripcion() As String
		Get
			Return _Descripcion
		End Get
		Set
			ReportPropertyChanging("Descripcion")
			_Descripcion = StructuralObject.SetValidValue(value, false)
			ReportPropertyChanged("Descripcion")
		End Set
	End Property
	Private _Descripcion As String
	#End Region
	#Region "Navigation Properties"
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<XmlIgnoreAttribute(),  _
	SoapIgnoreAttribute(),  _
	DataMemberAttribute(),  _
	EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Reservas_EstadoReserva", "Reservas")>  _
	Public Property Reservas() As EntityCollection(Of Reservas)
		Get
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Reservas)("EsperantoModel.FK_Reservas_EstadoReserva", "Reservas")
		End Get
		Set
			If (value IsNot Nothing) Then
				CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Reservas)("EsperantoModel.FK_Reservas_EstadoReserva", "Reservas", value)
			End If
		End Set
	End Property
	#End Region
End Class

'''<summary>
''' No Metadata Documentation available.
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="Genero")>  _
<DataContractAttribute(IsReference:=true)>  _
<Serializable()>  _
Partial Public Class Genero
	Inherits EntityObject
	#Region "Factory Method"
	
	'''<summary>
	''' Create a new Genero object.
	''' </summary>
	''' <param name="generoId">Initial value of the GeneroId property.</param>
	''' <param name="descripcion">Initial value of the Descripcion property.</param>
	Public Shared Function CreateGenero(generoId As Integer, descripcion As String) As Genero
		Dim newGenero As Genero = New Genero()
		newGenero.GeneroId = generoId
		newGenero.Descripcion = descripcion
		Return newGenero
	End Function
	#End Region
	#Region "Primitive Properties"
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property GeneroId() As Integer
		Get
			Return _GeneroId
		End Get
		Set
			If (_GeneroId <> value) Then
				ReportPropertyChanging("GeneroId")
				_GeneroId = StructuralObject.SetValidValue(value)
				ReportPropertyChanged("GeneroId")
			End If
		End Set
	End Property
	Private _GeneroId As Integer
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property Descripcion() As String
		Get
			Return _Descripcion
		End Get
		Set
			ReportPropertyChanging("Descripcion")
			_Descripcion = StructuralObject.SetValidValue(value, false)
			ReportPropertyChanged("Descripcion")
		End Set
	End Property
	Private _Descripcion As String
	#End Region
	#Region "Navigation Properties"
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<XmlIgnoreAttribute(),  _
	SoapIgnoreAttribute(),  _
	DataMemberAttribute(),  _
	EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_Genero", "Libros")>  _
	Public Property Libros() As EntityCollection(Of Libros)
		Get
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Libros)("EsperantoModel.FK_Libros_Genero", "Libros")
		End Get
		Set
			If (value IsNot Nothing) Then
				CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Libros)("EsperantoModel.FK_Libros_Genero", "Libros", value)
			End If
		End Set
	End Property
	#End Region
End Class

'''<summary>
''' No Metadata Documentation available.
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="IdiomaLibro")>  _
<DataContractAttribute(IsReference:=true)>  _
<Serializable()>  _
Partial Public Class IdiomaLibro
	Inherits EntityObject
	#Region "Factory Method"
	
	'''<summary>
	''' Create a new IdiomaLibro object.
	''' </summary>
	''' <param name="idiomaId">Initial value of the IdiomaId property.</param>
	''' <param name="descripcion">Initial value of the Descripcion property.</param>
	Public Shared Function CreateIdiomaLibro(idiomaId As Integer, descripcion As String) As IdiomaLibro
		Dim newIdiomaLibro As IdiomaLibro = New IdiomaLibro()
		newIdiomaLibro.IdiomaId = idiomaId
		newIdiomaLibro.Descripcion = descripcion
		Return newIdiomaLibro
	End Function
	#End Region
	#Region "Primitive Properties"
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property IdiomaId() As Integer
		Get
			Return _IdiomaId
		End Get
		Set
			If (_IdiomaId <> value) Then
				ReportPropertyChanging("IdiomaId")
				_IdiomaId = StructuralObject.SetValidValue(value)
				ReportPropertyChanged("IdiomaId")
			End If
		End Set
	End Property
	Private _IdiomaId As Integer
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property Descripcion() As String
		Get
			Return _Descripcion
		End Get
		Set
			ReportPropertyChanging("Descripcion")
			_Descripcion = StructuralObject.SetValidValue(value, false)
			ReportPropertyChanged("Descripcion")
		End Set
	End Property
	Private _Descripcion As String
	#End Region
	#Region "Navigation Properties"
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<XmlIgnoreAttribute(),  _
	SoapIgnoreAttribute(),  _
	DataMemberAttribute(),  _
	EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_IdiomaLibro", "Libros")>  _
	Public Property Libros() As EntityCollection(Of Libros)
		Get
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Libros)("EsperantoModel.FK_Libros_IdiomaLibro", "Libros")
		End Get
		Set
			If (value IsNot Nothing) Then
				CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Libros)("EsperantoModel.FK_Libros_IdiomaLibro", "Libros", value)
			End If
		End Set
	End Property
	#End Region
End Class

'''<summary>
''' No Metadata Documentation available.
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="Libros")>  _
<DataContractAttribute(IsReference:=true)>  _
<Serializable()>  _
Partial Public Class Libros
	Inherits EntityObject
	#Region "Factory Method"
	
	'''<summary>
	''' Create a new Libros object.
	''' </summary>
	''' <param name="libroId">Initial value of the LibroId property.</param>
	''' <param name="titulo">Initial value of the Titulo property.</param>
	''' <param name="iSBN">Initial value of the ISBN property.</param>
	''' <param name="tipoId">Initial value of the TipoId property.</param>
	''' <param name="idiomaId">Initial value of the IdiomaId property.</param>
	''' <param name="editorialId">Initial value of the EditorialId property.</param>
	''' <param name="autorId">Initial value of the AutorId property.</param>
	''' <param name="generoId">Initial value of the GeneroId property.</param>
	''' <param name="stock">Initial value of the Stock property.</param>
	''' <param name="sinopsis">Initial value of the Sinopsis property.</param>
	Public Shared Function CreateLibros(libroId As Integer, titulo As String, iSBN As String, tipoId As Integer, idiomaId As Integer, editorialId As Integer, autorId As Integer, generoId As Integer, stock As Integer, sinopsis As String) As Libros
		Dim newLibros As Libros = New Libros()
		newLibros.LibroId = libroId
		newLibros.Titulo = titulo
		newLibros.ISBN = iSBN
		newLibros.TipoId = tipoId
		newLibros.IdiomaId = idiomaId
		newLibros.EditorialId = editorialId
		newLibros.AutorId = autorId
		newLibros.GeneroId = generoId
		newLibros.Stock = stock
		newLibros.Sinopsis = sinopsis
		Return newLibros
	End Function
	#End Region
	#Region "Primitive Properties"
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property LibroId() As Integer
		Get
			Return _LibroId
		End Get
		Set
			If (_LibroId <> value) Then
				ReportPropertyChanging("LibroId")
				_LibroId = StructuralObject.SetValidValue(value)
				ReportPropertyChanged("LibroId")
			End If
		End Set
	End Property
	Private _LibroId As Integer
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property Titulo() As String
		Get
			Return _Titulo
		End Get
		Set
			ReportPropertyChanging("Titulo")
			_Titulo = StructuralObject.SetValidValue(value, false)
			ReportPropertyChanged("Titulo")
		End Set
	End Property
	Private _Titulo As String
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property ISBN() As String
		Get
			Return _ISBN
		End Get
		Set
			ReportPropertyChanging("ISBN")
			_ISBN = StructuralObject.SetValidValue(value, false)
			ReportPropertyChanged("ISBN")
		End Set
	End Property
	Private _ISBN As String
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property TipoId() As Integer
		Get
			Return _TipoId
		End Get
		Set
			ReportPropertyChanging("TipoId")
			_TipoId = StructuralObject.SetValidValue(value)
			ReportPropertyChanged("TipoId")
		End Set
	End Property
	Private _TipoId As Integer
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property IdiomaId() As Integer
		Get
			Return _IdiomaId
		End Get
		Set
			ReportPropertyChanging("IdiomaId")
			_IdiomaId = StructuralObject.SetValidValue(value)
			ReportPropertyChanged("IdiomaId")
		End Set
	End Property
	Private _IdiomaId As Integer
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property EditorialId() As Integer
		Get
			Return _EditorialId
		End Get
		Set
			ReportPropertyChanging("EditorialId")
			_EditorialId = StructuralObject.SetValidValue(value)
			ReportPropertyChanged("EditorialId")
		End Set
	End Property
	Private _EditorialId As Integer
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property AutorId() As Integer
		Get
			Return _AutorId
		End Get
		Set
			ReportPropertyChanging("AutorId")
			_AutorId = StructuralObject.SetValidValue(value)
			ReportPropertyChanged("AutorId")
		End Set
	End Property
	Private _AutorId As Integer
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property GeneroId() As Integer
		Get
			Return _GeneroId
		End Get
		Set
			ReportPropertyChanging("GeneroId")
			_GeneroId = StructuralObject.SetValidValue(value)
			ReportPropertyChanged("GeneroId")
		End Set
	End Property
	Private _GeneroId As Integer
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property Stock() As Integer
		Get
			Return _Stock
		End Get
		Set
			ReportPropertyChanging("Stock")
			_Stock = StructuralObject.SetValidValue(value)
			ReportPropertyChanged("Stock")
		End Set
	End Property
	Private _Stock As Integer
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
	<DataMemberAttribute()>  _
	Public Property Sinopsis() As String
		Get
			Return _Sinopsis
		End Get
		Set
			ReportPropertyChanging("Sinopsis")
			_Sinopsis = StructuralObject.SetValidValue(value, false)
			ReportPropertyChanged("Sinopsis")
		End Set
	End Property
	Private _Sinopsis As String
	#End Region
	#Region "Navigation Properties"
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<XmlIgnoreAttribute(),  _
	SoapIgnoreAttribute(),  _
	DataMemberAttribute(),  _
	EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_Autor", "Autor")>  _
	Public Property Autor() As Autor
		Get
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Autor)("EsperantoModel.FK_Libros_Autor", "Autor").Value
		End Get
		Set
			CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Autor)("EsperantoModel.FK_Libros_Autor", "Autor").Value = value
		End Set
	End Property
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<BrowsableAttribute(false),  _
	DataMemberAttribute()>  _
	Public Property AutorReference() As EntityReference(Of Autor)
		Get
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Autor)("EsperantoModel.FK_Libros_Autor", "Autor")
		End Get
		Set
			If (value IsNot Nothing) Then
				CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of Autor)("EsperantoModel.FK_Libros_Autor", "Autor", value)
			End If
		End Set
	End Property
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<XmlIgnoreAttribute(),  _
	SoapIgnoreAttribute(),  _
	DataMemberAttribute(),  _
	EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_Editorial", "Editorial")>  _
	Public Property Editorial() As Editorial
		Get
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Editorial)("EsperantoModel.FK_Libros_Editorial", "Editorial").Value
		End Get
		Set
			CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Editorial)("EsperantoModel.FK_Libros_Editorial", "Editorial").Value = value
		End Set
	End Property
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<BrowsableAttribute(false),  _
	DataMemberAttribute()>  _
	Public Property EditorialReference() As EntityReference(Of Editorial)
		Get
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Editorial)("EsperantoModel.FK_Libros_Editorial", "Editorial")
		End Get
		Set
			If (value IsNot Nothing) Then
				CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of Editorial)("EsperantoModel.FK_Libros_Editorial", "Editorial", value)
			End If
		End Set
	End Property
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<XmlIgnoreAttribute(),  _
	SoapIgnoreAttribute(),  _
	DataMemberAttribute(),  _
	EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_Genero", "Genero")>  _
	Public Property Genero() As Genero
		Get
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Genero)("EsperantoModel.FK_Libros_Genero", "Genero").Value
		End Get
		Set
			CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Genero)("EsperantoModel.FK_Libros_Genero", "Genero").Value = value
		End Set
	End Property
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<BrowsableAttribute(false),  _
	DataMemberAttribute()>  _
	Public Property GeneroReference() As EntityReference(Of Genero)
		Get
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Genero)("EsperantoModel.FK_Libros_Genero", "Genero")
		End Get
		Set
			If (value IsNot Nothing) Then
				CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of Genero)("EsperantoModel.FK_Libros_Genero", "Genero", value)
			End If
		End Set
	End Property
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<XmlIgnoreAttribute(),  _
	SoapIgnoreAttribute(),  _
	DataMemberAttribute(),  _
	EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_IdiomaLibro", "IdiomaLibro")>  _
	Public Property IdiomaLibro() As IdiomaLibro
		Get
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of IdiomaLibro)("EsperantoModel.FK_Libros_IdiomaLibro", "IdiomaLibro").Value
		End Get
		Set
			CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of IdiomaLibro)("EsperantoModel.FK_Libros_IdiomaLibro", "IdiomaLibro").Value = value
		End Set
	End Property
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<BrowsableAttribute(false),  _
	DataMemberAttribute()>  _
	Public Property IdiomaLibroReference() As EntityReference(Of IdiomaLibro)
		Get
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of IdiomaLibro)("EsperantoModel.FK_Libros_IdiomaLibro", "IdiomaLibro")
		End Get
		Set
			If (value IsNot Nothing) Then
				CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of IdiomaLibro)("EsperantoModel.FK_Libros_IdiomaLibro", "IdiomaLibro", value)
			End If
		End Set
	End Property
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<XmlIgnoreAttribute(),  _
	SoapIgnoreAttribute(),  _
	DataMemberAttribute(),  _
	EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Libros_TipoDocumento", "TipoDocumento")>  _
	Public Property TipoDocumento() As TipoDocumento
		Get
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of TipoDocumento)("EsperantoModel.FK_Libros_TipoDocumento", "TipoDocumento").Value
		End Get
		Set
			CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of TipoDocumento)("EsperantoModel.FK_Libros_TipoDocumento", "TipoDocumento").Value = value
		End Set
	End Property
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<BrowsableAttribute(false),  _
	DataMemberAttribute()>  _
	Public Property TipoDocumentoReference() As EntityReference(Of TipoDocumento)
		Get
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of TipoDocumento)("EsperantoModel.FK_Libros_TipoDocumento", "TipoDocumento")
		End Get
		Set
			If (value IsNot Nothing) Then
				CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of TipoDocumento)("EsperantoModel.FK_Libros_TipoDocumento", "TipoDocumento", value)
			End If
		End Set
	End Property
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<XmlIgnoreAttribute(),  _
	SoapIgnoreAttribute(),  _
	DataMemberAttribute(),  _
	EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Reservas_Libros", "Reservas")>  _
	Public Property Reservas() As EntityCollection(Of Reservas)
		Get
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Reservas)("EsperantoModel.FK_Reservas_Libros", "Reservas")
		End Get
		Set
			If (value IsNot Nothing) Then
				CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Reservas)("EsperantoModel.FK_Reservas_Libros", "Reservas", value)
			End If
		End Set
	End Property
	
	'''<summary>
	''' No Metadata Documentation available.
	''' </summary>
	<XmlIgnoreAttribute(),  _
	SoapIgnoreAttribute(),  _
	DataMemberAttribute(),  _
	EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Prestamos_Libros", "Prestamos")>  _
	Public Property Prestamos() As EntityCollection(Of Prestamos)
		Get
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Prestamos)("EsperantoModel.FK_Prestamos_Libros", "Prestamos")
		End Get
		Set
			If (value IsNot Nothing) Then
				CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Prestamos)("EsperantoModel.FK_Prestamos_Libros", "Prestamos", value)
			End If
		End Set
	End Property
	#End Region
End Class

#End Region
