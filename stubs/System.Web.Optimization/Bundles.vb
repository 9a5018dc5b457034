' Stand-in for System.Web.Optimization (no registry serves it). It holds only what BundleConfig
' calls: BundleTable.Bundles, BundleCollection.Add, ScriptBundle and StyleBundle with Include.
' Each bundle keeps its virtual path and the file paths it is given; nothing is bundled or minified.

Public Class Bundle

    Public ReadOnly Property Path As String

    Public ReadOnly Property Files As New List(Of String)

    Public Sub New(virtualPath As String)
        Path = virtualPath
    End Sub

    Public Function Include(ParamArray virtualPaths As String()) As Bundle
        Files.AddRange(virtualPaths)
        Return Me
    End Function

End Class

Public Class ScriptBundle
    Inherits Bundle

    Public Sub New(virtualPath As String)
        MyBase.New(virtualPath)
    End Sub

End Class

Public Class StyleBundle
    Inherits Bundle

    Public Sub New(virtualPath As String)
        MyBase.New(virtualPath)
    End Sub

End Class

Public Class BundleCollection
    Inherits List(Of Bundle)
End Class

Public NotInheritable Class BundleTable

    Public Shared ReadOnly Property Bundles As New BundleCollection

End Class
