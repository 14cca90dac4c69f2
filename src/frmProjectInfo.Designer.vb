<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProjectInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProjectInfo))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.tabColumnHeaders = New System.Windows.Forms.TabPage()
        Me.grpHeaders = New System.Windows.Forms.GroupBox()
        Me.txtCommentsCHeader = New System.Windows.Forms.TextBox()
        Me.lblCommentsC = New System.Windows.Forms.Label()
        Me.txtCommentsBHeader = New System.Windows.Forms.TextBox()
        Me.lblCommentsB = New System.Windows.Forms.Label()
        Me.txtCommentsAHeader = New System.Windows.Forms.TextBox()
        Me.lblCommentsA = New System.Windows.Forms.Label()
        Me.tabOptions = New System.Windows.Forms.TabPage()
        Me.grpOptions = New System.Windows.Forms.GroupBox()
        Me.btnDeleteAssessment = New System.Windows.Forms.Button()
        Me.btnCopyAssessments = New System.Windows.Forms.Button()
        Me.btnRename = New System.Windows.Forms.Button()
        Me.lsbOption = New System.Windows.Forms.ListBox()
        Me.tabPostAssessment = New System.Windows.Forms.TabPage()
        Me.grpDatePost = New System.Windows.Forms.GroupBox()
        Me.dtpDatePost = New System.Windows.Forms.DateTimePicker()
        Me.grpWorkshopLocationPost = New System.Windows.Forms.GroupBox()
        Me.txtWorkshopLocationPost = New System.Windows.Forms.TextBox()
        Me.grpAssessorPost = New System.Windows.Forms.GroupBox()
        Me.txtAssessorPost = New System.Windows.Forms.TextBox()
        Me.tabAssessment = New System.Windows.Forms.TabPage()
        Me.grpDate = New System.Windows.Forms.GroupBox()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.grpAssessor = New System.Windows.Forms.GroupBox()
        Me.txtAssessor = New System.Windows.Forms.TextBox()
        Me.grpConclusions = New System.Windows.Forms.GroupBox()
        Me.txtConclusions = New System.Windows.Forms.TextBox()
        Me.grpAssumptions = New System.Windows.Forms.GroupBox()
        Me.txtAssumptions = New System.Windows.Forms.TextBox()
        Me.grpProposedWorks = New System.Windows.Forms.GroupBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtLGA = New System.Windows.Forms.TextBox()
        Me.lblLGA = New System.Windows.Forms.Label()
        Me.txtMapRef = New System.Windows.Forms.TextBox()
        Me.lblMapRef = New System.Windows.Forms.Label()
        Me.txtProposedWorks = New System.Windows.Forms.TextBox()
        Me.grpWorkshopLocation = New System.Windows.Forms.GroupBox()
        Me.txtWorkshopLocation = New System.Windows.Forms.TextBox()
        Me.tabProjectInfo = New System.Windows.Forms.TabControl()
        Me.txtFacilitator = New System.Windows.Forms.TextBox()
        Me.lblFacilitator = New System.Windows.Forms.Label()
        Me.lblOperator = New System.Windows.Forms.Label()
        Me.txtOperator = New System.Windows.Forms.TextBox()
        Me.lblAssessors = New System.Windows.Forms.Label()
        Me.lblAssessorsPost = New System.Windows.Forms.Label()
        Me.lblOperatorPost = New System.Windows.Forms.Label()
        Me.txtOperatorPost = New System.Windows.Forms.TextBox()
        Me.lblFacilitatorPost = New System.Windows.Forms.Label()
        Me.txtFacilitatorPost = New System.Windows.Forms.TextBox()
        Me.tabColumnHeaders.SuspendLayout()
        Me.grpHeaders.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.grpOptions.SuspendLayout()
        Me.tabPostAssessment.SuspendLayout()
        Me.grpDatePost.SuspendLayout()
        Me.grpWorkshopLocationPost.SuspendLayout()
        Me.grpAssessorPost.SuspendLayout()
        Me.tabAssessment.SuspendLayout()
        Me.grpDate.SuspendLayout()
        Me.grpAssessor.SuspendLayout()
        Me.grpConclusions.SuspendLayout()
        Me.grpAssumptions.SuspendLayout()
        Me.grpProposedWorks.SuspendLayout()
        Me.grpWorkshopLocation.SuspendLayout()
        Me.tabProjectInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(795, 564)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(61, 22)
        Me.btnClose.TabIndex = 24
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'dlgColor
        '
        Me.dlgColor.SolidColorOnly = True
        '
        'tabColumnHeaders
        '
        Me.tabColumnHeaders.Controls.Add(Me.grpHeaders)
        Me.tabColumnHeaders.Location = New System.Drawing.Point(4, 22)
        Me.tabColumnHeaders.Name = "tabColumnHeaders"
        Me.tabColumnHeaders.Padding = New System.Windows.Forms.Padding(3)
        Me.tabColumnHeaders.Size = New System.Drawing.Size(858, 520)
        Me.tabColumnHeaders.TabIndex = 3
        Me.tabColumnHeaders.Text = "Column Headers"
        Me.tabColumnHeaders.UseVisualStyleBackColor = True
        '
        'grpHeaders
        '
        Me.grpHeaders.Controls.Add(Me.txtCommentsCHeader)
        Me.grpHeaders.Controls.Add(Me.lblCommentsC)
        Me.grpHeaders.Controls.Add(Me.txtCommentsBHeader)
        Me.grpHeaders.Controls.Add(Me.lblCommentsB)
        Me.grpHeaders.Controls.Add(Me.txtCommentsAHeader)
        Me.grpHeaders.Controls.Add(Me.lblCommentsA)
        Me.grpHeaders.Location = New System.Drawing.Point(6, 6)
        Me.grpHeaders.Name = "grpHeaders"
        Me.grpHeaders.Size = New System.Drawing.Size(207, 112)
        Me.grpHeaders.TabIndex = 30
        Me.grpHeaders.TabStop = False
        Me.grpHeaders.Text = "Column Headers"
        '
        'txtCommentsCHeader
        '
        Me.txtCommentsCHeader.Location = New System.Drawing.Point(71, 76)
        Me.txtCommentsCHeader.Name = "txtCommentsCHeader"
        Me.txtCommentsCHeader.Size = New System.Drawing.Size(118, 20)
        Me.txtCommentsCHeader.TabIndex = 8
        '
        'lblCommentsC
        '
        Me.lblCommentsC.AutoSize = True
        Me.lblCommentsC.Location = New System.Drawing.Point(6, 79)
        Me.lblCommentsC.Name = "lblCommentsC"
        Me.lblCommentsC.Size = New System.Drawing.Size(63, 13)
        Me.lblCommentsC.TabIndex = 7
        Me.lblCommentsC.Text = "CommentsC"
        '
        'txtCommentsBHeader
        '
        Me.txtCommentsBHeader.Location = New System.Drawing.Point(71, 49)
        Me.txtCommentsBHeader.Name = "txtCommentsBHeader"
        Me.txtCommentsBHeader.Size = New System.Drawing.Size(118, 20)
        Me.txtCommentsBHeader.TabIndex = 6
        '
        'lblCommentsB
        '
        Me.lblCommentsB.AutoSize = True
        Me.lblCommentsB.Location = New System.Drawing.Point(6, 52)
        Me.lblCommentsB.Name = "lblCommentsB"
        Me.lblCommentsB.Size = New System.Drawing.Size(63, 13)
        Me.lblCommentsB.TabIndex = 5
        Me.lblCommentsB.Text = "CommentsB"
        '
        'txtCommentsAHeader
        '
        Me.txtCommentsAHeader.Location = New System.Drawing.Point(71, 23)
        Me.txtCommentsAHeader.Name = "txtCommentsAHeader"
        Me.txtCommentsAHeader.Size = New System.Drawing.Size(118, 20)
        Me.txtCommentsAHeader.TabIndex = 4
        '
        'lblCommentsA
        '
        Me.lblCommentsA.AutoSize = True
        Me.lblCommentsA.Location = New System.Drawing.Point(6, 26)
        Me.lblCommentsA.Name = "lblCommentsA"
        Me.lblCommentsA.Size = New System.Drawing.Size(63, 13)
        Me.lblCommentsA.TabIndex = 3
        Me.lblCommentsA.Text = "CommentsA"
        '
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.grpOptions)
        Me.tabOptions.Location = New System.Drawing.Point(4, 22)
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOptions.Size = New System.Drawing.Size(858, 520)
        Me.tabOptions.TabIndex = 2
        Me.tabOptions.Text = "Project Options"
        Me.tabOptions.UseVisualStyleBackColor = True
        '
        'grpOptions
        '
        Me.grpOptions.Controls.Add(Me.btnDeleteAssessment)
        Me.grpOptions.Controls.Add(Me.btnCopyAssessments)
        Me.grpOptions.Controls.Add(Me.btnRename)
        Me.grpOptions.Controls.Add(Me.lsbOption)
        Me.grpOptions.Location = New System.Drawing.Point(6, 6)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(433, 182)
        Me.grpOptions.TabIndex = 23
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "Option Names"
        '
        'btnDeleteAssessment
        '
        Me.btnDeleteAssessment.Location = New System.Drawing.Point(217, 152)
        Me.btnDeleteAssessment.Name = "btnDeleteAssessment"
        Me.btnDeleteAssessment.Size = New System.Drawing.Size(110, 24)
        Me.btnDeleteAssessment.TabIndex = 22
        Me.btnDeleteAssessment.Text = "Delete Assessments"
        Me.btnDeleteAssessment.UseVisualStyleBackColor = True
        '
        'btnCopyAssessments
        '
        Me.btnCopyAssessments.Location = New System.Drawing.Point(90, 152)
        Me.btnCopyAssessments.Name = "btnCopyAssessments"
        Me.btnCopyAssessments.Size = New System.Drawing.Size(120, 24)
        Me.btnCopyAssessments.TabIndex = 21
        Me.btnCopyAssessments.Text = "Copy Assessments"
        Me.btnCopyAssessments.UseVisualStyleBackColor = True
        '
        'btnRename
        '
        Me.btnRename.Location = New System.Drawing.Point(6, 152)
        Me.btnRename.Name = "btnRename"
        Me.btnRename.Size = New System.Drawing.Size(78, 24)
        Me.btnRename.TabIndex = 20
        Me.btnRename.Text = "Rename"
        Me.btnRename.UseVisualStyleBackColor = True
        '
        'lsbOption
        '
        Me.lsbOption.FormattingEnabled = True
        Me.lsbOption.Location = New System.Drawing.Point(6, 19)
        Me.lsbOption.Name = "lsbOption"
        Me.lsbOption.Size = New System.Drawing.Size(421, 121)
        Me.lsbOption.TabIndex = 19
        '
        'tabPostAssessment
        '
        Me.tabPostAssessment.Controls.Add(Me.grpDatePost)
        Me.tabPostAssessment.Controls.Add(Me.grpWorkshopLocationPost)
        Me.tabPostAssessment.Controls.Add(Me.grpAssessorPost)
        Me.tabPostAssessment.Location = New System.Drawing.Point(4, 22)
        Me.tabPostAssessment.Name = "tabPostAssessment"
        Me.tabPostAssessment.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPostAssessment.Size = New System.Drawing.Size(858, 520)
        Me.tabPostAssessment.TabIndex = 1
        Me.tabPostAssessment.Text = "Post-Assessment"
        Me.tabPostAssessment.UseVisualStyleBackColor = True
        '
        'grpDatePost
        '
        Me.grpDatePost.Controls.Add(Me.dtpDatePost)
        Me.grpDatePost.Location = New System.Drawing.Point(8, 6)
        Me.grpDatePost.Name = "grpDatePost"
        Me.grpDatePost.Size = New System.Drawing.Size(210, 49)
        Me.grpDatePost.TabIndex = 32
        Me.grpDatePost.TabStop = False
        Me.grpDatePost.Text = "Post-Implementation Workshop Date"
        '
        'dtpDatePost
        '
        Me.dtpDatePost.Location = New System.Drawing.Point(6, 19)
        Me.dtpDatePost.Name = "dtpDatePost"
        Me.dtpDatePost.Size = New System.Drawing.Size(188, 20)
        Me.dtpDatePost.TabIndex = 0
        '
        'grpWorkshopLocationPost
        '
        Me.grpWorkshopLocationPost.Controls.Add(Me.txtWorkshopLocationPost)
        Me.grpWorkshopLocationPost.Location = New System.Drawing.Point(225, 6)
        Me.grpWorkshopLocationPost.Name = "grpWorkshopLocationPost"
        Me.grpWorkshopLocationPost.Size = New System.Drawing.Size(216, 49)
        Me.grpWorkshopLocationPost.TabIndex = 33
        Me.grpWorkshopLocationPost.TabStop = False
        Me.grpWorkshopLocationPost.Text = "Post-Implementation Workshop Location"
        '
        'txtWorkshopLocationPost
        '
        Me.txtWorkshopLocationPost.Location = New System.Drawing.Point(6, 19)
        Me.txtWorkshopLocationPost.Name = "txtWorkshopLocationPost"
        Me.txtWorkshopLocationPost.Size = New System.Drawing.Size(204, 20)
        Me.txtWorkshopLocationPost.TabIndex = 1
        '
        'grpAssessorPost
        '
        Me.grpAssessorPost.Controls.Add(Me.lblAssessorsPost)
        Me.grpAssessorPost.Controls.Add(Me.lblOperatorPost)
        Me.grpAssessorPost.Controls.Add(Me.txtOperatorPost)
        Me.grpAssessorPost.Controls.Add(Me.lblFacilitatorPost)
        Me.grpAssessorPost.Controls.Add(Me.txtFacilitatorPost)
        Me.grpAssessorPost.Controls.Add(Me.txtAssessorPost)
        Me.grpAssessorPost.Location = New System.Drawing.Point(8, 61)
        Me.grpAssessorPost.Name = "grpAssessorPost"
        Me.grpAssessorPost.Size = New System.Drawing.Size(844, 108)
        Me.grpAssessorPost.TabIndex = 31
        Me.grpAssessorPost.TabStop = False
        Me.grpAssessorPost.Text = "Post-Implementation assessed by: (key persons and titles)"
        '
        'txtAssessorPost
        '
        Me.txtAssessorPost.Location = New System.Drawing.Point(6, 69)
        Me.txtAssessorPost.Name = "txtAssessorPost"
        Me.txtAssessorPost.Size = New System.Drawing.Size(832, 20)
        Me.txtAssessorPost.TabIndex = 0
        '
        'tabAssessment
        '
        Me.tabAssessment.Controls.Add(Me.grpDate)
        Me.tabAssessment.Controls.Add(Me.grpAssessor)
        Me.tabAssessment.Controls.Add(Me.grpConclusions)
        Me.tabAssessment.Controls.Add(Me.grpAssumptions)
        Me.tabAssessment.Controls.Add(Me.grpProposedWorks)
        Me.tabAssessment.Controls.Add(Me.grpWorkshopLocation)
        Me.tabAssessment.Location = New System.Drawing.Point(4, 22)
        Me.tabAssessment.Name = "tabAssessment"
        Me.tabAssessment.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAssessment.Size = New System.Drawing.Size(858, 520)
        Me.tabAssessment.TabIndex = 0
        Me.tabAssessment.Text = "Assessment"
        Me.tabAssessment.UseVisualStyleBackColor = True
        '
        'grpDate
        '
        Me.grpDate.Controls.Add(Me.dtpDate)
        Me.grpDate.Location = New System.Drawing.Point(6, 6)
        Me.grpDate.Name = "grpDate"
        Me.grpDate.Size = New System.Drawing.Size(210, 49)
        Me.grpDate.TabIndex = 25
        Me.grpDate.TabStop = False
        Me.grpDate.Text = "Assessment/Workshop Date"
        '
        'dtpDate
        '
        Me.dtpDate.Location = New System.Drawing.Point(6, 19)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(188, 20)
        Me.dtpDate.TabIndex = 0
        '
        'grpAssessor
        '
        Me.grpAssessor.Controls.Add(Me.lblAssessors)
        Me.grpAssessor.Controls.Add(Me.lblOperator)
        Me.grpAssessor.Controls.Add(Me.txtOperator)
        Me.grpAssessor.Controls.Add(Me.lblFacilitator)
        Me.grpAssessor.Controls.Add(Me.txtFacilitator)
        Me.grpAssessor.Controls.Add(Me.txtAssessor)
        Me.grpAssessor.Location = New System.Drawing.Point(6, 61)
        Me.grpAssessor.Name = "grpAssessor"
        Me.grpAssessor.Size = New System.Drawing.Size(846, 110)
        Me.grpAssessor.TabIndex = 22
        Me.grpAssessor.TabStop = False
        Me.grpAssessor.Text = "Assessed by: (key persons and titles)"
        '
        'txtAssessor
        '
        Me.txtAssessor.Location = New System.Drawing.Point(6, 64)
        Me.txtAssessor.Name = "txtAssessor"
        Me.txtAssessor.Size = New System.Drawing.Size(834, 20)
        Me.txtAssessor.TabIndex = 0
        '
        'grpConclusions
        '
        Me.grpConclusions.Controls.Add(Me.txtConclusions)
        Me.grpConclusions.Location = New System.Drawing.Point(6, 426)
        Me.grpConclusions.Name = "grpConclusions"
        Me.grpConclusions.Size = New System.Drawing.Size(846, 88)
        Me.grpConclusions.TabIndex = 27
        Me.grpConclusions.TabStop = False
        Me.grpConclusions.Text = "Conclusions"
        '
        'txtConclusions
        '
        Me.txtConclusions.Location = New System.Drawing.Point(6, 17)
        Me.txtConclusions.Multiline = True
        Me.txtConclusions.Name = "txtConclusions"
        Me.txtConclusions.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtConclusions.Size = New System.Drawing.Size(834, 65)
        Me.txtConclusions.TabIndex = 0
        '
        'grpAssumptions
        '
        Me.grpAssumptions.Controls.Add(Me.txtAssumptions)
        Me.grpAssumptions.Location = New System.Drawing.Point(6, 332)
        Me.grpAssumptions.Name = "grpAssumptions"
        Me.grpAssumptions.Size = New System.Drawing.Size(846, 88)
        Me.grpAssumptions.TabIndex = 28
        Me.grpAssumptions.TabStop = False
        Me.grpAssumptions.Text = "Assumptions"
        '
        'txtAssumptions
        '
        Me.txtAssumptions.Location = New System.Drawing.Point(6, 17)
        Me.txtAssumptions.Multiline = True
        Me.txtAssumptions.Name = "txtAssumptions"
        Me.txtAssumptions.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAssumptions.Size = New System.Drawing.Size(834, 65)
        Me.txtAssumptions.TabIndex = 0
        '
        'grpProposedWorks
        '
        Me.grpProposedWorks.Controls.Add(Me.lblDescription)
        Me.grpProposedWorks.Controls.Add(Me.txtLGA)
        Me.grpProposedWorks.Controls.Add(Me.lblLGA)
        Me.grpProposedWorks.Controls.Add(Me.txtMapRef)
        Me.grpProposedWorks.Controls.Add(Me.lblMapRef)
        Me.grpProposedWorks.Controls.Add(Me.txtProposedWorks)
        Me.grpProposedWorks.Location = New System.Drawing.Point(6, 177)
        Me.grpProposedWorks.Name = "grpProposedWorks"
        Me.grpProposedWorks.Size = New System.Drawing.Size(846, 149)
        Me.grpProposedWorks.TabIndex = 26
        Me.grpProposedWorks.TabStop = False
        Me.grpProposedWorks.Text = "Proposed Works"
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(6, 62)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(150, 13)
        Me.lblDescription.TabIndex = 5
        Me.lblDescription.Text = "Description of proposed works"
        '
        'txtLGA
        '
        Me.txtLGA.Location = New System.Drawing.Point(247, 24)
        Me.txtLGA.Name = "txtLGA"
        Me.txtLGA.Size = New System.Drawing.Size(180, 20)
        Me.txtLGA.TabIndex = 4
        '
        'lblLGA
        '
        Me.lblLGA.AutoSize = True
        Me.lblLGA.Location = New System.Drawing.Point(199, 27)
        Me.lblLGA.Name = "lblLGA"
        Me.lblLGA.Size = New System.Drawing.Size(42, 13)
        Me.lblLGA.TabIndex = 3
        Me.lblLGA.Text = "Council"
        '
        'txtMapRef
        '
        Me.txtMapRef.Location = New System.Drawing.Point(93, 24)
        Me.txtMapRef.Name = "txtMapRef"
        Me.txtMapRef.Size = New System.Drawing.Size(64, 20)
        Me.txtMapRef.TabIndex = 2
        '
        'lblMapRef
        '
        Me.lblMapRef.AutoSize = True
        Me.lblMapRef.Location = New System.Drawing.Point(6, 27)
        Me.lblMapRef.Name = "lblMapRef"
        Me.lblMapRef.Size = New System.Drawing.Size(81, 13)
        Me.lblMapRef.TabIndex = 1
        Me.lblMapRef.Text = "Map Reference"
        '
        'txtProposedWorks
        '
        Me.txtProposedWorks.Location = New System.Drawing.Point(6, 78)
        Me.txtProposedWorks.Multiline = True
        Me.txtProposedWorks.Name = "txtProposedWorks"
        Me.txtProposedWorks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtProposedWorks.Size = New System.Drawing.Size(834, 65)
        Me.txtProposedWorks.TabIndex = 0
        '
        'grpWorkshopLocation
        '
        Me.grpWorkshopLocation.Controls.Add(Me.txtWorkshopLocation)
        Me.grpWorkshopLocation.Location = New System.Drawing.Point(223, 6)
        Me.grpWorkshopLocation.Name = "grpWorkshopLocation"
        Me.grpWorkshopLocation.Size = New System.Drawing.Size(216, 49)
        Me.grpWorkshopLocation.TabIndex = 29
        Me.grpWorkshopLocation.TabStop = False
        Me.grpWorkshopLocation.Text = "Workshop Location"
        '
        'txtWorkshopLocation
        '
        Me.txtWorkshopLocation.Location = New System.Drawing.Point(6, 19)
        Me.txtWorkshopLocation.Name = "txtWorkshopLocation"
        Me.txtWorkshopLocation.Size = New System.Drawing.Size(204, 20)
        Me.txtWorkshopLocation.TabIndex = 1
        '
        'tabProjectInfo
        '
        Me.tabProjectInfo.Controls.Add(Me.tabAssessment)
        Me.tabProjectInfo.Controls.Add(Me.tabPostAssessment)
        Me.tabProjectInfo.Controls.Add(Me.tabOptions)
        Me.tabProjectInfo.Controls.Add(Me.tabColumnHeaders)
        Me.tabProjectInfo.Location = New System.Drawing.Point(0, 12)
        Me.tabProjectInfo.Name = "tabProjectInfo"
        Me.tabProjectInfo.SelectedIndex = 0
        Me.tabProjectInfo.Size = New System.Drawing.Size(866, 546)
        Me.tabProjectInfo.TabIndex = 34
        '
        'txtFacilitator
        '
        Me.txtFacilitator.Location = New System.Drawing.Point(64, 19)
        Me.txtFacilitator.Name = "txtFacilitator"
        Me.txtFacilitator.Size = New System.Drawing.Size(204, 20)
        Me.txtFacilitator.TabIndex = 1
        '
        'lblFacilitator
        '
        Me.lblFacilitator.AutoSize = True
        Me.lblFacilitator.Location = New System.Drawing.Point(6, 22)
        Me.lblFacilitator.Name = "lblFacilitator"
        Me.lblFacilitator.Size = New System.Drawing.Size(52, 13)
        Me.lblFacilitator.TabIndex = 2
        Me.lblFacilitator.Text = "Facilitator"
        '
        'lblOperator
        '
        Me.lblOperator.AutoSize = True
        Me.lblOperator.Location = New System.Drawing.Point(310, 22)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.Size = New System.Drawing.Size(48, 13)
        Me.lblOperator.TabIndex = 4
        Me.lblOperator.Text = "Operator"
        '
        'txtOperator
        '
        Me.txtOperator.Location = New System.Drawing.Point(368, 19)
        Me.txtOperator.Name = "txtOperator"
        Me.txtOperator.Size = New System.Drawing.Size(204, 20)
        Me.txtOperator.TabIndex = 3
        '
        'lblAssessors
        '
        Me.lblAssessors.AutoSize = True
        Me.lblAssessors.Location = New System.Drawing.Point(6, 48)
        Me.lblAssessors.Name = "lblAssessors"
        Me.lblAssessors.Size = New System.Drawing.Size(132, 13)
        Me.lblAssessors.TabIndex = 5
        Me.lblAssessors.Text = "Other workshop attendees"
        '
        'lblAssessorsPost
        '
        Me.lblAssessorsPost.AutoSize = True
        Me.lblAssessorsPost.Location = New System.Drawing.Point(9, 48)
        Me.lblAssessorsPost.Name = "lblAssessorsPost"
        Me.lblAssessorsPost.Size = New System.Drawing.Size(132, 13)
        Me.lblAssessorsPost.TabIndex = 10
        Me.lblAssessorsPost.Text = "Other workshop attendees"
        '
        'lblOperatorPost
        '
        Me.lblOperatorPost.AutoSize = True
        Me.lblOperatorPost.Location = New System.Drawing.Point(313, 22)
        Me.lblOperatorPost.Name = "lblOperatorPost"
        Me.lblOperatorPost.Size = New System.Drawing.Size(48, 13)
        Me.lblOperatorPost.TabIndex = 9
        Me.lblOperatorPost.Text = "Operator"
        '
        'txtOperatorPost
        '
        Me.txtOperatorPost.Location = New System.Drawing.Point(371, 19)
        Me.txtOperatorPost.Name = "txtOperatorPost"
        Me.txtOperatorPost.Size = New System.Drawing.Size(204, 20)
        Me.txtOperatorPost.TabIndex = 8
        '
        'lblFacilitatorPost
        '
        Me.lblFacilitatorPost.AutoSize = True
        Me.lblFacilitatorPost.Location = New System.Drawing.Point(9, 22)
        Me.lblFacilitatorPost.Name = "lblFacilitatorPost"
        Me.lblFacilitatorPost.Size = New System.Drawing.Size(52, 13)
        Me.lblFacilitatorPost.TabIndex = 7
        Me.lblFacilitatorPost.Text = "Facilitator"
        '
        'txtFacilitatorPost
        '
        Me.txtFacilitatorPost.Location = New System.Drawing.Point(67, 19)
        Me.txtFacilitatorPost.Name = "txtFacilitatorPost"
        Me.txtFacilitatorPost.Size = New System.Drawing.Size(204, 20)
        Me.txtFacilitatorPost.TabIndex = 6
        '
        'frmProjectInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(868, 598)
        Me.Controls.Add(Me.tabProjectInfo)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProjectInfo"
        Me.Text = "Edit Project Information"
        Me.tabColumnHeaders.ResumeLayout(False)
        Me.grpHeaders.ResumeLayout(False)
        Me.grpHeaders.PerformLayout()
        Me.tabOptions.ResumeLayout(False)
        Me.grpOptions.ResumeLayout(False)
        Me.tabPostAssessment.ResumeLayout(False)
        Me.grpDatePost.ResumeLayout(False)
        Me.grpWorkshopLocationPost.ResumeLayout(False)
        Me.grpWorkshopLocationPost.PerformLayout()
        Me.grpAssessorPost.ResumeLayout(False)
        Me.grpAssessorPost.PerformLayout()
        Me.tabAssessment.ResumeLayout(False)
        Me.grpDate.ResumeLayout(False)
        Me.grpAssessor.ResumeLayout(False)
        Me.grpAssessor.PerformLayout()
        Me.grpConclusions.ResumeLayout(False)
        Me.grpConclusions.PerformLayout()
        Me.grpAssumptions.ResumeLayout(False)
        Me.grpAssumptions.PerformLayout()
        Me.grpProposedWorks.ResumeLayout(False)
        Me.grpProposedWorks.PerformLayout()
        Me.grpWorkshopLocation.ResumeLayout(False)
        Me.grpWorkshopLocation.PerformLayout()
        Me.tabProjectInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents dlgColor As System.Windows.Forms.ColorDialog
    Friend WithEvents tabColumnHeaders As System.Windows.Forms.TabPage
    Friend WithEvents grpHeaders As System.Windows.Forms.GroupBox
    Friend WithEvents txtCommentsCHeader As System.Windows.Forms.TextBox
    Friend WithEvents lblCommentsC As System.Windows.Forms.Label
    Friend WithEvents txtCommentsBHeader As System.Windows.Forms.TextBox
    Friend WithEvents lblCommentsB As System.Windows.Forms.Label
    Friend WithEvents txtCommentsAHeader As System.Windows.Forms.TextBox
    Friend WithEvents lblCommentsA As System.Windows.Forms.Label
    Friend WithEvents tabOptions As System.Windows.Forms.TabPage
    Friend WithEvents grpOptions As System.Windows.Forms.GroupBox
    Friend WithEvents btnDeleteAssessment As System.Windows.Forms.Button
    Friend WithEvents btnCopyAssessments As System.Windows.Forms.Button
    Friend WithEvents btnRename As System.Windows.Forms.Button
    Friend WithEvents lsbOption As System.Windows.Forms.ListBox
    Friend WithEvents tabPostAssessment As System.Windows.Forms.TabPage
    Friend WithEvents grpDatePost As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDatePost As System.Windows.Forms.DateTimePicker
    Friend WithEvents grpWorkshopLocationPost As System.Windows.Forms.GroupBox
    Friend WithEvents txtWorkshopLocationPost As System.Windows.Forms.TextBox
    Friend WithEvents grpAssessorPost As System.Windows.Forms.GroupBox
    Friend WithEvents txtAssessorPost As System.Windows.Forms.TextBox
    Friend WithEvents tabAssessment As System.Windows.Forms.TabPage
    Friend WithEvents grpDate As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents grpAssessor As System.Windows.Forms.GroupBox
    Friend WithEvents txtAssessor As System.Windows.Forms.TextBox
    Friend WithEvents grpConclusions As System.Windows.Forms.GroupBox
    Friend WithEvents txtConclusions As System.Windows.Forms.TextBox
    Friend WithEvents grpAssumptions As System.Windows.Forms.GroupBox
    Friend WithEvents txtAssumptions As System.Windows.Forms.TextBox
    Friend WithEvents grpProposedWorks As System.Windows.Forms.GroupBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtLGA As System.Windows.Forms.TextBox
    Friend WithEvents lblLGA As System.Windows.Forms.Label
    Friend WithEvents txtMapRef As System.Windows.Forms.TextBox
    Friend WithEvents lblMapRef As System.Windows.Forms.Label
    Friend WithEvents txtProposedWorks As System.Windows.Forms.TextBox
    Friend WithEvents grpWorkshopLocation As System.Windows.Forms.GroupBox
    Friend WithEvents txtWorkshopLocation As System.Windows.Forms.TextBox
    Friend WithEvents tabProjectInfo As System.Windows.Forms.TabControl
    Friend WithEvents lblAssessors As System.Windows.Forms.Label
    Friend WithEvents lblOperator As System.Windows.Forms.Label
    Friend WithEvents txtOperator As System.Windows.Forms.TextBox
    Friend WithEvents lblFacilitator As System.Windows.Forms.Label
    Friend WithEvents txtFacilitator As System.Windows.Forms.TextBox
    Friend WithEvents lblAssessorsPost As System.Windows.Forms.Label
    Friend WithEvents lblOperatorPost As System.Windows.Forms.Label
    Friend WithEvents txtOperatorPost As System.Windows.Forms.TextBox
    Friend WithEvents lblFacilitatorPost As System.Windows.Forms.Label
    Friend WithEvents txtFacilitatorPost As System.Windows.Forms.TextBox
End Class
