''' <summary>
''' Lets the user pick whether the network CSV file is read from the server or from the local PC. On
''' load, each button is enabled only when basMain returns a non-empty location for its source, and
''' any exception counts as unavailable. A click stores the chosen location in
''' basMain.CALNETIXNetworkCSVlocation and closes the form.
''' </summary>
Public Class frmNetworkSources
    Private Sub frmNetworkSources_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    Private Sub frmNetworkSources_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim toolTipStringServer As String = "It will read CALNETIXNetwork.csv from server. You need to connect to network"
        Dim toolTipStringLocal As String = "It will read CALNETIXNetwork.csv from your local PC"
        ttForButton.SetToolTip(btnFromLocal, toolTipStringLocal)
        ttForButton.SetToolTip(btnFromServer, toolTipStringServer)
        ' An exception from the server lookup disables the button rather than aborting the form
        ' load.
        Try
            Dim networkFromServer As String = basMain.GetCALNETIXNetworkCSVLocation(True)
            If Not (String.IsNullOrEmpty(networkFromServer)) Then
                btnFromServer.Enabled = True
            Else
                btnFromServer.Enabled = False
            End If
        Catch ex As Exception
            btnFromServer.Enabled = False
        End Try

        ' A separate Try keeps a server failure from affecting the local button.
        Try
            Dim networkFromLocal As String = basMain.GetCALNETIXNetworkCSVLocation(False)
            If Not (String.IsNullOrEmpty(networkFromLocal)) Then
                btnFromLocal.Enabled = True
            Else
                btnFromLocal.Enabled = False
            End If
        Catch ex As Exception
            btnFromLocal.Enabled = False
        End Try
    End Sub

    Private Sub btnFromServer_Click(sender As System.Object, e As System.EventArgs) Handles btnFromServer.Click
        ' The location is looked up again at click time rather than reused from Load.
        basMain.CALNETIXNetworkCSVlocation = basMain.GetCALNETIXNetworkCSVLocation(True)
        Me.Close()
    End Sub

    Private Sub btnFromLocal_Click(sender As System.Object, e As System.EventArgs) Handles btnFromLocal.Click
        basMain.CALNETIXNetworkCSVlocation = basMain.GetCALNETIXNetworkCSVLocation(False)
        Me.Close()
    End Sub
End Class
