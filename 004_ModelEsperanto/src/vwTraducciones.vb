''' <summary>
''' Holds one translation entry for a label in a language as an Entity Framework EntityObject keyed
''' by the combination of IdIdioma, Etiqueta and IdEtiqueta. CreatevwTraducciones sets the three key
''' members through their setters and leaves Traduccion, the only nullable column, as Nothing. The
''' key setters report and store a value only when it differs from the current one, while the
''' Traduccion setter always reports.
''' </summary>
<System.Runtime.Serialization.DataContractAttribute(IsReference:=true)>
<Serializable()>
<Global.System.Data.Objects.DataClasses.EdmEntityTypeAttribute(NamespaceName:="EsperantoModel", Name:="vwTraducciones")>
Public Class vwTraducciones
    Inherits Global.System.Data.Objects.DataClasses.EntityObject

    '''<summary>
    '''Crear nuevo objeto vwTraducciones.
    '''</summary>
    '''<param name="idIdioma">Valor inicial de la propiedad IdIdioma.</param>
    '''<param name="etiqueta">Valor inicial de la propiedad Etiqueta.</param>
    '''<param name="idEtiqueta">Valor inicial de la propiedad IdEtiqueta.</param>
    Public Shared Function CreatevwTraducciones(ByVal idIdioma As Global.System.Int32, ByVal etiqueta As Global.System.String, ByVal idEtiqueta As Global.System.Int32) As vwTraducciones
        ' Key fields start at 0 and Nothing. For example, CreatevwTraducciones(1, "", 5) changes
        ' IdIdioma and IdEtiqueta but leaves Etiqueta as Nothing, for the reason given at the
        ' Etiqueta setter.
        Dim nuevaTraduccion As New vwTraducciones()
        nuevaTraduccion.IdIdioma = idIdioma
        nuevaTraduccion.Etiqueta = etiqueta
        nuevaTraduccion.IdEtiqueta = idEtiqueta
        Return nuevaTraduccion
    End Function

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property IdIdioma() As Global.System.Int32
        Get
            Return Me._IdIdioma
        End Get
        Set(ByVal value As Global.System.Int32)
            ' An equal value, including 0 on a new instance, skips both notifications and
            ' SetValidValue.
            If (Me._IdIdioma <> value) Then
                Me.ReportPropertyChanging("IdIdioma")
                Me._IdIdioma = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("IdIdioma")
            End If
        End Set
    End Property
    Private _IdIdioma As Global.System.Int32

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property Etiqueta() As Global.System.String
        Get
            Return Me._Etiqueta
        End Get
        Set(ByVal value As Global.System.String)
            ' VB's string <> treats Nothing and "" as equal. Assigning "" to an unset Etiqueta, or
            ' Nothing to one holding "", skips the whole block: no notification, no
            ' ConstraintException, and the field keeps its old form.
            If (Me._Etiqueta <> value) Then
                Me.ReportPropertyChanging("Etiqueta")
                ' This line is reached only for a real change. A Nothing value gets here only when
                ' the current value is non-empty, and then the non-nullable check throws
                ' ConstraintException after the changing notification.
                Me._Etiqueta = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, False)
                Me.ReportPropertyChanged("Etiqueta")
            End If
        End Set
    End Property
    Private _Etiqueta As Global.System.String

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property IdEtiqueta() As Global.System.Int32
        Get
            Return Me._IdEtiqueta
        End Get
        Set(ByVal value As Global.System.Int32)
            If (Me._IdEtiqueta <> value) Then
                Me.ReportPropertyChanging("IdEtiqueta")
                Me._IdEtiqueta = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("IdEtiqueta")
            End If
        End Set
    End Property
    Private _IdEtiqueta As Global.System.Int32

    '''<summary>
    '''No he documentado esta propiedad.
    '''</summary>
    <Global.System.Data.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <Global.System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property Traduccion() As Global.System.String
        Get
            Return Me._Traduccion
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("Traduccion")
            ' Traduccion is not part of the key, so there is no equality guard. Because it is
            ' nullable, Nothing is stored as is.
            Me._Traduccion = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, True)
            Me.ReportPropertyChanged("Traduccion")
        End Set
    End Property
    Private _Traduccion As Global.System.String

End Class
