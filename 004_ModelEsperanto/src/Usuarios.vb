''' <summary>
''' Represents one Usuarios row of the EsperantoModel model as an Entity Framework EntityObject, so
''' an ObjectContext can track, load and save it. CreateUsuarios builds a detached instance and
''' fills every non-nullable scalar through its property setter. Each setter wraps the field write
''' between ReportPropertyChanging and ReportPropertyChanged so the change tracker and
''' PropertyChanged listeners see it, and passes the value through StructuralObject.SetValidValue,
''' which rejects Nothing for non-nullable strings. Rol, Reservas and Prestamos keep no fields; they
''' go through the entity's RelationshipManager by relationship names that must match the model.
''' </summary>
<System.Runtime.Serialization.DataContractAttribute(IsReference:=true)>
<Serializable()>
<Global.System.Data.Objects.DataClasses.EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="Usuarios")>
Public Class Usuarios
    Inherits Global.System.Data.Objects.DataClasses.EntityObject

    '''<summary>
    '''Crear nuevo objeto Usuarios.
    '''</summary>
    '''<param name="userId">Valor inicial de la propiedad UserId.</param>
    '''<param name="nIF">Valor inicial de la propiedad NIF.</param>
    '''<param name="nombre">Valor inicial de la propiedad Nombre.</param>
    '''<param name="apellido1">Valor inicial de la propiedad Apellido1.</param>
    '''<param name="apellido2">Valor inicial de la propiedad Apellido2.</param>
    '''<param name="telf">Valor inicial de la propiedad Telf.</param>
    '''<param name="direccion">Valor inicial de la propiedad Direccion.</param>
    '''<param name="email">Valor inicial de la propiedad Email.</param>
    '''<param name="rolId">Valor inicial de la propiedad RolId.</param>
    '''<param name="fechaNacimiento">Valor inicial de la propiedad FechaNacimiento.</param>
    '''<param name="fechaAlta">Valor inicial de la propiedad FechaAlta.</param>
    '''<param name="estado">Valor inicial de la propiedad Estado.</param>
    '''<param name="idIdioma">Valor inicial de la propiedad IdIdioma.</param>
    Public Shared Function CreateUsuarios(ByVal userId As Global.System.Int32, ByVal nIF As Global.System.String, ByVal nombre As Global.System.String, ByVal apellido1 As Global.System.String, ByVal apellido2 As Global.System.String, ByVal telf As Global.System.String, ByVal direccion As Global.System.String, ByVal email As Global.System.String, ByVal rolId As Global.System.Int32, ByVal fechaNacimiento As Global.System.DateTime, ByVal fechaAlta As Global.System.DateTime, ByVal estado As Global.System.Int32, ByVal idIdioma As Global.System.Int32) As Usuarios
        ' The new object starts with default fields: UserId 0, strings Nothing, dates
        ' DateTime.MinValue and FechaBaja empty. Each assignment below goes through its property
        ' setter, so a Nothing for any string argument throws ConstraintException partway through
        ' and no object is returned.
        Dim nuevoUsuario As New Usuarios()
        ' When userId is 0, the key setter's equality guard skips the assignment, because _UserId
        ' already holds 0, and no change notification fires.
        nuevoUsuario.UserId = userId
        nuevoUsuario.NIF = nIF
        nuevoUsuario.Nombre = nombre
        nuevoUsuario.Apellido1 = apellido1
        nuevoUsuario.Apellido2 = apellido2
        nuevoUsuario.Telf = telf
        nuevoUsuario.Direccion = direccion
        nuevoUsuario.Email = email
        ' rolId, estado and idIdioma are stored as plain integers with no range check; for
        ' example, RolId = 7 is accepted just as RolId = 1 is.
        nuevoUsuario.RolId = rolId
        nuevoUsuario.FechaNacimiento = fechaNacimiento
        nuevoUsuario.FechaAlta = fechaAlta
        nuevoUsuario.Estado = estado
        nuevoUsuario.IdIdioma = idIdioma
        ' Poblacion, Password and FechaBaja are not parameters, so a freshly created user has
        ' Nothing in all three until they are set separately.
        Return nuevoUsuario
    End Function

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property UserId() As Global.System.Int32
        Get
            Return Me._UserId
        End Get
        Set(ByVal value As Global.System.Int32)
            ' UserId is the entity key (EntityKeyProperty:=True), and Object Services does not let
            ' the key of a tracked, unchanged or modified entity change. Only a differing value
            ' reaches ReportPropertyChanging; assigning the current key is a silent no-op.
            If (Me._UserId <> value) Then
                Me.ReportPropertyChanging("UserId")
                ' For Int32, SetValidValue performs no check and returns the value as given.
                Me._UserId = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("UserId")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Defaults to 0, so a new instance already equals a requested key of 0.
    ''' </summary>
    Private _UserId As Global.System.Int32

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property NIF() As Global.System.String
        Get
            Return Me._NIF
        End Get
        Set(ByVal value As Global.System.String)
            ' Unlike UserId, the non-key setters have no equality guard. Assigning the current
            ' value still raises both notifications.
            Me.ReportPropertyChanging("NIF")
            ' False marks the column as non-nullable. An empty string is stored, but Nothing
            ' throws ConstraintException. Because ReportPropertyChanging has already run, _NIF
            ' keeps its old value and listeners see a changing notification with no matching
            ' changed one.
            Me._NIF = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, False)
            Me.ReportPropertyChanged("NIF")
        End Set
    End Property
    Private _NIF As Global.System.String

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property Nombre() As Global.System.String
        Get
            Return Me._Nombre
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("Nombre")
            ' Same non-nullable rule as NIF: "" passes, Nothing throws after the changing
            ' notification. Apellido1, Apellido2, Telf, Direccion and Email below behave the same
            ' way.
            Me._Nombre = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, False)
            Me.ReportPropertyChanged("Nombre")
        End Set
    End Property
    Private _Nombre As Global.System.String

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property Apellido1() As Global.System.String
        Get
            Return Me._Apellido1
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("Apellido1")
            Me._Apellido1 = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, False)
            Me.ReportPropertyChanged("Apellido1")
        End Set
    End Property
    Private _Apellido1 As Global.System.String

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property Apellido2() As Global.System.String
        Get
            Return Me._Apellido2
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("Apellido2")
            Me._Apellido2 = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, False)
            Me.ReportPropertyChanged("Apellido2")
        End Set
    End Property
    Private _Apellido2 As Global.System.String

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property Telf() As Global.System.String
        Get
            Return Me._Telf
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("Telf")
            Me._Telf = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, False)
            Me.ReportPropertyChanged("Telf")
        End Set
    End Property
    Private _Telf As Global.System.String

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property Direccion() As Global.System.String
        Get
            Return Me._Direccion
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("Direccion")
            Me._Direccion = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, False)
            Me.ReportPropertyChanged("Direccion")
        End Set
    End Property
    Private _Direccion As Global.System.String

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property Poblacion() As Global.System.String
        Get
            Return Me._Poblacion
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("Poblacion")
            ' True allows Nothing, so Poblacion can be cleared without an exception. It is the
            ' first of the three nullable scalars CreateUsuarios leaves unset.
            Me._Poblacion = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, True)
            Me.ReportPropertyChanged("Poblacion")
        End Set
    End Property
    Private _Poblacion As Global.System.String

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property Email() As Global.System.String
        Get
            Return Me._Email
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("Email")
            ' Email is non-nullable like NIF, so clearing it requires an empty string rather than
            ' Nothing.
            Me._Email = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, False)
            Me.ReportPropertyChanged("Email")
        End Set
    End Property
    Private _Email As Global.System.String

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property Password() As Global.System.String
        Get
            Return Me._Password
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("Password")
            ' Nullable like Poblacion: Nothing is stored as is, with no constraint check, and a
            ' new user from CreateUsuarios holds Nothing here.
            Me._Password = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, True)
            Me.ReportPropertyChanged("Password")
        End Set
    End Property
    Private _Password As Global.System.String

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property RolId() As Global.System.Int32
        Get
            Return Me._RolId
        End Get
        Set(ByVal value As Global.System.Int32)
            Me.ReportPropertyChanging("RolId")
            ' RolId is a scalar separate from the Rol navigation property below; this setter
            ' writes only the integer field and does not touch the relationship.
            Me._RolId = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("RolId")
        End Set
    End Property
    Private _RolId As Global.System.Int32

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property FechaNacimiento() As Global.System.DateTime
        Get
            Return Me._FechaNacimiento
        End Get
        Set(ByVal value As Global.System.DateTime)
            Me.ReportPropertyChanging("FechaNacimiento")
            ' DateTime is a value type, so SetValidValue accepts any value, including
            ' DateTime.MinValue when FechaNacimiento was never assigned.
            Me._FechaNacimiento = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("FechaNacimiento")
        End Set
    End Property
    Private _FechaNacimiento As Global.System.DateTime

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property FechaAlta() As Global.System.DateTime
        Get
            Return Me._FechaAlta
        End Get
        Set(ByVal value As Global.System.DateTime)
            Me.ReportPropertyChanging("FechaAlta")
            Me._FechaAlta = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("FechaAlta")
        End Set
    End Property
    Private _FechaAlta As Global.System.DateTime

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property FechaBaja() As Global.System.Nullable(Of Global.System.DateTime)
        Get
            Return Me._FechaBaja
        End Get
        Set(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
            Me.ReportPropertyChanging("FechaBaja")
            ' The Nullable(Of DateTime) overload accepts an empty value, so clearing FechaBaja
            ' stores Nothing instead of throwing. It is the only date here that can be absent.
            Me._FechaBaja = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("FechaBaja")
        End Set
    End Property
    Private _FechaBaja As Global.System.Nullable(Of Global.System.DateTime)

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property Estado() As Global.System.Int32
        Get
            Return Me._Estado
        End Get
        Set(ByVal value As Global.System.Int32)
            Me.ReportPropertyChanging("Estado")
            ' Any Int32 is accepted; no range check is made here.
            Me._Estado = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("Estado")
        End Set
    End Property
    Private _Estado As Global.System.Int32

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property IdIdioma() As Global.System.Int32
        Get
            Return Me._IdIdioma
        End Get
        Set(ByVal value As Global.System.Int32)
            Me.ReportPropertyChanging("IdIdioma")
            ' As with Estado, any Int32 is stored without checking.
            Me._IdIdioma = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("IdIdioma")
        End Set
    End Property
    Private _IdIdioma As Global.System.Int32

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Usuarios_Rol", "Rol")> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
    <Global.System.Xml.Serialization.SoapIgnoreAttribute()> _
    Public Property Rol() As Rol
        Get
            ' Reads the single related Rol through relationship EsperantoModel.FK_Usuarios_Rol
            ' with target role Rol. Value is Nothing when no Rol is attached or loaded. Both
            ' strings must match the model's association, or the lookup fails at run time.
            Return CType(Me, Global.System.Data.Objects.DataClasses.IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Rol)("EsperantoModel.FK_Usuarios_Rol", "Rol").Value
        End Get
        Set(ByVal value As Rol)
            ' Assigning a Rol links it in the relationship manager, and assigning Nothing unlinks
            ' it. The _RolId field is not written by this setter.
            CType(Me, Global.System.Data.Objects.DataClasses.IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Rol)("EsperantoModel.FK_Usuarios_Rol", "Rol").Value = value
        End Set
    End Property

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    <Global.System.ComponentModel.BrowsableAttribute(False)> _
    Public Property RolReference() As Global.System.Data.Objects.DataClasses.EntityReference(Of Rol)
        Get
            ' Returns the same EntityReference that Rol wraps, so callers can use Load or IsLoaded
            ' on it before reading Rol.
            Return CType(Me, Global.System.Data.Objects.DataClasses.IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Rol)("EsperantoModel.FK_Usuarios_Rol", "Rol")
        End Get
        Set(ByVal value As Global.System.Data.Objects.DataClasses.EntityReference(Of Rol))
            ' A Nothing value is ignored and the current reference stays in place. Any other value
            ' is attached with InitializeRelatedReference, which is how a
            ' data-contract-deserialized reference is reconnected to this entity.
            If (Not (value) Is Nothing) Then
                ' The relationship and role names repeat those used in Rol and must stay identical
                ' to them.
                CType(Me, Global.System.Data.Objects.DataClasses.IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of Rol)("EsperantoModel.FK_Usuarios_Rol", "Rol", value)
            End If
        End Set
    End Property

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Reservas_Usuarios", "Reservas")> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
    <Global.System.Xml.Serialization.SoapIgnoreAttribute()> _
    Public Property Reservas() As Global.System.Data.Objects.DataClasses.EntityCollection(Of Reservas)
        Get
            ' Returns the live EntityCollection linked through FK_Reservas_Usuarios, so adding or
            ' removing items changes the relationship itself. XmlIgnore and SoapIgnore keep XML
            ' and SOAP serializers off this graph. DataMember, together with IsReference:=true on
            ' the class, lets data-contract serialization include it with back-references
            ' preserved instead of looping.
            Return CType(Me, Global.System.Data.Objects.DataClasses.IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Reservas)("EsperantoModel.FK_Reservas_Usuarios", "Reservas")
        End Get
        Set(ByVal value As Global.System.Data.Objects.DataClasses.EntityCollection(Of Reservas))
            ' Same null rule as RolReference: a Nothing collection is skipped, and any other
            ' collection is attached with InitializeRelatedCollection.
            If (Not (value) Is Nothing) Then
                CType(Me, Global.System.Data.Objects.DataClasses.IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Reservas)("EsperantoModel.FK_Reservas_Usuarios", "Reservas", value)
            End If
        End Set
    End Property

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmRelationshipNavigationPropertyAttribute("EsperantoModel", "FK_Prestamos_Usuarios", "Prestamos")> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
    <Global.System.Xml.Serialization.SoapIgnoreAttribute()> _
    Public Property Prestamos() As Global.System.Data.Objects.DataClasses.EntityCollection(Of Prestamos)
        Get
            ' Works like Reservas, but over FK_Prestamos_Usuarios with role Prestamos; those
            ' strings must stay in step with the model.
            Return CType(Me, Global.System.Data.Objects.DataClasses.IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Prestamos)("EsperantoModel.FK_Prestamos_Usuarios", "Prestamos")
        End Get
        Set(ByVal value As Global.System.Data.Objects.DataClasses.EntityCollection(Of Prestamos))
            If (Not (value) Is Nothing) Then
                ' A non-null collection replaces the relationship manager's collection for this
                ' role; a Nothing collection leaves the existing one untouched.
                CType(Me, Global.System.Data.Objects.DataClasses.IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Prestamos)("EsperantoModel.FK_Prestamos_Usuarios", "Prestamos", value)
            End If
        End Set
    End Property

End Class
