Imports System.Collections

Namespace ZalveNo
    ''' <summary>
    ''' A ListView that paints through a double buffer, so the often refreshed domain and thread
    ''' lists do not flicker.
    ''' </summary>
    Public Class ListViewDoubleBuffered
        Inherits ListView

        Public Sub New()
            Me.DoubleBuffered = True
        End Sub
    End Class

    ''' <summary>
    ''' Sorts ListView rows on one column in the given order. Cells that both read as numbers, or
    ''' both as dates, compare by value; anything else compares as text.
    ''' </summary>
    Public Class ListViewItemComparer
        Implements IComparer

        Private col As Integer
        Private order As SortOrder

        Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
            col = column
            Me.order = order
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim a As String = CellText(TryCast(x, ListViewItem))
            Dim b As String = CellText(TryCast(y, ListViewItem))
            Dim returnVal As Integer
            Dim da As Double, db As Double
            Dim ta As Date, tb As Date
            If Double.TryParse(a, da) AndAlso Double.TryParse(b, db) Then
                returnVal = da.CompareTo(db)
            ElseIf Date.TryParse(a, ta) AndAlso Date.TryParse(b, tb) Then
                returnVal = Date.Compare(ta, tb)
            Else
                returnVal = String.Compare(a, b)
            End If
            If order = SortOrder.Descending Then returnVal = -returnVal
            Return returnVal
        End Function

        Private Function CellText(ByVal item As ListViewItem) As String
            If item Is Nothing OrElse col < 0 OrElse col >= item.SubItems.Count Then Return ""
            Return item.SubItems(col).Text
        End Function
    End Class
End Namespace
