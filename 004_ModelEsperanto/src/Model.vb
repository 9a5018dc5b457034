' Extends the partial classes Prestamos and Reservas with pairs of nullable dates suffixed Ini and
' Fin, each starting as Nothing, plus one Integer.
Partial Public Class Prestamos
    Public Property FechaPrestamoIni As Nullable(Of Date) = Nothing
    Public Property FechaPrestamoFin As Nullable(Of Date) = Nothing
    Public Property FechaRetornoIni As Nullable(Of Date) = Nothing
    Public Property FechaRetornoFin As Nullable(Of Date) = Nothing
    ''' <summary>
    ''' Unlike the dates, this cannot hold Nothing and starts at 0.
    ''' </summary>
    Public Property FueraPlazo As Integer
End Class

Partial Public Class Reservas
    Public Property FechaReservaIni As Nullable(Of Date) = Nothing
    Public Property FechaReservaFin As Nullable(Of Date) = Nothing
    Public Property FechaCancelacionIni As Nullable(Of Date) = Nothing
    Public Property FechaCancelacionFin As Nullable(Of Date) = Nothing
End Class
