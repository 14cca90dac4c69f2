<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReport))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnCreate = New System.Windows.Forms.Button()
        Me.grpLevel = New System.Windows.Forms.GroupBox()
        Me.radLevel2 = New System.Windows.Forms.RadioButton()
        Me.radLevel1 = New System.Windows.Forms.RadioButton()
        Me.grpTimePeriods = New System.Windows.Forms.GroupBox()
        Me.clbPeriods = New System.Windows.Forms.CheckedListBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.grpOptions = New System.Windows.Forms.GroupBox()
        Me.clbOptions = New System.Windows.Forms.CheckedListBox()
        Me.grpReportSections = New System.Windows.Forms.GroupBox()
        Me.chbCombineComments = New System.Windows.Forms.CheckBox()
        Me.chbCommentsC = New System.Windows.Forms.CheckBox()
        Me.chbIncludeAllAssessmentsComments = New System.Windows.Forms.CheckBox()
        Me.chbCommentsA = New System.Windows.Forms.CheckBox()
        Me.chbOperatingGapMap = New System.Windows.Forms.CheckBox()
        Me.chbCommentsB = New System.Windows.Forms.CheckBox()
        Me.chbRUH = New System.Windows.Forms.CheckBox()
        Me.chbMaps = New System.Windows.Forms.CheckBox()
        Me.chbGraphs = New System.Windows.Forms.CheckBox()
        Me.chbConclusions = New System.Windows.Forms.CheckBox()
        Me.chbAssumptions = New System.Windows.Forms.CheckBox()
        Me.chbSummary = New System.Windows.Forms.CheckBox()
        Me.chbProposal = New System.Windows.Forms.CheckBox()
        Me.chbTitle = New System.Windows.Forms.CheckBox()
        Me.grpReportType = New System.Windows.Forms.GroupBox()
        Me.radPostImplementation = New System.Windows.Forms.RadioButton()
        Me.radAssessment = New System.Windows.Forms.RadioButton()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.grpType = New System.Windows.Forms.GroupBox()
        Me.lsbAssessType = New System.Windows.Forms.ListBox()
        Me.grpLevel.SuspendLayout()
        Me.grpTimePeriods.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grpOptions.SuspendLayout()
        Me.grpReportSections.SuspendLayout()
        Me.grpReportType.SuspendLayout()
        Me.grpType.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(61, 22)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnCreate
        '
        Me.btnCreate.Location = New System.Drawing.Point(4, 4)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Size = New System.Drawing.Size(61, 22)
        Me.btnCreate.TabIndex = 1
        Me.btnCreate.Text = "Create"
        Me.btnCreate.UseVisualStyleBackColor = True
        '
        'grpLevel
        '
        Me.grpLevel.Controls.Add(Me.radLevel2)
        Me.grpLevel.Controls.Add(Me.radLevel1)
        Me.grpLevel.Location = New System.Drawing.Point(12, 94)
        Me.grpLevel.Name = "grpLevel"
        Me.grpLevel.Size = New System.Drawing.Size(116, 62)
        Me.grpLevel.TabIndex = 8
        Me.grpLevel.TabStop = False
        Me.grpLevel.Text = "Assessment Level"
        '
        'radLevel2
        '
        Me.radLevel2.AutoSize = True
        Me.radLevel2.Location = New System.Drawing.Point(10, 41)
        Me.radLevel2.Name = "radLevel2"
        Me.radLevel2.Size = New System.Drawing.Size(60, 17)
        Me.radLevel2.TabIndex = 1
        Me.radLevel2.Text = "Level 2"
        Me.radLevel2.UseVisualStyleBackColor = True
        '
        'radLevel1
        '
        Me.radLevel1.AutoSize = True
        Me.radLevel1.Location = New System.Drawing.Point(10, 18)
        Me.radLevel1.Name = "radLevel1"
        Me.radLevel1.Size = New System.Drawing.Size(60, 17)
        Me.radLevel1.TabIndex = 0
        Me.radLevel1.Text = "Level 1"
        Me.radLevel1.UseVisualStyleBackColor = True
        '
        'grpTimePeriods
        '
        Me.grpTimePeriods.Controls.Add(Me.clbPeriods)
        Me.grpTimePeriods.Location = New System.Drawing.Point(134, 13)
        Me.grpTimePeriods.Name = "grpTimePeriods"
        Me.grpTimePeriods.Size = New System.Drawing.Size(130, 143)
        Me.grpTimePeriods.TabIndex = 9
        Me.grpTimePeriods.TabStop = False
        Me.grpTimePeriods.Text = "Time Periods"
        '
        'clbPeriods
        '
        Me.clbPeriods.BackColor = System.Drawing.SystemColors.Control
        Me.clbPeriods.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.clbPeriods.CheckOnClick = True
        Me.clbPeriods.FormattingEnabled = True
        Me.clbPeriods.Location = New System.Drawing.Point(6, 19)
        Me.clbPeriods.Name = "clbPeriods"
        Me.clbPeriods.Size = New System.Drawing.Size(118, 120)
        Me.clbPeriods.TabIndex = 6
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(431, 411)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnCreate)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnCancel)
        Me.SplitContainer1.Size = New System.Drawing.Size(139, 29)
        Me.SplitContainer1.SplitterDistance = 68
        Me.SplitContainer1.TabIndex = 11
        '
        'grpOptions
        '
        Me.grpOptions.Controls.Add(Me.clbOptions)
        Me.grpOptions.Location = New System.Drawing.Point(270, 13)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(300, 143)
        Me.grpOptions.TabIndex = 13
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "Options"
        '
        'clbOptions
        '
        Me.clbOptions.BackColor = System.Drawing.SystemColors.Control
        Me.clbOptions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.clbOptions.CheckOnClick = True
        Me.clbOptions.FormattingEnabled = True
        Me.clbOptions.Location = New System.Drawing.Point(6, 19)
        Me.clbOptions.Name = "clbOptions"
        Me.clbOptions.Size = New System.Drawing.Size(288, 120)
        Me.clbOptions.TabIndex = 5
        '
        'grpReportSections
        '
        Me.grpReportSections.Controls.Add(Me.chbCombineComments)
        Me.grpReportSections.Controls.Add(Me.chbCommentsC)
        Me.grpReportSections.Controls.Add(Me.chbIncludeAllAssessmentsComments)
        Me.grpReportSections.Controls.Add(Me.chbCommentsA)
        Me.grpReportSections.Controls.Add(Me.chbOperatingGapMap)
        Me.grpReportSections.Controls.Add(Me.chbCommentsB)
        Me.grpReportSections.Controls.Add(Me.chbRUH)
        Me.grpReportSections.Controls.Add(Me.chbMaps)
        Me.grpReportSections.Controls.Add(Me.chbGraphs)
        Me.grpReportSections.Controls.Add(Me.chbConclusions)
        Me.grpReportSections.Controls.Add(Me.chbAssumptions)
        Me.grpReportSections.Controls.Add(Me.chbSummary)
        Me.grpReportSections.Controls.Add(Me.chbProposal)
        Me.grpReportSections.Controls.Add(Me.chbTitle)
        Me.grpReportSections.Location = New System.Drawing.Point(159, 162)
        Me.grpReportSections.Name = "grpReportSections"
        Me.grpReportSections.Size = New System.Drawing.Size(413, 243)
        Me.grpReportSections.TabIndex = 14
        Me.grpReportSections.TabStop = False
        Me.grpReportSections.Text = "Report Sections"
        '
        'chbCombineComments
        '
        Me.chbCombineComments.AutoSize = True
        Me.chbCombineComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbCombineComments.Location = New System.Drawing.Point(197, 86)
        Me.chbCombineComments.Name = "chbCombineComments"
        Me.chbCombineComments.Size = New System.Drawing.Size(109, 16)
        Me.chbCombineComments.TabIndex = 21
        Me.chbCombineComments.Text = "Combine Comments"
        Me.chbCombineComments.UseVisualStyleBackColor = True
        '
        'chbCommentsC
        '
        Me.chbCommentsC.AutoSize = True
        Me.chbCommentsC.Location = New System.Drawing.Point(181, 63)
        Me.chbCommentsC.Name = "chbCommentsC"
        Me.chbCommentsC.Size = New System.Drawing.Size(82, 17)
        Me.chbCommentsC.TabIndex = 20
        Me.chbCommentsC.Text = "CommentsC"
        Me.chbCommentsC.UseVisualStyleBackColor = True
        '
        'chbIncludeAllAssessmentsComments
        '
        Me.chbIncludeAllAssessmentsComments.AutoSize = True
        Me.chbIncludeAllAssessmentsComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbIncludeAllAssessmentsComments.Location = New System.Drawing.Point(197, 108)
        Me.chbIncludeAllAssessmentsComments.Name = "chbIncludeAllAssessmentsComments"
        Me.chbIncludeAllAssessmentsComments.Size = New System.Drawing.Size(171, 16)
        Me.chbIncludeAllAssessmentsComments.TabIndex = 18
        Me.chbIncludeAllAssessmentsComments.Text = "Include assessments with 0 change"
        Me.chbIncludeAllAssessmentsComments.UseVisualStyleBackColor = True
        '
        'chbCommentsA
        '
        Me.chbCommentsA.AutoSize = True
        Me.chbCommentsA.Location = New System.Drawing.Point(181, 18)
        Me.chbCommentsA.Name = "chbCommentsA"
        Me.chbCommentsA.Size = New System.Drawing.Size(82, 17)
        Me.chbCommentsA.TabIndex = 13
        Me.chbCommentsA.Text = "CommentsA"
        Me.chbCommentsA.UseVisualStyleBackColor = True
        '
        'chbOperatingGapMap
        '
        Me.chbOperatingGapMap.AutoSize = True
        Me.chbOperatingGapMap.Location = New System.Drawing.Point(6, 173)
        Me.chbOperatingGapMap.Name = "chbOperatingGapMap"
        Me.chbOperatingGapMap.Size = New System.Drawing.Size(119, 17)
        Me.chbOperatingGapMap.TabIndex = 12
        Me.chbOperatingGapMap.Text = "Operating Gap Map"
        Me.chbOperatingGapMap.UseVisualStyleBackColor = True
        '
        'chbCommentsB
        '
        Me.chbCommentsB.AutoSize = True
        Me.chbCommentsB.Location = New System.Drawing.Point(181, 41)
        Me.chbCommentsB.Name = "chbCommentsB"
        Me.chbCommentsB.Size = New System.Drawing.Size(82, 17)
        Me.chbCommentsB.TabIndex = 11
        Me.chbCommentsB.Text = "CommentsB"
        Me.chbCommentsB.UseVisualStyleBackColor = True
        '
        'chbRUH
        '
        Me.chbRUH.AutoSize = True
        Me.chbRUH.Location = New System.Drawing.Point(6, 196)
        Me.chbRUH.Name = "chbRUH"
        Me.chbRUH.Size = New System.Drawing.Size(146, 17)
        Me.chbRUH.TabIndex = 10
        Me.chbRUH.Text = "Road Use Hierarchy Map"
        Me.chbRUH.UseVisualStyleBackColor = True
        '
        'chbMaps
        '
        Me.chbMaps.AutoSize = True
        Me.chbMaps.Location = New System.Drawing.Point(6, 151)
        Me.chbMaps.Name = "chbMaps"
        Me.chbMaps.Size = New System.Drawing.Size(111, 17)
        Me.chbMaps.TabIndex = 9
        Me.chbMaps.Text = "Assessment Maps"
        Me.chbMaps.UseVisualStyleBackColor = True
        '
        'chbGraphs
        '
        Me.chbGraphs.AutoSize = True
        Me.chbGraphs.Location = New System.Drawing.Point(6, 129)
        Me.chbGraphs.Name = "chbGraphs"
        Me.chbGraphs.Size = New System.Drawing.Size(119, 17)
        Me.chbGraphs.TabIndex = 8
        Me.chbGraphs.Text = "Assessment Graphs"
        Me.chbGraphs.UseVisualStyleBackColor = True
        '
        'chbConclusions
        '
        Me.chbConclusions.AutoSize = True
        Me.chbConclusions.Location = New System.Drawing.Point(6, 107)
        Me.chbConclusions.Name = "chbConclusions"
        Me.chbConclusions.Size = New System.Drawing.Size(83, 17)
        Me.chbConclusions.TabIndex = 7
        Me.chbConclusions.Text = "Conclusions"
        Me.chbConclusions.UseVisualStyleBackColor = True
        '
        'chbAssumptions
        '
        Me.chbAssumptions.AutoSize = True
        Me.chbAssumptions.Location = New System.Drawing.Point(6, 85)
        Me.chbAssumptions.Name = "chbAssumptions"
        Me.chbAssumptions.Size = New System.Drawing.Size(85, 17)
        Me.chbAssumptions.TabIndex = 6
        Me.chbAssumptions.Text = "Assumptions"
        Me.chbAssumptions.UseVisualStyleBackColor = True
        '
        'chbSummary
        '
        Me.chbSummary.AutoSize = True
        Me.chbSummary.Location = New System.Drawing.Point(6, 63)
        Me.chbSummary.Name = "chbSummary"
        Me.chbSummary.Size = New System.Drawing.Size(69, 17)
        Me.chbSummary.TabIndex = 5
        Me.chbSummary.Text = "Summary"
        Me.chbSummary.UseVisualStyleBackColor = True
        '
        'chbProposal
        '
        Me.chbProposal.AutoSize = True
        Me.chbProposal.Location = New System.Drawing.Point(6, 41)
        Me.chbProposal.Name = "chbProposal"
        Me.chbProposal.Size = New System.Drawing.Size(105, 17)
        Me.chbProposal.TabIndex = 4
        Me.chbProposal.Text = "Proposed Works"
        Me.chbProposal.UseVisualStyleBackColor = True
        '
        'chbTitle
        '
        Me.chbTitle.AutoSize = True
        Me.chbTitle.Location = New System.Drawing.Point(6, 19)
        Me.chbTitle.Name = "chbTitle"
        Me.chbTitle.Size = New System.Drawing.Size(46, 17)
        Me.chbTitle.TabIndex = 3
        Me.chbTitle.Text = "Title"
        Me.chbTitle.UseVisualStyleBackColor = True
        '
        'grpReportType
        '
        Me.grpReportType.Controls.Add(Me.radPostImplementation)
        Me.grpReportType.Controls.Add(Me.radAssessment)
        Me.grpReportType.Location = New System.Drawing.Point(12, 162)
        Me.grpReportType.Name = "grpReportType"
        Me.grpReportType.Size = New System.Drawing.Size(141, 143)
        Me.grpReportType.TabIndex = 15
        Me.grpReportType.TabStop = False
        Me.grpReportType.Text = "Report Type"
        '
        'radPostImplementation
        '
        Me.radPostImplementation.AutoSize = True
        Me.radPostImplementation.Location = New System.Drawing.Point(10, 41)
        Me.radPostImplementation.Name = "radPostImplementation"
        Me.radPostImplementation.Size = New System.Drawing.Size(119, 17)
        Me.radPostImplementation.TabIndex = 1
        Me.radPostImplementation.Text = "Post-implementation"
        Me.radPostImplementation.UseVisualStyleBackColor = True
        '
        'radAssessment
        '
        Me.radAssessment.AutoSize = True
        Me.radAssessment.Location = New System.Drawing.Point(10, 18)
        Me.radAssessment.Name = "radAssessment"
        Me.radAssessment.Size = New System.Drawing.Size(81, 17)
        Me.radAssessment.TabIndex = 0
        Me.radAssessment.Text = "Assessment"
        Me.radAssessment.UseVisualStyleBackColor = True
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgress.Location = New System.Drawing.Point(12, 425)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(90, 15)
        Me.lblProgress.TabIndex = 16
        Me.lblProgress.Text = "report progress"
        '
        'grpType
        '
        Me.grpType.Controls.Add(Me.lsbAssessType)
        Me.grpType.Location = New System.Drawing.Point(12, 13)
        Me.grpType.Name = "grpType"
        Me.grpType.Size = New System.Drawing.Size(116, 75)
        Me.grpType.TabIndex = 17
        Me.grpType.TabStop = False
        Me.grpType.Text = "Assessment Level"
        '
        'lsbAssessType
        '
        Me.lsbAssessType.FormattingEnabled = True
        Me.lsbAssessType.Location = New System.Drawing.Point(10, 19)
        Me.lsbAssessType.Name = "lsbAssessType"
        Me.lsbAssessType.Size = New System.Drawing.Size(100, 43)
        Me.lsbAssessType.TabIndex = 6
        '
        'frmReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(582, 450)
        Me.Controls.Add(Me.grpType)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.grpReportType)
        Me.Controls.Add(Me.grpReportSections)
        Me.Controls.Add(Me.grpOptions)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.grpTimePeriods)
        Me.Controls.Add(Me.grpLevel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReport"
        Me.Text = "Create MS Word Report"
        Me.grpLevel.ResumeLayout(False)
        Me.grpLevel.PerformLayout()
        Me.grpTimePeriods.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.grpOptions.ResumeLayout(False)
        Me.grpReportSections.ResumeLayout(False)
        Me.grpReportSections.PerformLayout()
        Me.grpReportType.ResumeLayout(False)
        Me.grpReportType.PerformLayout()
        Me.grpType.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnCreate As System.Windows.Forms.Button
    Friend WithEvents grpLevel As System.Windows.Forms.GroupBox
    Friend WithEvents grpTimePeriods As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents grpOptions As System.Windows.Forms.GroupBox
    Friend WithEvents grpReportSections As System.Windows.Forms.GroupBox
    Friend WithEvents chbMaps As System.Windows.Forms.CheckBox
    Friend WithEvents chbGraphs As System.Windows.Forms.CheckBox
    Friend WithEvents chbConclusions As System.Windows.Forms.CheckBox
    Friend WithEvents chbAssumptions As System.Windows.Forms.CheckBox
    Friend WithEvents chbSummary As System.Windows.Forms.CheckBox
    Friend WithEvents chbProposal As System.Windows.Forms.CheckBox
    Friend WithEvents chbTitle As System.Windows.Forms.CheckBox
    Friend WithEvents radLevel2 As System.Windows.Forms.RadioButton
    Friend WithEvents radLevel1 As System.Windows.Forms.RadioButton
    Friend WithEvents chbRUH As System.Windows.Forms.CheckBox
    Friend WithEvents chbCommentsB As System.Windows.Forms.CheckBox
    Friend WithEvents chbOperatingGapMap As System.Windows.Forms.CheckBox
    Friend WithEvents chbCommentsA As System.Windows.Forms.CheckBox
    Friend WithEvents chbIncludeAllAssessmentsComments As System.Windows.Forms.CheckBox
    Friend WithEvents grpReportType As System.Windows.Forms.GroupBox
    Friend WithEvents radPostImplementation As System.Windows.Forms.RadioButton
    Friend WithEvents radAssessment As System.Windows.Forms.RadioButton
    Friend WithEvents chbCommentsC As System.Windows.Forms.CheckBox
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents clbOptions As System.Windows.Forms.CheckedListBox
    Friend WithEvents clbPeriods As System.Windows.Forms.CheckedListBox
    Friend WithEvents chbCombineComments As System.Windows.Forms.CheckBox
    Friend WithEvents grpType As System.Windows.Forms.GroupBox
    Friend WithEvents lsbAssessType As System.Windows.Forms.ListBox
End Class
