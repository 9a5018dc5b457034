' Stand-in (see MariaDbProviderFactory): the store types of ProviderManifest.xml and their EDM types.
Imports System.Data.Common
Imports System.Data.Metadata.Edm
Imports System.Xml

Friend NotInheritable Class MariaDbProviderManifest
    Inherits DbXmlEnabledProviderManifest

    Public Sub New()
        MyBase.New(XmlReader.Create(GetType(MariaDbProviderManifest).Assembly.GetManifestResourceStream("MariaDb.Entity.ProviderManifest.xml")))
    End Sub

    Public Overrides Function GetEdmType(storeType As TypeUsage) As TypeUsage
        Return Usage(StoreTypeNameToEdmPrimitiveType(storeType.EdmType.Name))
    End Function

    Public Overrides Function GetStoreType(edmType As TypeUsage) As TypeUsage
        Dim name As String
        Select Case DirectCast(edmType.EdmType, PrimitiveType).PrimitiveTypeKind
            Case PrimitiveTypeKind.Int32 : name = "int"
            Case PrimitiveTypeKind.Boolean : name = "bit"
            Case PrimitiveTypeKind.DateTime : name = "datetime"
            Case PrimitiveTypeKind.String : name = "varchar"
            ' Only four EDM kinds get a store type in this stub. Any other kind, such as Decimal
            ' or Guid, throws here, whereas a full provider manifest maps them.
            Case Else : Throw New NotSupportedException(edmType.EdmType.Name)
        End Select
        Return Usage(StoreTypeNameToStorePrimitiveType(name))
    End Function

    Private Shared Function Usage(type As PrimitiveType) As TypeUsage
        Select Case type.PrimitiveTypeKind
            Case PrimitiveTypeKind.String : Return TypeUsage.CreateStringTypeUsage(type, True, False)
            Case PrimitiveTypeKind.DateTime : Return TypeUsage.CreateDateTimeTypeUsage(type, Nothing)
            Case Else : Return TypeUsage.CreateDefaultTypeUsage(type)
        End Select
    End Function

    Protected Overrides Function GetDbInformation(informationType As String) As XmlReader
        ' This stub returns no reader for any information type. A full provider returns its store
        ' schema definition and mapping documents.
        Return Nothing
    End Function

End Class
