Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.picMain = New System.Windows.Forms.PictureBox()
        Me.grpIntersection = New System.Windows.Forms.GroupBox()
        Me.numDiameter = New System.Windows.Forms.NumericUpDown()
        Me.chbInterUnderlineText = New System.Windows.Forms.CheckBox()
        Me.lblInterFontSize = New System.Windows.Forms.Label()
        Me.cboInterFontSize = New System.Windows.Forms.ComboBox()
        Me.chbInterFontBold = New System.Windows.Forms.CheckBox()
        Me.chbIDVerticalInter = New System.Windows.Forms.CheckBox()
        Me.numIDDisplayOffsetXInter = New System.Windows.Forms.NumericUpDown()
        Me.lblIDDisplayOffsetInter = New System.Windows.Forms.Label()
        Me.lblSize = New System.Windows.Forms.Label()
        Me.lblIntersectionID = New System.Windows.Forms.Label()
        Me.txtIntersectionID = New System.Windows.Forms.TextBox()
        Me.grpLink = New System.Windows.Forms.GroupBox()
        Me.clbPriorityRoutesA = New System.Windows.Forms.CheckedListBox()
        Me.chbLinkNoAssess1 = New System.Windows.Forms.CheckBox()
        Me.chbLinkNoAssess0 = New System.Windows.Forms.CheckBox()
        Me.chbLinkUnderlineText = New System.Windows.Forms.CheckBox()
        Me.lblLinkFontSize = New System.Windows.Forms.Label()
        Me.cboLinkFontSize = New System.Windows.Forms.ComboBox()
        Me.chbLinkFontBold = New System.Windows.Forms.CheckBox()
        Me.clbPriorityRoutesB = New System.Windows.Forms.CheckedListBox()
        Me.chbIDVerticalLink = New System.Windows.Forms.CheckBox()
        Me.chbIgnoreThruLinkRPF = New System.Windows.Forms.CheckBox()
        Me.numIDDisplayOffsetX = New System.Windows.Forms.NumericUpDown()
        Me.chbShowIcons = New System.Windows.Forms.CheckBox()
        Me.lblIDDisplayOffset = New System.Windows.Forms.Label()
        Me.txtLinkID = New System.Windows.Forms.TextBox()
        Me.lblRouteTypes = New System.Windows.Forms.Label()
        Me.lblPrincipalNetworks = New System.Windows.Forms.Label()
        Me.lblActivityCentres = New System.Windows.Forms.Label()
        Me.clbPlace = New System.Windows.Forms.CheckedListBox()
        Me.clbPrincipalNetwork = New System.Windows.Forms.CheckedListBox()
        Me.lblLinkID = New System.Windows.Forms.Label()
        Me.grpFeature = New System.Windows.Forms.GroupBox()
        Me.grpGraphicOptions = New System.Windows.Forms.GroupBox()
        Me.lblPeriodHide = New System.Windows.Forms.Label()
        Me.clbPeriodHide = New System.Windows.Forms.CheckedListBox()
        Me.chbArrowLoc9 = New System.Windows.Forms.CheckBox()
        Me.chbArrowLoc8 = New System.Windows.Forms.CheckBox()
        Me.chbArrowLoc7 = New System.Windows.Forms.CheckBox()
        Me.chbArrowLoc6 = New System.Windows.Forms.CheckBox()
        Me.chbArrowLoc4 = New System.Windows.Forms.CheckBox()
        Me.chbArrowLoc3 = New System.Windows.Forms.CheckBox()
        Me.chbArrowLoc2 = New System.Windows.Forms.CheckBox()
        Me.chbArrowLoc1 = New System.Windows.Forms.CheckBox()
        Me.numArrowLength = New System.Windows.Forms.NumericUpDown()
        Me.lblTransparency = New System.Windows.Forms.Label()
        Me.lblArrow = New System.Windows.Forms.Label()
        Me.chbGraphicSync = New System.Windows.Forms.CheckBox()
        Me.numTransparency = New System.Windows.Forms.NumericUpDown()
        Me.chbIDVerticalFeature = New System.Windows.Forms.CheckBox()
        Me.grpBitmap = New System.Windows.Forms.GroupBox()
        Me.numRotation = New System.Windows.Forms.NumericUpDown()
        Me.lblRotation = New System.Windows.Forms.Label()
        Me.numGraphicZoom = New System.Windows.Forms.NumericUpDown()
        Me.lblZoom = New System.Windows.Forms.Label()
        Me.picGraphic = New System.Windows.Forms.PictureBox()
        Me.grpShape = New System.Windows.Forms.GroupBox()
        Me.btnBgdColor = New System.Windows.Forms.Button()
        Me.cboFeatureShape = New System.Windows.Forms.ComboBox()
        Me.lblShape = New System.Windows.Forms.Label()
        Me.cboFeatureLineType = New System.Windows.Forms.ComboBox()
        Me.lblFeatureLineType = New System.Windows.Forms.Label()
        Me.lblFeatureHeight = New System.Windows.Forms.Label()
        Me.numFeatureHeight = New System.Windows.Forms.NumericUpDown()
        Me.lblFeatureWidth = New System.Windows.Forms.Label()
        Me.numFeatureWidth = New System.Windows.Forms.NumericUpDown()
        Me.chbFeatureUnderlineText = New System.Windows.Forms.CheckBox()
        Me.chbFeatureCentreText = New System.Windows.Forms.CheckBox()
        Me.lblFeatureFontSize = New System.Windows.Forms.Label()
        Me.cboFeatureFontSize = New System.Windows.Forms.ComboBox()
        Me.chbFeatureWrapText = New System.Windows.Forms.CheckBox()
        Me.chbFeatureFontBold = New System.Windows.Forms.CheckBox()
        Me.lblFeatureID = New System.Windows.Forms.Label()
        Me.txtFeatureID = New System.Windows.Forms.TextBox()
        Me.hsbMain = New System.Windows.Forms.HScrollBar()
        Me.vsbMain = New System.Windows.Forms.VScrollBar()
        Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.dgvEdit = New System.Windows.Forms.DataGridView()
        Me.picSummary = New System.Windows.Forms.PictureBox()
        Me.picLegend = New System.Windows.Forms.PictureBox()
        Me.chbSumApproaches = New System.Windows.Forms.CheckBox()
        Me.dlgSaveBitmap = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlsbtnNew = New System.Windows.Forms.ToolStripButton()
        Me.tlsBtnNewSelect = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnOpen = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnSave = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnReport = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnCopyAssessments = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnDeleteAssessments = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsbtnOperations = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnLiveability = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsbtnModify = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnGaps = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnAssessment = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnPostAssessment = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnTableView = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnThruputView = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsbtnUndo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsbtnOptions = New System.Windows.Forms.ToolStripButton()
        Me.tlscboOption = New System.Windows.Forms.ToolStripComboBox()
        Me.tlsbtnOptionsSummary = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlslblLevel = New System.Windows.Forms.ToolStripLabel()
        Me.tlsbtnLevel1 = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnLevel2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlslblPeriod = New System.Windows.Forms.ToolStripLabel()
        Me.tlscboPeriod = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsbtnConfig = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnHelp = New System.Windows.Forms.ToolStripButton()
        Me.tlsbtnWeb = New System.Windows.Forms.ToolStripButton()
        Me.cmsNetworkMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuUndoLastChange = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyImageToClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyWholeMapToClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyTableToClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyAssessmentToOtherPeriods = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddIntersection = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddMinorIntersection = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddFeature = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyFeature = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSplitLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReverseLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteObject = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteNetworkInRectangle = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZoomIn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZoomInBig = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZoomOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZoomOutBig = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRecentreNetwork = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStretchNetworkInRectanglex125 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCropNetworkToViewArea = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCropNetworkToRectangle = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBringToFront = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSendToBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.picTotal = New System.Windows.Forms.PictureBox()
        Me.imglstModes = New System.Windows.Forms.ImageList(Me.components)
        Me.chbSumModes = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabLegendDisplay = New System.Windows.Forms.TabControl()
        Me.tabLegend = New System.Windows.Forms.TabPage()
        Me.tabDisplay = New System.Windows.Forms.TabPage()
        Me.tbrGraphZoom = New System.Windows.Forms.TrackBar()
        Me.numLinkSelectorLineWidth = New System.Windows.Forms.NumericUpDown()
        Me.lblLinkSelectorLineWidth = New System.Windows.Forms.Label()
        Me.chbUseBgdShading = New System.Windows.Forms.CheckBox()
        Me.numGlobalFeatureTransparency = New System.Windows.Forms.NumericUpDown()
        Me.lblGlobalTransparency = New System.Windows.Forms.Label()
        Me.numMinVisDescLinkLen = New System.Windows.Forms.NumericUpDown()
        Me.lblMinVisDescLinkLen = New System.Windows.Forms.Label()
        Me.numRouteTypeWidth = New System.Windows.Forms.NumericUpDown()
        Me.lblRouteTypeWidth = New System.Windows.Forms.Label()
        Me.lblMiniGraphZoom = New System.Windows.Forms.Label()
        Me.tabWeightings = New System.Windows.Forms.TabPage()
        Me.chbIncludeMSF = New System.Windows.Forms.CheckBox()
        Me.lblRPF5 = New System.Windows.Forms.Label()
        Me.lblRPF = New System.Windows.Forms.Label()
        Me.cboUnsatisfactoryLOS = New System.Windows.Forms.ComboBox()
        Me.lblUnsatisfactoryLOS = New System.Windows.Forms.Label()
        Me.cboRelLOS5 = New System.Windows.Forms.ComboBox()
        Me.lblRelLOS5 = New System.Windows.Forms.Label()
        Me.lblMSF0 = New System.Windows.Forms.Label()
        Me.tbrMSF0 = New System.Windows.Forms.TrackBar()
        Me.chbIncludeREF = New System.Windows.Forms.CheckBox()
        Me.chbIncludeRPF = New System.Windows.Forms.CheckBox()
        Me.tabShow = New System.Windows.Forms.TabPage()
        Me.clbShow = New System.Windows.Forms.CheckedListBox()
        Me.tabEdit = New System.Windows.Forms.TabPage()
        Me.chbHideBlankAssessments = New System.Windows.Forms.CheckBox()
        Me.chbDropDownLists = New System.Windows.Forms.CheckBox()
        Me.chbUndo = New System.Windows.Forms.CheckBox()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.btnNextPage = New System.Windows.Forms.Button()
        Me.btnPrevPage = New System.Windows.Forms.Button()
        Me.spcMain = New System.Windows.Forms.SplitContainer()
        CType(Me.picMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpIntersection.SuspendLayout()
        CType(Me.numDiameter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numIDDisplayOffsetXInter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLink.SuspendLayout()
        CType(Me.numIDDisplayOffsetX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFeature.SuspendLayout()
        Me.grpGraphicOptions.SuspendLayout()
        CType(Me.numArrowLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTransparency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBitmap.SuspendLayout()
        CType(Me.numRotation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numGraphicZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGraphic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpShape.SuspendLayout()
        CType(Me.numFeatureHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFeatureWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLegend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.cmsNetworkMenu.SuspendLayout()
        CType(Me.picTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLegendDisplay.SuspendLayout()
        Me.tabLegend.SuspendLayout()
        Me.tabDisplay.SuspendLayout()
        CType(Me.tbrGraphZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLinkSelectorLineWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numGlobalFeatureTransparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMinVisDescLinkLen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRouteTypeWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabWeightings.SuspendLayout()
        CType(Me.tbrMSF0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabShow.SuspendLayout()
        Me.tabEdit.SuspendLayout()
        CType(Me.spcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcMain.Panel1.SuspendLayout()
        Me.spcMain.Panel2.SuspendLayout()
        Me.spcMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'picMain
        '
        Me.picMain.BackColor = System.Drawing.SystemColors.Window
        Me.picMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picMain.Location = New System.Drawing.Point(3, 3)
        Me.picMain.Name = "picMain"
        Me.picMain.Size = New System.Drawing.Size(155, 176)
        Me.picMain.TabIndex = 0
        Me.picMain.TabStop = False
        Me.picMain.Visible = False
        '
        'grpIntersection
        '
        Me.grpIntersection.Controls.Add(Me.numDiameter)
        Me.grpIntersection.Controls.Add(Me.chbInterUnderlineText)
        Me.grpIntersection.Controls.Add(Me.lblInterFontSize)
        Me.grpIntersection.Controls.Add(Me.cboInterFontSize)
        Me.grpIntersection.Controls.Add(Me.chbInterFontBold)
        Me.grpIntersection.Controls.Add(Me.chbIDVerticalInter)
        Me.grpIntersection.Controls.Add(Me.numIDDisplayOffsetXInter)
        Me.grpIntersection.Controls.Add(Me.lblIDDisplayOffsetInter)
        Me.grpIntersection.Controls.Add(Me.lblSize)
        Me.grpIntersection.Controls.Add(Me.lblIntersectionID)
        Me.grpIntersection.Controls.Add(Me.txtIntersectionID)
        Me.grpIntersection.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpIntersection.Location = New System.Drawing.Point(632, 3)
        Me.grpIntersection.Name = "grpIntersection"
        Me.grpIntersection.Size = New System.Drawing.Size(330, 138)
        Me.grpIntersection.TabIndex = 2
        Me.grpIntersection.TabStop = False
        Me.grpIntersection.Text = "Intersection Data"
        '
        'numDiameter
        '
        Me.numDiameter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numDiameter.Location = New System.Drawing.Point(281, 47)
        Me.numDiameter.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numDiameter.Name = "numDiameter"
        Me.numDiameter.Size = New System.Drawing.Size(43, 22)
        Me.numDiameter.TabIndex = 39
        Me.numDiameter.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'chbInterUnderlineText
        '
        Me.chbInterUnderlineText.AutoSize = True
        Me.chbInterUnderlineText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbInterUnderlineText.Location = New System.Drawing.Point(118, 91)
        Me.chbInterUnderlineText.Name = "chbInterUnderlineText"
        Me.chbInterUnderlineText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbInterUnderlineText.Size = New System.Drawing.Size(91, 17)
        Me.chbInterUnderlineText.TabIndex = 37
        Me.chbInterUnderlineText.Text = "Underline text"
        Me.chbInterUnderlineText.UseVisualStyleBackColor = True
        '
        'lblInterFontSize
        '
        Me.lblInterFontSize.AutoSize = True
        Me.lblInterFontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterFontSize.Location = New System.Drawing.Point(6, 76)
        Me.lblInterFontSize.Name = "lblInterFontSize"
        Me.lblInterFontSize.Size = New System.Drawing.Size(51, 13)
        Me.lblInterFontSize.TabIndex = 36
        Me.lblInterFontSize.Text = "Font Size"
        '
        'cboInterFontSize
        '
        Me.cboInterFontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboInterFontSize.FormattingEnabled = True
        Me.cboInterFontSize.Items.AddRange(New Object() {"8", "10", "14", "16"})
        Me.cboInterFontSize.Location = New System.Drawing.Point(61, 72)
        Me.cboInterFontSize.Name = "cboInterFontSize"
        Me.cboInterFontSize.Size = New System.Drawing.Size(44, 21)
        Me.cboInterFontSize.TabIndex = 35
        '
        'chbInterFontBold
        '
        Me.chbInterFontBold.AutoSize = True
        Me.chbInterFontBold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbInterFontBold.Location = New System.Drawing.Point(118, 74)
        Me.chbInterFontBold.Name = "chbInterFontBold"
        Me.chbInterFontBold.Size = New System.Drawing.Size(67, 17)
        Me.chbInterFontBold.TabIndex = 34
        Me.chbInterFontBold.Text = "Bold text"
        Me.chbInterFontBold.UseVisualStyleBackColor = True
        '
        'chbIDVerticalInter
        '
        Me.chbIDVerticalInter.AutoSize = True
        Me.chbIDVerticalInter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbIDVerticalInter.Location = New System.Drawing.Point(118, 106)
        Me.chbIDVerticalInter.Name = "chbIDVerticalInter"
        Me.chbIDVerticalInter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbIDVerticalInter.Size = New System.Drawing.Size(81, 19)
        Me.chbIDVerticalInter.TabIndex = 33
        Me.chbIDVerticalInter.Text = "ID Vertical"
        Me.chbIDVerticalInter.UseVisualStyleBackColor = True
        '
        'numIDDisplayOffsetXInter
        '
        Me.numIDDisplayOffsetXInter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numIDDisplayOffsetXInter.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numIDDisplayOffsetXInter.Location = New System.Drawing.Point(105, 49)
        Me.numIDDisplayOffsetXInter.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.numIDDisplayOffsetXInter.Minimum = New Decimal(New Integer() {200, 0, 0, -2147483648})
        Me.numIDDisplayOffsetXInter.Name = "numIDDisplayOffsetXInter"
        Me.numIDDisplayOffsetXInter.Size = New System.Drawing.Size(43, 20)
        Me.numIDDisplayOffsetXInter.TabIndex = 30
        '
        'lblIDDisplayOffsetInter
        '
        Me.lblIDDisplayOffsetInter.AutoSize = True
        Me.lblIDDisplayOffsetInter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIDDisplayOffsetInter.Location = New System.Drawing.Point(6, 51)
        Me.lblIDDisplayOffsetInter.Name = "lblIDDisplayOffsetInter"
        Me.lblIDDisplayOffsetInter.Size = New System.Drawing.Size(96, 13)
        Me.lblIDDisplayOffsetInter.TabIndex = 28
        Me.lblIDDisplayOffsetInter.Text = "Display offset (X,Y)"
        '
        'lblSize
        '
        Me.lblSize.AutoSize = True
        Me.lblSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSize.Location = New System.Drawing.Point(248, 53)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(27, 13)
        Me.lblSize.TabIndex = 3
        Me.lblSize.Text = "Size"
        '
        'lblIntersectionID
        '
        Me.lblIntersectionID.AutoSize = True
        Me.lblIntersectionID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntersectionID.Location = New System.Drawing.Point(4, 24)
        Me.lblIntersectionID.Name = "lblIntersectionID"
        Me.lblIntersectionID.Size = New System.Drawing.Size(18, 13)
        Me.lblIntersectionID.TabIndex = 1
        Me.lblIntersectionID.Text = "ID"
        '
        'txtIntersectionID
        '
        Me.txtIntersectionID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIntersectionID.Location = New System.Drawing.Point(28, 21)
        Me.txtIntersectionID.Name = "txtIntersectionID"
        Me.txtIntersectionID.Size = New System.Drawing.Size(171, 20)
        Me.txtIntersectionID.TabIndex = 0
        '
        'grpLink
        '
        Me.grpLink.Controls.Add(Me.clbPriorityRoutesA)
        Me.grpLink.Controls.Add(Me.chbLinkNoAssess1)
        Me.grpLink.Controls.Add(Me.chbLinkNoAssess0)
        Me.grpLink.Controls.Add(Me.chbLinkUnderlineText)
        Me.grpLink.Controls.Add(Me.lblLinkFontSize)
        Me.grpLink.Controls.Add(Me.cboLinkFontSize)
        Me.grpLink.Controls.Add(Me.chbLinkFontBold)
        Me.grpLink.Controls.Add(Me.clbPriorityRoutesB)
        Me.grpLink.Controls.Add(Me.chbIDVerticalLink)
        Me.grpLink.Controls.Add(Me.chbIgnoreThruLinkRPF)
        Me.grpLink.Controls.Add(Me.numIDDisplayOffsetX)
        Me.grpLink.Controls.Add(Me.chbShowIcons)
        Me.grpLink.Controls.Add(Me.lblIDDisplayOffset)
        Me.grpLink.Controls.Add(Me.txtLinkID)
        Me.grpLink.Controls.Add(Me.lblRouteTypes)
        Me.grpLink.Controls.Add(Me.lblPrincipalNetworks)
        Me.grpLink.Controls.Add(Me.lblActivityCentres)
        Me.grpLink.Controls.Add(Me.clbPlace)
        Me.grpLink.Controls.Add(Me.clbPrincipalNetwork)
        Me.grpLink.Controls.Add(Me.lblLinkID)
        Me.grpLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLink.Location = New System.Drawing.Point(3, 289)
        Me.grpLink.Name = "grpLink"
        Me.grpLink.Size = New System.Drawing.Size(963, 138)
        Me.grpLink.TabIndex = 3
        Me.grpLink.TabStop = False
        Me.grpLink.Text = "Link Data"
        '
        'clbPriorityRoutesA
        '
        Me.clbPriorityRoutesA.CheckOnClick = True
        Me.clbPriorityRoutesA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clbPriorityRoutesA.FormattingEnabled = True
        Me.clbPriorityRoutesA.Location = New System.Drawing.Point(220, 28)
        Me.clbPriorityRoutesA.Name = "clbPriorityRoutesA"
        Me.clbPriorityRoutesA.Size = New System.Drawing.Size(178, 109)
        Me.clbPriorityRoutesA.TabIndex = 29
        '
        'chbLinkNoAssess1
        '
        Me.chbLinkNoAssess1.AutoSize = True
        Me.chbLinkNoAssess1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbLinkNoAssess1.Location = New System.Drawing.Point(118, 115)
        Me.chbLinkNoAssess1.Name = "chbLinkNoAssess1"
        Me.chbLinkNoAssess1.Size = New System.Drawing.Size(107, 17)
        Me.chbLinkNoAssess1.TabIndex = 47
        Me.chbLinkNoAssess1.Text = "No Assess (Dir 1)"
        Me.chbLinkNoAssess1.UseVisualStyleBackColor = True
        '
        'chbLinkNoAssess0
        '
        Me.chbLinkNoAssess0.AutoSize = True
        Me.chbLinkNoAssess0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbLinkNoAssess0.Location = New System.Drawing.Point(9, 115)
        Me.chbLinkNoAssess0.Name = "chbLinkNoAssess0"
        Me.chbLinkNoAssess0.Size = New System.Drawing.Size(107, 17)
        Me.chbLinkNoAssess0.TabIndex = 46
        Me.chbLinkNoAssess0.Text = "No Assess (Dir 0)"
        Me.chbLinkNoAssess0.UseVisualStyleBackColor = True
        '
        'chbLinkUnderlineText
        '
        Me.chbLinkUnderlineText.AutoSize = True
        Me.chbLinkUnderlineText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbLinkUnderlineText.Location = New System.Drawing.Point(118, 79)
        Me.chbLinkUnderlineText.Name = "chbLinkUnderlineText"
        Me.chbLinkUnderlineText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbLinkUnderlineText.Size = New System.Drawing.Size(91, 17)
        Me.chbLinkUnderlineText.TabIndex = 39
        Me.chbLinkUnderlineText.Text = "Underline text"
        Me.chbLinkUnderlineText.UseVisualStyleBackColor = True
        '
        'lblLinkFontSize
        '
        Me.lblLinkFontSize.AutoSize = True
        Me.lblLinkFontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinkFontSize.Location = New System.Drawing.Point(6, 62)
        Me.lblLinkFontSize.Name = "lblLinkFontSize"
        Me.lblLinkFontSize.Size = New System.Drawing.Size(51, 13)
        Me.lblLinkFontSize.TabIndex = 38
        Me.lblLinkFontSize.Text = "Font Size"
        '
        'cboLinkFontSize
        '
        Me.cboLinkFontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLinkFontSize.FormattingEnabled = True
        Me.cboLinkFontSize.Items.AddRange(New Object() {"8", "10", "14", "16"})
        Me.cboLinkFontSize.Location = New System.Drawing.Point(56, 59)
        Me.cboLinkFontSize.Name = "cboLinkFontSize"
        Me.cboLinkFontSize.Size = New System.Drawing.Size(44, 21)
        Me.cboLinkFontSize.TabIndex = 37
        '
        'chbLinkFontBold
        '
        Me.chbLinkFontBold.AutoSize = True
        Me.chbLinkFontBold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbLinkFontBold.Location = New System.Drawing.Point(118, 63)
        Me.chbLinkFontBold.Name = "chbLinkFontBold"
        Me.chbLinkFontBold.Size = New System.Drawing.Size(67, 17)
        Me.chbLinkFontBold.TabIndex = 35
        Me.chbLinkFontBold.Text = "Bold text"
        Me.chbLinkFontBold.UseVisualStyleBackColor = True
        '
        'clbPriorityRoutesB
        '
        Me.clbPriorityRoutesB.CheckOnClick = True
        Me.clbPriorityRoutesB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clbPriorityRoutesB.FormattingEnabled = True
        Me.clbPriorityRoutesB.Location = New System.Drawing.Point(396, 28)
        Me.clbPriorityRoutesB.Name = "clbPriorityRoutesB"
        Me.clbPriorityRoutesB.Size = New System.Drawing.Size(139, 109)
        Me.clbPriorityRoutesB.TabIndex = 20
        '
        'chbIDVerticalLink
        '
        Me.chbIDVerticalLink.AutoSize = True
        Me.chbIDVerticalLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbIDVerticalLink.Location = New System.Drawing.Point(9, 77)
        Me.chbIDVerticalLink.Name = "chbIDVerticalLink"
        Me.chbIDVerticalLink.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbIDVerticalLink.Size = New System.Drawing.Size(81, 19)
        Me.chbIDVerticalLink.TabIndex = 32
        Me.chbIDVerticalLink.Text = "ID Vertical"
        Me.chbIDVerticalLink.UseVisualStyleBackColor = True
        '
        'chbIgnoreThruLinkRPF
        '
        Me.chbIgnoreThruLinkRPF.AutoSize = True
        Me.chbIgnoreThruLinkRPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbIgnoreThruLinkRPF.Location = New System.Drawing.Point(9, 94)
        Me.chbIgnoreThruLinkRPF.Name = "chbIgnoreThruLinkRPF"
        Me.chbIgnoreThruLinkRPF.Size = New System.Drawing.Size(187, 19)
        Me.chbIgnoreThruLinkRPF.TabIndex = 31
        Me.chbIgnoreThruLinkRPF.Text = "Ignore thru-Link RPF modifier"
        Me.chbIgnoreThruLinkRPF.UseVisualStyleBackColor = True
        '
        'numIDDisplayOffsetX
        '
        Me.numIDDisplayOffsetX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numIDDisplayOffsetX.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numIDDisplayOffsetX.Location = New System.Drawing.Point(106, 41)
        Me.numIDDisplayOffsetX.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.numIDDisplayOffsetX.Minimum = New Decimal(New Integer() {200, 0, 0, -2147483648})
        Me.numIDDisplayOffsetX.Name = "numIDDisplayOffsetX"
        Me.numIDDisplayOffsetX.Size = New System.Drawing.Size(41, 20)
        Me.numIDDisplayOffsetX.TabIndex = 30
        '
        'chbShowIcons
        '
        Me.chbShowIcons.AutoSize = True
        Me.chbShowIcons.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbShowIcons.Location = New System.Drawing.Point(399, 8)
        Me.chbShowIcons.Name = "chbShowIcons"
        Me.chbShowIcons.Size = New System.Drawing.Size(124, 19)
        Me.chbShowIcons.TabIndex = 28
        Me.chbShowIcons.Text = "Show Mode Icons"
        Me.chbShowIcons.UseVisualStyleBackColor = True
        '
        'lblIDDisplayOffset
        '
        Me.lblIDDisplayOffset.AutoSize = True
        Me.lblIDDisplayOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIDDisplayOffset.Location = New System.Drawing.Point(6, 43)
        Me.lblIDDisplayOffset.Name = "lblIDDisplayOffset"
        Me.lblIDDisplayOffset.Size = New System.Drawing.Size(96, 13)
        Me.lblIDDisplayOffset.TabIndex = 27
        Me.lblIDDisplayOffset.Text = "Display offset (X,Y)"
        '
        'txtLinkID
        '
        Me.txtLinkID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLinkID.Location = New System.Drawing.Point(28, 18)
        Me.txtLinkID.Name = "txtLinkID"
        Me.txtLinkID.Size = New System.Drawing.Size(181, 22)
        Me.txtLinkID.TabIndex = 18
        '
        'lblRouteTypes
        '
        Me.lblRouteTypes.AutoSize = True
        Me.lblRouteTypes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRouteTypes.Location = New System.Drawing.Point(217, 9)
        Me.lblRouteTypes.Name = "lblRouteTypes"
        Me.lblRouteTypes.Size = New System.Drawing.Size(97, 16)
        Me.lblRouteTypes.TabIndex = 25
        Me.lblRouteTypes.Text = "Route Types"
        '
        'lblPrincipalNetworks
        '
        Me.lblPrincipalNetworks.AutoSize = True
        Me.lblPrincipalNetworks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrincipalNetworks.Location = New System.Drawing.Point(597, 9)
        Me.lblPrincipalNetworks.Name = "lblPrincipalNetworks"
        Me.lblPrincipalNetworks.Size = New System.Drawing.Size(137, 16)
        Me.lblPrincipalNetworks.TabIndex = 24
        Me.lblPrincipalNetworks.Text = "Principal Networks"
        '
        'lblActivityCentres
        '
        Me.lblActivityCentres.AutoSize = True
        Me.lblActivityCentres.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivityCentres.Location = New System.Drawing.Point(852, 9)
        Me.lblActivityCentres.Name = "lblActivityCentres"
        Me.lblActivityCentres.Size = New System.Drawing.Size(48, 16)
        Me.lblActivityCentres.TabIndex = 23
        Me.lblActivityCentres.Text = "Place"
        '
        'clbPlace
        '
        Me.clbPlace.CheckOnClick = True
        Me.clbPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clbPlace.FormattingEnabled = True
        Me.clbPlace.Location = New System.Drawing.Point(792, 28)
        Me.clbPlace.Name = "clbPlace"
        Me.clbPlace.Size = New System.Drawing.Size(167, 109)
        Me.clbPlace.TabIndex = 22
        '
        'clbPrincipalNetwork
        '
        Me.clbPrincipalNetwork.CheckOnClick = True
        Me.clbPrincipalNetwork.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clbPrincipalNetwork.FormattingEnabled = True
        Me.clbPrincipalNetwork.Location = New System.Drawing.Point(541, 28)
        Me.clbPrincipalNetwork.Name = "clbPrincipalNetwork"
        Me.clbPrincipalNetwork.Size = New System.Drawing.Size(245, 109)
        Me.clbPrincipalNetwork.TabIndex = 21
        '
        'lblLinkID
        '
        Me.lblLinkID.AutoSize = True
        Me.lblLinkID.Location = New System.Drawing.Point(6, 21)
        Me.lblLinkID.Name = "lblLinkID"
        Me.lblLinkID.Size = New System.Drawing.Size(23, 16)
        Me.lblLinkID.TabIndex = 19
        Me.lblLinkID.Text = "ID"
        '
        'grpFeature
        '
        Me.grpFeature.Controls.Add(Me.grpGraphicOptions)
        Me.grpFeature.Controls.Add(Me.chbIDVerticalFeature)
        Me.grpFeature.Controls.Add(Me.grpBitmap)
        Me.grpFeature.Controls.Add(Me.grpShape)
        Me.grpFeature.Controls.Add(Me.chbFeatureUnderlineText)
        Me.grpFeature.Controls.Add(Me.chbFeatureCentreText)
        Me.grpFeature.Controls.Add(Me.lblFeatureFontSize)
        Me.grpFeature.Controls.Add(Me.cboFeatureFontSize)
        Me.grpFeature.Controls.Add(Me.chbFeatureWrapText)
        Me.grpFeature.Controls.Add(Me.chbFeatureFontBold)
        Me.grpFeature.Controls.Add(Me.lblFeatureID)
        Me.grpFeature.Controls.Add(Me.txtFeatureID)
        Me.grpFeature.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFeature.Location = New System.Drawing.Point(3, 145)
        Me.grpFeature.Name = "grpFeature"
        Me.grpFeature.Size = New System.Drawing.Size(963, 138)
        Me.grpFeature.TabIndex = 5
        Me.grpFeature.TabStop = False
        Me.grpFeature.Text = "Feature Data"
        '
        'grpGraphicOptions
        '
        Me.grpGraphicOptions.Controls.Add(Me.lblPeriodHide)
        Me.grpGraphicOptions.Controls.Add(Me.clbPeriodHide)
        Me.grpGraphicOptions.Controls.Add(Me.chbArrowLoc9)
        Me.grpGraphicOptions.Controls.Add(Me.chbArrowLoc8)
        Me.grpGraphicOptions.Controls.Add(Me.chbArrowLoc7)
        Me.grpGraphicOptions.Controls.Add(Me.chbArrowLoc6)
        Me.grpGraphicOptions.Controls.Add(Me.chbArrowLoc4)
        Me.grpGraphicOptions.Controls.Add(Me.chbArrowLoc3)
        Me.grpGraphicOptions.Controls.Add(Me.chbArrowLoc2)
        Me.grpGraphicOptions.Controls.Add(Me.chbArrowLoc1)
        Me.grpGraphicOptions.Controls.Add(Me.numArrowLength)
        Me.grpGraphicOptions.Controls.Add(Me.lblTransparency)
        Me.grpGraphicOptions.Controls.Add(Me.lblArrow)
        Me.grpGraphicOptions.Controls.Add(Me.chbGraphicSync)
        Me.grpGraphicOptions.Controls.Add(Me.numTransparency)
        Me.grpGraphicOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpGraphicOptions.Location = New System.Drawing.Point(618, 11)
        Me.grpGraphicOptions.Name = "grpGraphicOptions"
        Me.grpGraphicOptions.Size = New System.Drawing.Size(318, 122)
        Me.grpGraphicOptions.TabIndex = 35
        Me.grpGraphicOptions.TabStop = False
        Me.grpGraphicOptions.Text = "Graphic options"
        '
        'lblPeriodHide
        '
        Me.lblPeriodHide.AutoSize = True
        Me.lblPeriodHide.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodHide.Location = New System.Drawing.Point(6, 59)
        Me.lblPeriodHide.Name = "lblPeriodHide"
        Me.lblPeriodHide.Size = New System.Drawing.Size(102, 13)
        Me.lblPeriodHide.TabIndex = 36
        Me.lblPeriodHide.Text = "Hide during Periods:"
        '
        'clbPeriodHide
        '
        Me.clbPeriodHide.CheckOnClick = True
        Me.clbPeriodHide.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clbPeriodHide.FormattingEnabled = True
        Me.clbPeriodHide.Location = New System.Drawing.Point(9, 72)
        Me.clbPeriodHide.Name = "clbPeriodHide"
        Me.clbPeriodHide.Size = New System.Drawing.Size(117, 49)
        Me.clbPeriodHide.TabIndex = 35
        '
        'chbArrowLoc9
        '
        Me.chbArrowLoc9.AutoSize = True
        Me.chbArrowLoc9.Location = New System.Drawing.Point(242, 73)
        Me.chbArrowLoc9.Name = "chbArrowLoc9"
        Me.chbArrowLoc9.Size = New System.Drawing.Size(15, 14)
        Me.chbArrowLoc9.TabIndex = 34
        Me.chbArrowLoc9.UseVisualStyleBackColor = True
        '
        'chbArrowLoc8
        '
        Me.chbArrowLoc8.AutoSize = True
        Me.chbArrowLoc8.Location = New System.Drawing.Point(242, 58)
        Me.chbArrowLoc8.Name = "chbArrowLoc8"
        Me.chbArrowLoc8.Size = New System.Drawing.Size(15, 14)
        Me.chbArrowLoc8.TabIndex = 33
        Me.chbArrowLoc8.UseVisualStyleBackColor = True
        '
        'chbArrowLoc7
        '
        Me.chbArrowLoc7.AutoSize = True
        Me.chbArrowLoc7.Location = New System.Drawing.Point(242, 43)
        Me.chbArrowLoc7.Name = "chbArrowLoc7"
        Me.chbArrowLoc7.Size = New System.Drawing.Size(15, 14)
        Me.chbArrowLoc7.TabIndex = 32
        Me.chbArrowLoc7.UseVisualStyleBackColor = True
        '
        'chbArrowLoc6
        '
        Me.chbArrowLoc6.AutoSize = True
        Me.chbArrowLoc6.Location = New System.Drawing.Point(226, 73)
        Me.chbArrowLoc6.Name = "chbArrowLoc6"
        Me.chbArrowLoc6.Size = New System.Drawing.Size(15, 14)
        Me.chbArrowLoc6.TabIndex = 31
        Me.chbArrowLoc6.UseVisualStyleBackColor = True
        '
        'chbArrowLoc4
        '
        Me.chbArrowLoc4.AutoSize = True
        Me.chbArrowLoc4.Location = New System.Drawing.Point(226, 43)
        Me.chbArrowLoc4.Name = "chbArrowLoc4"
        Me.chbArrowLoc4.Size = New System.Drawing.Size(15, 14)
        Me.chbArrowLoc4.TabIndex = 29
        Me.chbArrowLoc4.UseVisualStyleBackColor = True
        '
        'chbArrowLoc3
        '
        Me.chbArrowLoc3.AutoSize = True
        Me.chbArrowLoc3.Location = New System.Drawing.Point(210, 73)
        Me.chbArrowLoc3.Name = "chbArrowLoc3"
        Me.chbArrowLoc3.Size = New System.Drawing.Size(15, 14)
        Me.chbArrowLoc3.TabIndex = 28
        Me.chbArrowLoc3.UseVisualStyleBackColor = True
        '
        'chbArrowLoc2
        '
        Me.chbArrowLoc2.AutoSize = True
        Me.chbArrowLoc2.Location = New System.Drawing.Point(210, 58)
        Me.chbArrowLoc2.Name = "chbArrowLoc2"
        Me.chbArrowLoc2.Size = New System.Drawing.Size(15, 14)
        Me.chbArrowLoc2.TabIndex = 27
        Me.chbArrowLoc2.UseVisualStyleBackColor = True
        '
        'chbArrowLoc1
        '
        Me.chbArrowLoc1.AutoSize = True
        Me.chbArrowLoc1.Location = New System.Drawing.Point(210, 43)
        Me.chbArrowLoc1.Name = "chbArrowLoc1"
        Me.chbArrowLoc1.Size = New System.Drawing.Size(15, 14)
        Me.chbArrowLoc1.TabIndex = 26
        Me.chbArrowLoc1.UseVisualStyleBackColor = True
        '
        'numArrowLength
        '
        Me.numArrowLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numArrowLength.Location = New System.Drawing.Point(263, 43)
        Me.numArrowLength.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numArrowLength.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numArrowLength.Name = "numArrowLength"
        Me.numArrowLength.Size = New System.Drawing.Size(46, 20)
        Me.numArrowLength.TabIndex = 25
        Me.numArrowLength.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'lblTransparency
        '
        Me.lblTransparency.AutoSize = True
        Me.lblTransparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransparency.Location = New System.Drawing.Point(6, 20)
        Me.lblTransparency.Name = "lblTransparency"
        Me.lblTransparency.Size = New System.Drawing.Size(72, 13)
        Me.lblTransparency.TabIndex = 18
        Me.lblTransparency.Text = "Transparency"
        '
        'lblArrow
        '
        Me.lblArrow.AutoSize = True
        Me.lblArrow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArrow.Location = New System.Drawing.Point(171, 27)
        Me.lblArrow.Name = "lblArrow"
        Me.lblArrow.Size = New System.Drawing.Size(138, 13)
        Me.lblArrow.TabIndex = 23
        Me.lblArrow.Text = "Arrow:   Location      Length"
        '
        'chbGraphicSync
        '
        Me.chbGraphicSync.AutoSize = True
        Me.chbGraphicSync.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbGraphicSync.Location = New System.Drawing.Point(11, 40)
        Me.chbGraphicSync.Name = "chbGraphicSync"
        Me.chbGraphicSync.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbGraphicSync.Size = New System.Drawing.Size(113, 17)
        Me.chbGraphicSync.TabIndex = 16
        Me.chbGraphicSync.Text = "Sync zoom to map"
        Me.chbGraphicSync.UseVisualStyleBackColor = True
        '
        'numTransparency
        '
        Me.numTransparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numTransparency.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numTransparency.Location = New System.Drawing.Point(84, 18)
        Me.numTransparency.Name = "numTransparency"
        Me.numTransparency.Size = New System.Drawing.Size(53, 20)
        Me.numTransparency.TabIndex = 19
        '
        'chbIDVerticalFeature
        '
        Me.chbIDVerticalFeature.AutoSize = True
        Me.chbIDVerticalFeature.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbIDVerticalFeature.Location = New System.Drawing.Point(7, 114)
        Me.chbIDVerticalFeature.Name = "chbIDVerticalFeature"
        Me.chbIDVerticalFeature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbIDVerticalFeature.Size = New System.Drawing.Size(81, 19)
        Me.chbIDVerticalFeature.TabIndex = 34
        Me.chbIDVerticalFeature.Text = "ID Vertical"
        Me.chbIDVerticalFeature.UseVisualStyleBackColor = True
        '
        'grpBitmap
        '
        Me.grpBitmap.Controls.Add(Me.numRotation)
        Me.grpBitmap.Controls.Add(Me.lblRotation)
        Me.grpBitmap.Controls.Add(Me.numGraphicZoom)
        Me.grpBitmap.Controls.Add(Me.lblZoom)
        Me.grpBitmap.Controls.Add(Me.picGraphic)
        Me.grpBitmap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBitmap.Location = New System.Drawing.Point(396, 11)
        Me.grpBitmap.Name = "grpBitmap"
        Me.grpBitmap.Size = New System.Drawing.Size(216, 121)
        Me.grpBitmap.TabIndex = 23
        Me.grpBitmap.TabStop = False
        Me.grpBitmap.Text = "Bitmap"
        '
        'numRotation
        '
        Me.numRotation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numRotation.Location = New System.Drawing.Point(151, 39)
        Me.numRotation.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.numRotation.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.numRotation.Name = "numRotation"
        Me.numRotation.Size = New System.Drawing.Size(53, 20)
        Me.numRotation.TabIndex = 21
        '
        'lblRotation
        '
        Me.lblRotation.AutoSize = True
        Me.lblRotation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRotation.Location = New System.Drawing.Point(98, 41)
        Me.lblRotation.Name = "lblRotation"
        Me.lblRotation.Size = New System.Drawing.Size(47, 13)
        Me.lblRotation.TabIndex = 20
        Me.lblRotation.Text = "Rotation"
        '
        'numGraphicZoom
        '
        Me.numGraphicZoom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numGraphicZoom.Location = New System.Drawing.Point(151, 16)
        Me.numGraphicZoom.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numGraphicZoom.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numGraphicZoom.Name = "numGraphicZoom"
        Me.numGraphicZoom.Size = New System.Drawing.Size(53, 20)
        Me.numGraphicZoom.TabIndex = 15
        Me.numGraphicZoom.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblZoom
        '
        Me.lblZoom.AutoSize = True
        Me.lblZoom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZoom.Location = New System.Drawing.Point(111, 18)
        Me.lblZoom.Name = "lblZoom"
        Me.lblZoom.Size = New System.Drawing.Size(34, 13)
        Me.lblZoom.TabIndex = 14
        Me.lblZoom.Text = "Zoom"
        '
        'picGraphic
        '
        Me.picGraphic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGraphic.Location = New System.Drawing.Point(6, 18)
        Me.picGraphic.Name = "picGraphic"
        Me.picGraphic.Size = New System.Drawing.Size(63, 57)
        Me.picGraphic.TabIndex = 13
        Me.picGraphic.TabStop = False
        '
        'grpShape
        '
        Me.grpShape.Controls.Add(Me.btnBgdColor)
        Me.grpShape.Controls.Add(Me.cboFeatureShape)
        Me.grpShape.Controls.Add(Me.lblShape)
        Me.grpShape.Controls.Add(Me.cboFeatureLineType)
        Me.grpShape.Controls.Add(Me.lblFeatureLineType)
        Me.grpShape.Controls.Add(Me.lblFeatureHeight)
        Me.grpShape.Controls.Add(Me.numFeatureHeight)
        Me.grpShape.Controls.Add(Me.lblFeatureWidth)
        Me.grpShape.Controls.Add(Me.numFeatureWidth)
        Me.grpShape.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpShape.Location = New System.Drawing.Point(199, 11)
        Me.grpShape.Name = "grpShape"
        Me.grpShape.Size = New System.Drawing.Size(191, 121)
        Me.grpShape.TabIndex = 22
        Me.grpShape.TabStop = False
        Me.grpShape.Text = "Shape"
        '
        'btnBgdColor
        '
        Me.btnBgdColor.BackColor = System.Drawing.Color.Transparent
        Me.btnBgdColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBgdColor.Location = New System.Drawing.Point(67, 43)
        Me.btnBgdColor.Name = "btnBgdColor"
        Me.btnBgdColor.Size = New System.Drawing.Size(118, 22)
        Me.btnBgdColor.TabIndex = 11
        Me.btnBgdColor.Text = "Background Colour"
        Me.btnBgdColor.UseVisualStyleBackColor = False
        '
        'cboFeatureShape
        '
        Me.cboFeatureShape.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFeatureShape.FormattingEnabled = True
        Me.cboFeatureShape.Items.AddRange(New Object() {"Rectangle", "Ellipse"})
        Me.cboFeatureShape.Location = New System.Drawing.Point(67, 16)
        Me.cboFeatureShape.Name = "cboFeatureShape"
        Me.cboFeatureShape.Size = New System.Drawing.Size(118, 21)
        Me.cboFeatureShape.TabIndex = 9
        '
        'lblShape
        '
        Me.lblShape.AutoSize = True
        Me.lblShape.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShape.Location = New System.Drawing.Point(7, 20)
        Me.lblShape.Name = "lblShape"
        Me.lblShape.Size = New System.Drawing.Size(38, 13)
        Me.lblShape.TabIndex = 8
        Me.lblShape.Text = "Shape"
        '
        'cboFeatureLineType
        '
        Me.cboFeatureLineType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFeatureLineType.FormattingEnabled = True
        Me.cboFeatureLineType.Items.AddRange(New Object() {"None", "Dashed", "Solid"})
        Me.cboFeatureLineType.Location = New System.Drawing.Point(67, 68)
        Me.cboFeatureLineType.Name = "cboFeatureLineType"
        Me.cboFeatureLineType.Size = New System.Drawing.Size(118, 21)
        Me.cboFeatureLineType.TabIndex = 7
        '
        'lblFeatureLineType
        '
        Me.lblFeatureLineType.AutoSize = True
        Me.lblFeatureLineType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeatureLineType.Location = New System.Drawing.Point(7, 72)
        Me.lblFeatureLineType.Name = "lblFeatureLineType"
        Me.lblFeatureLineType.Size = New System.Drawing.Size(54, 13)
        Me.lblFeatureLineType.TabIndex = 6
        Me.lblFeatureLineType.Text = "Line Type"
        '
        'lblFeatureHeight
        '
        Me.lblFeatureHeight.AutoSize = True
        Me.lblFeatureHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeatureHeight.Location = New System.Drawing.Point(97, 97)
        Me.lblFeatureHeight.Name = "lblFeatureHeight"
        Me.lblFeatureHeight.Size = New System.Drawing.Size(38, 13)
        Me.lblFeatureHeight.TabIndex = 5
        Me.lblFeatureHeight.Text = "Height"
        '
        'numFeatureHeight
        '
        Me.numFeatureHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numFeatureHeight.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numFeatureHeight.Location = New System.Drawing.Point(135, 95)
        Me.numFeatureHeight.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.numFeatureHeight.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numFeatureHeight.Name = "numFeatureHeight"
        Me.numFeatureHeight.Size = New System.Drawing.Size(50, 20)
        Me.numFeatureHeight.TabIndex = 4
        Me.numFeatureHeight.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'lblFeatureWidth
        '
        Me.lblFeatureWidth.AutoSize = True
        Me.lblFeatureWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeatureWidth.Location = New System.Drawing.Point(7, 97)
        Me.lblFeatureWidth.Name = "lblFeatureWidth"
        Me.lblFeatureWidth.Size = New System.Drawing.Size(35, 13)
        Me.lblFeatureWidth.TabIndex = 3
        Me.lblFeatureWidth.Text = "Width"
        '
        'numFeatureWidth
        '
        Me.numFeatureWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numFeatureWidth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numFeatureWidth.Location = New System.Drawing.Point(45, 95)
        Me.numFeatureWidth.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.numFeatureWidth.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numFeatureWidth.Name = "numFeatureWidth"
        Me.numFeatureWidth.Size = New System.Drawing.Size(43, 20)
        Me.numFeatureWidth.TabIndex = 2
        Me.numFeatureWidth.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'chbFeatureUnderlineText
        '
        Me.chbFeatureUnderlineText.AutoSize = True
        Me.chbFeatureUnderlineText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbFeatureUnderlineText.Location = New System.Drawing.Point(7, 81)
        Me.chbFeatureUnderlineText.Name = "chbFeatureUnderlineText"
        Me.chbFeatureUnderlineText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbFeatureUnderlineText.Size = New System.Drawing.Size(91, 17)
        Me.chbFeatureUnderlineText.TabIndex = 21
        Me.chbFeatureUnderlineText.Text = "Underline text"
        Me.chbFeatureUnderlineText.UseVisualStyleBackColor = True
        '
        'chbFeatureCentreText
        '
        Me.chbFeatureCentreText.AutoSize = True
        Me.chbFeatureCentreText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbFeatureCentreText.Location = New System.Drawing.Point(7, 47)
        Me.chbFeatureCentreText.Name = "chbFeatureCentreText"
        Me.chbFeatureCentreText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbFeatureCentreText.Size = New System.Drawing.Size(77, 17)
        Me.chbFeatureCentreText.TabIndex = 20
        Me.chbFeatureCentreText.Text = "Centre text"
        Me.chbFeatureCentreText.UseVisualStyleBackColor = True
        '
        'lblFeatureFontSize
        '
        Me.lblFeatureFontSize.AutoSize = True
        Me.lblFeatureFontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeatureFontSize.Location = New System.Drawing.Point(96, 48)
        Me.lblFeatureFontSize.Name = "lblFeatureFontSize"
        Me.lblFeatureFontSize.Size = New System.Drawing.Size(51, 13)
        Me.lblFeatureFontSize.TabIndex = 11
        Me.lblFeatureFontSize.Text = "Font Size"
        '
        'cboFeatureFontSize
        '
        Me.cboFeatureFontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFeatureFontSize.FormattingEnabled = True
        Me.cboFeatureFontSize.Items.AddRange(New Object() {"8", "10", "14", "16"})
        Me.cboFeatureFontSize.Location = New System.Drawing.Point(149, 45)
        Me.cboFeatureFontSize.Name = "cboFeatureFontSize"
        Me.cboFeatureFontSize.Size = New System.Drawing.Size(44, 21)
        Me.cboFeatureFontSize.TabIndex = 10
        '
        'chbFeatureWrapText
        '
        Me.chbFeatureWrapText.AutoSize = True
        Me.chbFeatureWrapText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbFeatureWrapText.Location = New System.Drawing.Point(7, 98)
        Me.chbFeatureWrapText.Name = "chbFeatureWrapText"
        Me.chbFeatureWrapText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbFeatureWrapText.Size = New System.Drawing.Size(72, 17)
        Me.chbFeatureWrapText.TabIndex = 9
        Me.chbFeatureWrapText.Text = "Wrap text"
        Me.chbFeatureWrapText.UseVisualStyleBackColor = True
        '
        'chbFeatureFontBold
        '
        Me.chbFeatureFontBold.AutoSize = True
        Me.chbFeatureFontBold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbFeatureFontBold.Location = New System.Drawing.Point(7, 64)
        Me.chbFeatureFontBold.Name = "chbFeatureFontBold"
        Me.chbFeatureFontBold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbFeatureFontBold.Size = New System.Drawing.Size(67, 17)
        Me.chbFeatureFontBold.TabIndex = 8
        Me.chbFeatureFontBold.Text = "Bold text"
        Me.chbFeatureFontBold.UseVisualStyleBackColor = True
        '
        'lblFeatureID
        '
        Me.lblFeatureID.AutoSize = True
        Me.lblFeatureID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeatureID.Location = New System.Drawing.Point(4, 24)
        Me.lblFeatureID.Name = "lblFeatureID"
        Me.lblFeatureID.Size = New System.Drawing.Size(18, 13)
        Me.lblFeatureID.TabIndex = 1
        Me.lblFeatureID.Text = "ID"
        '
        'txtFeatureID
        '
        Me.txtFeatureID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFeatureID.Location = New System.Drawing.Point(28, 21)
        Me.txtFeatureID.Name = "txtFeatureID"
        Me.txtFeatureID.Size = New System.Drawing.Size(165, 20)
        Me.txtFeatureID.TabIndex = 0
        '
        'hsbMain
        '
        Me.hsbMain.Location = New System.Drawing.Point(4, 182)
        Me.hsbMain.Name = "hsbMain"
        Me.hsbMain.Size = New System.Drawing.Size(154, 18)
        Me.hsbMain.TabIndex = 7
        '
        'vsbMain
        '
        Me.vsbMain.Location = New System.Drawing.Point(161, 3)
        Me.vsbMain.Name = "vsbMain"
        Me.vsbMain.Size = New System.Drawing.Size(16, 174)
        Me.vsbMain.TabIndex = 8
        '
        'dlgSaveFile
        '
        '
        'dlgOpenFile
        '
        '
        'dgvEdit
        '
        Me.dgvEdit.AllowUserToAddRows = False
        Me.dgvEdit.AllowUserToDeleteRows = False
        Me.dgvEdit.AllowUserToResizeRows = False
        Me.dgvEdit.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvEdit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEdit.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvEdit.Location = New System.Drawing.Point(197, 3)
        Me.dgvEdit.Name = "dgvEdit"
        Me.dgvEdit.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvEdit.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvEdit.Size = New System.Drawing.Size(429, 138)
        Me.dgvEdit.TabIndex = 45
        '
        'picSummary
        '
        Me.picSummary.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSummary.Location = New System.Drawing.Point(970, 28)
        Me.picSummary.Name = "picSummary"
        Me.picSummary.Size = New System.Drawing.Size(272, 178)
        Me.picSummary.TabIndex = 0
        Me.picSummary.TabStop = False
        '
        'picLegend
        '
        Me.picLegend.Location = New System.Drawing.Point(1, 3)
        Me.picLegend.Name = "picLegend"
        Me.picLegend.Size = New System.Drawing.Size(266, 308)
        Me.picLegend.TabIndex = 0
        Me.picLegend.TabStop = False
        '
        'chbSumApproaches
        '
        Me.chbSumApproaches.AutoSize = True
        Me.chbSumApproaches.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbSumApproaches.Location = New System.Drawing.Point(3, 3)
        Me.chbSumApproaches.Name = "chbSumApproaches"
        Me.chbSumApproaches.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbSumApproaches.Size = New System.Drawing.Size(107, 17)
        Me.chbSumApproaches.TabIndex = 1
        Me.chbSumApproaches.Text = "Sum Approaches"
        Me.chbSumApproaches.UseVisualStyleBackColor = True
        '
        'dlgSaveBitmap
        '
        Me.dlgSaveBitmap.Filter = "Bitmap files|*.bmp"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsbtnNew, Me.tlsBtnNewSelect, Me.tlsbtnOpen, Me.tlsbtnSave, Me.tlsbtnReport, Me.tlsbtnCopyAssessments, Me.tlsbtnDeleteAssessments, Me.toolStripSeparator, Me.tlsbtnOperations, Me.tlsbtnLiveability, Me.ToolStripSeparator6, Me.tlsbtnModify, Me.tlsbtnGaps, Me.tlsbtnAssessment, Me.tlsbtnPostAssessment, Me.tlsbtnTableView, Me.tlsbtnThruputView, Me.toolStripSeparator1, Me.tlsbtnUndo, Me.ToolStripSeparator5, Me.tlsbtnOptions, Me.tlscboOption, Me.tlsbtnOptionsSummary, Me.ToolStripSeparator2, Me.tlslblLevel, Me.tlsbtnLevel1, Me.tlsbtnLevel2, Me.ToolStripSeparator3, Me.tlslblPeriod, Me.tlscboPeriod, Me.ToolStripSeparator4, Me.tlsbtnConfig, Me.tlsbtnHelp, Me.tlsbtnWeb})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1257, 25)
        Me.ToolStrip1.TabIndex = 47
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlsbtnNew
        '
        Me.tlsbtnNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnNew.Image = CType(resources.GetObject("tlsbtnNew.Image"), System.Drawing.Image)
        Me.tlsbtnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsbtnNew.Name = "tlsbtnNew"
        Me.tlsbtnNew.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnNew.Text = "&New"
        Me.tlsbtnNew.ToolTipText = "New assessment project"
        '
        'tlsBtnNewSelect
        '
        Me.tlsBtnNewSelect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsBtnNewSelect.Image = CType(resources.GetObject("tlsBtnNewSelect.Image"), System.Drawing.Image)
        Me.tlsBtnNewSelect.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsBtnNewSelect.Name = "tlsBtnNewSelect"
        Me.tlsBtnNewSelect.Size = New System.Drawing.Size(23, 22)
        Me.tlsBtnNewSelect.Text = "&New Network"
        Me.tlsBtnNewSelect.ToolTipText = "Select network for New assessment project"
        '
        'tlsbtnOpen
        '
        Me.tlsbtnOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnOpen.Image = CType(resources.GetObject("tlsbtnOpen.Image"), System.Drawing.Image)
        Me.tlsbtnOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsbtnOpen.Name = "tlsbtnOpen"
        Me.tlsbtnOpen.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnOpen.Text = "&Open"
        Me.tlsbtnOpen.ToolTipText = "Open existing assessment project"
        '
        'tlsbtnSave
        '
        Me.tlsbtnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnSave.Image = CType(resources.GetObject("tlsbtnSave.Image"), System.Drawing.Image)
        Me.tlsbtnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsbtnSave.Name = "tlsbtnSave"
        Me.tlsbtnSave.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnSave.Text = "&Save"
        Me.tlsbtnSave.ToolTipText = "Save assessment project"
        '
        'tlsbtnReport
        '
        Me.tlsbtnReport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnReport.Image = CType(resources.GetObject("tlsbtnReport.Image"), System.Drawing.Image)
        Me.tlsbtnReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsbtnReport.Name = "tlsbtnReport"
        Me.tlsbtnReport.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnReport.Text = "Create Report Document"
        Me.tlsbtnReport.ToolTipText = "Create MS Word Report"
        '
        'tlsbtnCopyAssessments
        '
        Me.tlsbtnCopyAssessments.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnCopyAssessments.Image = CType(resources.GetObject("tlsbtnCopyAssessments.Image"), System.Drawing.Image)
        Me.tlsbtnCopyAssessments.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnCopyAssessments.Name = "tlsbtnCopyAssessments"
        Me.tlsbtnCopyAssessments.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnCopyAssessments.Text = "Copy Assessments"
        '
        'tlsbtnDeleteAssessments
        '
        Me.tlsbtnDeleteAssessments.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnDeleteAssessments.Image = CType(resources.GetObject("tlsbtnDeleteAssessments.Image"), System.Drawing.Image)
        Me.tlsbtnDeleteAssessments.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnDeleteAssessments.Name = "tlsbtnDeleteAssessments"
        Me.tlsbtnDeleteAssessments.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnDeleteAssessments.Text = "Delete Assessments"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'tlsbtnOperations
        '
        Me.tlsbtnOperations.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnOperations.Image = CType(resources.GetObject("tlsbtnOperations.Image"), System.Drawing.Image)
        Me.tlsbtnOperations.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnOperations.Name = "tlsbtnOperations"
        Me.tlsbtnOperations.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnOperations.Text = "Operations"
        '
        'tlsbtnLiveability
        '
        Me.tlsbtnLiveability.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnLiveability.Image = CType(resources.GetObject("tlsbtnLiveability.Image"), System.Drawing.Image)
        Me.tlsbtnLiveability.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnLiveability.Name = "tlsbtnLiveability"
        Me.tlsbtnLiveability.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnLiveability.Text = "Liveability"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'tlsbtnModify
        '
        Me.tlsbtnModify.Checked = True
        Me.tlsbtnModify.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tlsbtnModify.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnModify.Image = CType(resources.GetObject("tlsbtnModify.Image"), System.Drawing.Image)
        Me.tlsbtnModify.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnModify.Name = "tlsbtnModify"
        Me.tlsbtnModify.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnModify.Text = "Create/Edit Network"
        Me.tlsbtnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'tlsbtnGaps
        '
        Me.tlsbtnGaps.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnGaps.Image = CType(resources.GetObject("tlsbtnGaps.Image"), System.Drawing.Image)
        Me.tlsbtnGaps.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnGaps.Name = "tlsbtnGaps"
        Me.tlsbtnGaps.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnGaps.Text = "Gaps"
        '
        'tlsbtnAssessment
        '
        Me.tlsbtnAssessment.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnAssessment.Image = CType(resources.GetObject("tlsbtnAssessment.Image"), System.Drawing.Image)
        Me.tlsbtnAssessment.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnAssessment.Name = "tlsbtnAssessment"
        Me.tlsbtnAssessment.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnAssessment.Text = "Create/Edit Assessment"
        Me.tlsbtnAssessment.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'tlsbtnPostAssessment
        '
        Me.tlsbtnPostAssessment.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnPostAssessment.Image = CType(resources.GetObject("tlsbtnPostAssessment.Image"), System.Drawing.Image)
        Me.tlsbtnPostAssessment.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnPostAssessment.Name = "tlsbtnPostAssessment"
        Me.tlsbtnPostAssessment.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnPostAssessment.Text = "Post-implementation Assessment"
        '
        'tlsbtnTableView
        '
        Me.tlsbtnTableView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnTableView.Image = CType(resources.GetObject("tlsbtnTableView.Image"), System.Drawing.Image)
        Me.tlsbtnTableView.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnTableView.Name = "tlsbtnTableView"
        Me.tlsbtnTableView.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnTableView.Text = "Table View"
        Me.tlsbtnTableView.ToolTipText = "Table View"
        '
        'tlsbtnThruputView
        '
        Me.tlsbtnThruputView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnThruputView.Image = CType(resources.GetObject("tlsbtnThruputView.Image"), System.Drawing.Image)
        Me.tlsbtnThruputView.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnThruputView.Name = "tlsbtnThruputView"
        Me.tlsbtnThruputView.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnThruputView.Text = "Thruput View"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tlsbtnUndo
        '
        Me.tlsbtnUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnUndo.Enabled = False
        Me.tlsbtnUndo.Image = CType(resources.GetObject("tlsbtnUndo.Image"), System.Drawing.Image)
        Me.tlsbtnUndo.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnUndo.Name = "tlsbtnUndo"
        Me.tlsbtnUndo.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnUndo.Text = "Undo"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tlsbtnOptions
        '
        Me.tlsbtnOptions.Image = CType(resources.GetObject("tlsbtnOptions.Image"), System.Drawing.Image)
        Me.tlsbtnOptions.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnOptions.Name = "tlsbtnOptions"
        Me.tlsbtnOptions.Size = New System.Drawing.Size(88, 22)
        Me.tlsbtnOptions.Text = "Project Info"
        Me.tlsbtnOptions.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.tlsbtnOptions.ToolTipText = "Edit project information "
        '
        'tlscboOption
        '
        Me.tlscboOption.DropDownWidth = 300
        Me.tlscboOption.Items.AddRange(New Object() {"Option 1", "Option 2", "Option 3", "Option 4", "Option 5"})
        Me.tlscboOption.Name = "tlscboOption"
        Me.tlscboOption.Size = New System.Drawing.Size(200, 25)
        Me.tlscboOption.ToolTipText = "Select option to assess"
        '
        'tlsbtnOptionsSummary
        '
        Me.tlsbtnOptionsSummary.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnOptionsSummary.Image = CType(resources.GetObject("tlsbtnOptionsSummary.Image"), System.Drawing.Image)
        Me.tlsbtnOptionsSummary.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnOptionsSummary.Name = "tlsbtnOptionsSummary"
        Me.tlsbtnOptionsSummary.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnOptionsSummary.Text = "Options Summary"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tlslblLevel
        '
        Me.tlslblLevel.Name = "tlslblLevel"
        Me.tlslblLevel.Size = New System.Drawing.Size(99, 22)
        Me.tlslblLevel.Text = "Assessment Level"
        '
        'tlsbtnLevel1
        '
        Me.tlsbtnLevel1.Checked = True
        Me.tlsbtnLevel1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tlsbtnLevel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnLevel1.Image = CType(resources.GetObject("tlsbtnLevel1.Image"), System.Drawing.Image)
        Me.tlsbtnLevel1.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnLevel1.Name = "tlsbtnLevel1"
        Me.tlsbtnLevel1.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnLevel1.Text = "Level 1"
        Me.tlsbtnLevel1.ToolTipText = "Assessment Level 1"
        '
        'tlsbtnLevel2
        '
        Me.tlsbtnLevel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnLevel2.Image = CType(resources.GetObject("tlsbtnLevel2.Image"), System.Drawing.Image)
        Me.tlsbtnLevel2.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnLevel2.Name = "tlsbtnLevel2"
        Me.tlsbtnLevel2.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnLevel2.Text = "Level 2"
        Me.tlsbtnLevel2.ToolTipText = "Assessment Level 2"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tlslblPeriod
        '
        Me.tlslblPeriod.Name = "tlslblPeriod"
        Me.tlslblPeriod.Size = New System.Drawing.Size(71, 22)
        Me.tlslblPeriod.Text = "Time Period"
        '
        'tlscboPeriod
        '
        Me.tlscboPeriod.MaxDropDownItems = 99
        Me.tlscboPeriod.Name = "tlscboPeriod"
        Me.tlscboPeriod.Size = New System.Drawing.Size(100, 25)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tlsbtnConfig
        '
        Me.tlsbtnConfig.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnConfig.Image = CType(resources.GetObject("tlsbtnConfig.Image"), System.Drawing.Image)
        Me.tlsbtnConfig.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnConfig.Name = "tlsbtnConfig"
        Me.tlsbtnConfig.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnConfig.Text = "Configuration Tools"
        '
        'tlsbtnHelp
        '
        Me.tlsbtnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnHelp.Image = CType(resources.GetObject("tlsbtnHelp.Image"), System.Drawing.Image)
        Me.tlsbtnHelp.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnHelp.Name = "tlsbtnHelp"
        Me.tlsbtnHelp.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnHelp.Text = "CALNETIX Help"
        '
        'tlsbtnWeb
        '
        Me.tlsbtnWeb.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbtnWeb.Image = CType(resources.GetObject("tlsbtnWeb.Image"), System.Drawing.Image)
        Me.tlsbtnWeb.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tlsbtnWeb.Name = "tlsbtnWeb"
        Me.tlsbtnWeb.Size = New System.Drawing.Size(23, 22)
        Me.tlsbtnWeb.Text = "SmartRoads website"
        '
        'cmsNetworkMenu
        '
        Me.cmsNetworkMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUndoLastChange, Me.mnuCopyImageToClipboard, Me.mnuCopyWholeMapToClipboard, Me.mnuCopyTableToClipboard, Me.mnuCopyAssessmentToOtherPeriods, Me.mnuAddIntersection, Me.mnuAddMinorIntersection, Me.mnuAddLink, Me.mnuAddFeature, Me.mnuCopyFeature, Me.mnuSplitLink, Me.mnuReverseLink, Me.mnuDeleteObject, Me.mnuDeleteNetworkInRectangle, Me.mnuZoomIn, Me.mnuZoomInBig, Me.mnuZoomOut, Me.mnuZoomOutBig, Me.mnuRecentreNetwork, Me.mnuStretchNetworkInRectanglex125, Me.mnuCropNetworkToViewArea, Me.mnuCropNetworkToRectangle, Me.mnuBringToFront, Me.mnuSendToBack})
        Me.cmsNetworkMenu.Name = "ContextMenuStrip1"
        Me.cmsNetworkMenu.Size = New System.Drawing.Size(265, 532)
        '
        'mnuUndoLastChange
        '
        Me.mnuUndoLastChange.Name = "mnuUndoLastChange"
        Me.mnuUndoLastChange.Size = New System.Drawing.Size(264, 22)
        Me.mnuUndoLastChange.Text = "Undo last change"
        '
        'mnuCopyImageToClipboard
        '
        Me.mnuCopyImageToClipboard.Name = "mnuCopyImageToClipboard"
        Me.mnuCopyImageToClipboard.Size = New System.Drawing.Size(264, 22)
        Me.mnuCopyImageToClipboard.Text = "Copy Image to Clipboard"
        '
        'mnuCopyWholeMapToClipboard
        '
        Me.mnuCopyWholeMapToClipboard.Name = "mnuCopyWholeMapToClipboard"
        Me.mnuCopyWholeMapToClipboard.Size = New System.Drawing.Size(264, 22)
        Me.mnuCopyWholeMapToClipboard.Text = "Copy Whole Map to Clipboard"
        '
        'mnuCopyTableToClipboard
        '
        Me.mnuCopyTableToClipboard.Name = "mnuCopyTableToClipboard"
        Me.mnuCopyTableToClipboard.Size = New System.Drawing.Size(264, 22)
        Me.mnuCopyTableToClipboard.Text = "Copy Table to Clipboard"
        '
        'mnuCopyAssessmentToOtherPeriods
        '
        Me.mnuCopyAssessmentToOtherPeriods.Name = "mnuCopyAssessmentToOtherPeriods"
        Me.mnuCopyAssessmentToOtherPeriods.Size = New System.Drawing.Size(264, 22)
        Me.mnuCopyAssessmentToOtherPeriods.Text = "Copy assessment to other periods"
        '
        'mnuAddIntersection
        '
        Me.mnuAddIntersection.Name = "mnuAddIntersection"
        Me.mnuAddIntersection.Size = New System.Drawing.Size(264, 22)
        Me.mnuAddIntersection.Text = "Add Intersection"
        '
        'mnuAddMinorIntersection
        '
        Me.mnuAddMinorIntersection.Name = "mnuAddMinorIntersection"
        Me.mnuAddMinorIntersection.Size = New System.Drawing.Size(264, 22)
        Me.mnuAddMinorIntersection.Text = "Add Minor Intersection"
        '
        'mnuAddLink
        '
        Me.mnuAddLink.Name = "mnuAddLink"
        Me.mnuAddLink.Size = New System.Drawing.Size(264, 22)
        Me.mnuAddLink.Text = "Add Link"
        '
        'mnuAddFeature
        '
        Me.mnuAddFeature.Name = "mnuAddFeature"
        Me.mnuAddFeature.Size = New System.Drawing.Size(264, 22)
        Me.mnuAddFeature.Text = "Add Feature"
        '
        'mnuCopyFeature
        '
        Me.mnuCopyFeature.Name = "mnuCopyFeature"
        Me.mnuCopyFeature.Size = New System.Drawing.Size(264, 22)
        Me.mnuCopyFeature.Text = "Copy Feature"
        '
        'mnuSplitLink
        '
        Me.mnuSplitLink.Name = "mnuSplitLink"
        Me.mnuSplitLink.Size = New System.Drawing.Size(264, 22)
        Me.mnuSplitLink.Text = "Split Link"
        '
        'mnuReverseLink
        '
        Me.mnuReverseLink.Name = "mnuReverseLink"
        Me.mnuReverseLink.Size = New System.Drawing.Size(264, 22)
        Me.mnuReverseLink.Text = "Reverse Link"
        '
        'mnuDeleteObject
        '
        Me.mnuDeleteObject.Name = "mnuDeleteObject"
        Me.mnuDeleteObject.Size = New System.Drawing.Size(264, 22)
        Me.mnuDeleteObject.Text = "Delete Object"
        '
        'mnuDeleteNetworkInRectangle
        '
        Me.mnuDeleteNetworkInRectangle.Name = "mnuDeleteNetworkInRectangle"
        Me.mnuDeleteNetworkInRectangle.Size = New System.Drawing.Size(264, 22)
        Me.mnuDeleteNetworkInRectangle.Text = "Delete Network in Rectangle"
        '
        'mnuZoomIn
        '
        Me.mnuZoomIn.Name = "mnuZoomIn"
        Me.mnuZoomIn.Size = New System.Drawing.Size(264, 22)
        Me.mnuZoomIn.Text = "Zoom In (x1.25)"
        '
        'mnuZoomInBig
        '
        Me.mnuZoomInBig.Name = "mnuZoomInBig"
        Me.mnuZoomInBig.Size = New System.Drawing.Size(264, 22)
        Me.mnuZoomInBig.Text = "Zoom In (x2.0)"
        '
        'mnuZoomOut
        '
        Me.mnuZoomOut.Name = "mnuZoomOut"
        Me.mnuZoomOut.Size = New System.Drawing.Size(264, 22)
        Me.mnuZoomOut.Text = "Zoom Out (x1.25)"
        '
        'mnuZoomOutBig
        '
        Me.mnuZoomOutBig.Name = "mnuZoomOutBig"
        Me.mnuZoomOutBig.Size = New System.Drawing.Size(264, 22)
        Me.mnuZoomOutBig.Text = "Zoom Out (x2.0)"
        '
        'mnuRecentreNetwork
        '
        Me.mnuRecentreNetwork.Name = "mnuRecentreNetwork"
        Me.mnuRecentreNetwork.Size = New System.Drawing.Size(264, 22)
        Me.mnuRecentreNetwork.Text = "Re-centre Network"
        '
        'mnuStretchNetworkInRectanglex125
        '
        Me.mnuStretchNetworkInRectanglex125.Name = "mnuStretchNetworkInRectanglex125"
        Me.mnuStretchNetworkInRectanglex125.Size = New System.Drawing.Size(264, 22)
        Me.mnuStretchNetworkInRectanglex125.Text = "Stretch Network in Rectangle (x1.25)"
        '
        'mnuCropNetworkToViewArea
        '
        Me.mnuCropNetworkToViewArea.Name = "mnuCropNetworkToViewArea"
        Me.mnuCropNetworkToViewArea.Size = New System.Drawing.Size(264, 22)
        Me.mnuCropNetworkToViewArea.Text = "Crop Network to View Area"
        '
        'mnuCropNetworkToRectangle
        '
        Me.mnuCropNetworkToRectangle.Name = "mnuCropNetworkToRectangle"
        Me.mnuCropNetworkToRectangle.Size = New System.Drawing.Size(264, 22)
        Me.mnuCropNetworkToRectangle.Text = "Crop Network to Rectangle"
        '
        'mnuBringToFront
        '
        Me.mnuBringToFront.Name = "mnuBringToFront"
        Me.mnuBringToFront.Size = New System.Drawing.Size(264, 22)
        Me.mnuBringToFront.Text = "Bring to front"
        '
        'mnuSendToBack
        '
        Me.mnuSendToBack.Name = "mnuSendToBack"
        Me.mnuSendToBack.Size = New System.Drawing.Size(264, 22)
        Me.mnuSendToBack.Text = "Send to back"
        '
        'picTotal
        '
        Me.picTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTotal.Location = New System.Drawing.Point(970, 212)
        Me.picTotal.Name = "picTotal"
        Me.picTotal.Size = New System.Drawing.Size(272, 178)
        Me.picTotal.TabIndex = 49
        Me.picTotal.TabStop = False
        '
        'imglstModes
        '
        Me.imglstModes.ImageStream = CType(resources.GetObject("imglstModes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglstModes.TransparentColor = System.Drawing.Color.Magenta
        Me.imglstModes.Images.SetKeyName(0, "GeneralTraffic.bmp")
        Me.imglstModes.Images.SetKeyName(1, "Tram.bmp")
        Me.imglstModes.Images.SetKeyName(2, "Bus.bmp")
        Me.imglstModes.Images.SetKeyName(3, "Bicycle.bmp")
        Me.imglstModes.Images.SetKeyName(4, "Pedestrian.bmp")
        Me.imglstModes.Images.SetKeyName(5, "Freight.bmp")
        Me.imglstModes.Images.SetKeyName(6, "Comfortable.bmp")
        Me.imglstModes.Images.SetKeyName(7, "Vibrant.bmp")
        Me.imglstModes.Images.SetKeyName(8, "Safe.bmp")
        Me.imglstModes.Images.SetKeyName(9, "Walkable.bmp")
        Me.imglstModes.Images.SetKeyName(10, "Blank.bmp")
        '
        'chbSumModes
        '
        Me.chbSumModes.AutoSize = True
        Me.chbSumModes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbSumModes.Location = New System.Drawing.Point(3, 21)
        Me.chbSumModes.Name = "chbSumModes"
        Me.chbSumModes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbSumModes.Size = New System.Drawing.Size(82, 17)
        Me.chbSumModes.TabIndex = 11
        Me.chbSumModes.Text = "Sum Modes"
        Me.chbSumModes.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 1
        Me.ToolTip1.ReshowDelay = 0
        Me.ToolTip1.ShowAlways = True
        '
        'tabLegendDisplay
        '
        Me.tabLegendDisplay.Controls.Add(Me.tabLegend)
        Me.tabLegendDisplay.Controls.Add(Me.tabDisplay)
        Me.tabLegendDisplay.Controls.Add(Me.tabWeightings)
        Me.tabLegendDisplay.Controls.Add(Me.tabShow)
        Me.tabLegendDisplay.Controls.Add(Me.tabEdit)
        Me.tabLegendDisplay.Location = New System.Drawing.Point(970, 396)
        Me.tabLegendDisplay.Name = "tabLegendDisplay"
        Me.tabLegendDisplay.SelectedIndex = 0
        Me.tabLegendDisplay.Size = New System.Drawing.Size(278, 340)
        Me.tabLegendDisplay.TabIndex = 51
        '
        'tabLegend
        '
        Me.tabLegend.BackColor = System.Drawing.SystemColors.Control
        Me.tabLegend.AutoScroll = True
        Me.tabLegend.Controls.Add(Me.picLegend)
        Me.tabLegend.Location = New System.Drawing.Point(4, 22)
        Me.tabLegend.Name = "tabLegend"
        Me.tabLegend.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLegend.Size = New System.Drawing.Size(270, 314)
        Me.tabLegend.TabIndex = 0
        Me.tabLegend.Text = "Legend"
        '
        'tabDisplay
        '
        Me.tabDisplay.BackColor = System.Drawing.SystemColors.Control
        Me.tabDisplay.Controls.Add(Me.tbrGraphZoom)
        Me.tabDisplay.Controls.Add(Me.numLinkSelectorLineWidth)
        Me.tabDisplay.Controls.Add(Me.lblLinkSelectorLineWidth)
        Me.tabDisplay.Controls.Add(Me.chbUseBgdShading)
        Me.tabDisplay.Controls.Add(Me.numGlobalFeatureTransparency)
        Me.tabDisplay.Controls.Add(Me.lblGlobalTransparency)
        Me.tabDisplay.Controls.Add(Me.numMinVisDescLinkLen)
        Me.tabDisplay.Controls.Add(Me.lblMinVisDescLinkLen)
        Me.tabDisplay.Controls.Add(Me.numRouteTypeWidth)
        Me.tabDisplay.Controls.Add(Me.lblRouteTypeWidth)
        Me.tabDisplay.Controls.Add(Me.lblMiniGraphZoom)
        Me.tabDisplay.Controls.Add(Me.chbSumModes)
        Me.tabDisplay.Controls.Add(Me.chbSumApproaches)
        Me.tabDisplay.Location = New System.Drawing.Point(4, 22)
        Me.tabDisplay.Name = "tabDisplay"
        Me.tabDisplay.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDisplay.Size = New System.Drawing.Size(270, 314)
        Me.tabDisplay.TabIndex = 1
        Me.tabDisplay.Text = "Display"
        '
        'tbrGraphZoom
        '
        Me.tbrGraphZoom.AutoSize = False
        Me.tbrGraphZoom.LargeChange = 50
        Me.tbrGraphZoom.Location = New System.Drawing.Point(83, 60)
        Me.tbrGraphZoom.Maximum = 2000
        Me.tbrGraphZoom.Minimum = 10
        Me.tbrGraphZoom.Name = "tbrGraphZoom"
        Me.tbrGraphZoom.Size = New System.Drawing.Size(181, 20)
        Me.tbrGraphZoom.TabIndex = 37
        Me.tbrGraphZoom.TickFrequency = 100
        Me.tbrGraphZoom.Value = 100
        '
        'numLinkSelectorLineWidth
        '
        Me.numLinkSelectorLineWidth.Location = New System.Drawing.Point(126, 183)
        Me.numLinkSelectorLineWidth.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numLinkSelectorLineWidth.Name = "numLinkSelectorLineWidth"
        Me.numLinkSelectorLineWidth.Size = New System.Drawing.Size(36, 20)
        Me.numLinkSelectorLineWidth.TabIndex = 49
        Me.numLinkSelectorLineWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLinkSelectorLineWidth
        '
        Me.lblLinkSelectorLineWidth.AutoSize = True
        Me.lblLinkSelectorLineWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinkSelectorLineWidth.Location = New System.Drawing.Point(6, 185)
        Me.lblLinkSelectorLineWidth.Name = "lblLinkSelectorLineWidth"
        Me.lblLinkSelectorLineWidth.Size = New System.Drawing.Size(114, 13)
        Me.lblLinkSelectorLineWidth.TabIndex = 48
        Me.lblLinkSelectorLineWidth.Text = "Link selector line width"
        '
        'chbUseBgdShading
        '
        Me.chbUseBgdShading.AutoSize = True
        Me.chbUseBgdShading.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbUseBgdShading.Location = New System.Drawing.Point(6, 164)
        Me.chbUseBgdShading.Name = "chbUseBgdShading"
        Me.chbUseBgdShading.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbUseBgdShading.Size = New System.Drawing.Size(145, 17)
        Me.chbUseBgdShading.TabIndex = 47
        Me.chbUseBgdShading.Text = "Use background shading"
        Me.chbUseBgdShading.UseVisualStyleBackColor = True
        '
        'numGlobalFeatureTransparency
        '
        Me.numGlobalFeatureTransparency.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numGlobalFeatureTransparency.Location = New System.Drawing.Point(219, 141)
        Me.numGlobalFeatureTransparency.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numGlobalFeatureTransparency.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.numGlobalFeatureTransparency.Name = "numGlobalFeatureTransparency"
        Me.numGlobalFeatureTransparency.Size = New System.Drawing.Size(18, 20)
        Me.numGlobalFeatureTransparency.TabIndex = 46
        '
        'lblGlobalTransparency
        '
        Me.lblGlobalTransparency.AutoSize = True
        Me.lblGlobalTransparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGlobalTransparency.Location = New System.Drawing.Point(6, 143)
        Me.lblGlobalTransparency.Name = "lblGlobalTransparency"
        Me.lblGlobalTransparency.Size = New System.Drawing.Size(199, 13)
        Me.lblGlobalTransparency.TabIndex = 45
        Me.lblGlobalTransparency.Text = "Global Feature Transparency Adjustment"
        '
        'numMinVisDescLinkLen
        '
        Me.numMinVisDescLinkLen.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numMinVisDescLinkLen.Location = New System.Drawing.Point(183, 120)
        Me.numMinVisDescLinkLen.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numMinVisDescLinkLen.Name = "numMinVisDescLinkLen"
        Me.numMinVisDescLinkLen.Size = New System.Drawing.Size(54, 20)
        Me.numMinVisDescLinkLen.TabIndex = 44
        '
        'lblMinVisDescLinkLen
        '
        Me.lblMinVisDescLinkLen.AutoSize = True
        Me.lblMinVisDescLinkLen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinVisDescLinkLen.Location = New System.Drawing.Point(6, 122)
        Me.lblMinVisDescLinkLen.Name = "lblMinVisDescLinkLen"
        Me.lblMinVisDescLinkLen.Size = New System.Drawing.Size(171, 13)
        Me.lblMinVisDescLinkLen.TabIndex = 43
        Me.lblMinVisDescLinkLen.Text = "Min visible length for link descriptor"
        '
        'numRouteTypeWidth
        '
        Me.numRouteTypeWidth.Location = New System.Drawing.Point(106, 99)
        Me.numRouteTypeWidth.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.numRouteTypeWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numRouteTypeWidth.Name = "numRouteTypeWidth"
        Me.numRouteTypeWidth.Size = New System.Drawing.Size(36, 20)
        Me.numRouteTypeWidth.TabIndex = 42
        Me.numRouteTypeWidth.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblRouteTypeWidth
        '
        Me.lblRouteTypeWidth.AutoSize = True
        Me.lblRouteTypeWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRouteTypeWidth.Location = New System.Drawing.Point(6, 101)
        Me.lblRouteTypeWidth.Name = "lblRouteTypeWidth"
        Me.lblRouteTypeWidth.Size = New System.Drawing.Size(94, 13)
        Me.lblRouteTypeWidth.TabIndex = 41
        Me.lblRouteTypeWidth.Text = "Route Type Width"
        '
        'lblMiniGraphZoom
        '
        Me.lblMiniGraphZoom.AutoSize = True
        Me.lblMiniGraphZoom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMiniGraphZoom.Location = New System.Drawing.Point(6, 67)
        Me.lblMiniGraphZoom.Name = "lblMiniGraphZoom"
        Me.lblMiniGraphZoom.Size = New System.Drawing.Size(66, 13)
        Me.lblMiniGraphZoom.TabIndex = 36
        Me.lblMiniGraphZoom.Text = "Graph Zoom"
        '
        'tabWeightings
        '
        Me.tabWeightings.BackColor = System.Drawing.SystemColors.Control
        Me.tabWeightings.Controls.Add(Me.chbIncludeMSF)
        Me.tabWeightings.Controls.Add(Me.lblRPF5)
        Me.tabWeightings.Controls.Add(Me.lblRPF)
        Me.tabWeightings.Controls.Add(Me.cboUnsatisfactoryLOS)
        Me.tabWeightings.Controls.Add(Me.lblUnsatisfactoryLOS)
        Me.tabWeightings.Controls.Add(Me.cboRelLOS5)
        Me.tabWeightings.Controls.Add(Me.lblRelLOS5)
        Me.tabWeightings.Controls.Add(Me.lblMSF0)
        Me.tabWeightings.Controls.Add(Me.tbrMSF0)
        Me.tabWeightings.Controls.Add(Me.chbIncludeREF)
        Me.tabWeightings.Controls.Add(Me.chbIncludeRPF)
        Me.tabWeightings.Location = New System.Drawing.Point(4, 22)
        Me.tabWeightings.Name = "tabWeightings"
        Me.tabWeightings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabWeightings.Size = New System.Drawing.Size(270, 314)
        Me.tabWeightings.TabIndex = 3
        Me.tabWeightings.Text = "Weightings"
        '
        'chbIncludeMSF
        '
        Me.chbIncludeMSF.AutoSize = True
        Me.chbIncludeMSF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbIncludeMSF.Location = New System.Drawing.Point(6, 28)
        Me.chbIncludeMSF.Name = "chbIncludeMSF"
        Me.chbIncludeMSF.Size = New System.Drawing.Size(133, 17)
        Me.chbIncludeMSF.TabIndex = 51
        Me.chbIncludeMSF.Text = "Mode Shift Factors"
        Me.chbIncludeMSF.UseVisualStyleBackColor = True
        '
        'lblRPF5
        '
        Me.lblRPF5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRPF5.Location = New System.Drawing.Point(230, 166)
        Me.lblRPF5.Name = "lblRPF5"
        Me.lblRPF5.Size = New System.Drawing.Size(34, 18)
        Me.lblRPF5.TabIndex = 50
        Me.lblRPF5.Text = "rpf"
        '
        'lblRPF
        '
        Me.lblRPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRPF.Location = New System.Drawing.Point(217, 148)
        Me.lblRPF.Name = "lblRPF"
        Me.lblRPF.Size = New System.Drawing.Size(46, 18)
        Me.lblRPF.TabIndex = 49
        Me.lblRPF.Text = "= RPF"
        '
        'cboUnsatisfactoryLOS
        '
        Me.cboUnsatisfactoryLOS.FormattingEnabled = True
        Me.cboUnsatisfactoryLOS.Location = New System.Drawing.Point(155, 270)
        Me.cboUnsatisfactoryLOS.Name = "cboUnsatisfactoryLOS"
        Me.cboUnsatisfactoryLOS.Size = New System.Drawing.Size(56, 21)
        Me.cboUnsatisfactoryLOS.TabIndex = 48
        '
        'lblUnsatisfactoryLOS
        '
        Me.lblUnsatisfactoryLOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnsatisfactoryLOS.Location = New System.Drawing.Point(6, 273)
        Me.lblUnsatisfactoryLOS.Name = "lblUnsatisfactoryLOS"
        Me.lblUnsatisfactoryLOS.Size = New System.Drawing.Size(171, 21)
        Me.lblUnsatisfactoryLOS.TabIndex = 47
        Me.lblUnsatisfactoryLOS.Text = "Unsatisfactory LOS"
        '
        'cboRelLOS5
        '
        Me.cboRelLOS5.FormattingEnabled = True
        Me.cboRelLOS5.Location = New System.Drawing.Point(155, 163)
        Me.cboRelLOS5.Name = "cboRelLOS5"
        Me.cboRelLOS5.Size = New System.Drawing.Size(56, 21)
        Me.cboRelLOS5.TabIndex = 46
        '
        'lblRelLOS5
        '
        Me.lblRelLOS5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRelLOS5.Location = New System.Drawing.Point(6, 166)
        Me.lblRelLOS5.Name = "lblRelLOS5"
        Me.lblRelLOS5.Size = New System.Drawing.Size(143, 18)
        Me.lblRelLOS5.TabIndex = 45
        Me.lblRelLOS5.Text = "routePriority"
        '
        'lblMSF0
        '
        Me.lblMSF0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMSF0.Location = New System.Drawing.Point(6, 46)
        Me.lblMSF0.Name = "lblMSF0"
        Me.lblMSF0.Size = New System.Drawing.Size(125, 13)
        Me.lblMSF0.TabIndex = 43
        Me.lblMSF0.Text = "1"
        '
        'tbrMSF0
        '
        Me.tbrMSF0.AutoSize = False
        Me.tbrMSF0.LargeChange = 10
        Me.tbrMSF0.Location = New System.Drawing.Point(135, 46)
        Me.tbrMSF0.Maximum = 300
        Me.tbrMSF0.Name = "tbrMSF0"
        Me.tbrMSF0.Size = New System.Drawing.Size(129, 15)
        Me.tbrMSF0.SmallChange = 10
        Me.tbrMSF0.TabIndex = 40
        Me.tbrMSF0.TickFrequency = 50
        Me.tbrMSF0.Value = 200
        '
        'chbIncludeREF
        '
        Me.chbIncludeREF.AutoSize = True
        Me.chbIncludeREF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbIncludeREF.Location = New System.Drawing.Point(6, 6)
        Me.chbIncludeREF.Name = "chbIncludeREF"
        Me.chbIncludeREF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbIncludeREF.Size = New System.Drawing.Size(96, 17)
        Me.chbIncludeREF.TabIndex = 14
        Me.chbIncludeREF.Text = "Include REF"
        Me.chbIncludeREF.UseVisualStyleBackColor = True
        '
        'chbIncludeRPF
        '
        Me.chbIncludeRPF.AutoSize = True
        Me.chbIncludeRPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbIncludeRPF.Location = New System.Drawing.Point(6, 147)
        Me.chbIncludeRPF.Name = "chbIncludeRPF"
        Me.chbIncludeRPF.Size = New System.Drawing.Size(162, 17)
        Me.chbIncludeRPF.TabIndex = 52
        Me.chbIncludeRPF.Text = "Relative Priority Factors"
        Me.chbIncludeRPF.UseVisualStyleBackColor = True
        '
        'tabShow
        '
        Me.tabShow.BackColor = System.Drawing.SystemColors.Control
        Me.tabShow.Controls.Add(Me.clbShow)
        Me.tabShow.Location = New System.Drawing.Point(4, 22)
        Me.tabShow.Name = "tabShow"
        Me.tabShow.Size = New System.Drawing.Size(270, 314)
        Me.tabShow.TabIndex = 2
        Me.tabShow.Text = "Show"
        '
        'clbShow
        '
        Me.clbShow.CheckOnClick = True
        Me.clbShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clbShow.FormattingEnabled = True
        Me.clbShow.Location = New System.Drawing.Point(3, 3)
        Me.clbShow.Name = "clbShow"
        Me.clbShow.Size = New System.Drawing.Size(258, 289)
        Me.clbShow.TabIndex = 13
        '
        'tabEdit
        '
        Me.tabEdit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.tabEdit.Controls.Add(Me.chbHideBlankAssessments)
        Me.tabEdit.Controls.Add(Me.chbDropDownLists)
        Me.tabEdit.Controls.Add(Me.chbUndo)
        Me.tabEdit.Location = New System.Drawing.Point(4, 22)
        Me.tabEdit.Name = "tabEdit"
        Me.tabEdit.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEdit.Size = New System.Drawing.Size(270, 314)
        Me.tabEdit.TabIndex = 4
        Me.tabEdit.Text = "Edit"
        '
        'chbHideBlankAssessments
        '
        Me.chbHideBlankAssessments.AutoSize = True
        Me.chbHideBlankAssessments.Location = New System.Drawing.Point(6, 52)
        Me.chbHideBlankAssessments.Name = "chbHideBlankAssessments"
        Me.chbHideBlankAssessments.Size = New System.Drawing.Size(142, 17)
        Me.chbHideBlankAssessments.TabIndex = 43
        Me.chbHideBlankAssessments.Text = "Hide Blank Assessments"
        Me.chbHideBlankAssessments.UseVisualStyleBackColor = True
        '
        'chbDropDownLists
        '
        Me.chbDropDownLists.AutoSize = True
        Me.chbDropDownLists.Location = New System.Drawing.Point(6, 29)
        Me.chbDropDownLists.Name = "chbDropDownLists"
        Me.chbDropDownLists.Size = New System.Drawing.Size(186, 17)
        Me.chbDropDownLists.TabIndex = 42
        Me.chbDropDownLists.Text = "Drop Down Lists for data entry On"
        Me.chbDropDownLists.UseVisualStyleBackColor = True
        '
        'chbUndo
        '
        Me.chbUndo.AutoSize = True
        Me.chbUndo.Location = New System.Drawing.Point(6, 6)
        Me.chbUndo.Name = "chbUndo"
        Me.chbUndo.Size = New System.Drawing.Size(69, 17)
        Me.chbUndo.TabIndex = 41
        Me.chbUndo.Text = "Undo On"
        Me.chbUndo.UseVisualStyleBackColor = True
        '
        'dlgColor
        '
        '
        'btnNextPage
        '
        Me.btnNextPage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNextPage.Location = New System.Drawing.Point(900, 219)
        Me.btnNextPage.Name = "btnNextPage"
        Me.btnNextPage.Size = New System.Drawing.Size(63, 23)
        Me.btnNextPage.TabIndex = 52
        Me.btnNextPage.Text = "Next"
        Me.btnNextPage.UseVisualStyleBackColor = True
        '
        'btnPrevPage
        '
        Me.btnPrevPage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrevPage.Location = New System.Drawing.Point(831, 219)
        Me.btnPrevPage.Name = "btnPrevPage"
        Me.btnPrevPage.Size = New System.Drawing.Size(63, 23)
        Me.btnPrevPage.TabIndex = 53
        Me.btnPrevPage.Text = "Prev"
        Me.btnPrevPage.UseVisualStyleBackColor = True
        '
        'spcMain
        '
        Me.spcMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.spcMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spcMain.Location = New System.Drawing.Point(0, 26)
        Me.spcMain.Name = "spcMain"
        Me.spcMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcMain.Panel1
        '
        Me.spcMain.Panel1.Controls.Add(Me.grpIntersection)
        Me.spcMain.Panel1.Controls.Add(Me.grpFeature)
        Me.spcMain.Panel1.Controls.Add(Me.dgvEdit)
        Me.spcMain.Panel1.Controls.Add(Me.grpLink)
        '
        'spcMain.Panel2
        '
        Me.spcMain.Panel2.Controls.Add(Me.btnPrevPage)
        Me.spcMain.Panel2.Controls.Add(Me.picMain)
        Me.spcMain.Panel2.Controls.Add(Me.hsbMain)
        Me.spcMain.Panel2.Controls.Add(Me.btnNextPage)
        Me.spcMain.Panel2.Controls.Add(Me.vsbMain)
        Me.spcMain.Panel2MinSize = 30
        Me.spcMain.Size = New System.Drawing.Size(969, 714)
        Me.spcMain.SplitterDistance = 461
        Me.spcMain.TabIndex = 54
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1257, 742)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.picSummary)
        Me.Controls.Add(Me.tabLegendDisplay)
        Me.Controls.Add(Me.picTotal)
        Me.Controls.Add(Me.spcMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmMain"
        Me.Text = "Network Fit Assessment"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.picMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpIntersection.ResumeLayout(False)
        Me.grpIntersection.PerformLayout()
        CType(Me.numDiameter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numIDDisplayOffsetXInter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLink.ResumeLayout(False)
        Me.grpLink.PerformLayout()
        CType(Me.numIDDisplayOffsetX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFeature.ResumeLayout(False)
        Me.grpFeature.PerformLayout()
        Me.grpGraphicOptions.ResumeLayout(False)
        Me.grpGraphicOptions.PerformLayout()
        CType(Me.numArrowLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTransparency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBitmap.ResumeLayout(False)
        Me.grpBitmap.PerformLayout()
        CType(Me.numRotation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numGraphicZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGraphic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpShape.ResumeLayout(False)
        Me.grpShape.PerformLayout()
        CType(Me.numFeatureHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFeatureWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLegend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.cmsNetworkMenu.ResumeLayout(False)
        CType(Me.picTotal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLegendDisplay.ResumeLayout(False)
        Me.tabLegend.ResumeLayout(False)
        Me.tabDisplay.ResumeLayout(False)
        Me.tabDisplay.PerformLayout()
        CType(Me.tbrGraphZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLinkSelectorLineWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numGlobalFeatureTransparency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMinVisDescLinkLen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRouteTypeWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabWeightings.ResumeLayout(False)
        Me.tabWeightings.PerformLayout()
        CType(Me.tbrMSF0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabShow.ResumeLayout(False)
        Me.tabEdit.ResumeLayout(False)
        Me.tabEdit.PerformLayout()
        Me.spcMain.Panel1.ResumeLayout(False)
        Me.spcMain.Panel2.ResumeLayout(False)
        CType(Me.spcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcMain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
