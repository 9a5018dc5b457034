' Stand-in (see MariaDbProviderFactory): the provider services. Only the two command trees that
' the application produces are turned into SQL: a function import becomes a CALL of its stored
' procedure, and the query of EntityReference.Load() becomes a SELECT of one row by its key.
Imports System.Data.Common
Imports System.Data.Common.CommandTrees
Imports System.Data.Metadata.Edm
Imports MySqlConnector

Public NotInheritable Class MariaDbProviderServices
    Inherits DbProviderServices

    Friend Shared ReadOnly Instance As New MariaDbProviderServices

    Protected Overrides Function GetDbProviderManifestToken(connection As DbConnection) As String
        Return "10"
    End Function

    Protected Overrides Function GetDbProviderManifest(manifestToken As String) As DbProviderManifest
        Return New MariaDbProviderManifest
    End Function

    Protected Overrides Function CreateDbCommandDefinition(providerManifest As DbProviderManifest, commandTree As DbCommandTree) As DbCommandDefinition
        Dim command As New MySqlCommand
        Dim functionTree As DbFunctionCommandTree = TryCast(commandTree, DbFunctionCommandTree)

        If functionTree IsNot Nothing Then
            ' Entity Framework sets the values by parameter name; CALL takes them in the SSDL order.
            Dim names As IEnumerable(Of String) = functionTree.EdmFunction.Parameters.Select(Function(p) p.Name)
            command.CommandText = String.Format("CALL `{0}`({1})", functionTree.EdmFunction.Name, String.Join(", ", names.Select(Function(n) "@" & n)))
        Else
            command.CommandText = SelectByKey(DirectCast(commandTree, DbQueryCommandTree).Query)
        End If

        For Each parameter As KeyValuePair(Of String, TypeUsage) In commandTree.Parameters
            command.Parameters.Add(New MySqlParameter With {.ParameterName = parameter.Key})
        Next

        Return CreateCommandDefinition(command)
    End Function

    ' Project(Filter(Scan, Equals(Property, Parameter)), NewInstance(Property, ...)): the one query
    ' shape that EntityReference.Load() and lazy loading produce.
    Private Shared Function SelectByKey(query As DbExpression) As String
        Dim project As DbProjectExpression = DirectCast(query, DbProjectExpression)
        Dim filter As DbFilterExpression = DirectCast(project.Input.Expression, DbFilterExpression)
        Dim scan As DbScanExpression = DirectCast(filter.Input.Expression, DbScanExpression)
        Dim comparison As DbComparisonExpression = DirectCast(filter.Predicate, DbComparisonExpression)
        Dim key As DbPropertyExpression = DirectCast(comparison.Left, DbPropertyExpression)
        Dim value As DbParameterReferenceExpression = DirectCast(comparison.Right, DbParameterReferenceExpression)
        Dim row As DbNewInstanceExpression = DirectCast(project.Projection, DbNewInstanceExpression)
        Dim names As ReadOnlyMetadataCollection(Of EdmProperty) = DirectCast(row.ResultType.EdmType, RowType).Properties

        Dim columns As IEnumerable(Of String) = row.Arguments.Select(
            Function(argument, i) String.Format("`{0}`.`{1}` AS `{2}`", project.Input.VariableName, DirectCast(argument, DbPropertyExpression).Property.Name, names(i).Name))

        Return String.Format("SELECT {0} FROM (SELECT * FROM `{1}` AS `{2}` WHERE (`{2}`.`{3}` = @{4})) AS `{5}`",
                             String.Join(", ", columns), scan.Target.Name, filter.Input.VariableName, key.Property.Name,
                             value.ParameterName, project.Input.VariableName)
    End Function

End Class
