<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNetworkSources
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnFromServer = New System.Windows.Forms.Button()
        Me.btnFromLocal = New System.Windows.Forms.Button()
        Me.ttForButton = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(218, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select the location of the CALNETIXNetwork.csv ?"
        'btnFromServer
        Me.btnFromServer.Location = New System.Drawing.Point(53, 61)
        Me.btnFromServer.Name = "btnFromServer"
        Me.btnFromServer.Size = New System.Drawing.Size(156, 54)
        Me.btnFromServer.TabIndex = 1
        Me.btnFromServer.Text = "From Server"
        Me.btnFromServer.UseVisualStyleBackColor = True
        'btnFromLocal
        Me.btnFromLocal.Location = New System.Drawing.Point(53, 162)
        Me.btnFromLocal.Name = "btnFromLocal"
        Me.btnFromLocal.Size = New System.Drawing.Size(156, 53)
        Me.btnFromLocal.TabIndex = 2
        Me.btnFromLocal.Text = "From Local"
        Me.btnFromLocal.UseVisualStyleBackColor = True
        'frmNetworkSources
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(275, 255)
        Me.Controls.Add(Me.btnFromLocal)
        Me.Controls.Add(Me.btnFromServer)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNetworkSources"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select CALNETIXNetwork.csv source"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnFromServer As System.Windows.Forms.Button
    Friend WithEvents btnFromLocal As System.Windows.Forms.Button
    Friend WithEvents ttForButton As System.Windows.Forms.ToolTip
End Class
