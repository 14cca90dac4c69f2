' Lets the user pick a data folder and then either export assessment data to shapefiles under a
' numeric projection code or import data from shapefiles in that folder. On load the form closes
' unless CALNETIXNetwork.shp sits beside the executable. The start handler checks the folder and,
' for export, the projection code before calling ConvertAssessmentToShapefile. For import, it
' calls CheckForMissingImportDataFiles and runs ImportDataFromShapefile only when that returns an
' empty list. The cursor on frmMain shows waiting during the work and is reset on every path.
Imports System.IO
Imports CALNETIX.Elmetia
Imports CALNETIX.Elmetia.NetworkShapefile
Imports CALNETIX.Elmetia.AssessmentShapefile

Public Class frmConversion

    Private Sub btnSelectFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFolder.Click
        Dim intResult As DialogResult

        Me.dlgSelectFolder.Description = "Select data folder"
        intResult = Me.dlgSelectFolder.ShowDialog()

        If (intResult = DialogResult.OK) Then
            ' Paths are built as folder & file name, so the folder ends with a separator.
            Me.txtFolder.Text = Me.dlgSelectFolder.SelectedPath.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnStartConversion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStartConversion.Click
        ' Only emptiness is checked here; export creates the folder if needed, while import
        ' depends on the missing-file check.
        If String.IsNullOrEmpty(Me.txtFolder.Text) Then
            MsgBox("Please select a folder before continuing.", MsgBoxStyle.Exclamation)
        Else
            ' The wait cursor is on frmMain, not this form, so each early return below resets it
            ' before leaving.
            frmMain.Cursor = Cursors.WaitCursor

            If Me.optExport.Checked = True Then
                If String.IsNullOrEmpty(Me.txtProjection.Text) Then
                    MsgBox("Please enter a value for projection code.", MsgBoxStyle.Exclamation)
                    frmMain.Cursor = Cursors.Default
                    Return
                ElseIf Not IsNumeric(Me.txtProjection.Text) Then
                    ' IsNumeric guards the CInt below, so text such as "abc" gets a message
                    ' instead of a conversion exception, while "4326" passes and becomes 4326.
                    MsgBox("Projection code must be numeric.", MsgBoxStyle.Exclamation)
                    frmMain.Cursor = Cursors.Default
                    Return
                End If

                ' Export may target a folder that does not exist yet, such as the default Output
                ' folder set on load.
                If Directory.Exists(Me.txtFolder.Text) = False Then
                    Directory.CreateDirectory(Me.txtFolder.Text)
                End If

                Dim projectionCode As Integer = CInt(Me.txtProjection.Text)
                ConvertAssessmentToShapefile(Me.txtFolder.Text, projectionCode)
                ' Only export sets DialogResult to OK; import closes without setting it.
                Me.DialogResult = DialogResult.OK
                MsgBox("Finished exporting data", MsgBoxStyle.Information)
                Me.Close()
            ElseIf Me.optImport.Checked = True Then
                ' Import each data file into CALNETIX
                Dim missingFiles As List(Of String) = CheckForMissingImportDataFiles(Me.txtFolder.Text)
                If missingFiles.Count = 0 Then
                    ImportDataFromShapefile(Me.txtFolder.Text)
                    MsgBox("Finished importing data", MsgBoxStyle.Information)
                    Me.Close()
                Else
                    Dim missingFileString As String = String.Empty
                    Dim fileLabel As String

                    ' NOTE: Returned list has '.dbf' extension, need to strip this off for user
                    For Each fileName As String In missingFiles
                        ' Drops the last four characters, so "Parcels.dbf" (11 characters) becomes
                        ' "Parcels".
                        fileLabel = fileName.Substring(0, fileName.Length - 4)
                        ' The list starts with a newline, so each missing name appears on its own
                        ' line below the message text.
                        missingFileString = missingFileString & System.Environment.NewLine & fileLabel
                    Next
                    MsgBox("The selected import directory is missing files. The following files are missing:" & System.Environment.NewLine & missingFileString, MsgBoxStyle.Critical)
                End If
            End If
            frmMain.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub optImport_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optImport.CheckedChanged
        ' The projection code is used only by export, so the box is disabled for import.
        Me.txtProjection.Enabled = False
    End Sub

    Private Sub optExport_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optExport.CheckedChanged
        Me.txtProjection.Enabled = True
    End Sub

    Private Sub frmConversion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Conversions need CALNETIXNetwork.shp beside the executable; closing here ends the form before
        ' any control is set up.
        If Not CheckCalnetixNetworkShapefileExists() Then
            MsgBox("Cannot locate CALNETIXNetwork shapefile, this is required before any conversions", MsgBoxStyle.Exclamation)
            Me.Close()
            ' Return keeps the default option and folder from being set on a form that is closing.
            Return
        End If

        Me.optExport.Checked = True
        ' The default folder ends with a backslash to match the separator added when a folder is
        ' picked.
        Me.txtFolder.Text = My.Application.Info.DirectoryPath & "\Output\"

        If Me.optExport.Checked = True Then
            Me.txtProjection.Enabled = True
        End If
    End Sub

End Class
