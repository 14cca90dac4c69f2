' Stand-in for DotSpatial.Topology: the geometry types the program builds (a point or a line of
' coordinates), each keeping its coordinates for DotSpatial.Data to write.
Namespace Global.DotSpatial.Topology

    Public Enum FeatureType
        Point
        Line
    End Enum

    Public Class Coordinate
        Public X As Double
        Public Y As Double

        Public Sub New(x As Double, y As Double)
            Me.X = x
            Me.Y = y
        End Sub
    End Class

    Public MustInherit Class Geometry
        Public ReadOnly Property Coordinates As IList(Of Coordinate) = New List(Of Coordinate)
    End Class

    Public Class LineString
        Inherits Geometry

        Public Sub New(coordinates As IEnumerable(Of Coordinate))
            For Each c As Coordinate In coordinates
                Me.Coordinates.Add(c)
            Next
        End Sub
    End Class

    Public Class Point
        Inherits Geometry

        Public Sub New(x As Double, y As Double)
            Coordinates.Add(New Coordinate(x, y))
        End Sub
    End Class

End Namespace
