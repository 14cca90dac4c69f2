' Stand-in for DotSpatial.Projections: a projection known by its EPSG code, carrying the ESRI WKT text
' a .prj file holds. Only a few Australian and world codes are known; for any other code the WKT is
' Nothing and no .prj is written. Nothing is reprojected.
Namespace Global.DotSpatial.Projections

    Public Class ProjectionInfo
        Friend ReadOnly Wkt As String

        Private Sub New(wkt As String)
            Me.Wkt = wkt
        End Sub

        Public Shared Function FromEpsgCode(code As Integer) As ProjectionInfo
            Const gda94 As String = "GEOGCS[""GCS_GDA_1994"",DATUM[""D_GDA_1994"","
            Const gda2020 As String = "GEOGCS[""GCS_GDA2020"",DATUM[""D_GDA2020"","
            Const grs80 As String = "SPHEROID[""GRS_1980"",6378137.0,298.257222101]],"
            Const degree As String = "PRIMEM[""Greenwich"",0.0],UNIT[""Degree"",0.0174532925199433]]"
            Dim wkt As String = Nothing
            Select Case code
                Case 4326
                    wkt = "GEOGCS[""GCS_WGS_1984"",DATUM[""D_WGS_1984"",SPHEROID[""WGS_1984"",6378137.0,298.257223563]]," & degree
                Case 4283
                    wkt = gda94 & grs80 & degree
                Case 7844
                    wkt = gda2020 & grs80 & degree
                Case 3111, 7899
                    wkt = "PROJCS[""" & If(code = 3111, "GDA_1994_VICGRID94", "GDA2020_Vicgrid") & """," &
                        If(code = 3111, gda94, gda2020) & grs80 & degree & ",PROJECTION[""Lambert_Conformal_Conic""]," &
                        "PARAMETER[""False_Easting"",2500000.0],PARAMETER[""False_Northing"",2500000.0]," &
                        "PARAMETER[""Central_Meridian"",145.0],PARAMETER[""Standard_Parallel_1"",-36.0]," &
                        "PARAMETER[""Standard_Parallel_2"",-38.0],PARAMETER[""Latitude_Of_Origin"",-37.0],UNIT[""Meter"",1.0]]"
                Case 28349 To 28356, 7849 To 7856
                    ' Map Grid of Australia zones 49-56: transverse Mercator, central meridian 6 * zone - 183.
                    Dim zone As Integer = code Mod 100
                    wkt = "PROJCS[""" & If(code < 10000, "GDA2020", "GDA_1994") & "_MGA_Zone_" & zone & """," &
                        If(code < 10000, gda2020, gda94) & grs80 & degree & ",PROJECTION[""Transverse_Mercator""]," &
                        "PARAMETER[""False_Easting"",500000.0],PARAMETER[""False_Northing"",10000000.0]," &
                        "PARAMETER[""Central_Meridian""," & (6 * zone - 183) & ".0],PARAMETER[""Scale_Factor"",0.9996]," &
                        "PARAMETER[""Latitude_Of_Origin"",0.0],UNIT[""Meter"",1.0]]"
            End Select
            Return New ProjectionInfo(wkt)
        End Function
    End Class

End Namespace
