Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data.EntityClient
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization



<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="Usuarios")>  _
<Serializable()>  _
<DataContractAttribute(IsReference:=true)>  _
Public Class Usuarios
    Inherits EntityObject
    
    Private _UserId As Integer
    Private _NIF As String
    Private _Nombre As String
    Private _Apellido1 As String
    Private _Apellido2 As String
    Private _Telf As String
    Private _Direccion As String
    Private _Poblacion As String
    Private _Email As String
    Private _Password As String
    Private _RolId As Integer
    Private _FechaNacimiento As Date
    Private _FechaAlta As Date
    Private _FechaBaja As Nullable(Of Date)
    Private _Estado As Integer
    Private _IdIdioma As Integer
    
    '''<summary>
    '''Create a new Usuarios object.
    '''</summary>
    '''<param name="userId">Initial value of the UserId property.</param>
    '''<param name="nIF">Initial value of the NIF property.</param>
    '''<param name="nombre">Initial value of the Nombre property.</param>
    '''<param name="apellido1">Initial value of the Apellido1 property.</param>
    '''<param name="apellido2">Initial value of the Apellido2 property.</param>
    '''<param name="telf">Initial value of the Telf property.</param>
    '''<param name="direccion">Initial value of the Direccion property.</param>
    '''<param name="email">Initial value of the Email property.</param>
    '''<param name="rolId">Initial value of the RolId property.</param>
    '''<param name="fechaNacimiento">Initial value of the FechaNacimiento property.</param>
    '''<param name="fechaAlta">Initial value of the FechaAlta property.</param>
    '''<param name="estado">Initial value of the Estado property.</param>
    '''<param name="idIdioma">Initial value of the IdIdioma property.</param>
    Public Shared Function CreateUsuarios(ByVal userId As Integer, ByVal nIF As String, ByVal nombre As String, ByVal apellido1 As String, ByVal apellido2 As String, ByVal telf As String, ByVal direccion As String, ByVal email As String, ByVal rolId As Integer, ByVal fechaNacimiento As Date, ByVal fechaAlta As Date, ByVal estado As Integer, ByVal idIdioma As Integer) As Usuarios
        Dim nuevoUsuario As New Usuarios()
        nuevoUsuario.UserId = userId
        nuevoUsuario.NIF = nIF
        nuevoUsuario.Nombre = nombre
        nuevoUsuario.Apellido1 = apellido1
        nuevoUsuario.Apellido2 = apellido2
        nuevoUsuario.Telf = telf
        nuevoUsuario.Direccion = direccion
        nuevoUsuario.Email = email
        nuevoUsuario.RolId = rolId
        nuevoUsuario.FechaNacimiento = fechaNacimiento
        nuevoUsuario.FechaAlta = fechaAlta
        nuevoUsuario.Estado = estado
        nuevoUsuario.IdIdioma = idIdioma
        Return nuevoUsuario
    End Function
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property UserId() As Integer
        Get
            Return Me._UserId
        End Get
        Set
            If (Me._UserId <> value) Then
                Me.ReportPropertyChanging("UserId")
                Me._UserId = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("UserId")
            End If
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property NIF() As String
        Get
            Return Me._NIF
        End Get
        Set
            Me.ReportPropertyChanging("NIF")
            Me._NIF = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("NIF")
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property Nombre() As String
        Get
            Return Me._Nombre
        End Get
        Set
            Me.ReportPropertyChanging("Nombre")
            Me._Nombre = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("Nombre")
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property Apellido1() As String
        Get
            Return Me._Apellido1
        End Get
        Set
            Me.ReportPropertyChanging("Apellido1")
            Me._Apellido1 = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("Apellido1")
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property Apellido2() As String
        Get
            Return Me._Apellido2
        End Get
        Set
            Me.ReportPropertyChanging("Apellido2")
            Me._Apellido2 = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("Apellido2")
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property Telf() As String
        Get
            Return Me._Telf
        End Get
        Set
            Me.ReportPropertyChanging("Telf")
            Me._Telf = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("Telf")
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property Direccion() As String
        Get
            Return Me._Direccion
        End Get
        Set
            Me.ReportPropertyChanging("Direccion")
            Me._Direccion = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("Direccion")
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true)>  _
    <DataMemberAttribute()>  _
    Public Property Poblacion() As String
        Get
            Return Me._Poblacion
        End Get
        Set
            Me.ReportPropertyChanging("Poblacion")
            Me._Poblacion = StructuralObject.SetValidValue(value, true)
            Me.ReportPropertyChanged("Poblacion")
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property Email() As String
        Get
            Return Me._Email
        End Get
        Set
            Me.ReportPropertyChanging("Email")
            Me._Email = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("Email")
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true)>  _
    <DataMemberAttribute()>  _
    Public Property Password() As String
        Get
            Return Me._Password
        End Get
        Set
            Me.ReportPropertyChanging("Password")
            Me._Password = StructuralObject.SetValidValue(value, true)
            Me.ReportPropertyChanged("Password")
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property RolId() As Integer
        Get
            Return Me._RolId
        End Get
        Set
            Me.ReportPropertyChanging("RolId")
            Me._RolId = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("RolId")
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property FechaNacimiento() As Date
        Get
            Return Me._FechaNacimiento
        End Get
        Set
            Me.ReportPropertyChanging("FechaNacimiento")
            Me._FechaNacimiento = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("FechaNacimiento")
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property FechaAlta() As Date
        Get
            Return Me._FechaAlta
        End Get
        Set
            Me.ReportPropertyChanging("FechaAlta")
            Me._FechaAlta = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("FechaAlta")
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true)>  _
    <DataMemberAttribute()>  _
    Public Property FechaBaja() As Nullable(Of Date)
        Get
            Return Me._FechaBaja
        End Get
        Set
            Me.ReportPropertyChanging("FechaBaja")
            Me._FechaBaja = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("FechaBaja")
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property Estado() As Integer
        Get
            Return Me._Estado
        End Get
        Set
            Me.ReportPropertyChanging("Estado")
            Me._Estado = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("Estado")
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property IdIdioma() As Integer
        Get
            Return Me._IdIdioma
        End Get
        Set
            Me.ReportPropertyChanging("IdIdioma")
            Me._IdIdioma = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("IdIdioma")
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Usuarios_Rol", "Rol")>  _
    Public Property Rol() As Rol
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Rol)("EsperantoModel.FK_Usuarios_Rol", "Rol").Value
        End Get
        Set
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Rol)("EsperantoModel.FK_Usuarios_Rol", "Rol").Value = value
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property RolReference() As EntityReference(Of Rol)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Rol)("EsperantoModel.FK_Usuarios_Rol", "Rol")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of Rol)("EsperantoModel.FK_Usuarios_Rol", "Rol", value)
            End If
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Reservas_Usuarios", "Reservas")>  _
    Public Property Reservas() As EntityCollection(Of Reservas)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Reservas)("EsperantoModel.FK_Reservas_Usuarios", "Reservas")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Reservas)("EsperantoModel.FK_Reservas_Usuarios", "Reservas", value)
            End If
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Prestamos_Usuarios", "Prestamos")>  _
    Public Property Prestamos() As EntityCollection(Of Prestamos)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Prestamos)("EsperantoModel.FK_Prestamos_Usuarios", "Prestamos")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Prestamos)("EsperantoModel.FK_Prestamos_Usuarios", "Prestamos", value)
            End If
        End Set
    End Property
End Class

'''<summary>
'''No Metadata Documentation available.
'''</summary>
<EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="vwTraducciones")>  _
<Serializable()>  _
<DataContractAttribute(IsReference:=true)>  _
Public Class vwTraducciones
    Inherits EntityObject
    
    Private _IdIdioma As Integer
    Private _Etiqueta As String
    Private _IdEtiqueta As Integer
    Private _Traduccion As String
    
    '''<summary>
    '''Create a new vwTraducciones object.
    '''</summary>
    '''<param name="idIdioma">Initial value of the IdIdioma property.</param>
    '''<param name="etiqueta">Initial value of the Etiqueta property.</param>
    '''<param name="idEtiqueta">Initial value of the IdEtiqueta property.</param>
    Public Shared Function CreatevwTraducciones(ByVal idIdioma As Integer, ByVal etiqueta As String, ByVal idEtiqueta As Integer) As vwTraducciones
        Dim nuevaTraduccion As New vwTraducciones()
        nuevaTraduccion.IdIdioma = idIdioma
        nuevaTraduccion.Etiqueta = etiqueta
        nuevaTraduccion.IdEtiqueta = idEtiqueta
        Return nuevaTraduccion
    End Function
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property IdIdioma() As Integer
        Get
            Return Me._IdIdioma
        End Get
        Set
            If (Me._IdIdioma <> value) Then
                Me.ReportPropertyChanging("IdIdioma")
                Me._IdIdioma = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("IdIdioma")
            End If
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property Etiqueta() As String
        Get
            Return Me._Etiqueta
        End Get
        Set
            If (Me._Etiqueta <> value) Then
                Me.ReportPropertyChanging("Etiqueta")
                Me._Etiqueta = StructuralObject.SetValidValue(value, false)
                Me.ReportPropertyChanged("Etiqueta")
            End If
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property IdEtiqueta() As Integer
        Get
            Return Me._IdEtiqueta
        End Get
        Set
            If (Me._IdEtiqueta <> value) Then
                Me.ReportPropertyChanging("IdEtiqueta")
                Me._IdEtiqueta = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("IdEtiqueta")
            End If
        End Set
    End Property
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true)>  _
    <DataMemberAttribute()>  _
    Public Property Traduccion() As String
        Get
            Return Me._Traduccion
        End Get
        Set
            Me.ReportPropertyChanging("Traduccion")
            Me._Traduccion = StructuralObject.SetValidValue(value, true)
            Me.ReportPropertyChanged("Traduccion")
        End Set
    End Property
End Class

Namespace My
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property
    End Class
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.Model.Esperanto.My.MySettings
            Get
                Return Global.Model.Esperanto.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
