''' <summary>
''' Shared values of the model. ValorNuloINT is the "no value" integer that the searches ignore.
''' </summary>
Public NotInheritable Class Generales

    Public Const ValorNuloINT As Integer = -1

End Class
