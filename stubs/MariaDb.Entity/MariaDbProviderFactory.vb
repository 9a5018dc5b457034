' Stand-in: a small Entity Framework 4 provider for MariaDB, since no registry serves one. The
' connections, commands and parameters are MySqlConnector's; MariaDbProviderServices gives
' Entity Framework the store manifest and the SQL of its command trees.
Imports System.Data.Common
Imports System.Reflection
Imports MySqlConnector

Public NotInheritable Class MariaDbProviderFactory
    Inherits DbProviderFactory
    Implements IServiceProvider

    ' DbProviderFactories reads this field.
    Public Shared ReadOnly Instance As New MariaDbProviderFactory

    Shared Sub New()
        ' Mono builds System.Data.Entity without its schema resources (System.Data.Resources.*.xsd).
        ' The EntityFramework 6 assembly holds the same resources under the same names.
        AddHandler AppDomain.CurrentDomain.ResourceResolve, AddressOf ResolveSchemaResource
    End Sub

    Private Shared Function ResolveSchemaResource(sender As Object, e As ResolveEventArgs) As Assembly
        If e.Name.StartsWith("System.Data.Resources.") Then
            Return Assembly.Load("EntityFramework, Version=6.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089")
        End If
        Return Nothing
    End Function

    Public Overrides Function CreateConnection() As DbConnection
        Return New MySqlConnection
    End Function

    Public Overrides Function CreateCommand() As DbCommand
        Return New MySqlCommand
    End Function

    Public Overrides Function CreateParameter() As DbParameter
        Return New MySqlParameter
    End Function

    Public Function GetService(serviceType As Type) As Object Implements IServiceProvider.GetService
        If serviceType Is GetType(DbProviderServices) Then Return MariaDbProviderServices.Instance
        Return Nothing
    End Function

End Class
