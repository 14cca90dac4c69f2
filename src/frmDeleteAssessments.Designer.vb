<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeleteAssessments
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeleteAssessments))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.chbLevel1 = New System.Windows.Forms.CheckBox()
        Me.chbLevel2 = New System.Windows.Forms.CheckBox()
        Me.grpLevel = New System.Windows.Forms.GroupBox()
        Me.grpData = New System.Windows.Forms.GroupBox()
        Me.chbLOS = New System.Windows.Forms.CheckBox()
        Me.chbCommentsC = New System.Windows.Forms.CheckBox()
        Me.chbAssessmentPost = New System.Windows.Forms.CheckBox()
        Me.chbCommentsB = New System.Windows.Forms.CheckBox()
        Me.chbCommentsA = New System.Windows.Forms.CheckBox()
        Me.chbAssessment = New System.Windows.Forms.CheckBox()
        Me.chbThruput = New System.Windows.Forms.CheckBox()
        Me.clbOptions = New System.Windows.Forms.CheckedListBox()
        Me.grpPeriods = New System.Windows.Forms.GroupBox()
        Me.clbPeriods = New System.Windows.Forms.CheckedListBox()
        Me.grpOptions = New System.Windows.Forms.GroupBox()
        Me.grpType = New System.Windows.Forms.GroupBox()
        Me.clbAssessTypes = New System.Windows.Forms.CheckedListBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpLevel.SuspendLayout()
        Me.grpData.SuspendLayout()
        Me.grpPeriods.SuspendLayout()
        Me.grpOptions.SuspendLayout()
        Me.grpType.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(139, 462)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Delete"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'chbLevel1
        '
        Me.chbLevel1.AutoSize = True
        Me.chbLevel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbLevel1.Location = New System.Drawing.Point(6, 21)
        Me.chbLevel1.Name = "chbLevel1"
        Me.chbLevel1.Size = New System.Drawing.Size(65, 19)
        Me.chbLevel1.TabIndex = 2
        Me.chbLevel1.Text = "Level 1"
        Me.chbLevel1.UseVisualStyleBackColor = True
        '
        'chbLevel2
        '
        Me.chbLevel2.AutoSize = True
        Me.chbLevel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbLevel2.Location = New System.Drawing.Point(158, 21)
        Me.chbLevel2.Name = "chbLevel2"
        Me.chbLevel2.Size = New System.Drawing.Size(65, 19)
        Me.chbLevel2.TabIndex = 3
        Me.chbLevel2.Text = "Level 2"
        Me.chbLevel2.UseVisualStyleBackColor = True
        '
        'grpLevel
        '
        Me.grpLevel.Controls.Add(Me.chbLevel1)
        Me.grpLevel.Controls.Add(Me.chbLevel2)
        Me.grpLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLevel.Location = New System.Drawing.Point(3, 183)
        Me.grpLevel.Name = "grpLevel"
        Me.grpLevel.Size = New System.Drawing.Size(285, 47)
        Me.grpLevel.TabIndex = 11
        Me.grpLevel.TabStop = False
        Me.grpLevel.Text = "Select levels to Delete:"
        '
        'grpData
        '
        Me.grpData.Controls.Add(Me.chbLOS)
        Me.grpData.Controls.Add(Me.chbCommentsC)
        Me.grpData.Controls.Add(Me.chbAssessmentPost)
        Me.grpData.Controls.Add(Me.chbCommentsB)
        Me.grpData.Controls.Add(Me.chbCommentsA)
        Me.grpData.Controls.Add(Me.chbAssessment)
        Me.grpData.Controls.Add(Me.chbThruput)
        Me.grpData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpData.Location = New System.Drawing.Point(3, 340)
        Me.grpData.Name = "grpData"
        Me.grpData.Size = New System.Drawing.Size(285, 116)
        Me.grpData.TabIndex = 12
        Me.grpData.TabStop = False
        Me.grpData.Text = "Data to Delete"
        '
        'chbLOS
        '
        Me.chbLOS.AutoSize = True
        Me.chbLOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbLOS.Location = New System.Drawing.Point(6, 44)
        Me.chbLOS.Name = "chbLOS"
        Me.chbLOS.Size = New System.Drawing.Size(47, 17)
        Me.chbLOS.TabIndex = 6
        Me.chbLOS.Text = "LOS"
        Me.chbLOS.UseVisualStyleBackColor = True
        '
        'chbCommentsC
        '
        Me.chbCommentsC.AutoSize = True
        Me.chbCommentsC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbCommentsC.Location = New System.Drawing.Point(158, 67)
        Me.chbCommentsC.Name = "chbCommentsC"
        Me.chbCommentsC.Size = New System.Drawing.Size(82, 17)
        Me.chbCommentsC.TabIndex = 5
        Me.chbCommentsC.Text = "CommentsC"
        Me.chbCommentsC.UseVisualStyleBackColor = True
        '
        'chbAssessmentPost
        '
        Me.chbAssessmentPost.AutoSize = True
        Me.chbAssessmentPost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbAssessmentPost.Location = New System.Drawing.Point(6, 90)
        Me.chbAssessmentPost.Name = "chbAssessmentPost"
        Me.chbAssessmentPost.Size = New System.Drawing.Size(106, 17)
        Me.chbAssessmentPost.TabIndex = 4
        Me.chbAssessmentPost.Text = "Post Assessment"
        Me.chbAssessmentPost.UseVisualStyleBackColor = True
        '
        'chbCommentsB
        '
        Me.chbCommentsB.AutoSize = True
        Me.chbCommentsB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbCommentsB.Location = New System.Drawing.Point(158, 44)
        Me.chbCommentsB.Name = "chbCommentsB"
        Me.chbCommentsB.Size = New System.Drawing.Size(82, 17)
        Me.chbCommentsB.TabIndex = 3
        Me.chbCommentsB.Text = "CommentsB"
        Me.chbCommentsB.UseVisualStyleBackColor = True
        '
        'chbCommentsA
        '
        Me.chbCommentsA.AutoSize = True
        Me.chbCommentsA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbCommentsA.Location = New System.Drawing.Point(158, 21)
        Me.chbCommentsA.Name = "chbCommentsA"
        Me.chbCommentsA.Size = New System.Drawing.Size(82, 17)
        Me.chbCommentsA.TabIndex = 2
        Me.chbCommentsA.Text = "CommentsA"
        Me.chbCommentsA.UseVisualStyleBackColor = True
        '
        'chbAssessment
        '
        Me.chbAssessment.AutoSize = True
        Me.chbAssessment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbAssessment.Location = New System.Drawing.Point(6, 67)
        Me.chbAssessment.Name = "chbAssessment"
        Me.chbAssessment.Size = New System.Drawing.Size(82, 17)
        Me.chbAssessment.TabIndex = 1
        Me.chbAssessment.Text = "Assessment"
        Me.chbAssessment.UseVisualStyleBackColor = True
        '
        'chbThruput
        '
        Me.chbThruput.AutoSize = True
        Me.chbThruput.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbThruput.Location = New System.Drawing.Point(6, 21)
        Me.chbThruput.Name = "chbThruput"
        Me.chbThruput.Size = New System.Drawing.Size(63, 17)
        Me.chbThruput.TabIndex = 0
        Me.chbThruput.Text = "Thruput"
        Me.chbThruput.UseVisualStyleBackColor = True
        '
        'clbOptions
        '
        Me.clbOptions.CheckOnClick = True
        Me.clbOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clbOptions.FormattingEnabled = True
        Me.clbOptions.Location = New System.Drawing.Point(6, 24)
        Me.clbOptions.Name = "clbOptions"
        Me.clbOptions.Size = New System.Drawing.Size(273, 64)
        Me.clbOptions.TabIndex = 13
        '
        'grpPeriods
        '
        Me.grpPeriods.Controls.Add(Me.clbPeriods)
        Me.grpPeriods.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPeriods.Location = New System.Drawing.Point(3, 236)
        Me.grpPeriods.Name = "grpPeriods"
        Me.grpPeriods.Size = New System.Drawing.Size(285, 98)
        Me.grpPeriods.TabIndex = 14
        Me.grpPeriods.TabStop = False
        Me.grpPeriods.Text = "Select periods to Delete"
        '
        'clbPeriods
        '
        Me.clbPeriods.CheckOnClick = True
        Me.clbPeriods.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clbPeriods.FormattingEnabled = True
        Me.clbPeriods.Location = New System.Drawing.Point(6, 21)
        Me.clbPeriods.Name = "clbPeriods"
        Me.clbPeriods.Size = New System.Drawing.Size(273, 64)
        Me.clbPeriods.TabIndex = 7
        '
        'grpOptions
        '
        Me.grpOptions.Controls.Add(Me.clbOptions)
        Me.grpOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOptions.Location = New System.Drawing.Point(3, 86)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(285, 99)
        Me.grpOptions.TabIndex = 15
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "Select options to Delete"
        '
        'grpType
        '
        Me.grpType.Controls.Add(Me.clbAssessTypes)
        Me.grpType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpType.Location = New System.Drawing.Point(3, 3)
        Me.grpType.Name = "grpType"
        Me.grpType.Size = New System.Drawing.Size(285, 77)
        Me.grpType.TabIndex = 16
        Me.grpType.TabStop = False
        Me.grpType.Text = "Select assessment types to Delete"
        '
        'clbAssessTypes
        '
        Me.clbAssessTypes.CheckOnClick = True
        Me.clbAssessTypes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clbAssessTypes.FormattingEnabled = True
        Me.clbAssessTypes.Location = New System.Drawing.Point(6, 20)
        Me.clbAssessTypes.Name = "clbAssessTypes"
        Me.clbAssessTypes.Size = New System.Drawing.Size(273, 49)
        Me.clbAssessTypes.TabIndex = 13
        '
        'frmDeleteAssessments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(297, 503)
        Me.Controls.Add(Me.grpType)
        Me.Controls.Add(Me.grpOptions)
        Me.Controls.Add(Me.grpPeriods)
        Me.Controls.Add(Me.grpData)
        Me.Controls.Add(Me.grpLevel)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDeleteAssessments"
        Me.Text = "Delete assessments"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpLevel.ResumeLayout(False)
        Me.grpLevel.PerformLayout()
        Me.grpData.ResumeLayout(False)
        Me.grpData.PerformLayout()
        Me.grpPeriods.ResumeLayout(False)
        Me.grpOptions.ResumeLayout(False)
        Me.grpType.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents chbLevel1 As System.Windows.Forms.CheckBox
    Friend WithEvents chbLevel2 As System.Windows.Forms.CheckBox
    Friend WithEvents grpLevel As System.Windows.Forms.GroupBox
    Friend WithEvents grpData As System.Windows.Forms.GroupBox
    Friend WithEvents chbAssessmentPost As System.Windows.Forms.CheckBox
    Friend WithEvents chbCommentsB As System.Windows.Forms.CheckBox
    Friend WithEvents chbCommentsA As System.Windows.Forms.CheckBox
    Friend WithEvents chbAssessment As System.Windows.Forms.CheckBox
    Friend WithEvents chbThruput As System.Windows.Forms.CheckBox
    Friend WithEvents clbOptions As System.Windows.Forms.CheckedListBox
    Friend WithEvents chbCommentsC As System.Windows.Forms.CheckBox
    Friend WithEvents grpPeriods As System.Windows.Forms.GroupBox
    Friend WithEvents clbPeriods As System.Windows.Forms.CheckedListBox
    Friend WithEvents chbLOS As System.Windows.Forms.CheckBox
    Friend WithEvents grpOptions As System.Windows.Forms.GroupBox
    Friend WithEvents grpType As System.Windows.Forms.GroupBox
    Friend WithEvents clbAssessTypes As System.Windows.Forms.CheckedListBox

End Class
