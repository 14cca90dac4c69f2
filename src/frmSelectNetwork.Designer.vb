<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectNetwork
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectNetwork))
        Me.panButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.Import_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.picMap = New System.Windows.Forms.PictureBox()
        Me.tlsMenu = New System.Windows.Forms.ToolStrip()
        Me.tlsbtnZoomIn = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnZoomOut = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnUp = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnDown = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnLeft = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnRight = New System.Windows.Forms.ToolStripButton()
        Me.tlslblRegion1Zoom = New System.Windows.Forms.ToolStripLabel()
        Me.tlscboRegion1Zoom = New System.Windows.Forms.ToolStripComboBox()
        Me.tlslblRegion2Zoom = New System.Windows.Forms.ToolStripLabel()
        Me.tlscboRegion2Zoom = New System.Windows.Forms.ToolStripComboBox()
        Me.chbShowNames = New System.Windows.Forms.CheckBox()
        Me.chbImportThruput = New System.Windows.Forms.CheckBox()
        Me.chbImportLOS = New System.Windows.Forms.CheckBox()
        Me.panButtons.SuspendLayout()
        CType(Me.picMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'panButtons
        '
        Me.panButtons.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panButtons.ColumnCount = 2
        Me.panButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.panButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.panButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.panButtons.Controls.Add(Me.Import_Button, 0, 0)
        Me.panButtons.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.panButtons.Location = New System.Drawing.Point(611, 522)
        Me.panButtons.Name = "panButtons"
        Me.panButtons.RowCount = 1
        Me.panButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panButtons.Size = New System.Drawing.Size(157, 29)
        Me.panButtons.TabIndex = 0
        '
        'Import_Button
        '
        Me.Import_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Import_Button.Location = New System.Drawing.Point(5, 3)
        Me.Import_Button.Name = "Import_Button"
        Me.Import_Button.Size = New System.Drawing.Size(67, 23)
        Me.Import_Button.TabIndex = 1
        Me.Import_Button.Text = "Import"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(84, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'picMap
        '
        Me.picMap.Location = New System.Drawing.Point(9, 28)
        Me.picMap.Name = "picMap"
        Me.picMap.Size = New System.Drawing.Size(756, 488)
        Me.picMap.TabIndex = 5
        Me.picMap.TabStop = False
        '
        'tlsMenu
        '
        Me.tlsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsbtnZoomIn, Me.tlsbtnZoomOut, Me.tlsbtnUp, Me.tlsbtnDown, Me.tlsbtnLeft, Me.tlsbtnRight, Me.tlslblRegion1Zoom, Me.tlscboRegion1Zoom, Me.tlslblRegion2Zoom, Me.tlscboRegion2Zoom})
        Me.tlsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tlsMenu.Name = "tlsMenu"
        Me.tlsMenu.Size = New System.Drawing.Size(780, 25)
        Me.tlsMenu.TabIndex = 11
        Me.tlsMenu.Text = "ToolStrip1"
        '
        'tlsbtnZoomIn
        '
        Me.tlsbtnZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnZoomIn.Image = CType(resources.GetObject("tlsbtnZoomIn.Image"), System.Drawing.Image)
        Me.tlsbtnZoomIn.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnZoomIn.Name = "tlsbtnZoomIn"
        Me.tlsbtnZoomIn.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnZoomIn.Text = "Zoom In"
        '
        'tlsbtnZoomOut
        '
        Me.tlsbtnZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnZoomOut.Image = CType(resources.GetObject("tlsbtnZoomOut.Image"), System.Drawing.Image)
        Me.tlsbtnZoomOut.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnZoomOut.Name = "tlsbtnZoomOut"
        Me.tlsbtnZoomOut.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnZoomOut.Text = "Zoom Out"
        '
        'tlsbtnUp
        '
        Me.tlsbtnUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnUp.Image = CType(resources.GetObject("tlsbtnUp.Image"), System.Drawing.Image)
        Me.tlsbtnUp.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnUp.Name = "tlsbtnUp"
        Me.tlsbtnUp.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnUp.Text = "Pan Up"
        '
        'tlsbtnDown
        '
        Me.tlsbtnDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnDown.Image = CType(resources.GetObject("tlsbtnDown.Image"), System.Drawing.Image)
        Me.tlsbtnDown.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnDown.Name = "tlsbtnDown"
        Me.tlsbtnDown.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnDown.Text = "Pan Down"
        '
        'tlsbtnLeft
        '
        Me.tlsbtnLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnLeft.Image = CType(resources.GetObject("tlsbtnLeft.Image"), System.Drawing.Image)
        Me.tlsbtnLeft.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnLeft.Name = "tlsbtnLeft"
        Me.tlsbtnLeft.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnLeft.Text = "Pan Left"
        '
        'tlsbtnRight
        '
        Me.tlsbtnRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnRight.Image = CType(resources.GetObject("tlsbtnRight.Image"), System.Drawing.Image)
        Me.tlsbtnRight.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnRight.Name = "tlsbtnRight"
        Me.tlsbtnRight.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnRight.Text = "Pan Right"
        '
        'tlslblRegion1Zoom
        '
        Me.tlslblRegion1Zoom.Name = "tlslblRegion1Zoom"
        Me.tlslblRegion1Zoom.Size = New System.Drawing.Size(99, 22)
        Me.tlslblRegion1Zoom.Text = "Zoom to Region1"
        '
        'tlscboRegion1Zoom
        '
        Me.tlscboRegion1Zoom.Name = "tlscboRegion1Zoom"
        Me.tlscboRegion1Zoom.Size = New System.Drawing.Size(121, 25)
        Me.tlscboRegion1Zoom.Sorted = True
        '
        'tlslblRegion2Zoom
        '
        Me.tlslblRegion2Zoom.Name = "tlslblRegion2Zoom"
        Me.tlslblRegion2Zoom.Size = New System.Drawing.Size(99, 22)
        Me.tlslblRegion2Zoom.Text = "Zoom to Region2"
        '
        'tlscboRegion2Zoom
        '
        Me.tlscboRegion2Zoom.Name = "tlscboRegion2Zoom"
        Me.tlscboRegion2Zoom.Size = New System.Drawing.Size(121, 25)
        Me.tlscboRegion2Zoom.Sorted = True
        '
        'chbShowNames
        '
        Me.chbShowNames.AutoSize = True
        Me.chbShowNames.Checked = True
        Me.chbShowNames.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbShowNames.Location = New System.Drawing.Point(12, 522)
        Me.chbShowNames.Name = "chbShowNames"
        Me.chbShowNames.Size = New System.Drawing.Size(118, 17)
        Me.chbShowNames.TabIndex = 12
        Me.chbShowNames.Text = "Show Road Names"
        Me.chbShowNames.UseVisualStyleBackColor = True
        '
        'chbImportThruput
        '
        Me.chbImportThruput.AutoSize = True
        Me.chbImportThruput.Checked = True
        Me.chbImportThruput.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbImportThruput.Location = New System.Drawing.Point(163, 522)
        Me.chbImportThruput.Name = "chbImportThruput"
        Me.chbImportThruput.Size = New System.Drawing.Size(95, 17)
        Me.chbImportThruput.TabIndex = 13
        Me.chbImportThruput.Text = "Import Thruput"
        Me.chbImportThruput.UseVisualStyleBackColor = True
        '
        'chbImportLOS
        '
        Me.chbImportLOS.AutoSize = True
        Me.chbImportLOS.Checked = True
        Me.chbImportLOS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbImportLOS.Location = New System.Drawing.Point(163, 545)
        Me.chbImportLOS.Name = "chbImportLOS"
        Me.chbImportLOS.Size = New System.Drawing.Size(79, 17)
        Me.chbImportLOS.TabIndex = 14
        Me.chbImportLOS.Text = "Import LOS"
        Me.chbImportLOS.UseVisualStyleBackColor = True
        '
        'frmSelectNetwork
        '
        Me.AcceptButton = Me.Import_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(780, 563)
        Me.Controls.Add(Me.chbImportLOS)
        Me.Controls.Add(Me.chbImportThruput)
        Me.Controls.Add(Me.chbShowNames)
        Me.Controls.Add(Me.tlsMenu)
        Me.Controls.Add(Me.picMap)
        Me.Controls.Add(Me.panButtons)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectNetwork"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Extent of Network to Import"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.panButtons.ResumeLayout(False)
        CType(Me.picMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlsMenu.ResumeLayout(False)
        Me.tlsMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Import_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents picMap As System.Windows.Forms.PictureBox
    Friend WithEvents tlsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tlslblRegion1Zoom As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tlscboRegion1Zoom As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tlslblRegion2Zoom As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tlscboRegion2Zoom As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tlsbtnZoomIn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsbtnZoomOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsbtnUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsbtnDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsbtnLeft As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsbtnRight As System.Windows.Forms.ToolStripButton
    Friend WithEvents chbShowNames As System.Windows.Forms.CheckBox
    Friend WithEvents chbImportThruput As System.Windows.Forms.CheckBox
    Friend WithEvents chbImportLOS As System.Windows.Forms.CheckBox
End Class
