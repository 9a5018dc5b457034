Imports System.Collections.Concurrent

''' <summary>
''' Translated labels, read once per language through TraduccionesManager and kept for the life of
''' the application. A list that could not be read is not kept, so the next call tries again.
''' </summary>
Public Class CacheHelper

    Private Shared ReadOnly Traducciones As New ConcurrentDictionary(Of Integer, Dictionary(Of String, String))

    ''' <summary>
    ''' The label's translation in that language, or the label itself when it has none or the
    ''' translations could not be read.
    ''' </summary>
    Public Shared Function Traduccio(ByVal IdIdioma As Integer, ByVal etiqueta As String) As String
        Dim Etiquetas As Dictionary(Of String, String) = Nothing

        If Not Traducciones.TryGetValue(IdIdioma, Etiquetas) Then
            Dim list As List(Of Model.Esperanto.vwTraducciones) = Business.Esperanto.TraduccionesManager.Instance.GetAllTraducciones(IdIdioma)
            If list Is Nothing Then Return etiqueta

            Etiquetas = New Dictionary(Of String, String)
            For Each item As Model.Esperanto.vwTraducciones In list
                If item.Traduccion IsNot Nothing Then Etiquetas(item.Etiqueta) = item.Traduccion
            Next
            Traducciones(IdIdioma) = Etiquetas
        End If

        Dim Traduccion As String = Nothing
        If Etiquetas.TryGetValue(etiqueta, Traduccion) Then Return Traduccion
        Return etiqueta
    End Function

End Class
