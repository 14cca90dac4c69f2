Imports System.IO
Imports DotSpatial.Data

Namespace Elmetia.NetworkShapefile
Module basNetworkShapefile

    ' Column indexes in the field mapping file
    Public Const MAPPING_CSV_COL_NAME_INDEX As Integer = 0
    ''' <summary>
    ''' Column 0 holds the CSV field name and column 1 the shapefile field name, which is at most 10
    ''' characters.
    ''' </summary>
    Public Const MAPPING_SHP_COL_NAME_INDEX As Integer = 1

    ' Contains the mapping file from the shapefile fields to the required csv fields
    ' Shapefile stores field names using DbaseNames with max length of 10
    ' So the CALNETIX network now uses names limited to 10 chars
    Public Const NETWORK_FIELD_MAPPING_FILE As String = "NFAnetwork field mapping.csv"

    Public Function GetFieldMappingFileName() As String
        Return My.Application.Info.DirectoryPath & "\" & NETWORK_FIELD_MAPPING_FILE
    End Function

    ''' <summary>
    ''' Converts a network shapefile to the main network CSV file.
    ''' </summary>
    ''' <param name="shapefileFileName"></param>
    Public Function ConvertShapefileNetworkToCsv(shapefileFileName As String) As Boolean
        Dim isSuccessful As Boolean = False
        Dim networkShapefile As Shapefile = Nothing
        Dim networkShpColumns As DataColumn() = Nothing
        Dim networkShpDataTable As DataTable = Nothing
        Dim csvfields As Dictionary(Of String, String)

        frmMain.Cursor = Cursors.WaitCursor

        networkShapefile = Shapefile.OpenFile(shapefileFileName)
        networkShpColumns = networkShapefile.GetColumns()
        networkShpDataTable = networkShapefile.DataTable
        csvfields = LoadFieldNameMappings()
        Dim abortImport As Boolean = False

        ' An empty mapping means the file is missing or has only a header; no CSV is written and
        ' False is returned.
        If csvfields.Count > 0 Then
            For Each column As DataColumn In networkShpDataTable.Columns
                If Not csvfields.ContainsKey(column.ColumnName) Then
                    MsgBox("Cannot find field '" & column.ColumnName & "' in mapping file." & Environment.NewLine & Environment.NewLine & "Please check Shapefile field names in field mapping file.", MsgBoxStyle.Critical)
                    abortImport = True
                    Exit For
                End If
            Next
        End If
        If csvfields.Count > 0 AndAlso Not abortImport Then
            ' Write out CSV file
            Using textWriter As IO.TextWriter = New IO.StreamWriter(CALNETIXNetworkCSVlocation)
                Using csvwriter As CsvHelper.CsvWriter = New CsvHelper.CsvWriter(textWriter)

                    ' Write header row - NOTE: must be shapefile fields because they go through the Dbase mangling
                    ' Write first row
                    For Each column As DataColumn In networkShpDataTable.Columns
                        ' Every shapefile column must be mapped; this is checked above before the
                        ' CSV is opened.
                        If csvfields.ContainsKey(column.ColumnName) Then
                            csvwriter.WriteField(csvfields(column.ColumnName))
                        Else
                            MsgBox("Cannot find field '" & column.ColumnName & "' in mapping file." & Environment.NewLine & Environment.NewLine & "Please check Shapefile field names in field mapping file.", MsgBoxStyle.Critical)
                            abortImport = True
                            Exit For
                        End If
                    Next
                    If Not abortImport Then
                        csvwriter.NextRecord()

                        Dim value As String
                        Dim rowIndex As Integer

                        ' Write each line
                        For rowIndex = 0 To networkShpDataTable.Rows.Count - 1
                            ' Columns are visited in the same order as the header loop, so values
                            ' line up with the renamed headers.
                            For Each column As DataColumn In networkShpDataTable.Columns
                                value = String.Empty
                                ' DBNull becomes an empty field, since CStr cannot convert DBNull.
                                If networkShpDataTable.Rows(rowIndex)(column.ColumnName) IsNot DBNull.Value Then
                                    value = CStr(networkShpDataTable.Rows(rowIndex)(column.ColumnName))
                                End If
                                csvwriter.WriteField(value)
                            Next
                            csvwriter.NextRecord()
                        Next

                        ' The writers are closed before the copy, so the CSV is complete on disk
                        ' when the network is replaced.
                        textWriter.Close()
                        csvwriter.Dispose()
                        ' The copy runs only after the whole CSV is written, so an aborted import
                        ' leaves the existing CALNETIXNetwork files untouched.
                        CopyShapefileToAppDirectory(shapefileFileName)
                        isSuccessful = True
                    End If
                End Using
            End Using
        End If
        frmMain.Cursor = Cursors.Default

        Return isSuccessful
    End Function

    ''' <summary>
    ''' Moves the imported shapefiles to the application directory, to prevent multiple writing attempts to the same shapefiles
    ''' </summary>
    ''' <param name="shapefileFileName"></param>
    ''' <remarks></remarks>
    Private Sub CopyShapefileToAppDirectory(shapefileFileName As String)
        Dim shapeFileExtension As String
        Dim sourceFileDirectory As String = Path.GetDirectoryName(shapefileFileName)
        Dim sourceFileBasename As String = Path.GetFileNameWithoutExtension(shapefileFileName)
        ' Picks up every file sharing the base name, e.g. roads.shp, roads.shx, roads.dbf and
        ' roads.prj.
        Dim filesToMove As String() = Directory.GetFiles(sourceFileDirectory, sourceFileBasename & ".*")

        For Each filePath As String In filesToMove
            If Not String.Equals(Path.GetFileNameWithoutExtension(filePath), sourceFileBasename, StringComparison.OrdinalIgnoreCase) Then Continue For
            shapeFileExtension = Path.GetExtension(filePath)
            ' Each file is renamed to CALNETIXNetwork with its own extension, overwriting the current
            ' network files.
            File.Copy(filePath, My.Application.Info.DirectoryPath & "\CALNETIXNetwork" & shapeFileExtension, True)
        Next
    End Sub

    Public Function LoadFieldNameMappings() As Dictionary(Of String, String)
        ' The shapefile field names to be used when writing the network.csv file
        Dim csvFields As New Dictionary(Of String, String)
        ' Callers treat the empty dictionary returned here as an aborted import.
        If Not File.Exists(GetFieldMappingFileName()) Then
            MsgBox("Shapefile import aborted. Cannot find field mapping file '" & NETWORK_FIELD_MAPPING_FILE & "'")
            Return csvFields
        End If

        ' Enter each field into a csv line
        Dim networkFieldParser As New FileIO.TextFieldParser(GetFieldMappingFileName)
        Try
            networkFieldParser.TextFieldType = FileIO.FieldType.Delimited
            networkFieldParser.Delimiters = {","}
            Dim networkFieldLine As String()
            Dim networkFieldShpName As String, networkFieldCsvName As String

            ' Skip header row
            networkFieldParser.ReadLine()

            ' The header row was skipped above. Each later line needs at least two fields, or the
            ' index lookup throws.
            While Not networkFieldParser.EndOfData
                networkFieldLine = networkFieldParser.ReadFields()
                networkFieldCsvName = networkFieldLine(MAPPING_CSV_COL_NAME_INDEX)
                networkFieldShpName = networkFieldLine(MAPPING_SHP_COL_NAME_INDEX)
                ' Keyed by shapefile name, so a shapefile name that appears twice makes Add throw.
                csvFields.Add(networkFieldShpName, networkFieldCsvName)
            End While

        Finally
            networkFieldParser.Close()
        End Try

        Return csvFields
    End Function

End Module
End Namespace
