''' <summary>
''' Pairs a read-only seed with a map of unsigned keys to unsigned values.
''' </summary>
Public Class ProfileIndex
    Private ReadOnly seed As UInteger
    Private ReadOnly entries As Dictionary(Of UInteger, UInteger)
End Class
