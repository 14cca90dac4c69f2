<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCopyAssessments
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCopyAssessments))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lsbOptionSource = New System.Windows.Forms.ListBox()
        Me.lsbOptionTarget = New System.Windows.Forms.ListBox()
        Me.radSourceLevel1 = New System.Windows.Forms.RadioButton()
        Me.radSourceLevel2 = New System.Windows.Forms.RadioButton()
        Me.radTargetLevel2 = New System.Windows.Forms.RadioButton()
        Me.radTargetLevel1 = New System.Windows.Forms.RadioButton()
        Me.grpCopyData = New System.Windows.Forms.GroupBox()
        Me.chbLOS = New System.Windows.Forms.CheckBox()
        Me.chbCommentsC = New System.Windows.Forms.CheckBox()
        Me.chbAssessmentPost = New System.Windows.Forms.CheckBox()
        Me.chbCommentsB = New System.Windows.Forms.CheckBox()
        Me.chbCommentsA = New System.Windows.Forms.CheckBox()
        Me.chbAssessment = New System.Windows.Forms.CheckBox()
        Me.chbThruput = New System.Windows.Forms.CheckBox()
        Me.grpSourceLevel = New System.Windows.Forms.GroupBox()
        Me.grpTargetLevel = New System.Windows.Forms.GroupBox()
        Me.grpPeriodsSource = New System.Windows.Forms.GroupBox()
        Me.clbPeriodsSource = New System.Windows.Forms.CheckedListBox()
        Me.grpPeriodsTarget = New System.Windows.Forms.GroupBox()
        Me.clbPeriodsTarget = New System.Windows.Forms.CheckedListBox()
        Me.grpOptionSource = New System.Windows.Forms.GroupBox()
        Me.grpOptionTarget = New System.Windows.Forms.GroupBox()
        Me.grpType = New System.Windows.Forms.GroupBox()
        Me.lsbAssessType = New System.Windows.Forms.ListBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpCopyData.SuspendLayout()
        Me.grpSourceLevel.SuspendLayout()
        Me.grpTargetLevel.SuspendLayout()
        Me.grpPeriodsSource.SuspendLayout()
        Me.grpPeriodsTarget.SuspendLayout()
        Me.grpOptionSource.SuspendLayout()
        Me.grpOptionTarget.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(443, 460)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Copy"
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
        'lsbOptionSource
        '
        Me.lsbOptionSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsbOptionSource.FormattingEnabled = True
        Me.lsbOptionSource.Location = New System.Drawing.Point(6, 21)
        Me.lsbOptionSource.Name = "lsbOptionSource"
        Me.lsbOptionSource.Size = New System.Drawing.Size(269, 69)
        Me.lsbOptionSource.TabIndex = 1
        '
        'lsbOptionTarget
        '
        Me.lsbOptionTarget.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsbOptionTarget.FormattingEnabled = True
        Me.lsbOptionTarget.Location = New System.Drawing.Point(6, 21)
        Me.lsbOptionTarget.Name = "lsbOptionTarget"
        Me.lsbOptionTarget.Size = New System.Drawing.Size(268, 69)
        Me.lsbOptionTarget.TabIndex = 2
        '
        'radSourceLevel1
        '
        Me.radSourceLevel1.AutoSize = True
        Me.radSourceLevel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSourceLevel1.Location = New System.Drawing.Point(6, 21)
        Me.radSourceLevel1.Name = "radSourceLevel1"
        Me.radSourceLevel1.Size = New System.Drawing.Size(60, 17)
        Me.radSourceLevel1.TabIndex = 8
        Me.radSourceLevel1.TabStop = True
        Me.radSourceLevel1.Text = "Level 1"
        Me.radSourceLevel1.UseVisualStyleBackColor = True
        '
        'radSourceLevel2
        '
        Me.radSourceLevel2.AutoSize = True
        Me.radSourceLevel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSourceLevel2.Location = New System.Drawing.Point(6, 44)
        Me.radSourceLevel2.Name = "radSourceLevel2"
        Me.radSourceLevel2.Size = New System.Drawing.Size(60, 17)
        Me.radSourceLevel2.TabIndex = 9
        Me.radSourceLevel2.TabStop = True
        Me.radSourceLevel2.Text = "Level 2"
        Me.radSourceLevel2.UseVisualStyleBackColor = True
        '
        'radTargetLevel2
        '
        Me.radTargetLevel2.AutoSize = True
        Me.radTargetLevel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTargetLevel2.Location = New System.Drawing.Point(6, 43)
        Me.radTargetLevel2.Name = "radTargetLevel2"
        Me.radTargetLevel2.Size = New System.Drawing.Size(60, 17)
        Me.radTargetLevel2.TabIndex = 9
        Me.radTargetLevel2.TabStop = True
        Me.radTargetLevel2.Text = "Level 2"
        Me.radTargetLevel2.UseVisualStyleBackColor = True
        '
        'radTargetLevel1
        '
        Me.radTargetLevel1.AutoSize = True
        Me.radTargetLevel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTargetLevel1.Location = New System.Drawing.Point(6, 20)
        Me.radTargetLevel1.Name = "radTargetLevel1"
        Me.radTargetLevel1.Size = New System.Drawing.Size(60, 17)
        Me.radTargetLevel1.TabIndex = 8
        Me.radTargetLevel1.TabStop = True
        Me.radTargetLevel1.Text = "Level 1"
        Me.radTargetLevel1.UseVisualStyleBackColor = True
        '
        'grpCopyData
        '
        Me.grpCopyData.Controls.Add(Me.chbLOS)
        Me.grpCopyData.Controls.Add(Me.chbCommentsC)
        Me.grpCopyData.Controls.Add(Me.chbAssessmentPost)
        Me.grpCopyData.Controls.Add(Me.chbCommentsB)
        Me.grpCopyData.Controls.Add(Me.chbCommentsA)
        Me.grpCopyData.Controls.Add(Me.chbAssessment)
        Me.grpCopyData.Controls.Add(Me.chbThruput)
        Me.grpCopyData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCopyData.Location = New System.Drawing.Point(12, 380)
        Me.grpCopyData.Name = "grpCopyData"
        Me.grpCopyData.Size = New System.Drawing.Size(285, 117)
        Me.grpCopyData.TabIndex = 9
        Me.grpCopyData.TabStop = False
        Me.grpCopyData.Text = "Data to Copy"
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
        Me.chbCommentsC.Location = New System.Drawing.Point(141, 67)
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
        Me.chbCommentsB.Location = New System.Drawing.Point(141, 44)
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
        Me.chbCommentsA.Location = New System.Drawing.Point(141, 21)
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
        'grpSourceLevel
        '
        Me.grpSourceLevel.Controls.Add(Me.radSourceLevel1)
        Me.grpSourceLevel.Controls.Add(Me.radSourceLevel2)
        Me.grpSourceLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSourceLevel.Location = New System.Drawing.Point(12, 199)
        Me.grpSourceLevel.Name = "grpSourceLevel"
        Me.grpSourceLevel.Size = New System.Drawing.Size(285, 71)
        Me.grpSourceLevel.TabIndex = 10
        Me.grpSourceLevel.TabStop = False
        Me.grpSourceLevel.Text = "Select level to Copy from:"
        '
        'grpTargetLevel
        '
        Me.grpTargetLevel.Controls.Add(Me.radTargetLevel2)
        Me.grpTargetLevel.Controls.Add(Me.radTargetLevel1)
        Me.grpTargetLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTargetLevel.Location = New System.Drawing.Point(303, 199)
        Me.grpTargetLevel.Name = "grpTargetLevel"
        Me.grpTargetLevel.Size = New System.Drawing.Size(285, 71)
        Me.grpTargetLevel.TabIndex = 11
        Me.grpTargetLevel.TabStop = False
        Me.grpTargetLevel.Text = "Select level to Copy to:"
        '
        'grpPeriodsSource
        '
        Me.grpPeriodsSource.Controls.Add(Me.clbPeriodsSource)
        Me.grpPeriodsSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPeriodsSource.Location = New System.Drawing.Point(12, 276)
        Me.grpPeriodsSource.Name = "grpPeriodsSource"
        Me.grpPeriodsSource.Size = New System.Drawing.Size(285, 98)
        Me.grpPeriodsSource.TabIndex = 12
        Me.grpPeriodsSource.TabStop = False
        Me.grpPeriodsSource.Text = "Select periods to Copy from:"
        '
        'clbPeriodsSource
        '
        Me.clbPeriodsSource.CheckOnClick = True
        Me.clbPeriodsSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clbPeriodsSource.FormattingEnabled = True
        Me.clbPeriodsSource.Location = New System.Drawing.Point(6, 21)
        Me.clbPeriodsSource.Name = "clbPeriodsSource"
        Me.clbPeriodsSource.Size = New System.Drawing.Size(273, 64)
        Me.clbPeriodsSource.TabIndex = 7
        '
        'grpPeriodsTarget
        '
        Me.grpPeriodsTarget.Controls.Add(Me.clbPeriodsTarget)
        Me.grpPeriodsTarget.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPeriodsTarget.Location = New System.Drawing.Point(303, 276)
        Me.grpPeriodsTarget.Name = "grpPeriodsTarget"
        Me.grpPeriodsTarget.Size = New System.Drawing.Size(285, 98)
        Me.grpPeriodsTarget.TabIndex = 13
        Me.grpPeriodsTarget.TabStop = False
        Me.grpPeriodsTarget.Text = "Select periods to Copy to:"
        '
        'clbPeriodsTarget
        '
        Me.clbPeriodsTarget.CheckOnClick = True
        Me.clbPeriodsTarget.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clbPeriodsTarget.FormattingEnabled = True
        Me.clbPeriodsTarget.Location = New System.Drawing.Point(6, 21)
        Me.clbPeriodsTarget.Name = "clbPeriodsTarget"
        Me.clbPeriodsTarget.Size = New System.Drawing.Size(273, 64)
        Me.clbPeriodsTarget.TabIndex = 7
        '
        'grpOptionSource
        '
        Me.grpOptionSource.Controls.Add(Me.lsbOptionSource)
        Me.grpOptionSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOptionSource.Location = New System.Drawing.Point(12, 95)
        Me.grpOptionSource.Name = "grpOptionSource"
        Me.grpOptionSource.Size = New System.Drawing.Size(285, 98)
        Me.grpOptionSource.TabIndex = 14
        Me.grpOptionSource.TabStop = False
        Me.grpOptionSource.Text = "Select option to Copy from:"
        '
        'grpOptionTarget
        '
        Me.grpOptionTarget.Controls.Add(Me.lsbOptionTarget)
        Me.grpOptionTarget.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOptionTarget.Location = New System.Drawing.Point(303, 95)
        Me.grpOptionTarget.Name = "grpOptionTarget"
        Me.grpOptionTarget.Size = New System.Drawing.Size(285, 98)
        Me.grpOptionTarget.TabIndex = 15
        Me.grpOptionTarget.TabStop = False
        Me.grpOptionTarget.Text = "Select option to Copy to:"
        '
        'grpType
        '
        Me.grpType.Controls.Add(Me.lsbAssessType)
        Me.grpType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpType.Location = New System.Drawing.Point(12, 6)
        Me.grpType.Name = "grpType"
        Me.grpType.Size = New System.Drawing.Size(285, 83)
        Me.grpType.TabIndex = 16
        Me.grpType.TabStop = False
        Me.grpType.Text = "Select assessment type to copy"
        '
        'lsbAssessType
        '
        Me.lsbAssessType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsbAssessType.FormattingEnabled = True
        Me.lsbAssessType.Location = New System.Drawing.Point(6, 21)
        Me.lsbAssessType.Name = "lsbAssessType"
        Me.lsbAssessType.Size = New System.Drawing.Size(269, 56)
        Me.lsbAssessType.TabIndex = 1
        '
        'frmCopyAssessments
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(601, 501)
        Me.Controls.Add(Me.grpType)
        Me.Controls.Add(Me.grpOptionTarget)
        Me.Controls.Add(Me.grpOptionSource)
        Me.Controls.Add(Me.grpPeriodsTarget)
        Me.Controls.Add(Me.grpPeriodsSource)
        Me.Controls.Add(Me.grpTargetLevel)
        Me.Controls.Add(Me.grpSourceLevel)
        Me.Controls.Add(Me.grpCopyData)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCopyAssessments"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Copy assessments"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpCopyData.ResumeLayout(False)
        Me.grpCopyData.PerformLayout()
        Me.grpSourceLevel.ResumeLayout(False)
        Me.grpSourceLevel.PerformLayout()
        Me.grpTargetLevel.ResumeLayout(False)
        Me.grpTargetLevel.PerformLayout()
        Me.grpPeriodsSource.ResumeLayout(False)
        Me.grpPeriodsTarget.ResumeLayout(False)
        Me.grpOptionSource.ResumeLayout(False)
        Me.grpOptionTarget.ResumeLayout(False)
        Me.grpType.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lsbOptionSource As System.Windows.Forms.ListBox
    Friend WithEvents lsbOptionTarget As System.Windows.Forms.ListBox
    Friend WithEvents radSourceLevel2 As System.Windows.Forms.RadioButton
    Friend WithEvents radSourceLevel1 As System.Windows.Forms.RadioButton
    Friend WithEvents radTargetLevel2 As System.Windows.Forms.RadioButton
    Friend WithEvents radTargetLevel1 As System.Windows.Forms.RadioButton
    Friend WithEvents grpCopyData As System.Windows.Forms.GroupBox
    Friend WithEvents chbCommentsB As System.Windows.Forms.CheckBox
    Friend WithEvents chbCommentsA As System.Windows.Forms.CheckBox
    Friend WithEvents chbAssessment As System.Windows.Forms.CheckBox
    Friend WithEvents chbThruput As System.Windows.Forms.CheckBox
    Friend WithEvents grpSourceLevel As System.Windows.Forms.GroupBox
    Friend WithEvents grpTargetLevel As System.Windows.Forms.GroupBox
    Friend WithEvents chbAssessmentPost As System.Windows.Forms.CheckBox
    Friend WithEvents chbCommentsC As System.Windows.Forms.CheckBox
    Friend WithEvents grpPeriodsSource As System.Windows.Forms.GroupBox
    Friend WithEvents clbPeriodsSource As System.Windows.Forms.CheckedListBox
    Friend WithEvents chbLOS As System.Windows.Forms.CheckBox
    Friend WithEvents grpPeriodsTarget As System.Windows.Forms.GroupBox
    Friend WithEvents clbPeriodsTarget As System.Windows.Forms.CheckedListBox
    Friend WithEvents grpOptionSource As System.Windows.Forms.GroupBox
    Friend WithEvents grpOptionTarget As System.Windows.Forms.GroupBox
    Friend WithEvents grpType As System.Windows.Forms.GroupBox
    Friend WithEvents lsbAssessType As System.Windows.Forms.ListBox

End Class
