' Stand-in for DotSpatial.Data: feature sets of points or lines with an attribute DataTable, read
' from and saved to ESRI shapefiles (.shp, .shx, .dbf, and .prj for a known EPSG code) through
' NetTopologySuite.IO.Esri.Shapefile. dBase field names hold at most 10 characters: longer column
' names are cut to 10 on save, and a filter naming a longer column that does not exist uses its
' first 10 characters.
Imports System.Data
Imports System.IO
Imports System.Text.RegularExpressions
Imports DotSpatial.Projections
Imports DotSpatial.Topology
Imports Esri = NetTopologySuite.IO.Esri
Imports Nts = NetTopologySuite.Geometries

Namespace Global.DotSpatial.Data

    Public Interface IFeature
        ReadOnly Property Coordinates As IList(Of Coordinate)
        Property DataRow As DataRow
    End Interface

    Public Class Feature
        Implements IFeature

        Private ReadOnly geometry As Geometry

        Public Sub New()
        End Sub

        Public Sub New(geometry As Geometry)
            Me.geometry = geometry
        End Sub

        Public ReadOnly Property Coordinates As IList(Of Coordinate) Implements IFeature.Coordinates
            Get
                If geometry Is Nothing Then Return New List(Of Coordinate)
                Return geometry.Coordinates
            End Get
        End Property

        Public Property DataRow As DataRow Implements IFeature.DataRow
    End Class

    ''' <summary>The features of a set; adding one gives it a new row of the set's DataTable.</summary>
    Public Class FeatureList
        Inherits ObjectModel.Collection(Of IFeature)

        Private ReadOnly table As DataTable

        Friend Sub New(table As DataTable)
            Me.table = table
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As IFeature)
            item.DataRow = table.NewRow()
            table.Rows.Add(item.DataRow)
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class FeatureSet
        Implements IDisposable

        Private Const MaxNameLength As Integer = 10
        Private Const MaxTextLength As Integer = 254

        Public ReadOnly Property FeatureType As FeatureType
        Public ReadOnly Property DataTable As New DataTable
        Public ReadOnly Property Features As FeatureList
        Public Property Projection As ProjectionInfo

        Public Sub New(featureType As FeatureType)
            Me.FeatureType = featureType
            Features = New FeatureList(DataTable)
        End Sub

        Public Shared Function Open(fileName As String) As FeatureSet
            Return Shapefile.OpenFile(fileName)
        End Function

        Public Function GetColumns() As DataColumn()
            Return DataTable.Columns.Cast(Of DataColumn)().ToArray()
        End Function

        ''' <summary>Releases the attribute table that holds the features' rows.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            DataTable.Dispose()
        End Sub

        ''' <summary>Attributes are read together with the shapes, so there is nothing left to fill.</summary>
        Public Sub FillAttributes()
        End Sub

        ''' <summary>The features whose rows match a DataTable.Select filter, in file order.</summary>
        Public Function SelectByAttribute(filterExpression As String) As List(Of IFeature)
            filterExpression = Regex.Replace(filterExpression, "\[([^\]]{11,})\]",
                Function(m) If(DataTable.Columns.Contains(m.Groups(1).Value), m.Value, "[" & m.Groups(1).Value.Substring(0, MaxNameLength) & "]"))
            Dim rows As New HashSet(Of DataRow)(DataTable.Select(filterExpression))
            Return Features.Where(Function(f) rows.Contains(f.DataRow)).ToList()
        End Function

        Public Sub SaveAs(fileName As String, overwrite As Boolean)
            If Not overwrite AndAlso File.Exists(fileName) Then Throw New IOException("File exists: " & fileName)
            Dim fields As New List(Of Esri.Dbf.Fields.DbfField)
            For Each column As DataColumn In DataTable.Columns
                Dim name As String = If(column.ColumnName.Length > MaxNameLength, column.ColumnName.Substring(0, MaxNameLength), column.ColumnName)
                If column.DataType Is GetType(String) Then
                    Dim length As Integer = 1
                    For Each row As DataRow In DataTable.Rows
                        If Not row.IsNull(column) Then length = Math.Max(length, Text.Encoding.UTF8.GetByteCount(CStr(row(column))))
                    Next
                    fields.Add(New Esri.Dbf.Fields.DbfCharacterField(name, Math.Min(length, MaxTextLength)))
                Else
                    fields.Add(Esri.Dbf.Fields.DbfField.Create(name, column.DataType))
                End If
            Next

            ' Any feature type other than Point is written as a polyline shapefile.
            Dim shapeType As Esri.ShapeType = If(FeatureType = FeatureType.Point, Esri.ShapeType.Point, Esri.ShapeType.PolyLine)
            Dim options As New Esri.Shapefiles.Writers.ShapefileWriterOptions(shapeType, fields.ToArray())
            options.Projection = Projection?.Wkt
            File.Delete(Path.ChangeExtension(fileName, ".prj"))
            Using writer As Esri.Shapefiles.Writers.ShapefileWriter = Esri.Shapefile.OpenWrite(fileName, options)
                For Each feature As IFeature In Features
                    Dim coordinates As Nts.Coordinate() = feature.Coordinates.Select(Function(c) New Nts.Coordinate(c.X, c.Y)).ToArray()
                    If FeatureType = FeatureType.Point Then
                        writer.Geometry = New Nts.Point(coordinates(0))
                    Else
                        writer.Geometry = New Nts.LineString(coordinates)
                    End If
                    For i As Integer = 0 To fields.Count - 1
                        Dim value As Object = feature.DataRow(i)
                        If value Is DBNull.Value Then
                            value = Nothing
                        ElseIf TypeOf value Is String AndAlso CStr(value).Length > MaxTextLength Then
                            value = CStr(value).Substring(0, MaxTextLength)
                        End If
                        writer.Fields(i).Value = value
                    Next
                    writer.Write()
                Next
            End Using
        End Sub
    End Class

    Public Class Shapefile
        Inherits FeatureSet

        Private Sub New(featureType As FeatureType)
            MyBase.New(featureType)
        End Sub

        ''' <summary>
        ''' Reads the shapes and attributes of a point or line shapefile. dBase types become Character:
        ''' String (blank is DBNull), Numeric/Float: Integer, Long or Double, Logical: Boolean, Date: DateTime.
        ''' </summary>
        Public Shared Function OpenFile(fileName As String) As Shapefile
            Using reader As Esri.Shapefiles.Readers.ShapefileReader = Esri.Shapefile.OpenRead(fileName)
                Dim featureType As FeatureType
                Select Case reader.ShapeType
                    Case Esri.ShapeType.Point, Esri.ShapeType.PointM, Esri.ShapeType.PointZM
                        featureType = FeatureType.Point
                    Case Esri.ShapeType.PolyLine, Esri.ShapeType.PolyLineM, Esri.ShapeType.PolyLineZM
                        featureType = FeatureType.Line
                    Case Else
                        ' Only point and polyline shapefiles open here; any other shape type,
                        ' polygons included, throws, whereas DotSpatial also opens polygon
                        ' shapefiles.
                        Throw New NotSupportedException("Shape type " & reader.ShapeType.ToString() & " in " & fileName)
                End Select
                Dim result As New Shapefile(featureType)

                For Each field As Esri.Dbf.Fields.DbfField In reader.Fields
                    Dim type As Type = GetType(String)
                    Select Case field.FieldType
                        Case Esri.Dbf.DbfType.Numeric, Esri.Dbf.DbfType.Float
                            type = If(field.NumericScale > 0, GetType(Double), If(field.Length < 10, GetType(Integer), GetType(Long)))
                        Case Esri.Dbf.DbfType.Logical
                            type = GetType(Boolean)
                        Case Esri.Dbf.DbfType.Date
                            type = GetType(DateTime)
                    End Select
                    result.DataTable.Columns.Add(field.Name, type)
                Next

                While reader.Read()
                    ' Every shape is held as a LineString of its X and Y values, even in a point
                    ' shapefile, and Z and M values are dropped; DotSpatial instead keeps point
                    ' features as Point geometries.
                    Dim feature As New Feature(New LineString(reader.Geometry.Coordinates.Select(Function(c) New Coordinate(c.X, c.Y))))
                    result.Features.Add(feature)
                    For i As Integer = 0 To reader.Fields.Count - 1
                        Dim value As Object = reader.Fields(i).Value
                        If value Is Nothing OrElse (TypeOf value Is String AndAlso String.IsNullOrWhiteSpace(CStr(value))) Then
                            feature.DataRow(i) = DBNull.Value
                        Else
                            feature.DataRow(i) = Convert.ChangeType(value, result.DataTable.Columns(i).DataType, Globalization.CultureInfo.InvariantCulture)
                        End If
                    Next
                End While
                Return result
            End Using
        End Function
    End Class

End Namespace
