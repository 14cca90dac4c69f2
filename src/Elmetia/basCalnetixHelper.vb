Imports System.IO

Namespace Elmetia
Module basCalnetixHelper

    ''' <summary>
    ''' Fixed location beside the executable, where network imports copy CALNETIXNetwork files.
    ''' </summary>
    Public Function GetCalnetixNetworkShapefilePath() As String
        Return My.Application.Info.DirectoryPath & "\CALNETIXNetwork.shp"
    End Function

    Public Function CheckCalnetixNetworkShapefileExists() As Boolean
        Return File.Exists(GetCalnetixNetworkShapefilePath())
    End Function

End Module
End Namespace
