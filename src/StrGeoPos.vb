' The latitude and longitude text pair returned by GetWorldGeoPos.
Partial Public Class MD

    Public Structure StrGeoPos
        Public Lat As String
        Public Lon As String
    End Structure

End Class
