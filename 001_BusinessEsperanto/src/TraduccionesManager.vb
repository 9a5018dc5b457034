Imports Model.Esperanto

Public NotInheritable Class TraduccionesManager

    ''' <summary>
    ''' Lazy builds the single instance on the first access to Instance, and its default mode lets
    ''' only one thread run the factory.
    ''' </summary>
    Private Shared ReadOnly lazy As New Lazy(Of TraduccionesManager)(Function() New TraduccionesManager)

    Public Shared ReadOnly Property Instance() As TraduccionesManager
        Get
            Return lazy.Value
        End Get
    End Property

    Private Sub New()
    End Sub

    Public Function GetAllTraducciones(ByVal IdIdioma As Integer) As List(Of vwTraducciones)

        Dim Traducciones As List(Of vwTraducciones) = Nothing

        Dim cont As New EsperantoEntities
        Try

            ' Any exception here is caught and dropped, so the method returns Nothing instead of
            ' throwing. Callers must check for Nothing.
            Traducciones = cont.spd_PI_Get_Traducciones(System.String.Empty, IdIdioma).ToList

        Catch ex As Exception
        Finally
            If cont IsNot Nothing Then cont.Dispose()
        End Try

        Return Traducciones

    End Function

End Class
