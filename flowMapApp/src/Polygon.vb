''' <summary>
''' One background map polygon. Vertex i, from 1 to Length - 1, is at (Item(i), Y(i)); index 0 is
''' not used.
''' </summary>
Public Class Polygon
    Private xs As New List(Of Double)(New Double() {0})
    Private ys As New List(Of Double)(New Double() {0})

    Public ReadOnly Property Length() As Integer
        Get
            Return xs.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal i As Integer) As Double
        Get
            Return xs(i)
        End Get
    End Property

    Public ReadOnly Property Y(ByVal i As Integer) As Double
        Get
            Return ys(i)
        End Get
    End Property

    Public Sub Add(ByVal x As Double, ByVal y As Double)
        xs.Add(x)
        ys.Add(y)
    End Sub
End Class
