<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptionSummary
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptionSummary))
        Me.picSummary = New System.Windows.Forms.PictureBox()
        Me.picTotal = New System.Windows.Forms.PictureBox()
        Me.cmsNetworkMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCopyImageToClipboard = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.picSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsNetworkMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'picSummary
        '
        Me.picSummary.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSummary.Location = New System.Drawing.Point(-2, -2)
        Me.picSummary.Name = "picSummary"
        Me.picSummary.Size = New System.Drawing.Size(272, 178)
        Me.picSummary.TabIndex = 1
        Me.picSummary.TabStop = False
        '
        'picTotal
        '
        Me.picTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTotal.Location = New System.Drawing.Point(274, -2)
        Me.picTotal.Name = "picTotal"
        Me.picTotal.Size = New System.Drawing.Size(272, 178)
        Me.picTotal.TabIndex = 2
        Me.picTotal.TabStop = False
        '
        'cmsNetworkMenu
        '
        Me.cmsNetworkMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopyImageToClipboard})
        Me.cmsNetworkMenu.Name = "ContextMenuStrip1"
        Me.cmsNetworkMenu.Size = New System.Drawing.Size(205, 26)
        '
        'mnuCopyImageToClipboard
        '
        Me.mnuCopyImageToClipboard.Name = "mnuCopyImageToClipboard"
        Me.mnuCopyImageToClipboard.Size = New System.Drawing.Size(204, 22)
        Me.mnuCopyImageToClipboard.Text = "Copy Image to Clipboard"
        '
        'frmOptionSummary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(546, 177)
        Me.Controls.Add(Me.picTotal)
        Me.Controls.Add(Me.picSummary)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptionSummary"
        Me.Text = "Options Summary"
        CType(Me.picSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTotal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsNetworkMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picSummary As System.Windows.Forms.PictureBox
    Friend WithEvents picTotal As System.Windows.Forms.PictureBox
    Friend WithEvents cmsNetworkMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuCopyImageToClipboard As System.Windows.Forms.ToolStripMenuItem
End Class
